/*
 * Shows and stores the settings of the loaded design zacFile for the Settings, barcode and startup
 * prompt pages. The Initialize methods collect controls into the cbxFunc, chkFn and txtFn arrays
 * and set lengths and row heights, and the Load methods copy zacFile values into the controls.
 * Shared handlers then write each user change back into zacFile and call ZAC_Chenged(false),
 * returning before any write while Setting is true. Prompt editing uses shared state: a tvwPrompt
 * selection sets idxPrompt and fills lvwPrompt, a click sets idxWord and places the hidden
 * txtStartup_UserPrompt over that row, and Enter, Escape or leaving the box stores its text
 * through StoreUserPrompt.
 */
using System;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

namespace RenraTro
{
    public partial class frmMain : Form
    {
        //*************************************************
        //***** Settings **********************************
        //*************************************************
        private void Initial_Initialize()
        {
            // Every combo of the Initial tab starts at its first entry until LoadSetting shows the
            // design's values.
            cbxInit_DataDeletion.SelectedIndex = 0;
            cbxInit_EntryOptions.SelectedIndex = 0;
            cbxInit_StayLCD.SelectedIndex = 0;
            cbxInit_KeyClick.SelectedIndex = 0;
            cbxInit_Backlight.SelectedIndex = 0;
            cbxInit_Backlight_ms.SelectedIndex = 0;
            cbxInit_WarningBeep.SelectedIndex = 0;
            cbxInit_GoodRead.SelectedIndex = 0;
            cbxInit_CursorMode.SelectedIndex = 0;
        }

        /// <summary>
        /// LoadSetting and cbxSetting_SelectedIndexChanged index cbxFunc, so this must run before
        /// either of them.
        /// </summary>
        private void FuncKey_Initialize()
        {
            // cbxFunc[n] shows function_key.fn[n].
            cbxFunc[0] = cbxFunc_1;
            cbxFunc[1] = cbxFunc_2;
            cbxFunc[2] = cbxFunc_3;
            cbxFunc[3] = cbxFunc_4;
            cbxFunc[4] = cbxFunc_5;
            cbxFunc[5] = cbxFunc_6;
            cbxFunc[6] = cbxFunc_7;
            // Each slot the loop reaches must already hold one of the combos assigned above.
            for (int i = 0; i < cbxFunc.Length; i++)
                cbxFunc[i].SelectedIndex = 0;
        }

        /// <summary>
        /// MaxLength only limits typing; txtSetting_TextChanged writes the text into the matching
        /// password buffer.
        /// </summary>
        private void Security_Initialize()
        {
            // The passwords are stored in buffers of 10 and 5 bytes.
            txtSecurity_Password.MaxLength = 10;
            txtSecurity_Password5.MaxLength = 5;
        }

        /// <summary>
        /// LoadSetting, chkSetting_CheckedChanged and txtSetting_TextChanged index chkFn and txtFn,
        /// so this must run before them.
        /// </summary>
        private void DataFile_Initialize()
        {
            // chkFn[n] and txtFn[n] show data_file[n], Form0 first.
            CheckBox[] chk = new CheckBox[] { chkFn_Form0, chkFn_Form1, chkFn_Form2, chkFn_Form3, chkFn_Form4, chkFn_Form5, chkFn_Form6, chkFn_Form7, chkFn_Form8, chkFn_Form9 };
            TextBox[] txt = new TextBox[] { txtFn_Form0, txtFn_Form1, txtFn_Form2, txtFn_Form3, txtFn_Form4, txtFn_Form5, txtFn_Form6, txtFn_Form7, txtFn_Form8, txtFn_Form9 };
            // chk and txt hold ten controls each, and the loop indexes them by chkFn.Length, so
            // txtFn shares the same position for each data file.
            for (int i = 0; i < chkFn.Length; i++)
            {
                chkFn[i] = chk[i];
                txtFn[i] = txt[i];
                // A file name is a 16-byte buffer of printable characters without spaces.
                txtFn[i].MaxLength = 16;
                txtFn[i].KeyPress += Name_KeyPress;
            }
        }

