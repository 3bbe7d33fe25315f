/*
 * Reads a saved design into a ZACFile object from one of two sources. LoadZAC_ToZAC gets a list of
 * named byte records from QueryData_ToZAC and calls Initialize on the design. It then walks the
 * records and unpacks each one field by field at fixed byte positions. Indexed records such as
 * Menu, LookUp and Form are routed by a two-digit suffix at the end of their name. LoadAGX_ToZAC
 * reads a raw file, checks a four-character header, overlays the file bytes on a bundled byte
 * array and passes the result to LoadCipher8000_ToZACFile. Both methods report the outcome as a
 * bool and write into the caller's ZACFile.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
namespace RenraTro
{
    public partial class ZAC

    {
        /// <summary>
        /// Fills zacFile from the records returned for fn. It returns false only when
        /// QueryData_ToZAC rejects the file, and in that case zacFile is left as it was. Each
        /// record is decoded by its name in the order the list gives. Every case starts its own
        /// read position at zero, except CCD/Laser, which uses fixed positions, so records do not
        /// depend on one another. A record that repeats overwrites the earlier values. The Prompt
        /// case is different: it appends, so each Prompt record adds more entries.
        /// </summary>
        public bool LoadZAC_ToZAC(string fn, ref ZACFile zacFile)
        {

            // Receives the named records that QueryData_ToZAC reads from the file; each record
            // pairs a name with its raw byte data.
            List<ZAC_PACKAGE> q = new List<ZAC_PACKAGE>();
            // Byte width of one entry of each prompt, taken from the design as it is on entry; the
            // Prompt record is cut into slices of these widths.
            int[] promptDataSize = new int[zacFile.startup.prompt.Length];
            // Number of entries each prompt holds on entry; together with the widths this fixes
            // how many slices of the Prompt record go to each prompt.
            int[] promptDataItem = new int[zacFile.startup.prompt.Length];
            byte[] block = new byte[0];
            string s = "";
            bool ret = true;
            int dataPointer = 0;
            int index = 0;
            // The prompt layout is captured before Initialize is called, so the Prompt record is
            // sliced using the shape the design had when the call began. Reading data[0] requires
            // every prompt to hold at least one entry; an empty list throws here before the file
            // is opened.
            for (int i = 0; i < zacFile.startup.prompt.Length; i++)
            {
                promptDataItem[i] = zacFile.startup.prompt[i].data.Count;
                promptDataSize[i] = zacFile.startup.prompt[i].data[0].Length;
            }
            // A file that is not a design database is refused before the design is touched.
            if (!QueryData_ToZAC(fn, ref q))
                return false;
            // Called only after the file has been accepted; every case below writes into the
            // design prepared by this call.
            zacFile.Initialize(fn);
            
            for (int i = 0; i < q.Count; i++)
            {
                // Names are matched exactly and are case-sensitive; any name not listed falls
                // through to the default branch, which decodes indexed forms.
                switch (q[i].name)
                {
                    // Five bytes in order: start form, prompt font size, the two data delimiter
                    // bytes and the browse font size.
                    case "StartUp":
                        {
                            dataPointer = 0;
                            zacFile.startup.start_form = q[i].data[dataPointer++];
                            zacFile.startup.prompt_fontSize = q[i].data[dataPointer++];
                            zacFile.startup.data_delimiter[0] = q[i].data[dataPointer++];
                            zacFile.startup.data_delimiter[1] = q[i].data[dataPointer++];
                            zacFile.startup.browse_fontSize = q[i].data[dataPointer++];
                            break;
                        }
                    // The record is a run of fixed-width entries packed prompt after prompt. For
                    // example, with widths [20, 20] and counts [3, 3], prompt 0 takes bytes 0–59
                    // in three 20-byte blocks, and prompt 1 starts at byte 60 and ends at 119.
                    case "Prompt":
                        {
                            dataPointer = 0;
                            for (int j = 0; j < zacFile.startup.prompt.Length; j++)
                            {
                                for (int k = 0; k < promptDataItem[j]; k++)
                                {
                                    // A new array is made for each entry, so every block added to
                                    // a prompt list is a separate object.
                                    block = new byte[promptDataSize[j]];
                                    // Array.Copy throws if the record is shorter than the total of
                                    // counts times widths.
                                    Array.Copy(q[i].data, dataPointer, block, 0, block.Length);
                                    zacFile.startup.prompt[j].data.Add(block);
                                    dataPointer += block.Length;
                                }
                            }
                            break;
                        }
                    // The record is 53 bytes long: nine single-byte settings, a 20-byte upload
                    // dial number, one byte, a 20-byte download dial number and three more single
                    // bytes.
                    case "Initial":
                        {
                            dataPointer = 0;
                            zacFile.initial.Data_Deletion = q[i].data[dataPointer++];
                            zacFile.initial.Entry_Options = q[i].data[dataPointer++];
                            zacFile.initial.Stay_LCD_ms = q[i].data[dataPointer++];
                            zacFile.initial.Key_Click = q[i].data[dataPointer++];
                            zacFile.initial.Backlight = q[i].data[dataPointer++];
                            zacFile.initial.Backlight_Idle = q[i].data[dataPointer++];
                            zacFile.initial.Warning_Beep = q[i].data[dataPointer++];
                            zacFile.initial.Good_Read = q[i].data[dataPointer++];
                            zacFile.initial.Upload_Interface = q[i].data[dataPointer++];
                            // Copies into the existing Upload_DialNumber array, which must already
                            // hold at least 20 bytes; the copy fills the array in place and does
                            // not replace it.
                            Array.Copy(q[i].data,dataPointer, zacFile.initial.Upload_DialNumber, 0, 20);
                            dataPointer += 20;
                            
                            zacFile.initial.Download_Interface = q[i].data[dataPointer++];
                            Array.Copy(q[i].data, dataPointer, zacFile.initial.Download_DialNumber, 0, 20);
                            dataPointer += 20;
                            zacFile.initial.Baudrate = q[i].data[dataPointer++];
                            zacFile.initial.Modem_Speed = q[i].data[dataPointer++];
                            zacFile.initial.Corsor_Mode = q[i].data[dataPointer++];
                            break;
                        }
                    // One enable byte, followed by one byte for each entry of fn; the record
                    // length is 1 plus fn.Length.
                    case "Function_Key":
                        {
                            dataPointer = 0;
                            zacFile.function_key.enable = q[i].data[dataPointer++];
                            for (int j = 0; j < zacFile.function_key.fn.Length; j++)
                            {
                                zacFile.function_key.fn[j] = q[i].data[dataPointer++];
                            }
                            break;
                        }
                    // The record is 32 bytes long: a 10-byte password at offset 0, seventeen
                    // single-byte permission flags at offsets 10–26, and a 5-byte password at
                    // offset 27.
                    case "Security":
                        {
                            dataPointer = 0;
                            Array.Copy(q[i].data, dataPointer, zacFile.security.Password10, 0, 10);
                            dataPointer += 10;
                            zacFile.security.Settings = q[i].data[dataPointer++];
                            zacFile.security.EditData = q[i].data[dataPointer++];
                            zacFile.security.DeleteData = q[i].data[dataPointer++];
                            zacFile.security.SetDateTime = q[i].data[dataPointer++];
                            zacFile.security.LoadApplication = q[i].data[dataPointer++];
                            zacFile.security.LoadLookupFile = q[i].data[dataPointer++];
                            zacFile.security.KeyClick = q[i].data[dataPointer++];
                            zacFile.security.BarcodeGoodRead = q[i].data[dataPointer++];
                            zacFile.security.MobileLink = q[i].data[dataPointer++];
                            zacFile.security.UploadPort = q[i].data[dataPointer++];
                            zacFile.security.DownloadPort = q[i].data[dataPointer++];
                            zacFile.security.Baudrate = q[i].data[dataPointer++];
                            zacFile.security.Backlight = q[i].data[dataPointer++];
                            zacFile.security.DataDeletion = q[i].data[dataPointer++];
                            zacFile.security.EntryOptions = q[i].data[dataPointer++];
                            zacFile.security.WarningBeep = q[i].data[dataPointer++];
                            zacFile.security.AllowUploadAGX = q[i].data[dataPointer++];
                            Array.Copy(q[i].data, dataPointer, zacFile.security.Password5, 0, 5);
                            dataPointer += 5;

                            break;
                        }
                    // One save flag is followed by one group per data file. Each group holds an
                    // enable byte and then a filename of the length the destination array already
                    // has, so the groups are read back to back. For example, with 12-byte names,
                    // file j starts at offset 1 + 13·j.
                    case "DataFile":
                        {
                            dataPointer = 0;
                            zacFile.save_collect_data = q[i].data[dataPointer++];
                            for (int j = 0; j < zacFile.data_file.Length; j++)
                            {
                                zacFile.data_file[j].enable = q[i].data[dataPointer++];
                                Array.Copy(q[i].data, dataPointer, zacFile.data_file[j].filename, 0, zacFile.data_file[j].filename.Length);
                                dataPointer += zacFile.data_file[j].filename.Length;
                            }
                            break;
                        }
                    // The bytes are read strictly in sequence. Symbology settings come first, then
                    // four barcode-engine values, then the code ID pairs. Adding or removing a
                    // field shifts every byte after it.
                    case "Symbology":
                        {
                            dataPointer = 0;
                            zacFile.symbology.Code39.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Code39.STSP = q[i].data[dataPointer++];
                            zacFile.symbology.Code39.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Code39.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Code39.FullASCII = q[i].data[dataPointer++];
                            zacFile.symbology.Italian.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Italian.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.French.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.French.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.STSP = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.Qualification = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.Max = q[i].data[dataPointer++];
                            zacFile.symbology.Ind25.Min = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.STSP = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.Qualification = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.Max = q[i].data[dataPointer++];
                            zacFile.symbology.Inter25.Min = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.STSP = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.Qualification = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.Max = q[i].data[dataPointer++];
                            zacFile.symbology.Matrix25.Min = q[i].data[dataPointer++];
                            zacFile.symbology.Codabar.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Codabar.STSP = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.Qualification = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.Max = q[i].data[dataPointer++];
                            zacFile.symbology.Msi.Min = q[i].data[dataPointer++];
                            zacFile.symbology.Plessey.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Plessey.ConvertUK =q[i].data[dataPointer++];
                            zacFile.symbology.Plessey.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Code93.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.Addon2 = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.Addon5 = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.Convert_UPCA = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.System_Number = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.UPC_E1_Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Upce.UPC_E1_Triple_Check = q[i].data[dataPointer++];
                            zacFile.symbology.Ean8.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Ean8.Addon2 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean8.Addon5 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean8.ConvertEAN13 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean8.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.Addon2 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.Addon5 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.ISBN = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.ISSN = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.System_Number = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.UPCA_TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.Convert_UPCA_E13 = q[i].data[dataPointer++];
                            zacFile.symbology.Ean13a.GTIN = q[i].data[dataPointer++];
                            zacFile.symbology.Telepen.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Telepen.Orignal = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Expand.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Expand.CID = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Expand.AID = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Expand.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Expand.ECID = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Limit.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Limit.CID = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Limit.AID = q[i].data[dataPointer++];
                            zacFile.symbology.Gs1_Limit.TCD = q[i].data[dataPointer++];
                            zacFile.symbology.Code128.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Ean128.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Ean128.CID = q[i].data[dataPointer++];
                            zacFile.symbology.Ean128.Separate = q[i].data[dataPointer++];
                            zacFile.symbology.Isbt128.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Coop25.Enable = q[i].data[dataPointer++];
                            zacFile.symbology.Coop25.VCD = q[i].data[dataPointer++];
                            zacFile.symbology.Coop25.TCD = q[i].data[dataPointer++];
                            // Translation table for the scan mode byte. The stored byte is used
                            // directly as an index, so it must be between 0 and 8; any larger
                            // value throws IndexOutOfRangeException.
                            byte[] tempTrans = new byte[] { 0x04, 0x00, 0x04, 0x01, 0x02, 0x03, 0x04, 0x05, 0x04 };
                            zacFile.symbology.Negative_Barcode = q[i].data[dataPointer++];
                            zacFile.barcode.Scan_Mode = q[i].data[dataPointer++]; // mode interface is different between AGX and ZAC
                            // Replaces the raw byte with its table entry. The raw value is not
                            // kept anywhere else.
                            zacFile.barcode.Scan_Mode = tempTrans[zacFile.barcode.Scan_Mode];
                            zacFile.barcode.Read_Redundancy = q[i].data[dataPointer++];
                            zacFile.barcode.TimeOut = q[i].data[dataPointer++];
                            zacFile.barcode.Aiming_Duration = q[i].data[dataPointer++];
                            zacFile.symbology.CodeID_Enable = q[i].data[dataPointer++];
                            // Two ID bytes per code ID entry, read back to back after the CodeID
                            // enable byte.
                            for (int j = 0; j < zacFile.symbology.codeid.Length; j++)
                            {
                                zacFile.symbology.codeid[j].ID[0] = q[i].data[dataPointer++];
                                zacFile.symbology.codeid[j].ID[1] = q[i].data[dataPointer++];
                            }
                            break;
                        }
                    // Unlike the other records, this one is read at absolute offsets rather than
                    // with a running pointer. Some fields share a byte and are taken from it by
                    // bit position through Try_Bit. For example, byte 2 supplies the EAN settings
                    // (positions 0, 1, 5 and 7) and the add-on flags (positions 2 and 3).
                    case "CCD/Laser":
                        {
                            zacFile.barcode.ean.EAN13_Enable = Try_Bit(q[i].data[2], 0);
                            zacFile.barcode.ean.EAN8_Enable = Try_Bit(q[i].data[2], 1);
                            zacFile.barcode.ean.EAN13_SendCheckDigit = Try_Bit(q[i].data[2], 5);
                            zacFile.barcode.ean.EAN8_SendCheckDigit = Try_Bit(q[i].data[2], 7) ;
                            zacFile.barcode.upc.UPCA_Enable = Try_Bit(q[i].data[3], 0);
                            zacFile.barcode.upc.UPCE_Enable = Try_Bit(q[i].data[3], 1);
                            zacFile.barcode.upc.UPCA_LeadingZero = Try_Bit(q[i].data[3], 4);
                            zacFile.barcode.upc.UPCA_SendCheckDigit = Try_Bit(q[i].data[3], 5);
                            zacFile.barcode.upc.UPCE_LeadingZero = Try_Bit(q[i].data[3], 6);
                            zacFile.barcode.upc.UPCE_SendCheckDigit = Try_Bit(q[i].data[3], 7) ;
                            zacFile.barcode.ue.AddOn2 = Try_Bit(q[i].data[2], 2);
                            zacFile.barcode.ue.AddOn5 = Try_Bit(q[i].data[2], 3);
                            zacFile.barcode.ue.UPCE2A_Enable = Try_Bit(q[i].data[4], 0) ;
                            zacFile.barcode.ue.UPCA2E13_Enable = Try_Bit(q[i].data[4], 1);
                            zacFile.barcode.ue.ISBN_ISSNConversion = Try_Bit(q[i].data[4], 2);
                            zacFile.barcode.code39.Enable = Try_Bit(q[i].data[5], 0) ;
                            zacFile.barcode.code39.SendStartStopChar = Try_Bit(q[i].data[5], 1);
                            zacFile.barcode.code39.CheckDigitVerification = Try_Bit(q[i].data[5], 2);
                            zacFile.barcode.code39.SendCheckDigit = Try_Bit(q[i].data[5], 3);
                            zacFile.barcode.code39.FullCode39_Enable = Try_Bit(q[i].data[5], 4);
                            zacFile.barcode.code39.ITPRConversion = Try_Bit(q[i].data[5], 5);
                            zacFile.barcode.code39.ITPR_TransmitAChar = Try_Bit(q[i].data[5], 6);
                            zacFile.barcode.code39.ConcatenationEnable = Try_Bit(q[i].data[5], 7) ;
                            // Min and Max lengths sit in the two bytes after the flag byte of each
                            // symbology, as a whole byte each.
                            zacFile.barcode.code39.Min = q[i].data[6];
                            zacFile.barcode.code39.Max = q[i].data[7];	
                            zacFile.barcode.codabar.Enable = Try_Bit(q[i].data[8], 0) ;
                            zacFile.barcode.codabar.SendStartStopChar = Try_Bit(q[i].data[8], 1);
                            zacFile.barcode.codabar.SendCheckDigit = Try_Bit(q[i].data[8], 2);
                            zacFile.barcode.codabar.CheckDigitVerification = Try_Bit(q[i].data[8], 3);
                            // Codabar start/stop setting is the upper nibble of byte 8; e.g. 0x35
                            // >> 4 gives 3, while the lower bits supply the four flags above.
                            zacFile.barcode.codabar.STSP = q[i].data[8];
                            zacFile.barcode.codabar.STSP = (byte)(zacFile.barcode.codabar.STSP >> 4);
                            zacFile.barcode.codabar.Min = q[i].data[9];
                            zacFile.barcode.codabar.Max = q[i].data[10];
                            zacFile.barcode.interleave25.Enable = Try_Bit(q[i].data[11], 0);
                            zacFile.barcode.interleave25.SendCheckDigit = Try_Bit(q[i].data[11], 6);
                            zacFile.barcode.interleave25.CheckDigitVerification = Try_Bit(q[i].data[11], 7);
                            zacFile.barcode.interleave25.Min = q[i].data[12];
                            zacFile.barcode.interleave25.Max = q[i].data[13];
                            zacFile.barcode.interleave25.Fix1 = q[i].data[14];
                            zacFile.barcode.interleave25.Fix2 = q[i].data[15];
                            zacFile.barcode.code128.Enable = Try_Bit(q[i].data[16], 0);
                            zacFile.barcode.code128.FNC2_Enable = Try_Bit(q[i].data[16], 4);
                            zacFile.barcode.code128.CheckDigitEnable = Try_Bit(q[i].data[16], 6);
                            zacFile.barcode.code128.SendCheckDigit = Try_Bit(q[i].data[16], 7);
                            zacFile.barcode.code128.Min = q[i].data[17]; 
                            zacFile.barcode.code128.Max = q[i].data[18]; 
                            zacFile.barcode.code93.Enable = Try_Bit(q[i].data[19], 0);
                            zacFile.barcode.code93.CheckDigitEnable = Try_Bit(q[i].data[19], 2);
                            zacFile.barcode.code93.SendCheckDigit = Try_Bit(q[i].data[19], 3) ;
                            zacFile.barcode.code93.Min = q[i].data[20];
                            zacFile.barcode.code93.Max = q[i].data[21];
                            zacFile.barcode.chinapost.Enable = Try_Bit(q[i].data[22], 0);
                            zacFile.barcode.chinapost.Min = q[i].data[23]; 
                            zacFile.barcode.chinapost.Max = q[i].data[24];
                            zacFile.barcode.msi.Enable = Try_Bit(q[i].data[25], 0);
                            // MSI keeps the whole byte 25 as a flag value, alongside the Enable
                            // value derived from position 0 of the same byte.
                            zacFile.barcode.msi.MSI_Flag = q[i].data[25];
                            zacFile.barcode.msi.Min = q[i].data[26];
                            zacFile.barcode.msi.Max = q[i].data[27];
                            zacFile.barcode.standard25.ReadIATAEnable = Try_Bit(q[i].data[29], 0) ;
                            zacFile.barcode.standard25.Enable = Try_Bit(q[i].data[29], 1);
                            zacFile.barcode.standard25.SendCheckDigit = Try_Bit(q[i].data[29], 6);
                            zacFile.barcode.standard25.CheckDigitVerification = Try_Bit(q[i].data[29], 7);
                            zacFile.barcode.standard25.Min = q[i].data[30]; 
                            zacFile.barcode.standard25.Max = q[i].data[31]; 
                            zacFile.barcode.industry25.Enable = Try_Bit(q[i].data[32], 0);
                            zacFile.barcode.industry25.SendCheckDigit = Try_Bit(q[i].data[32], 6);
                            zacFile.barcode.industry25.CheckDigitVerification = Try_Bit(q[i].data[32], 7);
                            zacFile.barcode.industry25.Min = q[i].data[33];
                            zacFile.barcode.industry25.Max = q[i].data[34];
                            zacFile.barcode.rss14.Enable = Try_Bit(q[i].data[35], 0) ;	
                            zacFile.barcode.rss14.Limited_Enable = Try_Bit(q[i].data[35], 1);
                            zacFile.barcode.rss14.Expanded_Enable = Try_Bit(q[i].data[35], 2);
                            zacFile.barcode.rss14.RSS14E_Min = q[i].data[37]; 
                            zacFile.barcode.rss14.RSS14E_Max = q[i].data[38]; 
                            zacFile.barcode.code11.Enable = Try_Bit(q[i].data[42], 0);
                            zacFile.barcode.code11.SendCheckDigit = Try_Bit(q[i].data[42], 1) ;
                            zacFile.barcode.code11.CheckDigitVerification = Try_Bit(q[i].data[42], 4);
                            // The 1-or-2 check digit choice comes from bits 2–3 of byte 42 and is
                            // kept only when verification is on. For example, 0x1C & 0x0C is 0x0C,
                            // and shifted right by 2 it gives 3. When verification is off, the
                            // field is forced to 0.
                            if (zacFile.barcode.code11.CheckDigitVerification)
                                zacFile.barcode.code11.OneTwoCheckDigit = (byte)((q[i].data[42] & 0x0C) >> 2);
                            else zacFile.barcode.code11.OneTwoCheckDigit = 0;
                            zacFile.barcode.code11.Min = q[i].data[43];
                            zacFile.barcode.code11.Max = q[i].data[44];
                            zacFile.barcode.matrix25.Enable = Try_Bit(q[i].data[45], 0);
                            zacFile.barcode.matrix25.SendCheckDigit = Try_Bit(q[i].data[45], 6) ;
                            zacFile.barcode.matrix25.CheckDigitVerification = Try_Bit(q[i].data[45], 7);	
                            zacFile.barcode.matrix25.Min = q[i].data[46]; 
                            zacFile.barcode.matrix25.Max = q[i].data[47]; 
                            zacFile.barcode.telepen.Enable = Try_Bit(q[i].data[48], 0);
                            zacFile.barcode.telepen.Mode = Try_Bit(q[i].data[48], 1) ;
                            zacFile.barcode.telepen.Min = q[i].data[49];
                            zacFile.barcode.telepen.Max = q[i].data[50];
                            zacFile.barcode.ue.EAN8_To_EAN13 = Try_Bit(q[i].data[51], 1);
                            zacFile.barcode.ue.EAN13WithFirst0IDCode = Try_Bit(q[i].data[51], 2);
                            zacFile.barcode.ue.EAN13First0CantTransmitted = Try_Bit(q[i].data[51], 3);
                            // Two text entries, each a length byte followed by 10 text bytes: the
                            // first at offsets 200 and 201–210, the second at 212 and 213–222. The
                            // record must therefore be at least 223 bytes long.
                            zacFile.barcode.text[0].length = q[i].data[200];
                            Array.Copy(q[i].data, 201, zacFile.barcode.text[0].text, 0, 10);	
                            zacFile.barcode.text[1].length = q[i].data[212];
                            Array.Copy(q[i].data, 213, zacFile.barcode.text[1].text, 0, 10);	
                            zacFile.barcode.CodeID_Enable = q[i].data[110];
                            // Code ID entries start right after the enable byte at 110. Each entry
                            // takes three bytes (length, then two ID bytes), so entry j begins at
                            // 111 + 3·j.
                            dataPointer = 111;
                            for (int j = 0; j < zacFile.barcode.codeid.Length; j++)
                            {
                                zacFile.barcode.codeid[j].length = q[i].data[dataPointer++];
                                zacFile.barcode.codeid[j].ID[0] = q[i].data[dataPointer++];
                                zacFile.barcode.codeid[j].ID[1] = q[i].data[dataPointer++];
                            }         
                            break;
                        }
                    default:
                        // Names shorter than six characters are skipped. Longer ones are split
                        // into a prefix and a two-digit, 1-based index. For example, "Menu03"
                        // gives prefix "Menu" and index 2, and "LookUp12" gives "LookUp" and 11.
                        if (q[i].name.Length < 6)
                            break;
                        s = q[i].name.Substring(0, q[i].name.Length - 2);
                        // int.Parse throws FormatException if the last two characters are not
                        // digits. A suffix of "00" gives index -1, which fails when the arrays are
                        // indexed.
                        index = int.Parse(q[i].name.Substring(q[i].name.Length - 2, 2)) - 1;
                        switch (s)
                        {
                            // The header is 27 bytes: caption enable, font size, a 21-byte caption
                            // and four option bytes. Each item follows as a 21-byte prompt and one
                            // next byte, so item j starts at 27 + 22·j.
                            case "Menu": // form
                                {
                                    dataPointer = 0;
                                    zacFile.menu[index].caption_enable = q[i].data[dataPointer++];
                                    zacFile.menu[index].font_size = q[i].data[dataPointer++];
                                    Array.Copy(q[i].data, dataPointer, zacFile.menu[index].caption, 0, 21);
                                    dataPointer += 21;
                                    zacFile.menu[index].esc =q[i].data[dataPointer++];
                                    zacFile.menu[index].save_caption =q[i].data[dataPointer++];
                                    zacFile.menu[index].save_selected_item = q[i].data[dataPointer++];
                                    zacFile.menu[index].pass_down = q[i].data[dataPointer++];
                                    for (int j = 0; j < zacFile.menu[index].item.Length; j++)
                                    {
                                        Array.Copy(q[i].data, dataPointer, zacFile.menu[index].item[j].prompt, 0, 21);
                                        dataPointer += 21;
                                        zacFile.menu[index].item[j].next = q[i].data[dataPointer++];
                                    }
                                    break;
                                }
                            // The header is 10 bytes: seven option bytes, a two-byte total length
                            // and the key field byte. Each field after it takes three bytes
                            // (two-byte offset, one-byte length), so item j starts at 10 + 3·j.
                            case "LookUp": // lookup file form
                                {
                                    dataPointer = 0;
                                    zacFile.lookup[index].number_of_field = q[i].data[dataPointer++];
                                    zacFile.lookup[index].delimiter = q[i].data[dataPointer++];
                                    zacFile.lookup[index].can_be_uploaded = q[i].data[dataPointer++];
                                    zacFile.lookup[index].input_no_match = q[i].data[dataPointer++];
                                    zacFile.lookup[index].record_wrong = q[i].data[dataPointer++];
                                    zacFile.lookup[index].only_read_data_once = q[i].data[dataPointer++];
                                    zacFile.lookup[index].trim_space = q[i].data[dataPointer++];
                                    // BitConverter.ToUInt16 uses the machine's byte order. On
                                    // little-endian hardware the bytes 0x34 0x12 give 0x1234,
                                    // which is 4660.
                                    zacFile.lookup[index].total_length = BitConverter.ToUInt16(q[i].data,dataPointer);
                                    dataPointer += 2;
                                    zacFile.lookup[index].key_field = q[i].data[dataPointer++];
                                    for (int j = 0; j < zacFile.lookup[index].item.Length; j++)
                                    {
                                        zacFile.lookup[index].item[j].offset = BitConverter.ToUInt16(q[i].data,dataPointer);
                                        dataPointer += 2;
                                        zacFile.lookup[index].item[j].length = q[i].data[dataPointer++];
                                    }
                                    break;
                                }
                            // The header is six single bytes, then one byte per function key, then
                            // fourteen time-stamp bytes. Each item takes 75 bytes, so item j
                            // starts at 20 + fn.Length + 75·j.
                            case "Form": // function form
                                {
                                    dataPointer = 0;
                                    zacFile.form[index].font_size = q[i].data[dataPointer++];
                                    zacFile.form[index].esc = q[i].data[dataPointer++];
                                    zacFile.form[index].next = q[i].data[dataPointer++];
                                    zacFile.form[index].record = q[i].data[dataPointer++];
                                    zacFile.form[index].lookup = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp_index = q[i].data[dataPointer++];
                                    for (int j = 0; j < zacFile.form[index].fn.Length; j++)
                                    {
                                        zacFile.form[index].fn[j] = q[i].data[dataPointer++];
                                    }
                                    zacFile.form[index].stamp.dt_separate_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.dt_separate = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.year_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.year_format = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.month_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.day_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.date_separator_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.date_separator = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.date_style = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.hour_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.minute_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.second_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.time_separator_enable = q[i].data[dataPointer++];
                                    zacFile.form[index].stamp.time_separator = q[i].data[dataPointer++];
                                    // Per item: two single bytes, a 21-byte prompt, eight single
                                    // bytes, then three groups of one flag byte and 10 data bytes
                                    // (initial value, prefix, suffix). After that come five single
                                    // bytes, a 6-byte leading check code and two final bytes, 75
                                    // in total.
                                    for (int j = 0; j < zacFile.form[index].item.Length; j++)
                                    {
                                        zacFile.form[index].item[j].variable = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].data_type = q[i].data[dataPointer++];
                                        Array.Copy(q[i].data, dataPointer, zacFile.form[index].item[j].prompt, 0, 21);
                                        dataPointer += 21;
                                        zacFile.form[index].item[j].input_type = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].min = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].max = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].fix_data_enable = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].fix_data_length = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].aligns = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].init_value_enable = q[i].data[dataPointer++];
                                        Array.Copy(q[i].data, dataPointer, zacFile.form[index].item[j].init_value, 0, 10);
                                        dataPointer += 10;
                                        zacFile.form[index].item[j].add_prefix_enable = q[i].data[dataPointer++];
                                        Array.Copy(q[i].data, dataPointer, zacFile.form[index].item[j].add_prefix_code, 0, 10);
                                        dataPointer += 10;
                                        zacFile.form[index].item[j].add_suffix_enable = q[i].data[dataPointer++];
                                        Array.Copy(q[i].data, dataPointer, zacFile.form[index].item[j].add_suffix_code, 0, 10);
                                        dataPointer += 10;
                                        zacFile.form[index].item[j].input_mask = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].read_partial_barcode = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].start_position = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].max_length = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].check_leading_enable = q[i].data[dataPointer++];
                                        Array.Copy(q[i].data, dataPointer, zacFile.form[index].item[j].check_leading_code, 0, 6);
                                        dataPointer += 6;
                                        zacFile.form[index].item[j].cdv = q[i].data[dataPointer++];
                                        zacFile.form[index].item[j].auto_enter = q[i].data[dataPointer++];
                                    }
                                    break;
                                }
                            default:
                                break;
                        }
                            // Ends the outer default branch; names with an unrecognised prefix are
                            // skipped without error.
                            break;
                }

            }
            // Parse failures of a readable database surface as exceptions from the indexing and
            // copy calls.
            return ret;
        }
        /// <summary>
        /// Loads an AGX-format file into zacFile. Only files whose header text starts with "8000"
        /// are decoded. Any other header returns false, and a file that reads as empty returns true
        /// without changing zacFile.
        /// </summary>
        public bool LoadAGX_ToZAC(string fn, ref ZACFile zacFile)
        {
            byte[] cipher = new byte[0];
            byte[] block = new byte[0];
            string s = "";
            bool ret = true;

            // ReadFileToRawArray fills block with the file's bytes; block starts as an empty
            // array, so an unread file leaves its length at zero.
            ReadFileToRawArray(fn, ref block);
            if (block.Length > 0)
            {
                // Converts the first 12 bytes to text and keeps the first four characters as the
                // format tag.
                s = ASCII_ByteArray2Text(block, 0, 12);
                s = s.Substring(0, 4);
                switch (s)
                {
                    case "8000":
                        // The bundled agx resource is used as a template of full record length,
                        // and the file's bytes are written over its start.
                        cipher = RenraTro.Properties.Resources.agx;
                        // The copy covers whichever array is shorter. For example, with a
                        // 1000-byte template and a 600-byte file, bytes 0–599 come from the file
                        // and 600–999 keep the template values. A file longer than the template
                        // has its extra bytes dropped.
                        if (block.Length < cipher.Length)
                            for (int i = 0; i < block.Length; i++) { cipher[i] = block[i]; }
                        else for (int i = 0; i < cipher.Length; i++) { cipher[i] = block[i]; }
                        // Decoding is left to LoadCipher8000_ToZACFile, and its result becomes
                        // this method's result.
                        ret = LoadCipher8000_ToZACFile(fn,cipher, ref zacFile, true);
                        break;
                    default: ret = false; break;
                }
            }
            return ret;
        }
    }
}
