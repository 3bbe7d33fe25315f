/*
 * Builds and saves the ZAC configuration record. LoadZAC_FromResource fills a ZACFile from the
 * embedded agx resource and then writes a fixed default ID pair into every barcode.codeid slot.
 * SaveZAC_ToFile first makes sure the target database exists and can be opened. It then turns each
 * section of the ZACFile into a named byte package: StartUp through Symbology, a 250-byte
 * CCD/Laser block patched over the newSetting template, and one numbered package for each menu,
 * lookup and form entry. Each package is a flat run of bytes whose layout is set only by the order
 * of the Add calls, and the whole list goes to AddData_ToZAC in one call at the end.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.IO;

namespace RenraTro
{
    public partial class ZAC
    {
        public void LoadZAC_FromResource(ref ZACFile zacFile)
        {
            // Loads the embedded agx resource into zacFile and passes along zacFile.fullname; the
            // ref lets the loader write into the caller's variable. The code ID defaults below run
            // after this, so they replace whatever IDs this load put in barcode.codeid.
            LoadCipher8000_ToZACFile(zacFile.fullname, Properties.Resources.agx, ref zacFile, true);

            // Default code IDs are stored as two-byte pairs, one pair per symbology slot. A '\0'
            // in the second position marks a one-character ID. The 38 bytes give 19 pairs, so
            // barcode.codeid must have at most 19 entries or codeIdBytes[i*2+1] throws.
            char[] codeIdChars = { 'M', '\0', 'I', '\0', 'H', '\0', 'E', '\0', 'A', '\0', 'F', '\0', 'F', 'F', 'N', '\0', 'K', '\0', 'L', '\0', 'P', '\0', 'S', '\0', 'D', '\0', 'O', '\0', 'G', '\0', 'R', 'S', 'R', 'L', 'R', 'X', 'T', '\0' };
            // Sized to match codeIdChars exactly. The narrowing cast keeps each char's low byte,
            // which is the ASCII code for these letters and 0 for '\0'.
            byte[] codeIdBytes = new byte[38];
            for (int istep = 0; istep < codeIdChars.Length; istep++)
                codeIdBytes[istep] = (byte)codeIdChars[istep];
            //Need to load default code id
            for (int i = 0; i < zacFile.barcode.codeid.Length; ++i)
            {
                // Slot i takes bytes 2i and 2i+1: slot 0 gets 'M' and 0, slot 6 gets 'F' and 'F',
                // and slot 15 gets 'R' and 'S'.
                zacFile.barcode.codeid[i].ID[0] = codeIdBytes[i*2];
                zacFile.barcode.codeid[i].ID[1] = codeIdBytes[i*2+1];
                // Runs after both ID bytes are in place, so it sees the final pair rather than a
                // half-written one.
                zacFile.barcode.codeid[i].ModifyLength();
            }
        }
        #region Save function
        /// <summary>
        /// Builds every package in memory before anything is written, so a failed open check leaves
        /// the file without new package data.
        /// </summary>
        public bool SaveZAC_ToFile(ZACFile zacFile)
        {
            // Holds the packages in build order: StartUp, Prompt, Initial, Function_Key, Security,
            // DataFile, Symbology, CCD/Laser, then the menus, lookups and forms.
            List<ZAC_PACKAGE> data_PKG = new List<ZAC_PACKAGE>();
            // This one package variable gets a new name and byte array from Initialize before each
            // Add.
            ZAC_PACKAGE tmp_pkg = new ZAC_PACKAGE();
            // Shared scratch buffer. Each section clears it first so no bytes carry over from the
            // section before.
            List<byte> tmp_buff = new List<byte>();

            // Receives BitConverter output for the multi-byte lookup values.
            byte[] tmp_byte = new byte[0];
            bool is_success = true;
            DBS dbs = new DBS();
            int idx = 0;

            // A missing file is created first so the open check below has a database to open.
            if (!File.Exists(zacFile.fullname))
            {
                CreateZAC_File(zacFile.fullname);
            }

            // The open only checks that the file is usable. The connection is closed and dropped
            // at once, before any data is built.
            is_success = dbs.OpenDB(zacFile.fullname);
            dbs.CloseDB();
            dbs = null;

            if (!is_success)
            {
                return false;
            }

            data_PKG.Clear();

            // StartUp package: five bytes in this order, with the two delimiter bytes in the
            // middle, so data_delimiter needs at least two elements.
            tmp_buff.Clear();
            tmp_buff.Add(zacFile.startup.start_form);
            tmp_buff.Add(zacFile.startup.prompt_fontSize);
            tmp_buff.Add(zacFile.startup.data_delimiter[0]);
            tmp_buff.Add(zacFile.startup.data_delimiter[1]);
            tmp_buff.Add(zacFile.startup.browse_fontSize);
            tmp_pkg.Initialize("StartUp", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // Prompt package: every byte array of every prompt is appended back to back with no
            // count or separator, so each field's position depends only on the sizes of the arrays
            // before it.
            for (int i = 0; i < zacFile.startup.prompt.Length; i++)
            {
                for (int j = 0; j < zacFile.startup.prompt[i].data.Count; j++)
                {
                    for (int k = 0; k < zacFile.startup.prompt[i].data[j].Length; k++)
                    {
                        tmp_buff.Add(zacFile.startup.prompt[i].data[j][k]);
                    }
                }
            }

            tmp_pkg.Initialize("Prompt", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // Initial package: single-byte settings around the two dial-number arrays, and each
            // array is written at its full length.
            tmp_buff.Add(zacFile.initial.Data_Deletion);
            tmp_buff.Add(zacFile.initial.Entry_Options);
            tmp_buff.Add(zacFile.initial.Stay_LCD_ms);
            tmp_buff.Add(zacFile.initial.Key_Click);
            tmp_buff.Add(zacFile.initial.Backlight);
            tmp_buff.Add(zacFile.initial.Backlight_Idle);
            tmp_buff.Add(zacFile.initial.Warning_Beep);
            tmp_buff.Add(zacFile.initial.Good_Read);
            tmp_buff.Add(zacFile.initial.Upload_Interface);
            for (int i = 0; i < zacFile.initial.Upload_DialNumber.Length; i++)
            {
                tmp_buff.Add(zacFile.initial.Upload_DialNumber[i]);
            }
            tmp_buff.Add(zacFile.initial.Download_Interface);
            for (int i = 0; i < zacFile.initial.Download_DialNumber.Length; i++)
            {
                tmp_buff.Add(zacFile.initial.Download_DialNumber[i]);
            }
            tmp_buff.Add(zacFile.initial.Baudrate);
            tmp_buff.Add(zacFile.initial.Modem_Speed);
            tmp_buff.Add(zacFile.initial.Corsor_Mode);

            tmp_pkg.Initialize("Initial", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // Function_Key package: the enable byte followed by every fn byte.
            tmp_buff.Add(zacFile.function_key.enable);
            for (int i = 0; i < zacFile.function_key.fn.Length; i++)
            {
                tmp_buff.Add(zacFile.function_key.fn[i]);
            }
            tmp_pkg.Initialize("Function_Key", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // Security package: the Password10 bytes first, then seventeen one-byte permission
            // flags, then the Password5 bytes.
            for (int i = 0; i < zacFile.security.Password10.Length; i++)
            {
                tmp_buff.Add(zacFile.security.Password10[i]);
            }
            tmp_buff.Add(zacFile.security.Settings);
            tmp_buff.Add(zacFile.security.EditData);
            tmp_buff.Add(zacFile.security.DeleteData);
            tmp_buff.Add(zacFile.security.SetDateTime);
            tmp_buff.Add(zacFile.security.LoadApplication);
            tmp_buff.Add(zacFile.security.LoadLookupFile);
            tmp_buff.Add(zacFile.security.KeyClick);
            tmp_buff.Add(zacFile.security.BarcodeGoodRead);
            tmp_buff.Add(zacFile.security.MobileLink);
            tmp_buff.Add(zacFile.security.UploadPort);
            tmp_buff.Add(zacFile.security.DownloadPort);
            tmp_buff.Add(zacFile.security.Baudrate);
            tmp_buff.Add(zacFile.security.Backlight);
            tmp_buff.Add(zacFile.security.DataDeletion);
            tmp_buff.Add(zacFile.security.EntryOptions);
            tmp_buff.Add(zacFile.security.WarningBeep);
            tmp_buff.Add(zacFile.security.AllowUploadAGX);

            for (int i = 0; i < zacFile.security.Password5.Length; i++)
            {
                tmp_buff.Add(zacFile.security.Password5[i]);
            }

            tmp_pkg.Initialize("Security", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // DataFile package: save_collect_data once, then for each data file its enable byte
            // followed by all of its filename bytes.
            tmp_buff.Add(zacFile.save_collect_data);
            for (int i = 0; i < zacFile.data_file.Length; i++)
            {
                tmp_buff.Add(zacFile.data_file[i].enable);
                for (int j = 0; j < zacFile.data_file[i].filename.Length; j++)
                {
                    tmp_buff.Add(zacFile.data_file[i].filename[j]);
                }
            }
            tmp_pkg.Initialize("DataFile", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            tmp_buff.Clear();
            // Symbology package: one run of per-symbology settings. This field order is the only
            // record of where each byte sits, so inserting or moving a line shifts every later
            // byte.
            tmp_buff.Add(zacFile.symbology.Code39.Enable);
            tmp_buff.Add(zacFile.symbology.Code39.STSP);
            tmp_buff.Add(zacFile.symbology.Code39.VCD);
            tmp_buff.Add(zacFile.symbology.Code39.TCD);
            tmp_buff.Add(zacFile.symbology.Code39.FullASCII);

            tmp_buff.Add(zacFile.symbology.Italian.Enable);
            tmp_buff.Add(zacFile.symbology.Italian.TCD);

            tmp_buff.Add(zacFile.symbology.French.Enable);
            tmp_buff.Add(zacFile.symbology.French.TCD);
            
            tmp_buff.Add(zacFile.symbology.Ind25.Enable);
            tmp_buff.Add(zacFile.symbology.Ind25.VCD);
            tmp_buff.Add(zacFile.symbology.Ind25.TCD);
            tmp_buff.Add(zacFile.symbology.Ind25.STSP);
            tmp_buff.Add(zacFile.symbology.Ind25.Qualification);
            tmp_buff.Add(zacFile.symbology.Ind25.Max);
            tmp_buff.Add(zacFile.symbology.Ind25.Min);

            tmp_buff.Add(zacFile.symbology.Inter25.Enable);
            tmp_buff.Add(zacFile.symbology.Inter25.VCD);
            tmp_buff.Add(zacFile.symbology.Inter25.TCD);
            tmp_buff.Add(zacFile.symbology.Inter25.STSP);
            tmp_buff.Add(zacFile.symbology.Inter25.Qualification);
            tmp_buff.Add(zacFile.symbology.Inter25.Max);
            tmp_buff.Add(zacFile.symbology.Inter25.Min);

            tmp_buff.Add(zacFile.symbology.Matrix25.Enable);
            tmp_buff.Add(zacFile.symbology.Matrix25.VCD);
            tmp_buff.Add(zacFile.symbology.Matrix25.TCD);
            tmp_buff.Add(zacFile.symbology.Matrix25.STSP);
            tmp_buff.Add(zacFile.symbology.Matrix25.Qualification);
            tmp_buff.Add(zacFile.symbology.Matrix25.Max);
            tmp_buff.Add(zacFile.symbology.Matrix25.Min);

            tmp_buff.Add(zacFile.symbology.Codabar.Enable);
            tmp_buff.Add(zacFile.symbology.Codabar.STSP);

            tmp_buff.Add(zacFile.symbology.Msi.Enable);
            tmp_buff.Add(zacFile.symbology.Msi.VCD);
            tmp_buff.Add(zacFile.symbology.Msi.TCD);
            tmp_buff.Add(zacFile.symbology.Msi.Qualification);
            tmp_buff.Add(zacFile.symbology.Msi.Max);
            tmp_buff.Add(zacFile.symbology.Msi.Min);

            tmp_buff.Add(zacFile.symbology.Plessey.Enable);
            tmp_buff.Add(zacFile.symbology.Plessey.ConvertUK);
            tmp_buff.Add(zacFile.symbology.Plessey.TCD);

            tmp_buff.Add(zacFile.symbology.Code93.Enable);

            tmp_buff.Add(zacFile.symbology.Upce.Enable);
            tmp_buff.Add(zacFile.symbology.Upce.Addon2);
            tmp_buff.Add(zacFile.symbology.Upce.Addon5);
            tmp_buff.Add(zacFile.symbology.Upce.Convert_UPCA);
            tmp_buff.Add(zacFile.symbology.Upce.System_Number);
            tmp_buff.Add(zacFile.symbology.Upce.TCD);
            tmp_buff.Add(zacFile.symbology.Upce.UPC_E1_Enable);
            tmp_buff.Add(zacFile.symbology.Upce.UPC_E1_Triple_Check);

            tmp_buff.Add(zacFile.symbology.Ean8.Enable);
            tmp_buff.Add(zacFile.symbology.Ean8.Addon2);
            tmp_buff.Add(zacFile.symbology.Ean8.Addon5);
            tmp_buff.Add(zacFile.symbology.Ean8.ConvertEAN13);
            tmp_buff.Add(zacFile.symbology.Ean8.TCD);

            tmp_buff.Add(zacFile.symbology.Ean13a.Enable);
            tmp_buff.Add(zacFile.symbology.Ean13a.Addon2);
            tmp_buff.Add(zacFile.symbology.Ean13a.Addon5);
            tmp_buff.Add(zacFile.symbology.Ean13a.ISBN);
            tmp_buff.Add(zacFile.symbology.Ean13a.ISSN);
            tmp_buff.Add(zacFile.symbology.Ean13a.TCD);
            tmp_buff.Add(zacFile.symbology.Ean13a.System_Number);
            tmp_buff.Add(zacFile.symbology.Ean13a.UPCA_TCD);
            tmp_buff.Add(zacFile.symbology.Ean13a.Convert_UPCA_E13);
            tmp_buff.Add(zacFile.symbology.Ean13a.GTIN);

            tmp_buff.Add(zacFile.symbology.Telepen.Enable);
            tmp_buff.Add(zacFile.symbology.Telepen.Orignal);

            tmp_buff.Add(zacFile.symbology.Gs1_Expand.Enable);
            tmp_buff.Add(zacFile.symbology.Gs1_Expand.CID);
            tmp_buff.Add(zacFile.symbology.Gs1_Expand.AID);
            tmp_buff.Add(zacFile.symbology.Gs1_Expand.TCD);
            tmp_buff.Add(zacFile.symbology.Gs1_Expand.ECID);

            tmp_buff.Add(zacFile.symbology.Gs1_Limit.Enable);
            tmp_buff.Add(zacFile.symbology.Gs1_Limit.CID);
            tmp_buff.Add(zacFile.symbology.Gs1_Limit.AID);
            tmp_buff.Add(zacFile.symbology.Gs1_Limit.TCD);

            // Code128 and Code93 write only their enable flag, so each takes up exactly one byte
            // in this run.
            tmp_buff.Add(zacFile.symbology.Code128.Enable);

            tmp_buff.Add(zacFile.symbology.Ean128.Enable);
            tmp_buff.Add(zacFile.symbology.Ean128.CID);
            tmp_buff.Add(zacFile.symbology.Ean128.Separate);

            tmp_buff.Add(zacFile.symbology.Isbt128.Enable);
            tmp_buff.Add(zacFile.symbology.Coop25.Enable);
            tmp_buff.Add(zacFile.symbology.Coop25.VCD);
            tmp_buff.Add(zacFile.symbology.Coop25.TCD);

            //AGX 10 new feature
            byte[] t_scanModeValue = { 1, 3, 4, 5, 6, 7 };
            tmp_buff.Add(zacFile.symbology.Negative_Barcode);
            // Scan_Mode is used as an index into t_scanModeValue, so values 0 to 5 write 1, 3, 4,
            // 5, 6 or 7. For example, Scan_Mode 2 writes 4. A value of 6 or more throws
            // IndexOutOfRangeException.
            tmp_buff.Add(t_scanModeValue[zacFile.barcode.Scan_Mode]);
            tmp_buff.Add(zacFile.barcode.Read_Redundancy);
            tmp_buff.Add(zacFile.barcode.TimeOut);
            tmp_buff.Add(zacFile.barcode.Aiming_Duration);
            tmp_buff.Add(zacFile.symbology.CodeID_Enable);
            //EndNew Feature
            for (int i = 0; i < zacFile.symbology.codeid.Length; ++i )
            {
                // Here symbology.codeid is written as bare two-byte pairs. The CCD/Laser block
                // below writes barcode.codeid with a length byte in front of each pair.
                tmp_buff.Add(zacFile.symbology.codeid[i].ID[0]);
                tmp_buff.Add(zacFile.symbology.codeid[i].ID[1]);
            }

            tmp_pkg.Initialize("Symbology", tmp_buff.ToArray());
            data_PKG.Add(tmp_pkg);

            #region bit field
            // newSetting is the template for the 250-byte CCD/Laser block. Every byte and bit not
            // written below keeps its template value, for example bytes 0, 1, 28, 36, 39 to 41, 52
            // to 109 and 211.
            byte[] b_newSetting = Properties.Resources.newSetting;
            byte[] b_content = new byte[250];

            memset(ref b_content, 0, 0, b_content.Length);
            // Copies the first 250 template bytes into the buffer. The resource must hold at least
            // 250 bytes or Array.Copy throws ArgumentException.
            Array.Copy(b_newSetting, 0, b_content, 0, b_content.Length);

            //EAN13-Byte
            Change_Bit(ref b_content, 2, 0, zacFile.barcode.ean.EAN13_Enable);
            // Each Change_Bit call gives the byte index, then the bit position within that byte,
            // then the value. Byte 2 carries the EAN bits, and its bits 2 and 3 are filled further
            // down from the ue add-on settings.
            Change_Bit(ref b_content, 2, 1, zacFile.barcode.ean.EAN8_Enable);
            Change_Bit(ref b_content, 2, 5, zacFile.barcode.ean.EAN13_SendCheckDigit);
            Change_Bit(ref b_content, 2, 7, zacFile.barcode.ean.EAN8_SendCheckDigit);

            //UPC arg23
            Change_Bit(ref b_content, 3, 0, zacFile.barcode.upc.UPCA_Enable);
            // Byte 3 uses bits 0, 1 and 4 to 7, so its bits 2 and 3 keep their template values.
            Change_Bit(ref b_content, 3, 1, zacFile.barcode.upc.UPCE_Enable);
            Change_Bit(ref b_content, 3, 4, zacFile.barcode.upc.UPCA_LeadingZero);
            Change_Bit(ref b_content, 3, 5, zacFile.barcode.upc.UPCA_SendCheckDigit);
            Change_Bit(ref b_content, 3, 6, zacFile.barcode.upc.UPCE_LeadingZero);
            Change_Bit(ref b_content, 3, 7, zacFile.barcode.upc.UPCE_SendCheckDigit);

            //arg24 UE
            Change_Bit(ref b_content, 4, 0, zacFile.barcode.ue.UPCE2A_Enable);
            // Only bits 0 to 2 of byte 4 come from the ue group. The two add-on flags that follow
            // go back into byte 2, not byte 4.
            Change_Bit(ref b_content, 4, 1, zacFile.barcode.ue.UPCA2E13_Enable);
            Change_Bit(ref b_content, 4, 2, zacFile.barcode.ue.ISBN_ISSNConversion);
            Change_Bit(ref b_content, 2, 2, zacFile.barcode.ue.AddOn2);
            Change_Bit(ref b_content, 2, 3, zacFile.barcode.ue.AddOn5);

            //arg 25 Code39
            Change_Bit(ref b_content, 5, 0, zacFile.barcode.code39.Enable);
            // Byte 5 takes all eight Code39 flags, so none of its template bits survive. Bytes 6
            // and 7 take whole min and max lengths.
            Change_Bit(ref b_content, 5, 1, zacFile.barcode.code39.SendStartStopChar);
            Change_Bit(ref b_content, 5, 2, zacFile.barcode.code39.CheckDigitVerification);
            Change_Bit(ref b_content, 5, 3, zacFile.barcode.code39.SendCheckDigit);
            Change_Bit(ref b_content, 5, 4, zacFile.barcode.code39.FullCode39_Enable);
            Change_Bit(ref b_content, 5, 5, zacFile.barcode.code39.ITPRConversion);
            Change_Bit(ref b_content, 5, 6, zacFile.barcode.code39.ITPR_TransmitAChar);
            Change_Bit(ref b_content, 5, 7, zacFile.barcode.code39.ConcatenationEnable);

            b_content[6] = zacFile.barcode.code39.Min;
            b_content[7] = zacFile.barcode.code39.Max;

            //arg 26 Codabar
            Change_Bit(ref b_content, 8, 0, zacFile.barcode.codabar.Enable);
            // Codabar flags use bits 0 to 3 of byte 8; its upper four bits are set from STSP just
            // below.
            Change_Bit(ref b_content, 8, 1, zacFile.barcode.codabar.SendStartStopChar);
            Change_Bit(ref b_content, 8, 2, zacFile.barcode.codabar.SendCheckDigit);
            Change_Bit(ref b_content, 8, 3, zacFile.barcode.codabar.CheckDigitVerification);

            // The mask keeps the four flag bits just set, and the shifted STSP is OR-ed in above
            // them: STSP 3 gives 0x30. The byte cast drops anything shifted past bit 7, so only
            // the low four bits of STSP survive. The template's first byte serves as scratch here,
            // after the copy into b_content is done.
            b_newSetting[0] = (byte)(zacFile.barcode.codabar.STSP << 4);
            b_content[8] &= 0x0f;
            b_content[8] |= b_newSetting[0];
            b_content[9] = zacFile.barcode.codabar.Min;
            b_content[10] = zacFile.barcode.codabar.Max;

            //arg 27 Interleave25
            Change_Bit(ref b_content, 11, 0, zacFile.barcode.interleave25.Enable);
            // Only bits 0, 6 and 7 of byte 11 are set. Bytes 14 and 15 take the two fixed lengths
            // after min and max.
            Change_Bit(ref b_content, 11, 6, zacFile.barcode.interleave25.SendCheckDigit);
            Change_Bit(ref b_content, 11, 7, zacFile.barcode.interleave25.CheckDigitVerification);

            b_content[12] = zacFile.barcode.interleave25.Min;
            b_content[13] = zacFile.barcode.interleave25.Max;
            b_content[14] = zacFile.barcode.interleave25.Fix1;
            b_content[15] = zacFile.barcode.interleave25.Fix2;

            //UCC128/EAN128
            Change_Bit(ref b_content, 16, 0, zacFile.barcode.code128.Enable);
            // Byte 16 uses bits 0, 4, 6 and 7, with min and max in bytes 17 and 18.
            Change_Bit(ref b_content, 16, 4, zacFile.barcode.code128.FNC2_Enable);
            Change_Bit(ref b_content, 16, 6, zacFile.barcode.code128.CheckDigitEnable);
            Change_Bit(ref b_content, 16, 7, zacFile.barcode.code128.SendCheckDigit);
            b_content[17] = zacFile.barcode.code128.Min;
            b_content[18] = zacFile.barcode.code128.Max;

            //CODE93
            Change_Bit(ref b_content, 19, 0, zacFile.barcode.code93.Enable);
            // Byte 19 uses bits 0, 2 and 3, with min and max in bytes 20 and 21.
            Change_Bit(ref b_content, 19, 2, zacFile.barcode.code93.CheckDigitEnable);
            Change_Bit(ref b_content, 19, 3, zacFile.barcode.code93.SendCheckDigit);
            b_content[20] = zacFile.barcode.code93.Min;
            b_content[21] = zacFile.barcode.code93.Max;

            //China post
            Change_Bit(ref b_content, 22, 0, zacFile.barcode.chinapost.Enable);
            // China post uses only bit 0 of byte 22, followed by min and max.
            b_content[23] = zacFile.barcode.chinapost.Min;
            b_content[24] = zacFile.barcode.chinapost.Max;

            //MSI
            b_content[25] = zacFile.barcode.msi.MSI_Flag;
            // MSI_Flag is written as a whole byte first, and then bit 0 is overwritten with
            // Enable. Swapping these two lines would let bit 0 of MSI_Flag replace the Enable
            // setting.
            Change_Bit(ref b_content, 25, 0, zacFile.barcode.msi.Enable);
            b_content[26] = zacFile.barcode.msi.Min;
            b_content[27] = zacFile.barcode.msi.Max;

            //standard 2 of 5
            Change_Bit(ref b_content, 29, 0, zacFile.barcode.standard25.ReadIATAEnable);
            // Byte 28 is skipped and keeps its template value. Standard 2 of 5 uses byte 29, with
            // bit 0 for IATA and bit 1 for enable.
            Change_Bit(ref b_content, 29, 1, zacFile.barcode.standard25.Enable);
            Change_Bit(ref b_content, 29, 6, zacFile.barcode.standard25.SendCheckDigit);
            Change_Bit(ref b_content, 29, 7, zacFile.barcode.standard25.CheckDigitVerification);
            b_content[30] = zacFile.barcode.standard25.Min;
            b_content[31] = zacFile.barcode.standard25.Max;

            //Industrial 2 of 5
            Change_Bit(ref b_content, 32, 0, zacFile.barcode.industry25.Enable);
            // Industrial 2 of 5 follows the same pattern as interleaved: bits 0, 6 and 7 of byte
            // 32, then min and max.
            Change_Bit(ref b_content, 32, 6, zacFile.barcode.industry25.SendCheckDigit);
            Change_Bit(ref b_content, 32, 7, zacFile.barcode.industry25.CheckDigitVerification);
            b_content[33] = zacFile.barcode.industry25.Min;
            b_content[34] = zacFile.barcode.industry25.Max;

            //RSS-14
            Change_Bit(ref b_content, 35, 0, zacFile.barcode.rss14.Enable);
            // Byte 36 is skipped, so the expanded min and max land in bytes 37 and 38, and bytes
            // 39 to 41 keep their template values.
            Change_Bit(ref b_content, 35, 1, zacFile.barcode.rss14.Limited_Enable);
            Change_Bit(ref b_content, 35, 2, zacFile.barcode.rss14.Expanded_Enable);
            b_content[37] = zacFile.barcode.rss14.RSS14E_Min;
            b_content[38] = zacFile.barcode.rss14.RSS14E_Max;

            //CODE11
            Change_Bit(ref b_content, 42, 0, zacFile.barcode.code11.Enable);
            Change_Bit(ref b_content, 42, 1, zacFile.barcode.code11.SendCheckDigit);
            Change_Bit(ref b_content, 42, 4, zacFile.barcode.code11.CheckDigitVerification);

            // OneTwoCheckDigit lands at bits 2 and 3 of byte 42, so a value of 1 becomes 0x04 and
            // 2 becomes 0x08. It is OR-ed in after bits 0, 1 and 4 are set, once the template's
            // bits 2 and 3 are cleared.
            b_newSetting[0] = (byte)(zacFile.barcode.code11.OneTwoCheckDigit << 2);
            b_content[42] &= 0xf3;
            b_content[42] |= b_newSetting[0];
            b_content[43] = zacFile.barcode.code11.Min;
            b_content[44] = zacFile.barcode.code11.Max;

            //Code 2 of 5
            Change_Bit(ref b_content, 45, 0, zacFile.barcode.matrix25.Enable);
            // Byte 45 uses bits 0, 6 and 7, with min and max in bytes 46 and 47.
            Change_Bit(ref b_content, 45, 6, zacFile.barcode.matrix25.SendCheckDigit);
            Change_Bit(ref b_content, 45, 7, zacFile.barcode.matrix25.CheckDigitVerification);
            b_content[46] = zacFile.barcode.matrix25.Min;
            b_content[47] = zacFile.barcode.matrix25.Max;

            //Telepen
            Change_Bit(ref b_content, 48, 0, zacFile.barcode.telepen.Enable);
            // Mode takes the single bit 1 of byte 48.
            Change_Bit(ref b_content, 48, 1, zacFile.barcode.telepen.Mode);
            b_content[49] = zacFile.barcode.telepen.Min;
            b_content[50] = zacFile.barcode.telepen.Max;

            //Add-On Security
            Change_Bit(ref b_content, 51, 1, zacFile.barcode.ue.EAN8_To_EAN13);
            // Bit 0 of byte 51 keeps its template value; bits 1 to 3 come from the ue group.
            Change_Bit(ref b_content, 51, 2, zacFile.barcode.ue.EAN13WithFirst0IDCode);
            Change_Bit(ref b_content, 51, 3, zacFile.barcode.ue.EAN13First0CantTransmitted);

            //Text 1 /2
            b_content[200] = zacFile.barcode.text[0].length;
            // Each text slot is a length byte followed by exactly ten bytes: slot 0 uses bytes 200
            // to 210 and slot 1 uses bytes 212 to 222. Each text array needs at least ten bytes or
            // Array.Copy throws, and bytes past the tenth are ignored.
            Array.Copy(zacFile.barcode.text[0].text, 0, b_content, 201, 10);

            b_content[212] = zacFile.barcode.text[1].length;
            Array.Copy(zacFile.barcode.text[1].text, 0, b_content, 213, 10);
 
            //CodeID
            b_content[110] = zacFile.barcode.CodeID_Enable;

            // From byte 111 on, each code ID takes three bytes: length, first ID byte, second ID
            // byte. With 19 entries this fills bytes 111 to 167. A 30th entry would reach byte 200
            // and overwrite the text written above, and a 47th would run past byte 249 and throw.
            idx = 111;
            for (int i = 0; i < zacFile.barcode.codeid.Length; ++i )
            {
                // Get_CodeID_Size recomputes the length from the two ID bytes, and it is stored
                // back on the entry before being written, so an old length value is not carried
                // into the block.
                zacFile.barcode.codeid[i].length = Get_CodeID_Size(zacFile.barcode.codeid[i].ID[0], zacFile.barcode.codeid[i].ID[1]);
                b_content[idx++] = zacFile.barcode.codeid[i].length;
                b_content[idx++] = zacFile.barcode.codeid[i].ID[0];
                b_content[idx++] = zacFile.barcode.codeid[i].ID[1];
            }

            // This block is always written at its full 250 bytes. Every other package takes its
            // size from its contents.
            tmp_pkg.Initialize("CCD/Laser", b_content);
            data_PKG.Add(tmp_pkg);
            #endregion

            #region menu
            // One package per menu entry, named with a two-digit number that starts at 1: index 0
            // becomes Menu01 and index 9 becomes Menu10. From index 99 on, the name gets three
            // digits.
            for (int i = 0; i < zacFile.menu.Length; i++)
            {
                tmp_buff.Clear();
                tmp_buff.Add(zacFile.menu[i].caption_enable);
                tmp_buff.Add(zacFile.menu[i].font_size);
                for( int j=0; j<zacFile.menu[i].caption.Length; ++j)
                {
                    tmp_buff.Add(zacFile.menu[i].caption[j]);
                }
                tmp_buff.Add(zacFile.menu[i].esc);
                tmp_buff.Add(zacFile.menu[i].save_caption);
                tmp_buff.Add(zacFile.menu[i].save_selected_item);
                tmp_buff.Add(zacFile.menu[i].pass_down);
                // Each menu item is its prompt bytes followed by its next byte.
                for (int j = 0; j < zacFile.menu[i].item.Length; j++)
                {
                    for (int k = 0; k < zacFile.menu[i].item[j].prompt.Length; k++)
                    {
                        tmp_buff.Add(zacFile.menu[i].item[j].prompt[k]);
                    }
                    tmp_buff.Add(zacFile.menu[i].item[j].next);
                }

                tmp_pkg.Initialize( "Menu" + (i + 1).ToString("00"), tmp_buff.ToArray());
                data_PKG.Add(tmp_pkg);
            }
            #endregion

            #region LookUp
            // One package per lookup entry, named LookUp01, LookUp02 and so on, each built from a
            // cleared buffer.
            for (int i = 0; i < zacFile.lookup.Length; i++)
            {
                tmp_buff.Clear();
                tmp_buff.Add(zacFile.lookup[i].number_of_field );
                tmp_buff.Add(zacFile.lookup[i].delimiter );
                tmp_buff.Add(zacFile.lookup[i].can_be_uploaded );
                tmp_buff.Add(zacFile.lookup[i].input_no_match );
                tmp_buff.Add(zacFile.lookup[i].record_wrong );
                tmp_buff.Add(zacFile.lookup[i].only_read_data_once );
                tmp_buff.Add(zacFile.lookup[i].trim_space );
                // BitConverter.GetBytes writes total_length in the host's byte order, using as
                // many bytes as the field's type holds. On a little-endian machine, a four-byte
                // value of 300 becomes 2C 01 00 00.
                tmp_byte = BitConverter.GetBytes(zacFile.lookup[i].total_length);

                for (int j = 0; j < tmp_byte.Length; j++)
                {
                    tmp_buff.Add(tmp_byte[j]);
                }

                tmp_buff.Add(zacFile.lookup[i].key_field );
                for (int j = 0; j < zacFile.lookup[i].item.Length; j++)
                {
                    // Each lookup item is its offset, converted the same way as total_length,
                    // followed by one length byte.
                    tmp_byte = BitConverter.GetBytes(zacFile.lookup[i].item[j].offset);
                    for (int k = 0; k < tmp_byte.Length; k++)
                    {
                        tmp_buff.Add(tmp_byte[k]);
                    }
                    tmp_buff.Add(zacFile.lookup[i].item[j].length );
                }
                tmp_pkg.Initialize("LookUp" + (i + 1).ToString("00"), tmp_buff.ToArray());
                data_PKG.Add(tmp_pkg);
            }
            #endregion

            #region form
            // One package per form entry, named Form01, Form02 and so on, each built from a
            // cleared buffer.
            for (int i = 0; i < zacFile.form.Length; i++)
            {
                tmp_buff.Clear();
                // The six header bytes and every fn byte come first, then the fourteen stamp
                // bytes, then each item in turn.
                tmp_buff.Add(zacFile.form[i].font_size);
                tmp_buff.Add(zacFile.form[i].esc);
                tmp_buff.Add(zacFile.form[i].next);
                tmp_buff.Add(zacFile.form[i].record);
                tmp_buff.Add(zacFile.form[i].lookup);
                tmp_buff.Add(zacFile.form[i].stamp_index);
                for (int j = 0; j < zacFile.form[i].fn.Length; j++)
                {
                    tmp_buff.Add(zacFile.form[i].fn[j]);
                }

                #region Stamp
                tmp_buff.Add(zacFile.form[i].stamp.dt_separate_enable);
                tmp_buff.Add(zacFile.form[i].stamp.dt_separate);
                tmp_buff.Add(zacFile.form[i].stamp.year_enable);
                tmp_buff.Add(zacFile.form[i].stamp.year_format);
                tmp_buff.Add(zacFile.form[i].stamp.month_enable);
                tmp_buff.Add(zacFile.form[i].stamp.day_enable);
                tmp_buff.Add(zacFile.form[i].stamp.date_separator_enable);
                tmp_buff.Add(zacFile.form[i].stamp.date_separator);
                tmp_buff.Add(zacFile.form[i].stamp.date_style);
                tmp_buff.Add(zacFile.form[i].stamp.hour_enable);
                tmp_buff.Add(zacFile.form[i].stamp.minute_enable);
                tmp_buff.Add(zacFile.form[i].stamp.second_enable);
                tmp_buff.Add(zacFile.form[i].stamp.time_separator_enable);
                tmp_buff.Add(zacFile.form[i].stamp.time_separator);
                #endregion

                for (int j = 0; j < zacFile.form[i].item.Length; j++)
                {
                    // Each item mixes single bytes with arrays written at their full length
                    // (prompt, init_value, add_prefix_code, add_suffix_code, check_leading_code)
                    // and ends with cdv and auto_enter.
                    tmp_buff.Add(zacFile.form[i].item[j].variable);
                    tmp_buff.Add(zacFile.form[i].item[j].data_type);

                    for (int k = 0; k < zacFile.form[i].item[j].prompt.Length; k++)
                    {
                        tmp_buff.Add(zacFile.form[i].item[j].prompt[k]);
                    }

                    tmp_buff.Add(zacFile.form[i].item[j].input_type);
                    tmp_buff.Add(zacFile.form[i].item[j].min);
                    tmp_buff.Add(zacFile.form[i].item[j].max);
                    tmp_buff.Add(zacFile.form[i].item[j].fix_data_enable);
                    tmp_buff.Add(zacFile.form[i].item[j].fix_data_length);
                    tmp_buff.Add(zacFile.form[i].item[j].aligns);
                    tmp_buff.Add(zacFile.form[i].item[j].init_value_enable);

                    for (int k = 0; k < zacFile.form[i].item[j].init_value.Length; k++)
                    {
                        tmp_buff.Add(zacFile.form[i].item[j].init_value[k]);
                    }

                    tmp_buff.Add(zacFile.form[i].item[j].add_prefix_enable);

                    for (int k = 0; k < zacFile.form[i].item[j].add_prefix_code.Length; k++)
                    {
                        tmp_buff.Add(zacFile.form[i].item[j].add_prefix_code[k]);
                    }

                    tmp_buff.Add(zacFile.form[i].item[j].add_suffix_enable);

                    for (int k = 0; k < zacFile.form[i].item[j].add_suffix_code.Length; k++)
                    {
                        tmp_buff.Add(zacFile.form[i].item[j].add_suffix_code[k]);
                    }

                    tmp_buff.Add(zacFile.form[i].item[j].input_mask);
                    tmp_buff.Add(zacFile.form[i].item[j].read_partial_barcode);
                    tmp_buff.Add(zacFile.form[i].item[j].start_position);
                    tmp_buff.Add(zacFile.form[i].item[j].max_length);
                    tmp_buff.Add(zacFile.form[i].item[j].check_leading_enable);

                    for (int k = 0; k < zacFile.form[i].item[j].check_leading_code.Length; k++)
                    {
                        tmp_buff.Add(zacFile.form[i].item[j].check_leading_code[k]);
                    }

                    tmp_buff.Add(zacFile.form[i].item[j].cdv);
                    tmp_buff.Add(zacFile.form[i].item[j].auto_enter);
                }

                tmp_pkg.Initialize("Form" + (i + 1).ToString("00"), tmp_buff.ToArray());
                data_PKG.Add(tmp_pkg);
            }
            #endregion

            //save data
            AddData_ToZAC(zacFile.fullname, data_PKG);
            // True does not depend on the write above. The failed open check near the start is the
            // only path that returns false.
            return true;
        }
        #endregion
}
}