        /// <summary>
        /// Shows zacFile.initial, function_key, security, data_file and save_collect_data. Each
        /// combo index is the stored value itself.
        /// </summary>
        private void LoadSetting()
        {
            // Each combo index is set to the stored byte, so a value past a combo's last entry
            // throws ArgumentOutOfRangeException; for example, Data_Deletion 3 needs at least four
            // entries.
            ZAC.INITIAL init = zacFile.initial;
            cbxInit_DataDeletion.SelectedIndex = init.Data_Deletion;
            cbxInit_EntryOptions.SelectedIndex = init.Entry_Options;
            // 0 means the message stays until a key is pressed; otherwise the combo shows the
            // stored time.
            rdoInit_Press.Checked = (init.Stay_LCD_ms == 0);
            rdoInit_StayLCD.Checked = (init.Stay_LCD_ms != 0);
            // With 0 the combo shows its first entry while rdoInit_Press is checked.
            cbxInit_StayLCD.SelectedIndex = init.Stay_LCD_ms;
            cbxInit_KeyClick.SelectedIndex = init.Key_Click;
            cbxInit_Backlight.SelectedIndex = init.Backlight;
            cbxInit_Backlight_ms.SelectedIndex = init.Backlight_Idle;
            cbxInit_WarningBeep.SelectedIndex = init.Warning_Beep;
            cbxInit_GoodRead.SelectedIndex = init.Good_Read;
            cbxInit_CursorMode.SelectedIndex = init.Corsor_Mode;

            // Only a stored 1 checks the box; any other byte leaves it unchecked, and the panel
            // follows the box.
            chkFunc.Checked = (zacFile.function_key.enable == 1);
            panFunction.Enabled = chkFunc.Checked;
            // fn needs at least as many entries as cbxFunc has combos.
            for (int i = 0; i < cbxFunc.Length; i++)
                cbxFunc[i].SelectedIndex = zacFile.function_key.fn[i];

            ZAC.SECURITY sec = zacFile.security;
            // The whole buffer length is passed, and txtSetting_TextChanged writes the edited text
            // back into the same buffer.
            txtSecurity_Password.Text = SiftArrayToString(sec.Password10, 0, sec.Password10.Length);
            txtSecurity_Password5.Text = SiftArrayToString(sec.Password5, 0, sec.Password5.Length);
            // Each security box is checked only for a stored 1; chkSetting_CheckedChanged stores 1
            // or 0.
            chkSecurity_Settings.Checked = (sec.Settings == 1);
            chkSecurity_EditData.Checked = (sec.EditData == 1);
            chkSecurity_DeleteData.Checked = (sec.DeleteData == 1);
            chkSecurity_SetDateTime.Checked = (sec.SetDateTime == 1);
            chkSecurity_LoadApplication.Checked = (sec.LoadApplication == 1);
            chkSecurity_LoadLookup.Checked = (sec.LoadLookupFile == 1);
            chkSecurity_KeyClick.Checked = (sec.KeyClick == 1);
            chkSecurity_BarcodeGoodRead.Checked = (sec.BarcodeGoodRead == 1);
            chkSecurity_MobileLink.Checked = (sec.MobileLink == 1);
            chkSecurity_UploadPort.Checked = (sec.UploadPort == 1);
            chkSecurity_DownloadPort.Checked = (sec.DownloadPort == 1);
            chkSecurity_Baudrate.Checked = (sec.Baudrate == 1);
            chkSecurity_Backlight.Checked = (sec.Backlight == 1);
            chkSecurity_DataDeletion.Checked = (sec.DataDeletion == 1);
            chkSecurity_EntryOption.Checked = (sec.EntryOptions == 1);
            chkSecurity_WarningBeep.Checked = (sec.WarningBeep == 1);
            chkSecurity_AllowUpload.Checked = (sec.AllowUploadAGX == 1);

            chkFn_SaveCollect.Checked = (zacFile.save_collect_data == 1);
            for (int i = 0; i < chkFn.Length; i++)
            {
                // data_file[i] pairs with chkFn[i] and txtFn[i], so data_file needs at least
                // chkFn.Length entries.
                chkFn[i].Checked = (zacFile.data_file[i].enable == 1);
                txtFn[i].Text = SiftArrayToString(zacFile.data_file[i].filename, 0, zacFile.data_file[i].filename.Length);
            }
        }

