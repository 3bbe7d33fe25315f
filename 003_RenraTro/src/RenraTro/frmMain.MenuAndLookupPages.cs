/*
 * Edits two parts of the configuration held in zacFile: the menu pages and the lookup-file pages.
 * LoadZAC_Menu and LoadZAC_Lookup copy one record into the page's controls. The change handlers
 * then write each edit back into the record chosen by idxMenu or idxLookup and call
 * ZAC_Chenged(false). List cells are edited in place: MouseDown stores the row and x position,
 * Click works out the column from them, and a floating text box, combo box or numeric box is shown
 * over that cell. Lookup edits are saved as a whole by ResetLookup_Items, which also adjusts a
 * startup prompt and clears form items that no longer fit.
 */
namespace RenraTro {
    public partial class frmMain : System.Windows.Forms.Form {
        /// <summary>
        /// Makes zacFile.menu[index] the current menu and fills the page from it. Setting stays
        /// true until the ten rows are built. The CheckedChanged, TextChanged and
        /// SelectedIndexChanged handlers fired by these assignments test Setting and return before
        /// writing the loaded values back into zacFile.
        /// </summary>
        private void LoadZAC_Menu(int index) {
            // Turns a menu item's next byte into display text: 0 is "Main", 1 to 10 are "Form 1"
            // to "Form 10", and 11 to 20 are "Menu 1" to "Menu 10". For example, next = 12 shows
            // "Menu 2".
            string[] menuFormName = new string[21] {
                "Main", "Form 1", "Form 2", "Form 3", "Form 4", "Form 5", "Form 6", "Form 7", "Form 8", "Form 9", "Form 10",
                "Menu 1", "Menu 2", "Menu 3", "Menu 4", "Menu 5", "Menu 6", "Menu 7", "Menu 8", "Menu 9", "Menu 10"
            };

            idxMenu = index;
            // With -1, the row selection at the end skips un-highlighting an earlier row, which no
            // longer exists after Items.Clear.
            idxMenuItem = -1;
            Setting = true;
            tbcMenu.TabPages[0].Text = "Menu" + (index + 1).ToString();
            // The caption may hold 16 characters when font_size is 0 and 12 otherwise;
            // lvwMenu_Click applies the same limit to item prompts.
            txtMenu_Caption.MaxLength = (zacFile.menu[index].font_size == 0 ? 16 : 12);
            chkMenu_Caption.Checked = (zacFile.menu[index].caption_enable == 1);
            txtMenu_Caption.Text = ArrayToPrompting(zacFile.menu[index].caption, 0, zacFile.menu[index].caption.Length);
            cbxMenu_ESC.SelectedIndex = zacFile.menu[index].esc;
            chkMenu_SaveCaption.Checked = (zacFile.menu[index].save_caption == 1);
            chkMenu_SaveItem.Checked = (zacFile.menu[index].save_selected_item == 1);
            chkMenu_PassDown.Checked = (zacFile.menu[index].pass_down == 1);
            // Pass-down can only be switched while save caption or save item is on, and never
            // while save_collect_data is 1. Both save handlers repeat this rule.
            chkMenu_PassDown.Enabled = (chkMenu_SaveCaption.Checked || chkMenu_SaveItem.Checked);
            if (zacFile.save_collect_data == 1)
                chkMenu_PassDown.Enabled = false;

            idxMenuItem = -1;
            lvwMenu.Items.Clear();
            // There are always ten rows, one per item slot, whatever the list held before.
            for (int iIndex = 0; iIndex < 10; iIndex++) {
                System.Windows.Forms.ListViewItem item = lvwMenu.Items.Add((iIndex + 1).ToString());
                string data = "";
                // Without this, the per-cell colours set below would be replaced by the row's own
                // style.
                item.UseItemStyleForSubItems = false;
                // Each prompt is read as 21 bytes, the same size as the zeroed buffers that the
                // edit handlers write back.
                data = ArrayToPrompting(zacFile.menu[index].item[iIndex].prompt, 0, 21);
                item.SubItems.Add(data);
                item.SubItems.Add(menuFormName[zacFile.menu[index].item[iIndex].next]);
                for (int xIndex = 0; xIndex < lvwMenu.Columns.Count; xIndex++)
                    item.SubItems[xIndex].BackColor = System.Drawing.Color.White;
                item.SubItems[0].ForeColor = System.Drawing.Color.Black;
                item.SubItems[1].ForeColor = System.Drawing.Color.Black;
                // A row with an empty prompt gets a grey next-screen cell, and lvwMenu_Click will
                // not open the combo box on a grey cell. A target can therefore only be picked
                // once the item has a prompt.
                if (data == "")
                    item.SubItems[2].ForeColor = System.Drawing.Color.Gray;
                else
                    item.SubItems[2].ForeColor = System.Drawing.Color.Black;
            }
            Setting = false;
            // Selecting row 0 runs lvwMenu_SelectedIndexChanged, which sets idxMenuItem to 0 and
            // paints that row as highlighted.
            lvwMenu.Items[0].Selected = true;
        }

