/*
 * Event handlers for the main form's laser-scanner settings page copy each control change into two
 * in-memory structures, zacFile.barcode and zacFile.symbology, then call ZAC_Chenged(false). Most
 * handlers first call ReleaseFocus and update which dependent controls are enabled. They then
 * return early while this.Setting is true, so loading values into controls adjusts the UI without
 * writing back. Handlers that change a dependent control raise Setting around that change and
 * clear the dependent fields themselves. btnBarcode_Restore_Click puts the controls back to
 * default values, and lvwLaser_SelectedIndexChanged shows one symbology panel.
 */
#region " Import Namespaces "

    using System;

	using System.IO.Ports;
    using System.Net.Sockets;
	using System.Windows.Forms;
	
#endregion

namespace RenraTro
{
	public partial class frmMain : Form
	{
        /// <summary>
        /// Writes default values into the laser controls. When a control's value actually changes
        /// and Setting is false, its change handler writes the matching zacFile fields. The code ID
        /// table and the preamble/postamble buffers are written to zacFile directly here, because
        /// no control handler covers them.
        /// </summary>
        private void btnBarcode_Restore_Click(object sender, EventArgs e)
        {
            #region " Code ID "

				// Table of 19 two-byte code ID pairs, one pair per codeid entry. A one-character
				// ID has 0 as its second byte.
				byte[] ID = new byte[]{
                    (byte)'M', 0,
                    (byte)'I', 0, 
                    (byte)'H', 0,
                    (byte)'E',0,
                    (byte)'A',0,
                    (byte)'F',0,
                    (byte)'F',(byte)'F',
                    (byte)'N',0, 
                    (byte)'K', 0,
                    (byte)'L', 0,
                    (byte)'P', 0,
                    (byte)'S',0,
                    (byte)'D',0,
                    (byte)'O',0,
                    (byte)'G',0,
                    (byte)'R',(byte)'S',
                    (byte)'R',(byte)'L',
                    (byte)'R',(byte)'X',
                    (byte)'T',0,
                };

            #endregion 

            #region " Laser Setting Default Value "

                // Only the scan mode index and the timeout text are reset here. The handlers for
                // these two controls are not part of this group.
                cbxLaser_ScanMode.SelectedIndex = 4;
                cbxLaser_TimeOut.Text = "3";

                //Code ID
                zacFile.barcode.CodeID_Enable = 0;
                // Entry inx takes bytes 2*inx and 2*inx+1, so entry 6 gets bytes 12 and 13. The
                // loop bound comes from codeid.Length, so the table must hold twice that many
                // bytes; its 38 bytes cover up to 19 entries.
                for (int inx = 0; inx < zacFile.barcode.codeid.Length; inx++)
                {
                    zacFile.barcode.codeid[inx].ID[0] = ID[inx * 2];
                    zacFile.barcode.codeid[inx].ID[1] = ID[inx * 2 + 1];
                }

                // A CheckBox raises CheckedChanged only when the value differs, so a box already
                // at its default does not rewrite its zacFile field.
                chkLEAN8_Enable.Checked = true;
                chkLEAN8_SendCheckDigit.Checked = true;

                chkLEAN13_Enable.Checked = true;
                chkLEAN13_SendCheckDigit.Checked = true;

                chkLUPCA_Enable.Checked = true;
                chkLUPCA_LeadingZero.Checked = true;
                chkLUPCA_SendCheckDigit.Checked = true;

                chkLUPCE_Enable.Checked = true;
                chkLUPCE_LeadingZero.Checked = true;
                chkLUPCE_SendCheckDigit.Checked = true;

                chkUE_1.Checked = false;
                chkUE_2.Checked = false;
                chkUE_3.Checked = false;
                chkUE_4.Checked = false;
                chkUE_5.Checked = false;
                cbxUE_FirstCode.SelectedIndex = 1;
                cbxUE_AddOn.SelectedIndex = 0;

                chkLC39_Enable.Checked = true;
                chkC39_1.Checked = false;
                chkC39_2.Checked = false;
                chkC39_3.Checked = false;
                chkC39_4.Checked = false;
                chkC39_5.Checked = false;
                chkC39_6.Checked = false;
                chkC39_7.Checked = false;
                // These are item indexes, not lengths. The combo handlers parse the item text, so
                // the stored Min and Max are the numbers shown at items 3 and 62.
                cbxC39_Min.SelectedIndex = 3;
                cbxC39_Max.SelectedIndex = 62;

                chkLCodabar_Enable.Checked = true;
                chkLCodabar_1.Checked = true;
                chkLCodabar_2.Checked = false;
                chkLCodabar_3.Checked = false;
                cbxLCodabar_STSP.SelectedIndex = 0;
                cbxLCodabar_Min.SelectedIndex = 6;
                cbxLCodabar_Max.SelectedIndex = 32;

                chkLITF25_Enable.Checked = true;
                chkLITF25_1.Checked = false;
                chkLITF25_2.Checked = false;
                // If item 0 of both fixed-length boxes reads "0", their handler re-enables the
                // code length group and sets Inter25.Qualification to 1.
                cbxLITF25_Fix1.SelectedIndex = 0;
                cbxLITF25_Fix2.SelectedIndex = 0;
                cbxLITF25_Min.SelectedIndex = 4;
                cbxLITF25_Max.SelectedIndex = 32;

                chkLC128_Enable.Checked = true;
                chkLC128_1.Checked = false;
                chkLC128_2.Checked = false;
                chkLC128_3.Checked = true;
                cbxLC128_Min.SelectedIndex = 3;
                cbxLC128_Max.SelectedIndex = 62;

                chkLC93_Enable.Checked = true;
                chkLC93_1.Checked = true;
                chkLC93_2.Checked = false;
                cbxLC93_Min.SelectedIndex = 3;
                cbxLC93_Max.SelectedIndex = 62;

                chkLCP_Enable.Checked = false;
                cbxLCP_Min.SelectedIndex = 10;
                cbxLCP_Max.SelectedIndex = 16; 

                chkLMSI_Enable.Checked = false;
                cbxLMSI_1.SelectedIndex = 2;
                cbxLMSI_Min.SelectedIndex = 4;
                cbxLMSI_Max.SelectedIndex = 32; 

                chkLS25_Enable.Checked = false;
                chkLS25_1.Checked = false;
                chkLS25_2.Checked = false;
                chkLS25_3.Checked = false;
                cbxLS25_Min.SelectedIndex = 6;
                cbxLS25_Max.SelectedIndex = 32; 

                chkLI25_Enable.Checked = false;
                chkLI25_1.Checked = false;
                chkLI25_2.Checked = false;
                cbxLI25_Min.SelectedIndex = 6;
                cbxLI25_Max.SelectedIndex = 32; 

                chkLRSS14_Enable.Checked = false;

                chkLRSS14L_Enable.Checked = false;

                chkLRSS14E_Enable.Checked = false;
                cbxLRSS14E_Min.SelectedIndex = 6;
                cbxLRSS14E_Max.SelectedIndex = 48; 

                chkLC11_Enable.Checked = false;
                chkLC11_1.Checked = false;
                chkLC11_2.Checked = false;
                cbxLC11_nCheck.SelectedIndex = 0;
                cbxLC11_Min.SelectedIndex = 6;
                cbxLC11_Max.SelectedIndex = 32; 

                chkLTelepen_Enable.Checked = false;
                cbxTelepen_Mode.SelectedIndex = 0;
                cbxLTelepen_Min.SelectedIndex = 4;
                cbxLTelepen_Max.SelectedIndex = 32; 

                // Clearing the text boxes does not reach zacFile here, so the two text buffers are
                // reset separately below.
                txtLaser_Preambe.Text = "";
                txtLaser_Postambe.Text = "";

                #region " Preamble / Postamble "

                    // Both entries get length 0, and memset fills their text arrays with 0x00, so
                    // no stale preamble or postamble bytes remain.
                    zacFile.barcode.text[0].length = 0;
                    zacFile.barcode.text[1].length = 0;
                    memset(ref zacFile.barcode.text[0].text, 0x00, 0, 10);
                    memset(ref zacFile.barcode.text[1].text, 0x00, 0, 10);
                
                #endregion 

            #endregion 

        }
        /// <summary>
        /// Shows the settings panel that matches the selected row and titles it from the row's
        /// second column.
        /// </summary>
        private void lvwLaser_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A ListView raises SelectedIndexChanged when the old item is deselected as well as
            // when the new one is selected. The empty-selection pass is skipped so
            // SelectedItems[0] is never read from an empty collection.
            if (lvwLaser.SelectedItems.Count <= 0) return;