        /// <summary>
        /// Shared handler for the radios of the Startup and Settings pages; the radio that becomes
        /// checked stores what LoadStartUp and LoadSetting show.
        /// </summary>
        private void rdoSetting_CheckedChanged(object sender, EventArgs e)
        {
            // ReleaseFocus runs before the Setting check, so it runs during loading too.
            RadioButton sd = (RadioButton)sender;
            ReleaseFocus();
            // CheckedChanged fires both for the radio losing its check and for the one gaining it;
            // returning on unchecked means only the newly checked radio stores a value.
            if (Setting || !sd.Checked)
                return;
            switch (sd.Name)
            {
                // Form 1 is start form 0 and Menu 1 is 1.
                case "rdoStartUp_Form1": zacFile.startup.start_form = 0; break;
                case "rdoStartUp_Menu1": zacFile.startup.start_form = 1; break;
                // 0 means the message stays until a key is pressed.
                case "rdoInit_Press": zacFile.initial.Stay_LCD_ms = 0; break;
                // The current combo index is stored, so choosing this radio while the combo shows
                // its first entry stores 0, which LoadSetting shows again as rdoInit_Press.
                case "rdoInit_StayLCD": zacFile.initial.Stay_LCD_ms = (byte)cbxInit_StayLCD.SelectedIndex; break;
            }

            // Reached for any radio name, including one the switch does not match.
            ZAC_Chenged(false);
        }

        /// <summary>
        /// Shared handler for the combos of the Startup and Settings pages; each index is the
        /// stored value, as LoadStartUp and LoadSetting show it.
        /// </summary>
        private void cbxSetting_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            if (Setting)
                return;
            // An empty selection gives -1, which the cast turns into 255.
            byte index = (byte)sd.SelectedIndex;
            switch (sd.Name)
            {
                // Delimiter mode 0 stores no delimiter, mode 1 the first one only, mode 2 both.
                case "cbxStartup_Delimeter":
                case "cbxField_Delimiter_1":
                case "cbxField_Delimiter_2":
                    {
                        // Any of the three combos recomputes both bytes from the current state;
                        // for example, mode 1 with delimiter index 44 stores {44, 0}, and mode 2
                        // with a second index of 0 stores {first, 0}, which LoadStartUp shows as
                        // mode 1.
                        int mode = cbxStartup_Delimeter.SelectedIndex;
                        zacFile.startup.data_delimiter[0] = (byte)((mode >= 1) ? cbxField_Delimiter_1.SelectedIndex : 0);
                        zacFile.startup.data_delimiter[1] = (byte)((mode == 2) ? cbxField_Delimiter_2.SelectedIndex : 0);
                        break;
                    }
                case "cbxInit_DataDeletion": zacFile.initial.Data_Deletion = index; break;
                case "cbxInit_EntryOptions": zacFile.initial.Entry_Options = index; break;
                case "cbxInit_StayLCD":
                    {
                        // While rdoInit_Press is checked the combo change is ignored, so
                        // Stay_LCD_ms stays 0.
                        if (rdoInit_StayLCD.Checked)
                            zacFile.initial.Stay_LCD_ms = index;
                        break;
                    }
                case "cbxInit_KeyClick": zacFile.initial.Key_Click = index; break;
                case "cbxInit_Backlight": zacFile.initial.Backlight = index; break;
                case "cbxInit_Backlight_ms": zacFile.initial.Backlight_Idle = index; break;
                case "cbxInit_WarningBeep": zacFile.initial.Warning_Beep = index; break;
                case "cbxInit_GoodRead": zacFile.initial.Good_Read = index; break;
                case "cbxInit_CursorMode": zacFile.initial.Corsor_Mode = index; break;
                // cbxFunc[n] stores function_key.fn[n].
                default: zacFile.function_key.fn[Array.IndexOf(cbxFunc, sd)] = index; break;
            }