        /// <summary>
        /// Moves the highlight in a list. The row at the old index is painted back to black on
        /// white, the first selected row is read into index, and that row is painted white on royal
        /// blue. In both states the column 2 cell stays grey when the column 1 text is empty. index
        /// is passed by ref so the caller's field always names the highlighted row; -1 means there
        /// is no previous row to restore.
        /// </summary>
        private void SelectedFormIndex(System.Windows.Forms.ListView lvw, ref int index) {
            int iIndex = 0;

            if (index >= 0) {
                for (iIndex = 0; iIndex < lvw.Columns.Count; iIndex++) {
                    lvw.Items[index].SubItems[iIndex].ForeColor = System.Drawing.Color.Black;
                    lvw.Items[index].SubItems[iIndex].BackColor = System.Drawing.Color.White;
                }
                if (lvw.Items[index].SubItems[1].Text == "")
                    lvw.Items[index].SubItems[2].ForeColor = System.Drawing.Color.Gray;
            }
            // SelectedItems[0] throws when nothing is selected, so both callers return early when
            // SelectedItems.Count is 0.
            index = lvw.SelectedItems[0].Index;
            for (iIndex = 0; iIndex < lvw.Columns.Count; iIndex++) {
                lvw.Items[index].SubItems[iIndex].BackColor = System.Drawing.Color.RoyalBlue;
            }
            lvw.Items[index].SubItems[0].ForeColor = System.Drawing.Color.White;
            lvw.Items[index].SubItems[1].ForeColor = System.Drawing.Color.White;
            if (lvw.Items[index].SubItems[1].Text == "")
                lvw.Items[index].SubItems[2].ForeColor = System.Drawing.Color.Gray;
            else
                lvw.Items[index].SubItems[2].ForeColor = System.Drawing.Color.White;
        }

        private void btnGoto_Menu1_Click(object sender, System.EventArgs e) {
            // The node is picked by fixed position: the first child of the third child of the
            // first root node. Reordering the tree changes where this button leads.
            tvwMain.SelectedNode = tvwMain.Nodes[0].Nodes[2].Nodes[0];
        }

        /// <summary>
        /// Asks first, then clears the caption, ESC choice and save flags through the controls,
        /// whose change handlers write them back unless Setting is on. Every row's prompt is then
        /// set to 21 zero bytes and its next to 0 directly in zacFile.menu[idxMenu].
        /// </summary>
        private void btnMenu_Reset_Click(object sender, System.EventArgs e) {
            byte[] sArray = new byte[21];

            ReleaseFocus();
            // Any answer except Yes leaves both the page and zacFile unchanged.
            if (System.Windows.Forms.MessageBox.Show("This operation will to reset current menu settings to default.\r\nDo you want to perform?", "System Message", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information) != System.Windows.Forms.DialogResult.Yes)
                return;
            chkMenu_Caption.Checked = false;
            txtMenu_Caption.Text = "";
            cbxMenu_ESC.SelectedIndex = 0;
            chkMenu_SaveCaption.Checked = false;
            chkMenu_SaveItem.Checked = false;
            chkMenu_PassDown.Checked = false;
            System.Array.Clear(sArray, 0, 21);
            for (int iIndex = 0; iIndex < lvwMenu.Items.Count; iIndex++) {
                System.Windows.Forms.ListViewItem item = lvwMenu.Items[iIndex];
                item.SubItems[1].Text = "";
                item.SubItems[2].Text = "Main";
                // Every prompt is now empty, so every next-screen cell is gray, the highlighted row
                // too, as SelectedFormIndex colours a row with an empty prompt.
                item.SubItems[2].ForeColor = System.Drawing.Color.Gray;

                //change zac data
                System.Array.Copy(sArray, 0, zacFile.menu[idxMenu].item[iIndex].prompt, 0, sArray.Length);
                // 0 is the index of "Main" in LoadZAC_Menu's name table, so the stored byte
                // matches the text just put in cell 2.
                zacFile.menu[idxMenu].item[iIndex].next = 0;
            }
            ZAC_Chenged(false);
        }

        private void chkMenu_Caption_CheckedChanged(object sender, System.EventArgs e) {
            // This runs before the Setting test, so the text box follows the check box during
            // loading too; only the write into zacFile is skipped while loading.
            txtMenu_Caption.Enabled = chkMenu_Caption.Checked;
            ReleaseFocus();
            if (Setting) return;

            //change zac data
            zacFile.menu[idxMenu].caption_enable = (chkMenu_Caption.Checked ? (byte)1 : (byte)0);
            ZAC_Chenged(false);
        }

        private void txtMenu_Caption_TextChanged(object sender, System.EventArgs e) {
            if (Setting) return;

            // The text is converted into a zeroed 21-byte buffer and the whole buffer is copied. A
            // shorter caption therefore overwrites the old trailing bytes with zeros. Array.Copy
            // throws if the caption array is shorter than 21 bytes.
            byte[] sArray = new byte[21];
            System.Array.Clear(sArray, 0, sArray.Length);
            PromptingToArray(txtMenu_Caption.Text, ref sArray);

            //change zac data
            System.Array.Copy(sArray, 0, zacFile.menu[idxMenu].caption, 0, sArray.Length);
            ZAC_Chenged(false);
        }

        private void cbxMenu_ESC_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (Setting) return;
            // The stored esc byte is the combo index itself, so the order of the combo entries
            // defines the meaning of the stored values.
            zacFile.menu[idxMenu].esc = (byte)cbxMenu_ESC.SelectedIndex;
            ZAC_Chenged(false);
        }