            //Release Focus 
            this.ReleaseFocus();

            lblLaser_Title.Text = lvwLaser.SelectedItems[0].SubItems[1].Text + " Setting";

            // Row position picks the panel: rows 0 to 16 each show exactly one panel and hide the
            // other 16. For example, row 5 shows only panLaser_ITF25. A row index of 17 or more
            // hides every panel.
            int inx = lvwLaser.SelectedItems[0].Index;

            panLaser_EAN.Visible = (inx == 0) ? true : false;
            panLaser_UPC.Visible = (inx == 1) ? true : false;
            panLaser_UE.Visible = (inx == 2) ? true : false;
            panLaser_C39.Visible = (inx == 3) ? true : false;
            panLaser_Codabar.Visible = (inx == 4) ? true : false;
            panLaser_ITF25.Visible = (inx == 5) ? true : false;
            panLaser_C128.Visible = (inx == 6) ? true : false;
            panLaser_C93.Visible = (inx == 7) ? true : false;
            panLaser_ChinaPost.Visible = (inx == 8) ? true : false;
            panLaser_MSI.Visible = (inx == 9) ? true : false;
            panLaser_S25.Visible = (inx == 10) ? true : false;
            panLaser_I25.Visible = (inx == 11) ? true : false;
            panLaser_RSS14.Visible = (inx == 12) ? true : false;
            panLaser_C11.Visible = (inx == 13) ? true : false;
            panLaser_Martix25.Visible = (inx == 14) ? true : false;
            panLaser_Telepen.Visible = (inx == 15) ? true : false;
            panLaser_Preamble.Visible = (inx == 16) ? true : false;