            ZAC_Chenged(false);
        }

        /// <summary>
        /// Shared handler for the check boxes of the Settings page; checked is stored as 1.
        /// </summary>
        private void chkSetting_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                // This first switch runs before the Setting check, so panFunction follows chkFunc
                // even while values are being loaded.
                case "chkFunc": panFunction.Enabled = sd.Checked; break;
            }

            if (Setting)
                return;
            byte value = (byte)(sd.Checked ? 1 : 0);
            switch (sd.Name)
            {
                case "chkFunc": zacFile.function_key.enable = value; break;
                case "chkSecurity_Settings": zacFile.security.Settings = value; break;
                case "chkSecurity_EditData": zacFile.security.EditData = value; break;
                case "chkSecurity_DeleteData": zacFile.security.DeleteData = value; break;
                case "chkSecurity_SetDateTime": zacFile.security.SetDateTime = value; break;
                case "chkSecurity_LoadApplication": zacFile.security.LoadApplication = value; break;
                case "chkSecurity_LoadLookup": zacFile.security.LoadLookupFile = value; break;
                case "chkSecurity_KeyClick": zacFile.security.KeyClick = value; break;
                case "chkSecurity_BarcodeGoodRead": zacFile.security.BarcodeGoodRead = value; break;
                case "chkSecurity_MobileLink": zacFile.security.MobileLink = value; break;
                case "chkSecurity_UploadPort": zacFile.security.UploadPort = value; break;
                case "chkSecurity_DownloadPort": zacFile.security.DownloadPort = value; break;
                case "chkSecurity_Baudrate": zacFile.security.Baudrate = value; break;
                case "chkSecurity_Backlight": zacFile.security.Backlight = value; break;
                case "chkSecurity_DataDeletion": zacFile.security.DataDeletion = value; break;
                case "chkSecurity_EntryOption": zacFile.security.EntryOptions = value; break;
                case "chkSecurity_WarningBeep": zacFile.security.WarningBeep = value; break;
                case "chkSecurity_AllowUpload": zacFile.security.AllowUploadAGX = value; break;
                case "chkFn_SaveCollect": zacFile.save_collect_data = value; break;
                // chkFn[n] stores data_file[n].enable.
                default: zacFile.data_file[Array.IndexOf(chkFn, sd)].enable = value; break;
            }

            ZAC_Chenged(false);
        }

        /// <summary>
        /// Shared handler for the passwords and data file names: the text fills its buffer,
        /// padded with zero bytes.
        /// </summary>
        private void txtSetting_TextChanged(object sender, EventArgs e)
        {
            TextBox sd = (TextBox)sender;
            // Unlike the other shared handlers, this one calls no ReleaseFocus, so typing keeps
            // the focus in the box.
            if (Setting)
                return;
            switch (sd.Name)
            {
                case "txtSecurity_Password": StrToByteArray(sd.Text, ref zacFile.security.Password10); break;
                case "txtSecurity_Password5": StrToByteArray(sd.Text, ref zacFile.security.Password5); break;
                // txtFn[n] stores data_file[n].filename.
                default: StrToByteArray(sd.Text, ref zacFile.data_file[Array.IndexOf(txtFn, sd)].filename); break;
            }

            ZAC_Chenged(false);
        }

        //*************************************************
        //***** Barcode ***********************************
        //*************************************************
        private void CCD_Initialize()
        {
            ImageList imageList = new ImageList(this.components);
            // Like the other list views: the empty 1x22 image list only sets the row height.
            imageList.ImageSize = new Size(1, 22);
            imageList.TransparentColor = Color.Transparent;
            lvwLaser.SmallImageList = imageList;
            // LockColumnWidth is attached here, as on lvwPrompt, so the laser list keeps its
            // column widths.
            lvwLaser.ColumnWidthChanging += LockColumnWidth;
            // The list must already hold at least one item, or this throws.
            lvwLaser.Items[0].Selected = true;
        }

        /// <summary>
        /// Shows zacFile.barcode on the barcode page, the inverse of what the check box and combo
        /// handlers store. The tree handler holds Setting, so nothing is written back; the
        /// handlers' first switch still enables the dependent controls. Length combos are set by
        /// their text, which is the stored number.
        /// </summary>
        private void LoadBarcode()
        {
            ZAC.Barcode bar = zacFile.barcode;
            chkLaser_CodeID.Checked = (bar.CodeID_Enable == 1);
            cbxLaser_ScanMode.SelectedIndex = bar.Scan_Mode;
            // cbxLaser_SelectedIndexChanged reads this text back with byte.Parse.
            cbxLaser_TimeOut.Text = bar.TimeOut.ToString();

            chkLEAN8_Enable.Checked = bar.ean.EAN8_Enable;
            chkLEAN8_SendCheckDigit.Checked = bar.ean.EAN8_SendCheckDigit;
            chkLEAN13_Enable.Checked = bar.ean.EAN13_Enable;
            chkLEAN13_SendCheckDigit.Checked = bar.ean.EAN13_SendCheckDigit;

            chkLUPCA_Enable.Checked = bar.upc.UPCA_Enable;
            chkLUPCA_LeadingZero.Checked = bar.upc.UPCA_LeadingZero;
            chkLUPCA_SendCheckDigit.Checked = bar.upc.UPCA_SendCheckDigit;
            chkLUPCE_Enable.Checked = bar.upc.UPCE_Enable;
            chkLUPCE_LeadingZero.Checked = bar.upc.UPCE_LeadingZero;
            chkLUPCE_SendCheckDigit.Checked = bar.upc.UPCE_SendCheckDigit;

            chkUE_1.Checked = bar.ue.UPCE2A_Enable;
            chkUE_2.Checked = bar.ue.UPCA2E13_Enable;
            chkUE_3.Checked = bar.ue.ISBN_ISSNConversion;
            chkUE_4.Checked = bar.ue.EAN8_To_EAN13;
            chkUE_5.Checked = bar.ue.EAN13First0CantTransmitted;

            chkLC39_Enable.Checked = bar.code39.Enable;
            chkC39_1.Checked = bar.code39.SendStartStopChar;
            chkC39_2.Checked = bar.code39.CheckDigitVerification;
            chkC39_3.Checked = bar.code39.SendCheckDigit;
            // The send-check-digit box is enabled only while verification is on; the same pairing
            // is repeated for each symbology below.
            chkC39_3.Enabled = bar.code39.CheckDigitVerification;
            chkC39_4.Checked = bar.code39.FullCode39_Enable;
            chkC39_5.Checked = bar.code39.ITPRConversion;
            chkC39_6.Checked = bar.code39.ITPR_TransmitAChar;
            chkC39_7.Checked = bar.code39.ConcatenationEnable;
            cbxC39_Min.Text = bar.code39.Min.ToString();
            cbxC39_Max.Text = bar.code39.Max.ToString();

            chkLCodabar_Enable.Checked = bar.codabar.Enable;
            chkLCodabar_1.Checked = bar.codabar.SendStartStopChar;
            chkLCodabar_2.Checked = bar.codabar.SendCheckDigit;
            chkLCodabar_3.Checked = bar.codabar.CheckDigitVerification;
            chkLCodabar_2.Enabled = bar.codabar.CheckDigitVerification;
            // The handler stores STSP as the combo index plus 6.
            cbxLCodabar_STSP.SelectedIndex = (bar.codabar.STSP >= 6 && bar.codabar.STSP <= 9) ? bar.codabar.STSP - 6 : 0;
            cbxLCodabar_Min.Text = bar.codabar.Min.ToString();
            cbxLCodabar_Max.Text = bar.codabar.Max.ToString();

            chkLITF25_Enable.Checked = bar.interleave25.Enable;
            chkLITF25_1.Checked = bar.interleave25.SendCheckDigit;
            chkLITF25_2.Checked = bar.interleave25.CheckDigitVerification;
            chkLITF25_1.Enabled = bar.interleave25.CheckDigitVerification;
            cbxLITF25_Fix1.Text = bar.interleave25.Fix1.ToString();
            cbxLITF25_Fix2.Text = bar.interleave25.Fix2.ToString();
            cbxLITF25_Min.Text = bar.interleave25.Min.ToString();
            cbxLITF25_Max.Text = bar.interleave25.Max.ToString();

            chkLC128_Enable.Checked = bar.code128.Enable;
            chkLC128_1.Checked = bar.code128.FNC2_Enable;
            chkLC128_2.Checked = bar.code128.SendCheckDigit;
            chkLC128_3.Checked = bar.code128.CheckDigitEnable;
            chkLC128_2.Enabled = bar.code128.CheckDigitEnable;
            cbxLC128_Min.Text = bar.code128.Min.ToString();
            cbxLC128_Max.Text = bar.code128.Max.ToString();

            chkLC93_Enable.Checked = bar.code93.Enable;
            chkLC93_1.Checked = bar.code93.CheckDigitEnable;
            chkLC93_2.Checked = bar.code93.SendCheckDigit;
            chkLC93_2.Enabled = bar.code93.CheckDigitEnable;
            cbxLC93_Min.Text = bar.code93.Min.ToString();
            cbxLC93_Max.Text = bar.code93.Max.ToString();

            chkLCP_Enable.Checked = bar.chinapost.Enable;
            cbxLCP_Min.Text = bar.chinapost.Min.ToString();
            cbxLCP_Max.Text = bar.chinapost.Max.ToString();

            chkLMSI_Enable.Checked = bar.msi.Enable;
            // The inverse of the check-digit mode table in cbxLMSI_SelectedIndexChanged; bit 0 is
            // the enable bit, and any other flag shows the first entry.
            int msi = Array.IndexOf(new int[] { 1, 133, 197, 131, 203, 195 }, bar.msi.MSI_Flag | 1);
            cbxLMSI_1.SelectedIndex = (msi < 0) ? 0 : msi;
            // The second label shows for entries 1 to 5, and the third only for entries 3 to 5.
            lblLMSI_2.Visible = (cbxLMSI_1.SelectedIndex > 0);
            lblLMSI_3.Visible = (cbxLMSI_1.SelectedIndex > 2);
            cbxLMSI_Min.Text = bar.msi.Min.ToString();
            cbxLMSI_Max.Text = bar.msi.Max.ToString();

            chkLS25_Enable.Checked = bar.standard25.Enable;
            chkLS25_1.Checked = bar.standard25.ReadIATAEnable;
            chkLS25_2.Checked = bar.standard25.SendCheckDigit;
            chkLS25_3.Checked = bar.standard25.CheckDigitVerification;
            chkLS25_2.Enabled = bar.standard25.CheckDigitVerification;
            cbxLS25_Min.Text = bar.standard25.Min.ToString();
            cbxLS25_Max.Text = bar.standard25.Max.ToString();

            chkLI25_Enable.Checked = bar.industry25.Enable;
            chkLI25_1.Checked = bar.industry25.SendCheckDigit;
            chkLI25_2.Checked = bar.industry25.CheckDigitVerification;
            chkLI25_1.Enabled = bar.industry25.CheckDigitVerification;
            cbxLI25_Min.Text = bar.industry25.Min.ToString();
            cbxLI25_Max.Text = bar.industry25.Max.ToString();

            chkLRSS14_Enable.Checked = bar.rss14.Enable;
            chkLRSS14L_Enable.Checked = bar.rss14.Limited_Enable;
            chkLRSS14E_Enable.Checked = bar.rss14.Expanded_Enable;
            cbxLRSS14E_Min.Text = bar.rss14.RSS14E_Min.ToString();
            cbxLRSS14E_Max.Text = bar.rss14.RSS14E_Max.ToString();

            chkLC11_Enable.Checked = bar.code11.Enable;
            chkLC11_1.Checked = bar.code11.SendCheckDigit;
            chkLC11_2.Checked = bar.code11.CheckDigitVerification;
            chkLC11_1.Enabled = bar.code11.CheckDigitVerification;
            // The handler stores index 0 as 1 and index 1 as 3.
            cbxLC11_nCheck.SelectedIndex = (bar.code11.OneTwoCheckDigit == 3) ? 1 : 0;
            cbxLC11_Min.Text = bar.code11.Min.ToString();
            cbxLC11_Max.Text = bar.code11.Max.ToString();

            chkLMartix25_Enable.Checked = bar.matrix25.Enable;
            chkLMartix25_1.Checked = bar.matrix25.SendCheckDigit;
            chkLMartix25_2.Checked = bar.matrix25.CheckDigitVerification;
            chkLMartix25_1.Enabled = bar.matrix25.CheckDigitVerification;
            cbxLMartix25_Min.Text = bar.matrix25.Min.ToString();
            cbxLMartix25_Max.Text = bar.matrix25.Max.ToString();

            chkLTelepen_Enable.Checked = bar.telepen.Enable;
            // Mode true is the first entry.
            cbxTelepen_Mode.SelectedIndex = bar.telepen.Mode ? 0 : 1;
            cbxLTelepen_Min.Text = bar.telepen.Min.ToString();
            cbxLTelepen_Max.Text = bar.telepen.Max.ToString();

            // text[0] is shown as the preamble and text[1] as the postamble.
            txtLaser_Preambe.Text = ArrayToPrompting(bar.text[0].text, 0, bar.text[0].text.Length);
            txtLaser_Postambe.Text = ArrayToPrompting(bar.text[1].text, 0, bar.text[1].text.Length);
        }

        /// <summary>
        /// Shared handler for the scan mode (stored as its index) and time-out combos.
        /// </summary>
        private void cbxLaser_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLaser_ScanMode": zacFile.barcode.Scan_Mode = (byte)sd.SelectedIndex; break;
                // The combo text is parsed, so text that is not a whole number from 0 to 255
                // throws FormatException or OverflowException.
                case "cbxLaser_TimeOut": zacFile.barcode.TimeOut = byte.Parse(sd.Text); break;
            }

            ZAC_Chenged(false);
        }

        //*************************************************
        //***** Startup prompts ***************************
        //*************************************************
        /// <summary>
        /// The prompt texts of the built-in template, shown beside the design's own texts.
        /// </summary>
        private ZAC.ZACFile defFile;

        /// <summary>
        /// A tvwPrompt node whose Tag is a number shows that prompt (the ZAC.ENUM_PROMPT order) in
        /// lvwPrompt: one row per text, the template's text first and the design's text second.
        /// </summary>
        private void tvwPrompt_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // The editor is hidden and idxWord reset before the rows are rebuilt, because both
            // belong to the previously selected prompt.
            txtStartup_UserPrompt.Hide();
            SelectedTreeNode(tvwPrompt, ref nodePrompt);
            lvwPrompt.Items.Clear();
            idxWord = -1;
            // A node with no Tag, or a Tag that is not numeric, leaves the list empty.
            if (e.Node.Tag == null || !IsNumeric(e.Node.Tag.ToString()))
                return;
            // A null prompt list means the template has not been loaded yet, so the resource is
            // read only once.
            if (defFile.startup.prompt == null)
            {
                defFile.Initialize(Application.StartupPath + "\\New File.ZAC");
                zac.LoadZAC_FromResource(ref defFile);
            }
            // idxPrompt is shared with lvwPrompt_Click and StoreUserPrompt, which read the same
            // prompt entry.
            idxPrompt = int.Parse(e.Node.Tag.ToString());
            for (int i = 0; i < zacFile.startup.prompt[idxPrompt].data.Count; i++)
            {
                byte[] data = zacFile.startup.prompt[idxPrompt].data[i];
                // The template entry is converted over the design entry's length, and a design
                // entry past the template's count shows an empty first column; for example, five
                // design entries against three template entries leave rows 4 and 5 blank on the
                // left.
                string text = (i < defFile.startup.prompt[idxPrompt].data.Count) ? ArrayToPrompting(defFile.startup.prompt[idxPrompt].data[i], 0, data.Length) : "";
                ListViewItem item = lvwPrompt.Items.Add(text);
                // Without this, the sub-items would take the item's style instead of their own.
                item.UseItemStyleForSubItems = false;
                item.SubItems.Add(ArrayToPrompting(data, 0, data.Length));
            }
        }

        private void lvwPrompt_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (lvwPrompt.SelectedItems.Count <= 0) return;
            SelectedIndex(lvwPrompt, ref idxWord);
        }

        private void lvwPrompt_MouseDown(object sender, MouseEventArgs e)
        {
            // The Click handler that follows reads this item and X position.
            selectedItem = lvwPrompt.GetItemAt(e.X, e.Y);
            X_Axis = e.X;
        }

        private void lvwPrompt_Click(object sender, EventArgs e)
        {
            // Only the user column (the second) is edited, over the clicked row.
            if (selectedItem == null || X_Axis < lvwPrompt.Columns[0].Width) return;
            idxWord = selectedItem.Index;
            // The editor length is the smaller of the stored buffer and the font limit for this
            // prompt; for example, a 20-byte buffer with a limit of 16 allows 16 characters.
            int length = zacFile.startup.prompt[idxPrompt].data[idxWord].Length;
            // prompt_fontSize 0 selects the large font table; any other value selects the small
            // one.
            int[] fontSize = (zacFile.startup.prompt_fontSize == 0) ? FontSize_Large : FontSize_Small;
            txtStartup_UserPrompt.Size = new Size(lvwPrompt.Columns[1].Width, selectedItem.Bounds.Height);
            // The box starts after the first column, offset by the row's own bounds, so it covers
            // the user column of the clicked row.
            txtStartup_UserPrompt.Location = new Point(lvwPrompt.Columns[0].Width + selectedItem.Bounds.X, selectedItem.Bounds.Y);
            txtStartup_UserPrompt.MaxLength = Math.Min(length, fontSize[idxPrompt]);
            txtStartup_UserPrompt.Text = selectedItem.SubItems[1].Text;
            txtStartup_UserPrompt.Show();
            txtStartup_UserPrompt.SelectAll();
            txtStartup_UserPrompt.Focus();
        }

        private void lvwPrompt_MouseWheel(object sender, MouseEventArgs e)
        {
            // The editor sits at fixed coordinates inside the list, so it is hidden before the
            // rows scroll away beneath it; the text is not stored here.
            if (selectedItem != null)
            {
                txtStartup_UserPrompt.Hide();
                ReleaseFocus();
            }
        }

        private void txtStartup_UserPrompt_KeyDown(object sender, KeyEventArgs e)
        {
            // Escape stores the text just as Return does; neither key discards the edit.
            if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Escape)
            {
                StoreUserPrompt();
                txtStartup_UserPrompt.Hide();
                ReleaseFocus();
            }
        }

        private void txtStartup_UserPrompt_Leave(object sender, EventArgs e)
        {
            if (selectedItem != null)
            {
                // Enter or Escape has already stored the text and hidden the box.
                if (lvwPrompt.Items[idxWord].SubItems[1].Text != txtStartup_UserPrompt.Text)
                    StoreUserPrompt();
                txtStartup_UserPrompt.Hide();
                ReleaseFocus();
            }
        }

        /// <summary>
        /// Writes the editor's text into the row and into zacFile.startup.prompt, padded with zero
        /// bytes to the stored length.
        /// </summary>
        private void StoreUserPrompt()
        {
            // idxPrompt and idxWord must still point at the row being edited, as lvwPrompt_Click
            // set them.
            byte[] data = zacFile.startup.prompt[idxPrompt].data[idxWord];
            // The row is updated together with the stored bytes, so the list shows what zacFile
            // now holds.
            lvwPrompt.Items[idxWord].SubItems[1].Text = txtStartup_UserPrompt.Text;
            PromptingToArray(txtStartup_UserPrompt.Text, ref data);
            ZAC_Chenged(false);
        }
    }
}