        /// <summary>
        /// Keeps the three save flags consistent. Pass-down is unchecked when both save boxes are
        /// off, and forced on when save_collect_data is 1 and either box is on. For example, with
        /// save_collect_data = 1 and save caption checked, pass-down ends up disabled but checked,
        /// and pass_down is stored as 1. Changing chkMenu_PassDown.Checked fires its own handler
        /// first, which writes pass_down; that byte is written again below.
        /// </summary>
        private void chkMenu_SaveCaption_CheckedChanged(object sender, System.EventArgs e) {
            ReleaseFocus();
            if (Setting) return;

            chkMenu_PassDown.Enabled = (chkMenu_SaveCaption.Checked || chkMenu_SaveItem.Checked);
            if (zacFile.save_collect_data == 1)
                chkMenu_PassDown.Enabled = false;

            if (!chkMenu_SaveCaption.Checked && !chkMenu_SaveItem.Checked)
                chkMenu_PassDown.Checked = false;
            if (zacFile.save_collect_data == 1) {
                if (chkMenu_SaveCaption.Checked || chkMenu_SaveItem.Checked)
                    chkMenu_PassDown.Checked = true;
            }

            //change zac data
            zacFile.menu[idxMenu].save_caption = chkMenu_SaveCaption.Checked ? (byte)1 : (byte)0;
            zacFile.menu[idxMenu].save_selected_item = chkMenu_SaveItem.Checked ? (byte)1 : (byte)0;
            zacFile.menu[idxMenu].pass_down = chkMenu_PassDown.Checked ? (byte)1 : (byte)0;
            ZAC_Chenged(false);
        }

        /// <summary>
        /// Same logic as the save caption handler, so ticking either save box leads to the same
        /// state of all three flags.
        /// </summary>
        private void chkMenu_SaveItem_CheckedChanged(object sender, System.EventArgs e) {
            ReleaseFocus();
            if (Setting) return;

            chkMenu_PassDown.Enabled = (chkMenu_SaveCaption.Checked || chkMenu_SaveItem.Checked);
            if (zacFile.save_collect_data == 1)
                chkMenu_PassDown.Enabled = false;

            if (!chkMenu_SaveCaption.Checked && !chkMenu_SaveItem.Checked)
                chkMenu_PassDown.Checked = false;
            if (zacFile.save_collect_data == 1) {
                if (chkMenu_SaveCaption.Checked || chkMenu_SaveItem.Checked)
                    chkMenu_PassDown.Checked = true;
            }

            //change zac data
            zacFile.menu[idxMenu].save_caption = chkMenu_SaveCaption.Checked ? (byte)1 : (byte)0;
            zacFile.menu[idxMenu].save_selected_item = chkMenu_SaveItem.Checked ? (byte)1 : (byte)0;
            zacFile.menu[idxMenu].pass_down = chkMenu_PassDown.Checked ? (byte)1 : (byte)0;
            ZAC_Chenged(false);
        }

        private void chkMenu_PassDown_CheckedChanged(object sender, System.EventArgs e) {
            ReleaseFocus();
            if (Setting) return;

            //change zac data
            zacFile.menu[idxMenu].pass_down = chkMenu_PassDown.Checked ? (byte)1 : (byte)0;
            ZAC_Chenged(false);
        }

        /// <summary>
        /// Scrolling moves the rows but not the floating editors, so both editors are hidden to
        /// keep them from sitting over the wrong cell.
        /// </summary>
        private void lvwMenu_MouseWheel(object sender, System.Windows.Forms.MouseEventArgs e) {
            if (selectedItem != null) {
                txtMenu_ItemName.Hide();
                cbxMenu_NextItem.Hide();
                ReleaseFocus();
            }
        }

        private void lvwMenu_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (lvwMenu.Items.Count <= 0) return;
            if (lvwMenu.SelectedItems.Count <= 0) return;

            System.Windows.Forms.ListViewItem item;

