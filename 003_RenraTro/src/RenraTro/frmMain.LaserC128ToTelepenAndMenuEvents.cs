/*
 * Keeps the in-memory configuration in zacFile in step with the laser barcode controls of the main
 * form, and sets up the in-place editors of the menu list view. Each symbology has one
 * CheckedChanged handler for its check boxes and one SelectedIndexChanged handler for its combo
 * boxes, and the sender's Name tells the controls apart. Each handler first adjusts dependent
 * controls. It then returns early if the form's Setting flag is raised; otherwise it writes the
 * new value into zacFile.barcode, for some symbologies also into zacFile.symbology, and calls
 * ZAC_Chenged(false). When a handler changes a dependent control itself, it raises Setting around
 * that change so the nested event only updates the UI. Menu_Initialize sets the row height of
 * lvwMenu and then calls AddMenuEvents, which creates the hidden editors.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace RenraTro
{
	public partial class frmMain : Form
	{


        /// <summary>
        /// Shared by the Code 128 check boxes. The branch is chosen by the sender's Name string, so
        /// a control renamed in the designer falls into the default branch and its value is no
        /// longer stored.
        /// </summary>
        private void chkLC128_CheckedChanged(object sender, EventArgs e)
        {
            // The cast throws InvalidCastException if this handler is wired to anything other than
            // a CheckBox.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            // This first switch only changes the enablement of dependent controls. It runs even
            // while Setting is true, so when the form fills its controls from zacFile, the group
            // box and the check-digit label still match the boxes.
            switch (sd.Name)
            {
                case "chkLC128_Enable":
                    {
                        gbxLC128.Enabled = sd.Checked;
                        break;
                    }
                case "chkLC128_1":
                    {
                        break;
                    }
                case "chkLC128_2":
                    {
                        lblLC128_2.Enabled = sd.Checked;
                        break;
                    }
                case "chkLC128_3":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            // Setting is raised while controls are changed by code rather than by the user.
            // Returning here keeps those changes from being written back into zacFile and from
            // calling ZAC_Chenged.
            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLC128_Enable":
                    {
                        // The enable state is kept twice: as a bool in zacFile.barcode and as a
                        // byte in zacFile.symbology, 1 when checked and 0 when not. Both must be
                        // set together or the two copies disagree.
                        zacFile.barcode.code128.Enable = sd.Checked;
                        zacFile.symbology.Code128.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLC128_1":
                    {
                        zacFile.barcode.code128.FNC2_Enable = sd.Checked;
                        break;
                    }
                case "chkLC128_2":
                    {
                        zacFile.barcode.code128.SendCheckDigit = sd.Checked;
                        break;
                    }
                case "chkLC128_3":
                    {
                        zacFile.barcode.code128.CheckDigitEnable = sd.Checked;
                        // Sending the check digit depends on verifying it. Setting is raised
                        // before chkLC128_2 is changed, so the nested CheckedChanged call only
                        // disables lblLC128_2 and then returns. SendCheckDigit is cleared directly
                        // on the next lines instead.
                        Setting = true;
                        // Example: unchecking chkLC128_3 stores CheckDigitEnable false, disables
                        // chkLC128_2, stores SendCheckDigit false and unchecks chkLC128_2. The
                        // nested event from that uncheck then disables lblLC128_2.
                        chkLC128_2.Enabled = zacFile.barcode.code128.CheckDigitEnable;
                        if (!zacFile.barcode.code128.CheckDigitEnable)
                        {
                            zacFile.barcode.code128.SendCheckDigit = false;
                            chkLC128_2.Checked = false;
                        }

                        // Setting must be lowered again here. If it stayed true, every later
                        // handler would return before saving anything.
                        Setting = false;
                        break;
                    }
            }

            // Reached only when Setting was false on entry, so a single user change calls
            // ZAC_Chenged once, even when dependent controls were also changed.
            ZAC_Chenged(false);
        }

        // CODE 128 Len Changed
        private void cbxLC128_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The Min and Max combos share this handler. The first switch has no UI work for them
            // and only keeps the two-phase shape of the other handlers.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLC128_Min":
                case "cbxLC128_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLC128_Min":
                    {
                        // byte.Parse throws FormatException for text that is not a number and
                        // OverflowException for numbers outside 0 to 255, so every item in these
                        // combos must be such a number. Code 128 lengths are written only to
                        // zacFile.barcode; no symbology field is set.
                        zacFile.barcode.code128.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLC128_Max":
                    {
                        zacFile.barcode.code128.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // CODE 93 Changed
        private void chkLC93_CheckedChanged(object sender, EventArgs e)
        {
            // Same two-phase pattern as Code 128, but here chkLC93_1 is the verification box and
            // chkLC93_2 the send box, the reverse of the Code 128 numbering.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLC93_Enable":
                    {
                        gbxLC93.Enabled = sd.Checked;
                        break;
                    }
                case "chkLC93_1":
                    {
                        break;
                    }
                case "chkLC93_2":
                    {
                        // The send box drives lblLC93_3. Its nested event, raised when the
                        // verification branch below unchecks it, therefore also disables that
                        // label.
                        lblLC93_3.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLC93_Enable":
                    {
                        zacFile.barcode.code93.Enable = sd.Checked;
                        zacFile.symbology.Code93.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLC93_1":
                    {
                        zacFile.barcode.code93.CheckDigitEnable = sd.Checked;
                        // Setting covers the programmatic uncheck of chkLC93_2, so that box's
                        // handler neither writes SendCheckDigit nor calls ZAC_Chenged a second
                        // time; the model value is cleared directly.
                        Setting = true;
                        chkLC93_2.Enabled = zacFile.barcode.code93.CheckDigitEnable;
                        if (!zacFile.barcode.code93.CheckDigitEnable)
                        {
                            zacFile.barcode.code93.SendCheckDigit = false;
                            chkLC93_2.Checked = false;
                        }

                        Setting = false;
                        break;
                    }
                case "chkLC93_2":
                    {
                        zacFile.barcode.code93.SendCheckDigit = sd.Checked;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // CODE 93 Len Changed
        private void cbxLC93_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Code 93 lengths are written only to zacFile.barcode.code93. Text that is not a
            // number from 0 to 255 makes byte.Parse throw before anything is stored.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLC93_Min":
                case "cbxLC93_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLC93_Min":
                    {
                        zacFile.barcode.code93.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLC93_Max":
                    {
                        zacFile.barcode.code93.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // CHINA POST Changed
        private void chkLCP_CheckedChanged(object sender, EventArgs e)
        {
            // China Post has a single check box here. Its enable state is stored only as a bool in
            // zacFile.barcode, with no symbology copy.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLCP_Enable":
                    {
                        gbxLCP.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLCP_Enable":
                    {
                        zacFile.barcode.chinapost.Enable = sd.Checked;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // CHINA POST Len Changed
        private void cbxLCP_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Same Min/Max pattern as the other symbologies; only zacFile.barcode.chinapost is
            // updated.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLCP_Min":
                case "cbxLCP_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLCP_Min":
                    {
                        zacFile.barcode.chinapost.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLCP_Max":
                    {
                        zacFile.barcode.chinapost.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // MSI Changed
        private void chkLMSI_CheckedChanged(object sender, EventArgs e)
        {
            // Only the enable box is handled for MSI. Turning it on or off also resets the MSI
            // type selection, as shown below.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLMSI_Enable":
                    {
                        gbxLMSI.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLMSI_Enable":
                    {
                        zacFile.barcode.msi.Enable = sd.Checked;
                        zacFile.symbology.Msi.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        // Resetting the type combo to index 0 raises cbxLMSI_SelectedIndexChanged,
                        // but only when the index actually changes. With Setting false, that
                        // handler takes its default branch: it stores MSI_Flag 1, hides both
                        // labels and calls ZAC_Chenged.
                        cbxLMSI_1.SelectedIndex = 0;
                        // MSI_Flag is also set to 1 here because no SelectedIndexChanged event is
                        // raised when the combo was already at index 0.
                        zacFile.barcode.msi.MSI_Flag = 1;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // MSI Changed
        private void cbxLMSI_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The MSI type combo and the Min/Max combos share this handler.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLMSI_1":
                    {
                        break;
                    }
                // Unlike the other length handlers, MSI Min and Max are parsed into
                // zacFile.barcode.msi here, before the Setting check, so they are stored even
                // while the form fills its controls. The zacFile.symbology copy is written only in
                // the second switch.
                case "cbxLMSI_Min":
                    {
                        zacFile.barcode.msi.Min = byte.Parse(cbxLMSI_Min.Text);
                        break;
                    }
                case "cbxLMSI_Max":
                    {
                        zacFile.barcode.msi.Max = byte.Parse(cbxLMSI_Max.Text);
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLMSI_1":
                    {
                        // The selected index chooses the stored MSI_Flag value and which labels
                        // show. Indices 1 and 2 show lblLMSI_2 only, and indices 3 to 5 show both
                        // labels. Index 0, or any other index including -1 when nothing is
                        // selected, stores 1 and hides both. Example: index 4 stores 203 and shows
                        // lblLMSI_2 and lblLMSI_3. Because this runs after the Setting check,
                        // label visibility is not refreshed while controls are filled by code.
                        switch (cbxLMSI_1.SelectedIndex)
                        {
                            case 1:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 133;
                                    lblLMSI_2.Visible = true;
                                    lblLMSI_3.Visible = false;
                                    break;
                                }
                            case 2:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 197;
                                    lblLMSI_2.Visible = true;
                                    lblLMSI_3.Visible = false;
                                    break;
                                }
                            case 3:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 131;
                                    lblLMSI_2.Visible = true;
                                    lblLMSI_3.Visible = true;
                                    break;
                                }
                            case 4:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 203;
                                    lblLMSI_2.Visible = true;
                                    lblLMSI_3.Visible = true;
                                    break;
                                }
                            case 5:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 195;
                                    lblLMSI_2.Visible = true;
                                    lblLMSI_3.Visible = true;
                                    break;
                                }
                            default:
                                {
                                    zacFile.barcode.msi.MSI_Flag = 1;
                                    lblLMSI_2.Visible = false;
                                    lblLMSI_3.Visible = false;
                                    break;
                                }
                        }

                        break;
                    }
                case "cbxLMSI_Min":
                    {
                        // Both the barcode and symbology copies are set. The barcode value was
                        // already stored by the first switch, so this write repeats it.
                        zacFile.barcode.msi.Min = byte.Parse(sd.Text);
                        zacFile.symbology.Msi.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLMSI_Max":
                    {
                        zacFile.barcode.msi.Max = byte.Parse(sd.Text);
                        zacFile.symbology.Msi.Max = byte.Parse(sd.Text);
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Standard 25 Changed
        private void chkLS25_CheckedChanged(object sender, EventArgs e)
        {
            // For Standard 25, chkLS25_3 is check-digit verification, chkLS25_2 sends the digit
            // and chkLS25_1 is the IATA read option. chkLS25_1 has no UI work and falls to the
            // default branch here.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLS25_3":
                    {
                        break;
                    }
                case "chkLS25_Enable":
                    {
                        gbxLS25.Enabled = sd.Checked;
                        break;
                    }
                case "chkLS25_2":
                    {
                        // lblLS25_2 follows the send box, so it is also disabled when the
                        // verification branch below unchecks chkLS25_2.
                        lblLS25_2.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLS25_Enable":
                    {
                        // Standard 25 settings are stored only in zacFile.barcode.standard25; none
                        // is copied to zacFile.symbology.
                        zacFile.barcode.standard25.Enable = sd.Checked;
                        break;
                    }
                case "chkLS25_1":
                    {
                        zacFile.barcode.standard25.ReadIATAEnable = sd.Checked;
                        break;
                    }
                case "chkLS25_2":
                    {
                        zacFile.barcode.standard25.SendCheckDigit = sd.Checked;
                        break;
                    }
                case "chkLS25_3":
                    {
                        zacFile.barcode.standard25.CheckDigitVerification = sd.Checked;
                        // Raised so that the nested event from unchecking chkLS25_2 only disables
                        // lblLS25_2. SendCheckDigit is cleared directly, and ZAC_Chenged runs once
                        // at the end.
                        Setting = true;
                        chkLS25_2.Enabled = zacFile.barcode.standard25.CheckDigitVerification;
                        if (!zacFile.barcode.standard25.CheckDigitVerification)
                        {
                            zacFile.barcode.standard25.SendCheckDigit = false;
                            chkLS25_2.Checked = false;
                        }

                        Setting = false;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Standard 25 Len Changed
        private void cbxLS25_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Standard 25 lengths go only to zacFile.barcode.standard25. A non-numeric or over-255
            // text makes byte.Parse throw.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLS25_Min":
                case "cbxLS25_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLS25_Min":
                    {
                        zacFile.barcode.standard25.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLS25_Max":
                    {
                        zacFile.barcode.standard25.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Industry 25 Changed
        private void chkLI25_CheckedChanged(object sender, EventArgs e)
        {
            // Industry 25 keeps every option in both models: bools in zacFile.barcode.industry25
            // and 1/0 bytes in zacFile.symbology.Ind25, with Enable, TCD for sending the digit and
            // VCD for verification.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLI25_Enable":
                    {
                        gbxLI25.Enabled = sd.Checked;
                        break;
                    }
                case "chkLI25_1":
                    {
                        // Here chkLI25_1 is the send box and drives lblLI25_2, while chkLI25_2 is
                        // the verification box.
                        lblLI25_2.Enabled = sd.Checked;
                        break;
                    }
                case "chkLI25_2":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLI25_Enable":
                    {
                        zacFile.barcode.industry25.Enable = sd.Checked;
                        zacFile.symbology.Ind25.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLI25_1":
                    {
                        zacFile.barcode.industry25.SendCheckDigit = sd.Checked;
                        // TCD mirrors SendCheckDigit as 1 or 0, so the two models must be updated
                        // on the same path.
                        zacFile.symbology.Ind25.TCD = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLI25_2":
                    {
                        zacFile.barcode.industry25.CheckDigitVerification = sd.Checked;
                        zacFile.symbology.Ind25.VCD = Convert.ToByte(sd.Checked ? 1 : 0);
                        // When verification is turned off, SendCheckDigit and TCD are both cleared
                        // directly so the two models stay aligned. Setting keeps the nested event
                        // from chkLI25_1 from writing them a second time.
                        Setting = true;
                        chkLI25_1.Enabled = zacFile.barcode.industry25.CheckDigitVerification;
                        if (!zacFile.barcode.industry25.CheckDigitVerification)
                        {
                            zacFile.barcode.industry25.SendCheckDigit = false;
                            zacFile.symbology.Ind25.TCD = 0;
                            chkLI25_1.Checked = false;
                        }

                        Setting = false;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Industry 25 Len Changed
        private void cbxLI25_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Industry 25 lengths are written to both zacFile.barcode.industry25 and
            // zacFile.symbology.Ind25, each parsed from the same text.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLI25_Min":
                case "cbxLI25_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLI25_Min":
                    {
                        zacFile.barcode.industry25.Min = byte.Parse(sd.Text);
                        zacFile.symbology.Ind25.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLI25_Max":
                    {
                        zacFile.barcode.industry25.Max = byte.Parse(sd.Text);
                        zacFile.symbology.Ind25.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // RSS 14 Changed
        private void chkLRSS14_CheckedChanged(object sender, EventArgs e)
        {
            // The plain and Limited RSS 14 boxes have no dependent controls. Only the Expanded box
            // enables a group, gbxLRSS14E.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLRSS14_Enable":
                case "chkLRSS14L_Enable":
                    {
                        break;
                    }
                case "chkLRSS14E_Enable":
                    {
                        gbxLRSS14E.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLRSS14_Enable":
                    {
                        // Each of the three RSS 14 variants has its own bool in
                        // zacFile.barcode.rss14, and none is copied to zacFile.symbology.
                        zacFile.barcode.rss14.Enable = sd.Checked;
                        break;
                    }
                case "chkLRSS14L_Enable":
                    {
                        zacFile.barcode.rss14.Limited_Enable = sd.Checked;
                        break;
                    }
                case "chkLRSS14E_Enable":
                    {
                        zacFile.barcode.rss14.Expanded_Enable = sd.Checked;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // RSS 14 Changed
        private void cbxLRSS14E_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Only the Expanded variant has length limits here, stored as RSS14E_Min and
            // RSS14E_Max.
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLRSS14E_Min":
                case "cbxLRSS14E_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLRSS14E_Min":
                    {
                        zacFile.barcode.rss14.RSS14E_Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLRSS14E_Max":
                    {
                        zacFile.barcode.rss14.RSS14E_Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Code 11 Changed
        private void chkLC11_CheckedChanged(object sender, EventArgs e)
        {
            // Code 11 has a chain of controls: chkLC11_2 (verification) enables chkLC11_1 (send),
            // and chkLC11_1 enables cbxLC11_nCheck and the labels lblLC11_2 and lblLC11_3.
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLC11_Enable":
                    {
                        gbxLC11.Enabled = sd.Checked;
                        break;
                    }
                case "chkLC11_1":
                    {
                        // Checking the send box enables both labels and the combo; unchecking
                        // disables all three.
                        lblLC11_2.Enabled = sd.Checked;
                        lblLC11_3.Enabled = sd.Checked;
                        cbxLC11_nCheck.Enabled = sd.Checked;
                        break;
                    }
                case "chkLC11_2":
                    {
                        chkLC11_1.Enabled = sd.Enabled;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLC11_Enable":
                    {
                        zacFile.barcode.code11.Enable = sd.Checked;
                        break;
                    }
                case "chkLC11_1":
                    {
                        zacFile.barcode.code11.SendCheckDigit = sd.Checked;
                        // Unchecking send resets the combo to index 0 without raising Setting, so
                        // cbxLC11_SelectedIndexChanged runs in full: it hides lblLC11_3, stores
                        // OneTwoCheckDigit 1 and calls ZAC_Chenged before this handler calls it
                        // again.
                        if (!sd.Checked && cbxLC11_nCheck.SelectedIndex != 0)
                            cbxLC11_nCheck.SelectedIndex = 0;
                        break;
                    }
                case "chkLC11_2":
                    {
                        zacFile.barcode.code11.CheckDigitVerification = sd.Checked;
                        // Setting is raised before chkLC11_1 and the combo are changed, so their
                        // handlers only adjust the UI. The stored fields are set directly here.
                        Setting = true;
                        chkLC11_1.Enabled = zacFile.barcode.code11.CheckDigitVerification;
                        if (!zacFile.barcode.code11.CheckDigitVerification)
                        {
                            chkLC11_1.Checked = false;
                            zacFile.barcode.code11.SendCheckDigit = false;
                            cbxLC11_nCheck.SelectedIndex = 0;
                            // OneTwoCheckDigit is set to 0 only on this path; the combo handler
                            // writes 1 or 3.
                            zacFile.barcode.code11.OneTwoCheckDigit = 0;
                        }
                        else
                        {
                            // When verification is turned back on, a stored 0 becomes 1, the value
                            // that index 0 maps to in the combo handler. A stored 1 or 3 is kept.
                            if (zacFile.barcode.code11.OneTwoCheckDigit == 0)
                            {
                                cbxLC11_nCheck.SelectedIndex = 0;
                                zacFile.barcode.code11.OneTwoCheckDigit = 1;
                            }
                        }

                        Setting = false;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Code 11 Selected Index Changed
        private void cbxLC11_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox sd = (ComboBox)sender;
            // The local starts at 0 but is always overwritten before it is stored.
            byte OneTwoCheckDigit = 0;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLC11_nCheck":
                    {
                        // lblLC11_3 shows only for index 1. It is updated before the Setting
                        // check, so it also follows selections made by code.
                        lblLC11_3.Visible = cbxLC11_nCheck.SelectedIndex == 1;
                        break;
                    }
                case "cbxLC11_Min":
                case "cbxLC11_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLC11_nCheck":
                    {
                        // Index 0 maps to 1 and every other index maps to 3, so the stored value
                        // is always 1 or 3 on this path. Example: selecting index 1 stores 3 and
                        // shows lblLC11_3.
                        OneTwoCheckDigit = (byte)cbxLC11_nCheck.SelectedIndex;
                        if (OneTwoCheckDigit == 0)
                        {
                            OneTwoCheckDigit = 1;
                        }
                        else
                        {
                            OneTwoCheckDigit = 3;
                        }

                        zacFile.barcode.code11.OneTwoCheckDigit = OneTwoCheckDigit;
                        break;
                    }
                case "cbxLC11_Min":
                    {
                        // Code 11 lengths are stored only in zacFile.barcode.code11, parsed with
                        // byte.Parse like the other length combos.
                        zacFile.barcode.code11.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLC11_Max":
                    {
                        zacFile.barcode.code11.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Matrix 25 Changed
        private void chkLMartix25_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            // Matrix 25 follows the Industry 25 layout: chkLMartix25_1 sends the digit and drives
            // lblLMartix25_2, and chkLMartix25_2 verifies it.
            switch (sd.Name)
            {
                case "chkLMartix25_Enable":
                    {
                        gbxLMatrix25.Enabled = sd.Checked;
                        break;
                    }
                case "chkLMartix25_1":
                    {
                        lblLMartix25_2.Enabled = sd.Checked;
                        break;
                    }
                case "chkLMartix25_2":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLMartix25_Enable":
                    {
                        zacFile.barcode.matrix25.Enable = sd.Checked;
                        // Like Industry 25, Matrix 25 writes each option to both
                        // zacFile.barcode.matrix25 and zacFile.symbology.Matrix25, the latter as
                        // 1/0 bytes.
                        zacFile.symbology.Matrix25.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLMartix25_1":
                    {
                        zacFile.barcode.matrix25.SendCheckDigit = sd.Checked;
                        zacFile.symbology.Matrix25.TCD = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
                case "chkLMartix25_2":
                    {
                        zacFile.barcode.matrix25.CheckDigitVerification = sd.Checked;
                        zacFile.symbology.Matrix25.VCD = Convert.ToByte(sd.Checked ? 1 : 0);
                        // When verification is turned off, SendCheckDigit and TCD are cleared
                        // together, and Setting keeps the nested uncheck of chkLMartix25_1 from
                        // repeating those writes.
                        Setting = true;
                        chkLMartix25_1.Enabled = zacFile.barcode.matrix25.CheckDigitVerification;
                        if (!zacFile.barcode.matrix25.CheckDigitVerification)
                        {
                            zacFile.barcode.matrix25.SendCheckDigit = false;
                            zacFile.symbology.Matrix25.TCD = 0;
                            chkLMartix25_1.Checked = false;
                        }

                        Setting = false;
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Matrix 25 Len Changed
        private void cbxLMartix25_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "cbxLMartix25_Min":
                case "cbxLMartix25_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxLMartix25_Min":
                    {
                        // Both length copies are parsed from the same text, so they cannot differ
                        // after a successful change.
                        zacFile.barcode.matrix25.Min = byte.Parse(sd.Text);
                        zacFile.symbology.Matrix25.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLMartix25_Max":
                    {
                        zacFile.barcode.matrix25.Max = byte.Parse(sd.Text);
                        zacFile.symbology.Matrix25.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // TELEPEN Changed
        private void chkLTelepen_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox sd = (CheckBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                case "chkLTelepen_Enable":
                    {
                        // Telepen has only its enable box here; the group's enablement follows it
                        // even while Setting is raised.
                        gbxLTelepen.Enabled = sd.Checked;
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "chkLTelepen_Enable":
                    {
                        zacFile.barcode.telepen.Enable = sd.Checked;
                        // Telepen enable is stored in both models, as a bool and as a 1/0 byte.
                        zacFile.symbology.Telepen.Enable = Convert.ToByte(sd.Checked ? 1 : 0);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // TELEPEN Len Changed
        private void cbxLTelepen_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox sd = (ComboBox)sender;
            ReleaseFocus();
            switch (sd.Name)
            {
                // The mode combo is handled here together with the two length combos; the first
                // switch has no UI work for any of them.
                case "cbxTelepen_Mode":
                case "cbxLTelepen_Min":
                case "cbxLTelepen_Max":
                    {
                        break;
                    }
                default:
                    {
                        break;
                    }
            }

            if (Setting)
                return;
            switch (sd.Name)
            {
                case "cbxTelepen_Mode":
                    {
                        // Mode is stored as a bool that is true only for index 0. Any other index,
                        // including -1 when nothing is selected, stores false.
                        zacFile.barcode.telepen.Mode = cbxTelepen_Mode.SelectedIndex == 0;
                        break;
                    }
                case "cbxLTelepen_Min":
                    {
                        zacFile.barcode.telepen.Min = byte.Parse(sd.Text);
                        break;
                    }
                case "cbxLTelepen_Max":
                    {
                        zacFile.barcode.telepen.Max = byte.Parse(sd.Text);
                        break;
                    }
            }

            ZAC_Chenged(false);
        }

        // Update Pre / Postample
        private void btnLaser_UpdatePrePostamble_Click(object sender, EventArgs e)
        {
            // This button handler also honours Setting, so clicking while it is raised changes
            // nothing and shows no message.
            if (Setting)
                return;
            // Entry 0 of zacFile.barcode.text holds the preamble and entry 1 the postamble. Each
            // gets its array filled by PromptingToArray and a length taken from the character
            // count of the TextBox text.
            PromptingToArray(txtLaser_Preambe.Text, ref zacFile.barcode.text[0].text);
            zacFile.barcode.text[0].length = (byte)txtLaser_Preambe.Text.Length;
            PromptingToArray(txtLaser_Postambe.Text, ref zacFile.barcode.text[1].text);
            zacFile.barcode.text[1].length = (byte)txtLaser_Postambe.Text.Length;
            ZAC_Chenged(false);
            // The confirmation appears only after both entries are stored and ZAC_Chenged has run.
            MessageBox.Show("Set Pre/Postamble completed !!", "System Message", MessageBoxButtons.OK);
        }

        /// <summary>
        /// Creates two editors hosted inside lvwMenu: a text box for item names and a drop-down of
        /// next targets. Each call makes new controls and attaches the handlers again, so this must
        /// run only once.
        /// </summary>
        private void AddMenuEvents()
        {
            // These 21 entries fill the next-item combo in this order: Main is index 0, Form 1 to
            // Form 10 are indices 1 to 10, and Menu 1 to Menu 10 are indices 11 to 20.
            string[] strItem = new string[] { "Main", "Form 1", "Form 2", "Form 3", "Form 4", "Form 5", "Form 6", "Form 7", "Form 8", "Form 9", "Form 10", "Menu 1", "Menu 2", "Menu 3", "Menu 4", "Menu 5", "Menu 6", "Menu 7", "Menu 8", "Menu 9", "Menu 10" };
            lvwMenu.MouseWheel += lvwMenu_MouseWheel;
            txtMenu_ItemName = new TextBox();
            txtMenu_ItemName.Font = new Font("Verdana", 9f);
            // The editor starts with zero size at the origin and is hidden at the end of its
            // setup.
            txtMenu_ItemName.Size = new Size(0, 0);
            txtMenu_ItemName.Location = new Point(0, 0);
            // As a child of lvwMenu, its Location is measured in list-view coordinates and it
            // draws over the rows.
            lvwMenu.Controls.Add(txtMenu_ItemName);
            txtMenu_ItemName.KeyDown += txtMenu_ItemName_KeyDown;
            txtMenu_ItemName.Leave += txtMenu_ItemName_Leave;
            txtMenu_ItemName.Hide();
            cbxMenu_NextItem = new ComboBox();
            cbxMenu_NextItem.Font = new Font("Verdana", 9f);
            cbxMenu_NextItem.Size = new Size(0, 0);
            cbxMenu_NextItem.Location = new Point(0, 0);
            // DropDownList limits the combo to the listed targets; free text cannot be typed.
            cbxMenu_NextItem.DropDownStyle = ComboBoxStyle.DropDownList;
            // 21 equals the number of entries in strItem, so the whole list drops down without a
            // scroll bar.
            cbxMenu_NextItem.MaxDropDownItems = 21;
            cbxMenu_NextItem.Items.Clear();
            // loopTo is the last index of strItem, so every entry is added in order and combo
            // indices match array indices.
            for (int i = 0, loopTo = strItem.Length - 1; i <= loopTo; i++)
                cbxMenu_NextItem.Items.Add(strItem[i]);
            lvwMenu.Controls.Add(cbxMenu_NextItem);
            cbxMenu_NextItem.SelectedIndexChanged += cbxMenu_NextItem_SelectedIndexChanged;
            cbxMenu_NextItem.Leave += cbxMenu_NextItem_Leave;
            cbxMenu_NextItem.Visible = true;
            // Hide() clears Visible again, so the combo starts hidden like the text box.
            cbxMenu_NextItem.Hide();
        }

        private void Menu_Initialize()
        {
            // Passing components registers the image list with the form's container, so it is
            // disposed together with the form.
            ImageList lvw_CCS = new ImageList(components);
            // A ListView's row height follows the image height of its small image list. An empty 1
            // by 22 list therefore makes each row 22 pixels tall while taking almost no width.
            lvw_CCS.ImageSize = new Size(1, 22);
            lvw_CCS.TransparentColor = Color.Transparent;
            lvwMenu.SmallImageList = lvw_CCS;
            // LockColumnWidth handles ColumnWidthChanging for every column of lvwMenu.
            lvwMenu.ColumnWidthChanging += LockColumnWidth;
            cbxMenu_ESC.SelectedIndex = 0;
            // AddMenuEvents runs last, after the list view's image list and column handler are set
            // up.
            AddMenuEvents();
        }
	}
}