            this.SelectedIndex(lvwLaser, ref idxLaser);
        }
        /// <summary>
        /// Mirrors the code ID check box into both structures as 1 or 0. No controls depend on it,
        /// so there is no enable step before the guard.
        /// </summary>
        private void chkLaser_CodeID_CheckedChanged(object sender, EventArgs e)
        {
            //Release Focus 
            this.ReleaseFocus();
            // ReleaseFocus still runs during programmatic loads, because it comes before the
            // Setting guard.
            if (this.Setting) return;
            //Code ID Enable/Disable
            zacFile.barcode.CodeID_Enable = (byte)((chkLaser_CodeID.Checked) ? 1 : 0);
            zacFile.symbology.CodeID_Enable = (byte)((chkLaser_CodeID.Checked) ? 1 : 0);
            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Shared CheckedChanged handler for the EAN-8 and EAN-13 boxes. It branches on the
        /// sender's Name, so a renamed control silently falls through both switches.
        /// </summary>
        private void chkEAN_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " EAN/UPC "
    
                //EAN/UPC
                switch(chk.Name)
                {
                    // Enabling a group box enables the options inside it, so unchecking Enable
                    // greys out that symbology's sub-options.
                    case "chkLEAN8_Enable": gbxLEAN8.Enabled = chk.Checked; break;
                    case "chkLEAN8_SendCheckDigit": lblLEAN8_3.Enabled = chk.Checked; break;

                    case "chkLEAN13_Enable": gbxLENA13.Enabled = chk.Checked; break;
                    case "chkLEAN13_SendCheckDigit": lblLEAN13_3.Enabled = chk.Checked; break;
                }

            #endregion 

            // Everything from here on writes settings. During a load, only the enable states above
            // are applied.
            if (this.Setting) return;
            #region " EAN/UPC "

            //EAN/UPC
            switch(chk.Name)
            {
                //EAN 8
                case "chkLEAN8_Enable":
                    // Each branch keeps the bool in zacFile.barcode and a 0x01/0x00 byte in
                    // zacFile.symbology, so both must be set together.
                    zacFile.barcode.ean.EAN8_Enable = chk.Checked;
                    zacFile.symbology.Ean8.Enable = (byte)((chk.Checked) ? 0x01 : 0x00);
                    break;

                #region " EAN 8 "

                    case "chkLEAN8_SendCheckDigit":
                        zacFile.barcode.ean.EAN8_SendCheckDigit = chk.Checked;
                        zacFile.symbology.Ean8.TCD = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;
                     
                #endregion 

                //EAN 13
                case "chkLEAN13_Enable":
                    zacFile.barcode.ean.EAN13_Enable = chk.Checked;
                    // Ean13a.Enable is shared by EAN-13 and UPC-A and stays 1 while either is on.
                    // For example, with EAN-13 unchecked and UPC-A still enabled, it stays 0x01.
                    zacFile.symbology.Ean13a.Enable = (byte)((zacFile.barcode.ean.EAN13_Enable || zacFile.barcode.upc.UPCA_Enable) ? 0x01 : 0x00);
                    break;

                #region " EAN 13 "
                     
                    case "chkLEAN13_SendCheckDigit":
                        zacFile.barcode.ean.EAN13_SendCheckDigit = chk.Checked;
                        zacFile.symbology.Ean13a.TCD = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;
                     
                #endregion 
            }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Same two-pass pattern for the UPC-A and UPC-E boxes: enable states first, then data
        /// writes once Setting is false.
        /// </summary>
        private void chkUPC_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " EAN/UPC "

                //EAN/UPC
                switch(chk.Name)
                {
                    //UPCA
                    case "chkLUPCA_Enable": gbxLUPCA.Enabled = chk.Checked; break;
                    case "chkLUPCA_LeadingZero": lblLUPCA_2.Enabled = chk.Checked; break;
                    case "chkLUPCA_SendCheckDigit": lblLUPCA_5.Enabled = chk.Checked; break;

                    //UPCE
                    case "chkLUPCE_Enable": gbxLUPCE.Enabled = chk.Checked; break;
                    case "chkLUPCE_LeadingZero": lblLUPCE_1.Enabled = chk.Checked; break;
                    case "chkLUPCE_SendCheckDigit": lblLUPCE_3.Enabled = chk.Checked; break;
                }

            #endregion 

            if (this.Setting) return;
            #region " EAN/UPC "

            //EAN/UPC
            switch(chk.Name)
            {
                //UPCA
                case "chkLUPCA_Enable":
                    zacFile.barcode.upc.UPCA_Enable = chk.Checked;
                    // This matches the EAN-13 handler's calculation, so turning UPC-A off clears
                    // the shared byte only if EAN-13 is also off.
                    zacFile.symbology.Ean13a.Enable = (byte)((zacFile.barcode.ean.EAN13_Enable || zacFile.barcode.upc.UPCA_Enable) ? 0x01 : 0x00);
                    break;
                    
                    // Leading-zero choices are kept only in zacFile.barcode; no symbology byte is
                    // written for them.
                    case "chkLUPCA_LeadingZero": zacFile.barcode.upc.UPCA_LeadingZero = chk.Checked; break;

                    case "chkLUPCA_SendCheckDigit":
                        zacFile.barcode.upc.UPCA_SendCheckDigit = chk.Checked;
                        zacFile.symbology.Ean13a.UPCA_TCD = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;

                //UPCE
                case "chkLUPCE_Enable":
                    zacFile.barcode.upc.UPCE_Enable = chk.Checked;
                    zacFile.symbology.Upce.Enable = (byte)((chk.Checked) ? 0x01 : 0x00);
                    break;

                    case "chkLUPCE_LeadingZero": zacFile.barcode.upc.UPCE_LeadingZero = chk.Checked; break;

                    case "chkLUPCE_SendCheckDigit":
                        zacFile.barcode.upc.UPCE_SendCheckDigit = chk.Checked;
                        zacFile.symbology.Upce.TCD = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;
            }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Handles the UPC/EAN conversion boxes. Only the last box changes another control's
        /// enabled state.
        /// </summary>
        private void chkUE_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " UPC/EAN "

                //UPC/EAN
                switch(chk.Name)
                {
                    // Boxes 1 to 4 have no dependent controls, so they do nothing in the UI pass.
                    case "chkUE_1":
                    case "chkUE_2":
                    case "chkUE_3":
                    case "chkUE_4": break;
                    case "chkUE_5": cbxUE_FirstCode.Enabled = chk.Checked; break;
                }

            #endregion 

            if (this.Setting) return;
            #region " UPC/EAN "

            //UPC/EAN
            switch(chk.Name)
            {
                //UPCA
                case "chkUE_1":
                    // Each conversion flag pairs with a byte on a different symbology record:
                    // UPC-E, EAN-13 or EAN-8.
                    zacFile.barcode.ue.UPCE2A_Enable = chk.Checked;
                    zacFile.symbology.Upce.Convert_UPCA = (byte)((chk.Checked) ? 0x01 : 0x00);
                    break;

                    case "chkUE_2":
                        zacFile.barcode.ue.UPCA2E13_Enable = chk.Checked;
                        zacFile.symbology.Ean13a.Convert_UPCA_E13 = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;

                    case "chkUE_3":
                        // One check box drives both the ISBN and the ISSN bytes, so they always
                        // hold the same value.
                        zacFile.barcode.ue.ISBN_ISSNConversion = chk.Checked;
                        zacFile.symbology.Ean13a.ISBN = (byte)((chk.Checked) ? 0x01 : 0x00);
                        zacFile.symbology.Ean13a.ISSN = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;

                    case "chkUE_4":
                        zacFile.barcode.ue.EAN8_To_EAN13 = chk.Checked;
                        zacFile.symbology.Ean8.ConvertEAN13 = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;

                    case "chkUE_5":
                        // This option is stored only in zacFile.barcode, with no symbology byte.
                        zacFile.barcode.ue.EAN13First0CantTransmitted = chk.Checked;
                        break;
            }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Code 39 options. Check digit verification controls whether the send-check-digit box can
        /// be used.
        /// </summary>
        private void chkC39_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " Code 39 "

                switch(chk.Name)
                {
                    case "chkLC39_Enable":
                        gbxLC39.Enabled = chk.Checked;
                        break;

                    // Send start/stop enables two labels, and chkC39_5 gates chkC39_6. chkC39_6's
                    // stored value is not cleared when it is disabled.
                    case "chkC39_1":
                        lblLC39_1.Enabled = chk.Checked;
                        lblLC39_4.Enabled = chk.Checked;
                        break;

                    case "chkC39_5":
                        chkC39_6.Enabled = chk.Checked;
                        break;

                    case "chkC39_3":
                        lblLC39_3.Enabled = chk.Checked;
                        break;
                }

            #endregion 

            if (this.Setting) return;
            #region " Code 39 "

                switch(chk.Name)
                {
                    case "chkLC39_Enable": 
                        zacFile.barcode.code39.Enable = chk.Checked;
                        zacFile.symbology.Code39.Enable = (byte)((chk.Checked) ? 0x01 : 0x00);
                        break;

                    case "chkC39_1": 
                        zacFile.barcode.code39.SendStartStopChar = chk.Checked;
                        zacFile.symbology.Code39.STSP = (byte)((chk.Checked) ? 0x01 : 0x00); 
                        break;
    
                    case "chkC39_2":
                        zacFile.barcode.code39.CheckDigitVerification = chk.Checked;
                        zacFile.symbology.Code39.VCD = (byte)((chk.Checked) ? 0x01 : 0x00); 

                        // Setting is raised so that changing chkC39_3 runs only its UI pass. It
                        // must be lowered after the block, or every later handler would return
                        // before writing.
                        this.Setting = true;
                        chkC39_3.Enabled = zacFile.barcode.code39.CheckDigitVerification;
                        if (!zacFile.barcode.code39.CheckDigitVerification)
                        {
                            // The file flag and the symbology TCD byte are cleared directly
                            // because the Setting guard stops chkC39_3's own handler from doing it.
                            zacFile.barcode.code39.SendCheckDigit = false;
                            zacFile.symbology.Code39.TCD = 0;
                            // The nested CheckedChanged for chkC39_3 fires here, but with Setting
                            // true it only disables lblLC39_3.
                            chkC39_3.Checked = false;
                        }
                        this.Setting = false; 
                        break;
                        
                    case "chkC39_3":
                        zacFile.barcode.code39.SendCheckDigit = chk.Checked;
                        zacFile.symbology.Code39.TCD = (byte)((chk.Checked) ? 0x01 : 0x00); 
                        break;
    
                    case "chkC39_4":
                        zacFile.barcode.code39.FullCode39_Enable = chk.Checked;
                        zacFile.symbology.Code39.FullASCII = (byte)((chk.Checked) ? 0x01 : 0x00); 
                        break;
    
                    case "chkC39_5":
                        // The ITPR and concatenation options exist only in zacFile.barcode.
                        zacFile.barcode.code39.ITPRConversion = chk.Checked;
                        break;
    
                    case "chkC39_6":
                        zacFile.barcode.code39.ITPR_TransmitAChar = chk.Checked;
                        break;
    
                    case "chkC39_7":
                        zacFile.barcode.code39.ConcatenationEnable = chk.Checked;
                        break;
                }  
    
                #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Stores Code 39 length limits from the combo text. There is no UI pass, so nothing
        /// happens at all during loads.
        /// </summary>
        private void cbxC39_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox cbx = (ComboBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            if (this.Setting) return;
            #region " Code 39 "

                switch(cbx.Name) 
                {
                    // byte.Parse throws on non-numeric text or values above 255, so the combo
                    // items must be numbers from 0 to 255. These limits go only to
                    // zacFile.barcode.
                    case "cbxC39_Min": zacFile.barcode.code39.Min = byte.Parse(cbx.Text); break;
                    case "cbxC39_Max": zacFile.barcode.code39.Max = byte.Parse(cbx.Text); break;
                }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Codabar options. Here check digit verification gates the send-check-digit box, and send
        /// start/stop gates the start/stop type combo.
        /// </summary>
        private void chkLCodabar_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " Codabar "

                switch(chk.Name)
                {
                    case "chkLCodabar_Enable": gbxLCodabar.Enabled = chk.Checked; break;
                    case "chkLCodabar_1": 
                        cbxLCodabar_STSP.Enabled = chk.Checked; 
                        lblLCodabar_1.Enabled = chk.Checked; 
                        lblLCodabar_4.Enabled = chk.Checked; 
                        break;
                    case "chkLCodabar_2": lblLCodabar_3.Enabled = chk.Checked; break;
                    case "chkLCodabar_3": break;
                }

            #endregion 

            if (this.Setting) return;
            #region " Codabar "

                switch(chk.Name)
                {
                    // Only Enable reaches zacFile.symbology for Codabar. The other Codabar boxes
                    // update zacFile.barcode alone.
                    case "chkLCodabar_Enable": zacFile.barcode.codabar.Enable = chk.Checked; zacFile.symbology.Codabar.Enable = (byte)((chk.Checked) ? 0x01 : 0x00); break;
                    case "chkLCodabar_1": zacFile.barcode.codabar.SendStartStopChar = chk.Checked; break;
                    case "chkLCodabar_2": zacFile.barcode.codabar.SendCheckDigit = chk.Checked; break;
                    case "chkLCodabar_3": 
                        zacFile.barcode.codabar.CheckDigitVerification = chk.Checked;

                        // Same guard pattern as Code 39. Only the barcode flag needs clearing,
                        // because Codabar's send-check-digit has no symbology byte here.
                        this.Setting = true;
                        chkLCodabar_2.Enabled = zacFile.barcode.codabar.CheckDigitVerification;
                        if (!zacFile.barcode.codabar.CheckDigitVerification)
                        {
                            zacFile.barcode.codabar.SendCheckDigit = false;
                            chkLCodabar_2.Checked = false;
                        }
                        this.Setting = false;
                        break;
                }

            #endregion 

            this.ZAC_Chenged(false);
        }
        private void cbxLCodabar_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox cbx = (ComboBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            if (this.Setting) return;
            #region " Codabar "

                switch(cbx.Name) 
                {
                    case "cbxLCodabar_STSP": 
                        // The selected index is stored offset by 6, then mapped back through the
                        // table. For example, index 2 gives STSP 8, CodaBar_STSP[8 - 6] is 0x02,
                        // and index 0 gives 0x03. SelectedIndex -1 would give 5 and an
                        // out-of-range table read.
                        zacFile.barcode.codabar.STSP = (byte)(cbx.SelectedIndex + 6); 

                        byte[] CodaBar_STSP = new byte[] { 0x03, 0x00, 0x02, 0x01 };
                        zacFile.symbology.Codabar.STSP = CodaBar_STSP[zacFile.barcode.codabar.STSP - 6];
                        break;
                    // Codabar length limits are stored only in zacFile.barcode.
                    case "cbxLCodabar_Min": zacFile.barcode.codabar.Min = byte.Parse(cbx.Text); break;
                    case "cbxLCodabar_Max": zacFile.barcode.codabar.Max = byte.Parse(cbx.Text); break;
                }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Interleaved 2 of 5 options. Verification gates the send-check-digit box the same way as
        /// Code 39.
        /// </summary>
        private void chkLITF25_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox chk = (CheckBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            #region " ITF25 "

                switch(chk.Name)
                {
                    case "chkLITF25_Enable": gbxLITF25.Enabled = chk.Checked; break;
                    case "chkLITF25_1": lblLITF25_2.Enabled = chk.Checked; break;
                    // chkLITF25_2 has no label to toggle. It enables chkLITF25_1 only in the data
                    // pass below.
                    case "chkLITF25_2": break;
                }

            #endregion 

            if (this.Setting) return;
            #region " ITF25 "

                switch(chk.Name)
                {
                    case "chkLITF25_Enable": 
                        zacFile.barcode.interleave25.Enable = chk.Checked; 
                        zacFile.symbology.Inter25.Enable = (byte)((chk.Checked) ? 0x01 : 0x00); 
                        break;
                        
                    case "chkLITF25_1": 
                        zacFile.barcode.interleave25.SendCheckDigit = chk.Checked; 
                        zacFile.symbology.Inter25.TCD = (byte)((chk.Checked) ? 0x01 : 0x00); 
                        break;
                    
                    case "chkLITF25_2":
                        zacFile.barcode.interleave25.CheckDigitVerification = chk.Checked;
                        zacFile.symbology.Inter25.VCD = (byte)((chk.Checked) ? 0x01 : 0x00); 

                        // Setting suppresses the nested chkLITF25_1 event, so the barcode flag
                        // and Inter25.TCD are cleared here.
                        this.Setting = true;
                        // Because this runs inside the Setting guard, chkLITF25_1 stays at its
                        // previous enabled state after a load until verification is toggled.
                        chkLITF25_1.Enabled = zacFile.barcode.interleave25.CheckDigitVerification;
                        if (!zacFile.barcode.interleave25.CheckDigitVerification)
                        {
                            zacFile.barcode.interleave25.SendCheckDigit = false;
                            zacFile.symbology.Inter25.TCD = 0;
                            // The nested handler for chkLITF25_1 runs only its UI pass here,
                            // disabling lblLITF25_2.
                            chkLITF25_1.Checked = false;
                        }
                        this.Setting = false;
                        break;
                }

            #endregion 

            this.ZAC_Chenged(false);
        }
        /// <summary>
        /// Handles the fixed-length and min/max combos. Fixed lengths disable the min/max group and
        /// set the Qualification byte.
        /// </summary>
        private void cbxLITF25_SelectedIndexChanged(object sender, EventArgs e)
        {
            ComboBox cbx = (ComboBox)sender;
            //Release Focus 
            this.ReleaseFocus();

            switch(cbx.Name) 
            {
                case "cbxLITF25_Fix1":
                case "cbxLITF25_Fix2":
                    // The length group is enabled only when both fixed-length boxes read "0". For
                    // example, Fix1 "0" and Fix2 "14" disable it.
                    this.gbxITF_CodeLength.Enabled = !(cbxLITF25_Fix1.Text != "0" || cbxLITF25_Fix2.Text != "0");
                    break;

                case "cbxLITF25_Min":
                case "cbxLITF25_Max":
                    break;
            }

            // The enable step above runs even during loads; only the writes below wait for Setting
            // to be false.
            if (this.Setting) return;
            #region " ITF25 "

                switch(cbx.Name) 
                {
                    case "cbxLITF25_Fix1":
                        zacFile.barcode.interleave25.Fix1 = byte.Parse(cbx.Text);
                        // Qualification is 1 only when both fixed lengths are zero, which mirrors
                        // the group-box rule. Fix1 0 with Fix2 14 gives 0.
                        zacFile.symbology.Inter25.Qualification = (byte)((zacFile.barcode.interleave25.Fix1 <= 0x00 && zacFile.barcode.interleave25.Fix2 <= 0x00) ? 0x01 : 0x00);
                        break;

                    case "cbxLITF25_Fix2": 
                        zacFile.barcode.interleave25.Fix2 = byte.Parse(cbx.Text); 
                        zacFile.symbology.Inter25.Qualification = (byte)((zacFile.barcode.interleave25.Fix1 <= 0x00 && zacFile.barcode.interleave25.Fix2 <= 0x00) ? 0x01 : 0x00);
                        break;

                    case "cbxLITF25_Min": 
                        zacFile.barcode.interleave25.Min = byte.Parse(cbx.Text); 
                        // Unlike Code 39 and Codabar, the ITF limits also go to zacFile.symbology,
                        // parsed again from the same text.
                        zacFile.symbology.Inter25.Min = byte.Parse(cbx.Text); 
                        break;

                    case "cbxLITF25_Max": 
                        zacFile.barcode.interleave25.Max = byte.Parse(cbx.Text); 
                        zacFile.symbology.Inter25.Max = byte.Parse(cbx.Text); 
                        break;
                }

            #endregion 

            this.ZAC_Chenged(false);
        }
	}
}