            item = lvwMenu.SelectedItems[0];
            // The earlier value is restored rather than forcing false, so a caller that already
            // had Setting on keeps it on.
            bool wasSetting = Setting;
            if (!wasSetting)
                Setting = true;
            SelectedFormIndex(lvwMenu, ref idxMenuItem);
            if (!wasSetting)
                Setting = false;
        }

        private void lvwMenu_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e) {
            // Click carries no coordinates, so lvwMenu_Click uses the row and x position saved
            // here. selectedItem is null when the press lands below the last row.
            selectedItem = lvwMenu.GetItemAt(e.X, e.Y);
            X_Axis = e.X;
        }

        /// <summary>
        /// Finds the clicked column by adding up column widths until x falls strictly inside one.
        /// For example, with widths 40, 150 and 100 and x = 100, column 0 spans 0 to 40 and fails,
        /// and column 1 spans 40 to 190 and matches, so subItem is 1. An x on a boundary such as 40
        /// matches no step, and the loop ends on the last column, Columns.Count - 1.
        /// </summary>
        private void lvwMenu_Click(object sender, System.EventArgs e) {
            int endPos = lvwMenu.Columns[0].Width;
            int nPos = X_Axis;
            int subItem = 0;
            int startPos = 0;

            for (subItem = 0; subItem < lvwMenu.Columns.Count - 1; subItem++) {
                if (nPos > startPos && nPos < endPos)
                    break;
                else {
                    startPos = endPos;
                    endPos += lvwMenu.Columns[subItem + 1].Width;
                }
            }

            if (subItem < 0)
                return;

            // Setting is on while the editors are filled, so assigning cbxMenu_NextItem.Text does
            // not write into zacFile through its SelectedIndexChanged handler.
            Setting = true;
            switch (subItem) {
                case 1: //item description
                    // The editor is sized to the cell: width endPos - startPos, the row's height,
                    // and placed at the row's X plus the column start.
                    txtMenu_ItemName.Size = new System.Drawing.Size(endPos - startPos, selectedItem.Bounds.Bottom - selectedItem.Bounds.Top);
                    txtMenu_ItemName.Location = new System.Drawing.Point(startPos + selectedItem.Bounds.X, selectedItem.Bounds.Y);
                    txtMenu_ItemName.Show();
                    txtMenu_ItemName.MaxLength = (zacFile.menu[idxMenu].font_size == 0 ? 16 : 12);
                    txtMenu_ItemName.Text = selectedItem.SubItems[subItem].Text;
                    txtMenu_ItemName.SelectAll();
                    txtMenu_ItemName.Focus();
                    break;
                case 2: //next form
                    // The grey test reads the highlighted row idxMenuItem. Grey means the prompt
                    // is empty (see LoadZAC_Menu), so no target can be picked.
                    if (lvwMenu.Items[idxMenuItem].SubItems[2].ForeColor != System.Drawing.Color.Gray) {
                        cbxMenu_NextItem.Size = new System.Drawing.Size(endPos - startPos, selectedItem.Bounds.Bottom - selectedItem.Bounds.Top);
                        cbxMenu_NextItem.Location = new System.Drawing.Point(startPos + selectedItem.Bounds.X, selectedItem.Bounds.Y);
                        cbxMenu_NextItem.Text = selectedItem.SubItems[subItem].Text;
                        cbxMenu_NextItem.Show();
                        cbxMenu_NextItem.Focus();
                    }
                    break;
                default:
                    break;
            }
            Setting = false;
        }

        private void txtMenu_ItemName_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e) {
            // Enter and Escape both commit the typed text; Escape does not discard the edit.
            if (e.KeyCode == System.Windows.Forms.Keys.Return || e.KeyCode == System.Windows.Forms.Keys.Escape) {
                byte[] sArray = new byte[21];
                System.Array.Clear(sArray, 0, sArray.Length);

                lvwMenu.Items[idxMenuItem].SubItems[1].Text = txtMenu_ItemName.Text;
                // The edited row is the highlighted one, so a non-empty prompt makes its next cell
                // white like the rest of the row. An empty prompt greys the cell and sends the
                // item back to "Main" with next = 0.
                if (txtMenu_ItemName.Text != "")
                    lvwMenu.Items[idxMenuItem].SubItems[2].ForeColor = System.Drawing.Color.White;
                else {
                    lvwMenu.Items[idxMenuItem].SubItems[2].ForeColor = System.Drawing.Color.Gray;
                    lvwMenu.Items[idxMenuItem].SubItems[2].Text = "Main";
                    zacFile.menu[idxMenu].item[idxMenuItem].next = 0;
                }
                PromptingToArray(txtMenu_ItemName.Text, ref sArray);

                //change zac data
                System.Array.Copy(sArray, 0, zacFile.menu[idxMenu].item[idxMenuItem].prompt, 0, sArray.Length);
                ZAC_Chenged(false);
                // Hiding moves focus away. The Leave handler then finds the cell text equal to the
                // box text and does not write again.
                txtMenu_ItemName.Hide();
                ReleaseFocus();
            }
        }

        private void txtMenu_ItemName_Leave(object sender, System.EventArgs e) {
            if (selectedItem != null) {
                // The write happens only when the text differs from the cell. A commit already
                // made by KeyDown, or an unchanged value, causes no second write.
                if (lvwMenu.Items[idxMenuItem].SubItems[1].Text != txtMenu_ItemName.Text) {
                    byte[] sArray = new byte[21];
                    System.Array.Clear(sArray, 0, sArray.Length);

                    lvwMenu.Items[idxMenuItem].SubItems[1].Text = txtMenu_ItemName.Text;
                    if (txtMenu_ItemName.Text != "")
                        lvwMenu.Items[idxMenuItem].SubItems[2].ForeColor = System.Drawing.Color.White;
                    else {
                        lvwMenu.Items[idxMenuItem].SubItems[2].ForeColor = System.Drawing.Color.Gray;
                        lvwMenu.Items[idxMenuItem].SubItems[2].Text = "Main";
                        zacFile.menu[idxMenu].item[idxMenuItem].next = 0;
                    }
                    PromptingToArray(txtMenu_ItemName.Text, ref sArray);

                    //change zac data
                    System.Array.Copy(sArray, 0, zacFile.menu[idxMenu].item[idxMenuItem].prompt, 0, sArray.Length);
                    ZAC_Chenged(false);
                }
                txtMenu_ItemName.Hide();
                ReleaseFocus();
            }
        }

        private void cbxMenu_NextItem_SelectedIndexChanged(object sender, System.EventArgs e) {
            ReleaseFocus();
            // This returns while lvwMenu_Click fills the combo under Setting, so only a real user
            // choice is stored.
            if (Setting) return;

            if (selectedItem != null) {
                lvwMenu.Items[idxMenuItem].SubItems[2].Text = cbxMenu_NextItem.Text;

                //change zac data
                zacFile.menu[idxMenu].item[idxMenuItem].next = (byte)cbxMenu_NextItem.SelectedIndex;
                ZAC_Chenged(false);
            }
        }

        private void cbxMenu_NextItem_Leave(object sender, System.EventArgs e) {
            if (selectedItem != null) {
                // Nothing is stored here; the choice was already written by SelectedIndexChanged.
                cbxMenu_NextItem.Hide();
            }
        }

        /// <summary>
        /// Creates the in-place editors for the lookup list. The two NumericUpDown boxes are
        /// children of lvwLookup, so their Location uses the same list coordinates that
        /// lvwLookup_Click computes. They stay hidden at zero size until a cell is clicked. The
        /// eight key-field radio buttons share lvwLookup as parent, so WinForms lets only one of
        /// them be checked at a time.
        /// </summary>
        private void AddLookupEvents() {
            //items
            nudLookUp_Offset = new System.Windows.Forms.NumericUpDown();
            nudLookUp_Offset.Font = new System.Drawing.Font("Verdana", 9F);
            nudLookUp_Offset.Size = new System.Drawing.Size(0, 0);
            nudLookUp_Offset.Location = new System.Drawing.Point(0, 0);
            this.lvwLookup.Controls.Add(nudLookUp_Offset);
            this.nudLookUp_Offset.ValueChanged += nudLookUp_Offset_ValueChanged;
            this.nudLookUp_Offset.Leave += nudLookUp_Offset_Leave;
            nudLookUp_Offset.Hide();

            nudLookUp_Length = new System.Windows.Forms.NumericUpDown();
            nudLookUp_Length.Font = new System.Drawing.Font("Verdana", 9F);
            nudLookUp_Length.Size = new System.Drawing.Size(0, 0);
            nudLookUp_Length.Location = new System.Drawing.Point(0, 0);
            this.lvwLookup.Controls.Add(nudLookUp_Length);
            this.nudLookUp_Length.ValueChanged += nudLookUp_Length_ValueChanged;
            this.nudLookUp_Length.Leave += nudLookUp_Length_Leave;
            nudLookUp_Length.Hide();

            for (int iIndex = 0; iIndex < 8; iIndex++) {
                rdoKeyField[iIndex] = new System.Windows.Forms.RadioButton();
                rdoKeyField[iIndex].Name = "rdoKeyField" + (iIndex + 1).ToString();
                rdoKeyField[iIndex].Size = new System.Drawing.Size(16, 16);
                // The buttons are placed at fixed pixel rows, y = 24 + 23 × index (row 0 at 24,
                // row 1 at 47), not from row bounds. Their alignment depends on the row height set
                // in Lookup_Initialize. rdoKeyField must already hold at least eight slots.
                rdoKeyField[iIndex].Location = new System.Drawing.Point(300, iIndex * 23 + 24);
                this.lvwLookup.Controls.Add(rdoKeyField[iIndex]);
                this.rdoKeyField[iIndex].CheckedChanged += rdoKeyField_CheckedChanged;
                rdoKeyField[iIndex].Visible = false;
            }
        }

        private void Lookup_Initialize() {
            System.Windows.Forms.ImageList imageList = new System.Windows.Forms.ImageList(components);
            // A ListView's row height follows the height of its small images, so this 1×22 image
            // list sets the list's rows to 22 pixels.
            imageList.ImageSize = new System.Drawing.Size(1, 22);
            imageList.TransparentColor = System.Drawing.Color.Transparent;
            lvwLookup.SmallImageList = imageList;
            AddLookupEvents();
            this.lvwLookup.ColumnWidthChanging += new System.Windows.Forms.ColumnWidthChangingEventHandler(this.LockColumnWidth);
            AddFullASCII(cbxLookUp_Delimiter);
            // The combo index is what ResetLookup_Items stores as the delimiter byte, so index and
            // stored value are the same number.
            cbxLookUp_Delimiter.SelectedIndex = 44;
        }

        /// <summary>
        /// The whole lookup page, including the in-cell editors, is enabled or greyed together;
        /// LoadZAC_Lookup greys it when the record has no fields.
        /// </summary>
        private void Lookup_Enable(bool enable) {
            gbxLookUp_Properties.Enabled = enable;
            gbxLookUp_Data.Enabled = enable;
            gbxLookUp_Match.Enabled = enable;
            gbxLookUp_Wrong.Enabled = enable;
            lvwLookup.Enabled = enable;
            nudLookUp_Offset.Enabled = enable;
            nudLookUp_Length.Enabled = enable;
        }

        /// <summary>
        /// Makes zacFile.lookup[index] current and fills the page from it. A delimiter of 0 means
        /// fixed-width; any other value is shown as the delimiter combo index. only_read_data_once
        /// is 0 (off), 1 (read once) or 2 (read once and show a message). input_no_match picks one
        /// of six radio buttons (0 to 5) and record_wrong one of three (0 to 2); a value out of
        /// range leaves that whole group unchecked.
        /// </summary>
        private void LoadZAC_Lookup(int index) {
            string[] menuFormName = new string[3] {
                "1st Lookup File", "2nd Lookup File", "3rd Lookup File"
            };

            idxLookup = index;
            tbcLookup.TabPages[0].Text = menuFormName[index].ToString();
            Lookup_Enable(zacFile.lookup[index].number_of_field > 0);
            cbxLookUp_Number.Text = zacFile.lookup[index].number_of_field.ToString();
            // The combo is reset to the default first, so a fixed-width record still shows the
            // default delimiter.
            cbxLookUp_Delimiter.SelectedIndex = 44;
            rdoLookUp_Fix.Checked = zacFile.lookup[index].delimiter == 0;
            rdoLookUp_Delimiter.Checked = (zacFile.lookup[index].delimiter == 0 ? false : true);
            if (rdoLookUp_Delimiter.Checked)
                cbxLookUp_Delimiter.SelectedIndex = zacFile.lookup[index].delimiter;
            chkLookUp_OnlyRead.Checked = (zacFile.lookup[index].only_read_data_once == 1 || zacFile.lookup[index].only_read_data_once == 2);
            chkLookUp_ShowMessage.Checked = (zacFile.lookup[index].only_read_data_once == 2);
            chkLookUp_CanbeUpload.Checked = (zacFile.lookup[index].can_be_uploaded == 1);
            chkLookUp_TrimSpace.Checked = (zacFile.lookup[index].trim_space == 1);
            rdoLookUp_Continue.Checked = zacFile.lookup[index].input_no_match == 0;
            rdoLookUp_ShowWarning.Checked = zacFile.lookup[index].input_no_match == 1;
            rdoLookUp_Insert.Checked = zacFile.lookup[index].input_no_match == 2;
            rdoLookUp_ShowMessage.Checked = zacFile.lookup[index].input_no_match == 3;
            rdoLookUp_ClearScreen.Checked = zacFile.lookup[index].input_no_match == 4;
            rdoLookUp_ShowClearScreen.Checked = zacFile.lookup[index].input_no_match == 5;
            rdoLookUp_Stop.Checked = zacFile.lookup[index].record_wrong == 0;
            rdoLookUp_Truncate.Checked = zacFile.lookup[index].record_wrong == 1;
            rdoLookUp_Skip.Checked = zacFile.lookup[index].record_wrong == 2;

            // Only the first Items.Count key buttons are shown, at most eight. Every button is
            // unchecked, and then the button of the key_field row is checked.
            for (int iIndex = 0; iIndex < 8; iIndex++) {
                rdoKeyField[iIndex].Visible = (iIndex < lvwLookup.Items.Count);
                rdoKeyField[iIndex].Checked = false;

                if (iIndex < lvwLookup.Items.Count) {
                    System.Windows.Forms.ListViewItem item = lvwLookup.Items[iIndex];
                    item.UseItemStyleForSubItems = false;
                    item.SubItems[1].Text = zacFile.lookup[index].item[iIndex].offset.ToString();
                    // In delimiter mode offsets are grey because DelimiterMode derives them from
                    // the lengths, and lvwLookup_Click will not open the offset editor on a grey
                    // cell.
                    if (rdoLookUp_Delimiter.Checked)
                        item.SubItems[1].ForeColor = System.Drawing.Color.Gray;
                    else if (item.Index == 0)
                        item.SubItems[1].ForeColor = System.Drawing.Color.White;
                    else
                        item.SubItems[1].ForeColor = System.Drawing.Color.Black;
                    item.SubItems[2].Text = zacFile.lookup[index].item[iIndex].length.ToString();
                    // Column 3 text is cleared on every row except the key row, which keeps its
                    // own column 3 text.
                    if (iIndex == zacFile.lookup[index].key_field)
                        rdoKeyField[iIndex].Checked = true;
                    else
                        item.SubItems[3].Text = "";
                }
            }
            if (lvwLookup.Items.Count > 0)
                lvwLookup.Items[0].Selected = true;
            lvwLookup.Enabled = (zacFile.lookup[index].number_of_field > 0);
        }

        /// <summary>
        /// Derives delimited offsets from lengths: each field starts one position after the
        /// previous field ends, leaving room for the delimiter. For example, lengths 5, 3 and 4
        /// give offsets 1, 1+5+1 = 7 and 7+3+1 = 11. int.Parse throws if a length cell is not a
        /// number.
        /// </summary>
        private void DelimiterMode() {
            int startPos = 1;

            if (lvwLookup.Items.Count > 0) {
                lvwLookup.Items[0].SubItems[1].Text = "1";
                if (lvwLookup.Items.Count > 1) {
                    for (int iIndex = 1; iIndex < lvwLookup.Items.Count; iIndex++) {
                        System.Windows.Forms.ListViewItem item = lvwLookup.Items[iIndex];
                        int length = int.Parse(lvwLookup.Items[iIndex - 1].SubItems[2].Text);
                        startPos += (length + 1);
                        item.SubItems[1].Text = startPos.ToString();
                    }
                }
            }
        }

        private void btnGoto_Lookup_Click(object sender, System.EventArgs e) {
            tvwMain.SelectedNode = tvwMain.Nodes[0].Nodes[3].Nodes[0];
        }

        /// <summary>
        /// After confirmation, the controls and every offset and length cell are set to their
        /// defaults, and then ResetLookup_Items saves the page. Field count index 0 is stored as
        /// number_of_field 0, so the reset lookup counts as unused.
        /// </summary>
        private void btnLookUp_Reset_Click(object sender, System.EventArgs e) {
            ReleaseFocus();
            if (System.Windows.Forms.MessageBox.Show("This operation will to reset current lookup file settings to default.\r\nDo you want to perform?", "System Message", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information) != System.Windows.Forms.DialogResult.Yes)
                return;

            cbxLookUp_Number.SelectedIndex = 0;
            rdoLookUp_Fix.Checked = true;
            rdoLookUp_Delimiter.Checked = false;
            cbxLookUp_Delimiter.Text = "44";
            chkLookUp_OnlyRead.Checked = false;
            chkLookUp_ShowMessage.Checked = false;
            chkLookUp_CanbeUpload.Checked = true;
            chkLookUp_TrimSpace.Checked = false;
            rdoLookUp_Continue.Checked = true;
            rdoLookUp_ShowWarning.Checked = false;
            rdoLookUp_Insert.Checked = false;
            rdoLookUp_ShowMessage.Checked = false;
            rdoLookUp_ClearScreen.Checked = false;
            rdoLookUp_ShowClearScreen.Checked = false;
            rdoLookUp_Stop.Checked = true;
            rdoLookUp_Truncate.Checked = false;
            rdoLookUp_Skip.Checked = false;

            for (int iIndex = 0; iIndex < lvwLookup.Items.Count; iIndex++) {
                System.Windows.Forms.ListViewItem item = lvwLookup.Items[iIndex];
                item.SubItems[1].Text = "1";
                item.SubItems[2].Text = "1";
            }
            // With row 0 checked, ResetLookup_Items stores key_field as 0.
            rdoKeyField[0].Checked = true;
            for (int rIndex = 1; rIndex < rdoKeyField.Length; rIndex++)
                rdoKeyField[rIndex].Checked = false;

            ResetLookup_Items();
        }

        private void lvwLookup_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (lvwLookup.Items.Count <= 0) return;
            if (lvwLookup.SelectedItems.Count <= 0) return;

            System.Windows.Forms.ListViewItem item;

            item = lvwLookup.SelectedItems[0];
            bool wasSetting = Setting;
            if (!wasSetting)
                Setting = true;
            SelectedIndex(lvwLookup, ref idxLookupItem);
            // The key buttons are coloured to match their rows: blue for the highlighted row and
            // white for the others. The loop indexes rdoKeyField by Items.Count, so the list must
            // not hold more than eight rows.
            for (int iIndex = 0; iIndex < lvwLookup.Items.Count; iIndex++) {
                if (iIndex == idxLookupItem)
                    rdoKeyField[iIndex].BackColor = System.Drawing.Color.RoyalBlue;
                else
                    rdoKeyField[iIndex].BackColor = System.Drawing.Color.White;
            }
            if (!wasSetting)
                Setting = false;
        }

        private void lvwLookup_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e) {
            selectedItem = lvwLookup.GetItemAt(e.X, e.Y);
            X_Axis = e.X;
        }

        /// <summary>
        /// Uses the same width-summing column search as lvwMenu_Click, with the same fall-through
        /// to the last column.
        /// </summary>
        private void lvwLookup_Click(object sender, System.EventArgs e) {
            int endPos = lvwLookup.Columns[0].Width;
            int nPos = X_Axis;
            int subItem = 0;
            int startPos = 0;

            for (subItem = 0; subItem < lvwLookup.Columns.Count - 1; subItem++) {
                if (nPos > startPos && nPos < endPos)
                    break;
                else {
                    startPos = endPos;
                    endPos += lvwLookup.Columns[subItem + 1].Width;
                }
            }
            if (subItem < 0)
                return;

            Setting = true;
            switch (subItem) {
                case 1: //Offset
                    // The offset editor opens only when the cell is not grey (fixed-width mode)
                    // and the editor is enabled; the length editor only checks for grey.
                    if (lvwLookup.Items[idxLookupItem].SubItems[1].ForeColor != System.Drawing.Color.Gray && nudLookUp_Offset.Enabled) {
                        nudLookUp_Offset.Size = new System.Drawing.Size(endPos - startPos, selectedItem.Bounds.Bottom - selectedItem.Bounds.Top);
                        nudLookUp_Offset.Location = new System.Drawing.Point(startPos + selectedItem.Bounds.X, selectedItem.Bounds.Y);
                        // NumericUpDown.Value throws ArgumentOutOfRangeException when the parsed
                        // cell value lies outside the editor's Minimum and Maximum.
                        nudLookUp_Offset.Value = decimal.Parse(selectedItem.SubItems[subItem].Text);
                        nudLookUp_Offset.Show();
                        nudLookUp_Offset.Focus();
                    }
                    break;
                case 2: //Length
                    if (lvwLookup.Items[idxLookupItem].SubItems[2].ForeColor != System.Drawing.Color.Gray) {
                        nudLookUp_Length.Size = new System.Drawing.Size(endPos - startPos, selectedItem.Bounds.Bottom - selectedItem.Bounds.Top);
                        nudLookUp_Length.Location = new System.Drawing.Point(startPos + selectedItem.Bounds.X, selectedItem.Bounds.Y);
                        nudLookUp_Length.Value = decimal.Parse(selectedItem.SubItems[subItem].Text);
                        nudLookUp_Length.Show();
                        nudLookUp_Length.Focus();
                    }
                    break;
                default:
                    break;
            }
            Setting = false;
        }

        /// <summary>
        /// Clears form settings that point past a lookup's field count. A form's lookup byte is
        /// 1-based, so lookup 1 means zacFile.lookup[0]. Each item's field is taken as variable %
        /// 8; for example, variable 13 gives 5, and with 4 fields 5 &gt; 4, so variable becomes 0.
        /// Once a form's lookup has no fields at all, the form's lookup is reset to 0 after its
        /// items are checked.
        /// </summary>
        private void CheckFormSettings() {
            int variable = 0;

            for (int iIndex = 0; iIndex < zacFile.form.Length; iIndex++) {
                if (zacFile.form[iIndex].lookup != 0) {
                    for (int jIndex = 0; jIndex < zacFile.form[iIndex].item.Length; jIndex++) {
                        variable = zacFile.form[iIndex].item[jIndex].variable % 8;
                        if (variable > zacFile.lookup[zacFile.form[iIndex].lookup - 1].number_of_field) {
                            zacFile.form[iIndex].item[jIndex].variable = 0;
                        }
                    }
                    if (zacFile.lookup[zacFile.form[iIndex].lookup - 1].number_of_field == 0) {
                        zacFile.form[iIndex].lookup = 0;
                    }
                }
            }
        }

        /// <summary>
        /// Saves the current lookup page into zacFile.lookup[idxLookup], with the field count taken
        /// from the number combo's index. It also switches startup prompt 29, entry 3, between
        /// "8.Calculator" and "9.Calculator" depending on whether any of the three lookups has
        /// fields. Any other text in that entry is left alone. The entry is replaced by a new
        /// buffer of the same length as the old one.
        /// </summary>
        private void ResetLookup_Items() {
            string prompt = ArrayToPrompting(zacFile.startup.prompt[29].data[3], 0, zacFile.startup.prompt[29].data[3].Length);
            byte[] sArray = new byte[zacFile.startup.prompt[29].data[3].Length];
            bool lookup_enable = false;
            ushort key_field = 0;
            ushort key_length = 0;

            zacFile.lookup[idxLookup].number_of_field = (byte)cbxLookUp_Number.SelectedIndex;
            for (int iIndex = 0; iIndex < 3; iIndex++) {
                if (zacFile.lookup[iIndex].number_of_field > 0) {
                    lookup_enable = true;
                    break;
                }
            }
            if (lookup_enable) {
                if (prompt == "8.Calculator") {
                    PromptingToArray("9.Calculator", ref sArray);
                    zacFile.startup.prompt[29].data.RemoveAt(3);
                    zacFile.startup.prompt[29].data.Insert(3, sArray);
                }
            }
            else {
                if (prompt == "9.Calculator") {
                    PromptingToArray("8.Calculator", ref sArray);
                    zacFile.startup.prompt[29].data.RemoveAt(3);
                    zacFile.startup.prompt[29].data.Insert(3, sArray);
                }
            }

            if (rdoLookUp_Fix.Checked) {
                key_field = 0;
            }
            else {
                key_field = (ushort)cbxLookUp_Delimiter.SelectedIndex;
            }
            // 0 marks fixed-width; otherwise the delimiter combo index is stored.
            zacFile.lookup[idxLookup].delimiter = (byte)key_field;

            // key_length is reused to find the largest offset + length among the rows.
            key_field = 0;
            key_length = 0;
            for (int iIndex = 0; iIndex < 8; iIndex++) {
                ushort offset = 1;
                byte length = 1;
                ushort max_length = 0;
                if (iIndex < lvwLookup.Items.Count) {
                    offset = ushort.Parse(lvwLookup.Items[iIndex].SubItems[1].Text);
                    // byte.Parse throws OverflowException for lengths above 255, and ushort.Parse
                    // for offsets above 65535. Rows past Items.Count are stored as offset 1,
                    // length 1.
                    length = byte.Parse(lvwLookup.Items[iIndex].SubItems[2].Text);
                    // If no key button is checked, key_field stays 0.
                    if (rdoKeyField[iIndex].Checked) {
                        key_field = (ushort)iIndex;
                    }
                    max_length = (ushort)(ushort.Parse(lvwLookup.Items[iIndex].SubItems[1].Text) + ushort.Parse(lvwLookup.Items[iIndex].SubItems[2].Text));
                    if (max_length > key_length) {
                        key_length = max_length;
                    }
                }
                zacFile.lookup[idxLookup].item[iIndex].offset = offset;
                zacFile.lookup[idxLookup].item[iIndex].length = length;
            }
            // Offsets are 1-based, so subtracting 1 gives the last position used. For example,
            // rows (offset 1, length 5) and (offset 6, length 4) give a maximum of 10, and
            // total_length is 9.
            if (key_length > 0) {
                key_length--;
            }
            zacFile.lookup[idxLookup].key_field = (byte)key_field;
            zacFile.lookup[idxLookup].total_length = key_length;
            // Runs after the new field count is stored, so forms are checked against that count.
            CheckFormSettings();
            ZAC_Chenged(false);
        }

        private void Check_Calculator_Prompt() {

        }
    }
}
