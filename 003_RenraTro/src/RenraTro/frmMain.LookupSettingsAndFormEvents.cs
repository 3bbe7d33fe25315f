/*
 * Backs the lookup-settings panel and the form-item editor of the main window. The lookup handlers
 * keep the lvwLookup field rows, the key-field radio buttons and the fixed/delimited controls
 * consistent, and write each option into zacFile.lookup[idxLookup]. The form part builds hidden
 * in-place editors and More buttons over lvwForm, and WriteFormItem copies the whole form page
 * back into zacFile.form[idxForm]. Most handlers return early while Setting is true, so control
 * updates made then do not rebuild lookup items or write to zacFile. Each write ends with
 * ZAC_Chenged(false).
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using Microsoft.VisualBasic;

namespace RenraTro
{
	public partial class frmMain : System.Windows.Forms.Form
	{

        /// <summary>
        /// Resizes the lookup field list to the count chosen in the combo, adding or removing rows
        /// at the end, then keeps the selection and the key-field radios valid before rebuilding
        /// the lookup items.
        /// </summary>
        private void cbxLookUp_Number_SelectedIndexChanged(object sender, EventArgs e)
        {
            // int.Parse throws if the combo text is not a whole number, so every combo entry must
            // be numeric.
            int newSize = int.Parse(cbxLookUp_Number.Text);
            bool badIndex = false;
            Lookup_Enable(newSize > 0);
            {
                var withBlock = lvwLookup;
                // Growing case: with 2 rows and a new size of 5, rows "3", "4" and "5" are
                // appended and existing rows keep their values.
                if (newSize > withBlock.Items.Count)
                {
                    for (int nItem = withBlock.Items.Count; nItem < newSize; nItem++)
                    {
                        // A new row shows its 1-based number, then two columns that start at "1"
                        // and an empty last column.
                        var li = withBlock.Items.Add((nItem + 1).ToString());
                        // Without this the per-subitem colour set below would be ignored and the
                        // row style used instead.
                        li.UseItemStyleForSubItems = false;
                        li.SubItems.Add("1");
                        li.SubItems.Add("1");
                        li.SubItems.Add("");
                        if (!rdoLookUp_Fix.Checked)
                        {
                            // Column 1 is greyed in delimited mode and black in fixed mode,
                            // matching rdoLookUp_Fix_CheckedChanged.
                            li.SubItems[1].ForeColor = Color.Gray;
                        }
                        else
                        {
                            li.SubItems[1].ForeColor = Color.Black;
                        }
                        // rdoKeyField is indexed by row number, so the row count cannot exceed
                        // that array's length; the later loops address eight entries.
                        rdoKeyField[nItem].BackColor = Color.White;
                    }
                    // If nothing was selected before, the first row becomes selected.
                    if (idxLookupItem < 0)
                        withBlock.Items[0].Selected = true;
                }
                else if (newSize < withBlock.Items.Count)
                {
                    // Rows are removed from the end backwards so the remaining indexes stay valid
                    // while removing.
                    for (int nItem = withBlock.Items.Count - 1; nItem >= newSize; nItem -= 1)
                        withBlock.Items.RemoveAt(nItem);
                    if (withBlock.Items.Count > 0)
                    {
                        // A selection that pointed past the new last row falls back to row 0.
                        if (idxLookupItem > withBlock.Items.Count - 1)
                        {
                            idxLookupItem = 0;
                            withBlock.Items[0].Selected = true;
                        }
                    }
                    else
                    {
                        // -1 marks that no lookup row is selected once the list is empty.
                        idxLookupItem = -1;
                    }
                }
            }

            // badIndex is set when one of the radios belonging to an existing row is already
            // checked; it then stays as it is.
            for (int i = 0; i < lvwLookup.Items.Count; i++)
            {
                if (rdoKeyField[i].Checked)
                {
                    badIndex = true;
                    break;
                }
            }

            if (!rdoLookUp_Fix.Checked)
                DelimiterMode();
            // Only the first Count radios are shown; for 3 rows, indexes 0 to 2 are visible and 3
            // to 7 hidden.
            for (int i = 0; i < 8; i++)
                rdoKeyField[i].Visible = i < lvwLookup.Items.Count;
            // When no shown radio is checked, the check moves to the first one so one key field is
            // always chosen while rows exist.
            if (!badIndex && lvwLookup.Items.Count > 0)
            {
                for (int i = 0; i < 8; i++)
                    rdoKeyField[i].Checked = false;
                rdoKeyField[0].Checked = true;
            }

            // With Setting true the rows and radios are still adjusted, but ResetLookup_Items is
            // skipped.
            if (Setting)
                return;
            ResetLookup_Items();
        }
        /// <summary>
        /// Switches between fixed-position and delimited lookup records: delimiter and trim-space
        /// apply only when delimited, the offset editor only when fixed.
        /// </summary>
        private void rdoLookUp_Fix_CheckedChanged(object sender, EventArgs e)
        {
            cbxLookUp_Delimiter.Enabled = !rdoLookUp_Fix.Checked;
            chkLookUp_TrimSpace.Enabled = !rdoLookUp_Fix.Checked;
            nudLookUp_Offset.Enabled = rdoLookUp_Fix.Checked;
            ReleaseFocus();
            if (Setting)
                return;
            // The steps above run even while Setting is true; the row recolouring and item rebuild
            // below do not.
            if (!rdoLookUp_Fix.Checked)
                DelimiterMode();
            var withBlock = lvwLookup;
            for (int i = 0; i < withBlock.Items.Count; i++)
            {
                var li = withBlock.Items[i];
                if (!rdoLookUp_Fix.Checked)
                {
                    // Greys column 1 of every row in delimited mode, the same rule used when rows
                    // are created.
                    li.SubItems[1].ForeColor = Color.Gray;
                }
                else
                {
                    li.SubItems[1].ForeColor = Color.Black;
                }
            }
            ResetLookup_Items();
        }
        private void cbxLookUp_Delimiter_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Setting)
                return;
            ResetLookup_Items();
        }
        /// <summary>
        /// Read-once mode limits the no-match choices: it disables Continue, ShowWarning,
        /// ClearScreen and ShowClearScreen, leaving Insert and ShowMessage.
        /// </summary>
        private void chkLookUp_OnlyRead_CheckedChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            rdoLookUp_Continue.Enabled = !chkLookUp_OnlyRead.Checked;
            rdoLookUp_ShowWarning.Enabled = !chkLookUp_OnlyRead.Checked;
            rdoLookUp_ClearScreen.Enabled = !chkLookUp_OnlyRead.Checked;
            rdoLookUp_ShowClearScreen.Enabled = !chkLookUp_OnlyRead.Checked;
            if (chkLookUp_OnlyRead.Checked)
            {
                // If a disabled choice was active, Insert is forced so the checked option is one
                // that stays enabled.
                if (!rdoLookUp_Insert.Checked && !rdoLookUp_ShowMessage.Checked)
                    rdoLookUp_Insert.Checked = true;
            }

            // The ShowMessage checkbox is cleared whenever read-once is off.
            if (!chkLookUp_OnlyRead.Checked)
                chkLookUp_ShowMessage.Checked = false;
            if (Setting)
                return;

            // Stored as 0 when read-once is off, 1 when on, and 2 when the ShowMessage box is also
            // checked; since that box is cleared when read-once is off, 2 only occurs with
            // read-once on.
            byte newValue = (byte)(chkLookUp_OnlyRead.Checked ? 1 : 0);
            if (chkLookUp_ShowMessage.Checked)
                newValue = 2;
            zacFile.lookup[idxLookup].only_read_data_once = newValue;
            ZAC_Chenged(false);
        }
        private void chkLookUp_CanbeUpload_CheckedChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            if (Setting)
                return;
            // Stored as 1 or 0 in the current lookup record.
            zacFile.lookup[idxLookup].can_be_uploaded = (byte)(chkLookUp_CanbeUpload.Checked ? 1 : 0);
            ZAC_Chenged(false);
        }
        private void chkLookUp_TrimSpace_CheckedChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            if (Setting)
                return;
            zacFile.lookup[idxLookup].trim_space = (byte)(chkLookUp_TrimSpace.Checked ? 1 : 0);
            ZAC_Chenged(false);
        }
        /// <summary>
        /// Shared handler for the six no-match radios: the sender's Name picks the stored code.
        /// </summary>
        private void rdoLookUp_DontMatch_CheckedChanged(object sender, EventArgs e)
        {
            var me = (RadioButton)sender;
            byte newValue = 0;
            ReleaseFocus();
            if (Setting)
                return;

            // Codes run 0 to 5 in the order Continue, ShowWarning, Insert, ShowMessage,
            // ClearScreen, ShowClearScreen; an unknown name keeps the default 0.
            switch (me.Name ?? "")
            {
                case "rdoLookUp_Continue":
                    newValue = 0;
                    break;
                case "rdoLookUp_ShowWarning":
                    newValue = 1;
                    break;
                case "rdoLookUp_Insert":
                    newValue = 2;
                    break;
                case "rdoLookUp_ShowMessage":
                    newValue = 3;
                    break;
                case "rdoLookUp_ClearScreen":
                    newValue = 4;
                    break;
                case "rdoLookUp_ShowClearScreen":
                    newValue = 5;
                    break;
            }
            zacFile.lookup[idxLookup].input_no_match = newValue;
            ZAC_Chenged(false);
        }
        /// <summary>
        /// Shared handler for the wrong-record radios: Stop is 0, Truncate 1, Skip 2, and an
        /// unknown name stores 0.
        /// </summary>
        private void rdoLookUp_Record_Wrong_CheckedChanged(object sender, EventArgs e)
        {
            var me = (RadioButton)sender;
            byte newValue = 0;
            ReleaseFocus();
            if (Setting)
                return;

            switch (me.Name ?? "")
            {
                case "rdoLookUp_Stop":
                    newValue = 0;
                    break;
                case "rdoLookUp_Truncate":
                    newValue = 1;
                    break;
                case "rdoLookUp_Skip":
                    newValue = 2;
                    break;
            }
            zacFile.lookup[idxLookup].record_wrong = newValue;
            ZAC_Chenged(false);
        }
        /// <summary>
        /// The offset editor writes its value into column 1 of the row at idxLookupItem, then
        /// rebuilds the lookup items.
        /// </summary>
        private void nudLookUp_Offset_ValueChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            if (Setting)
                return;
            // Needs a selected row; idxLookupItem must then be a valid row index.
            if (!(selectedItem is null))
            {
                lvwLookup.Items[idxLookupItem].SubItems[1].Text = nudLookUp_Offset.Value.ToString();
                ResetLookup_Items();
            }
        }
        /// <summary>
        /// Hides the in-place offset editor once focus leaves it, if a row is selected.
        /// </summary>
        private void nudLookUp_Offset_Leave(object sender, EventArgs e)
        {
            if (!(selectedItem is null))
                nudLookUp_Offset.Hide();
        }
        /// <summary>
        /// Same as the offset editor but for column 2; in delimited mode DelimiterMode is run again
        /// after the length changes.
        /// </summary>
        private void nudLookUp_Length_ValueChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            if (Setting)
                return;
            if (!(selectedItem is null))
            {
                lvwLookup.Items[idxLookupItem].SubItems[2].Text = nudLookUp_Length.Value.ToString();
                if (!rdoLookUp_Fix.Checked)
                    DelimiterMode();
                ResetLookup_Items();
            }
        }
        private void nudLookUp_Length_Leave(object sender, EventArgs e)
        {
            if (!(selectedItem is null))
                nudLookUp_Length.Hide();
        }
        /// <summary>
        /// Rebuilds only for the radio that became checked; the button losing its check in the same
        /// group also raises CheckedChanged and is ignored.
        /// </summary>
        private void rdoKeyField_CheckedChanged(object sender, EventArgs e)
        {
            var me = (RadioButton)sender;
            ReleaseFocus();
            if (Setting)
                return;
            if (me.Checked)
                ResetLookup_Items();
        }
        /// <summary>
        /// Prepares lvwForm before use: row height, in-place editors, fixed column widths and the
        /// default selections of the option combos.
        /// </summary>
        private void Form_Initialize()
        {
            ImageList imageList = new ImageList(this.components);
            // A small image list 22 pixels tall sets the Details-view row height, which the
            // 23-pixel spacing of the More buttons follows.
            imageList.ImageSize = new Size(1, 22);
            imageList.TransparentColor = Color.Transparent;
            lvwForm.SmallImageList = imageList;
            AddFormEvents();
            lvwForm.ColumnWidthChanging += LockColumnWidth;
            // Defaults: ESC, Record and FN1 to FN4 start at index 0, Next at index 1.
            cbxForm_ESC.SelectedIndex = 0;
            cbxForm_Next.SelectedIndex = 1;
            cbxForm_Record.SelectedIndex = 0;
            cbxForm_FN1.SelectedIndex = 0;
            cbxForm_FN2.SelectedIndex = 0;
            cbxForm_FN3.SelectedIndex = 0;
            cbxForm_FN4.SelectedIndex = 0;
        }
        /// <summary>
        /// Builds the controls placed inside lvwForm: one More button per row and the editors that
        /// are shown over a cell and hidden again on Leave.
        /// </summary>
        private void AddFormEvents()
        {
            string[] data_types = new[] { "Nil", "Text", "Integer", "Real", "Letter", "Auto [+/-]", "Boolean", "Lookup", "Fixed Data", "Prompt", "Counter", "Passdown", "Extension", "Pause", "Alphmeric", "MSQI" };
            string[] data_modes = new[] { "Reader", "Keypad", "Both" };
            lvwForm.MouseWheel += lvwForm_MouseWheel;
            for (int n = 0; n < 8; n++)
            {
                btnMore[n] = new Button();
                btnMore[n].Name = "btnMore_" + (n + 1).ToString();
                btnMore[n].Text = "More";
                // Each button sits at x 652, one row apart: row 0 at y 20, row 3 at y 89.
                btnMore[n].Size = new Size(66, 22);
                btnMore[n].Location = new Point(652, n * 23 + 20);
                btnMore[n].Enabled = false;
                btnMore[n].Click += btnMoreEdit_Click;
                lvwForm.Controls.Add(btnMore[n]);
            }
            cbxForm_DataType = new ComboBox();
            cbxForm_DataType.Font = new Font("Verdana", 9f);
            // Editors start at zero size at the origin; their size and place are set when one is
            // shown over a cell.
            cbxForm_DataType.Size = new Size(0, 0);
            cbxForm_DataType.Location = new Point(0, 0);
            cbxForm_DataType.DropDownStyle = ComboBoxStyle.DropDownList;
            cbxForm_DataType.MaxDropDownItems = 20;
            cbxForm_DataType.Items.Clear();
            // The loop stops one short of the array length, so the combo lists the first fifteen
            // names, Nil to Alphmeric.
            for (int n = 0; n < data_types.Length - 1; n++)
                cbxForm_DataType.Items.Add(data_types[n]);
            lvwForm.Controls.Add(cbxForm_DataType);
            cbxForm_DataType.SelectedIndexChanged += cbxForm_DataType_SelectedIndexChanged;
            cbxForm_DataType.Leave += cbxForm_DataType_Leave;
            cbxForm_DataType.Visible = true;
            cbxForm_DataType.Hide();
            txtForm_Prompt = new TextBox();
            txtForm_Prompt.Font = new Font("Verdana", 9f);
            txtForm_Prompt.Size = new Size(0, 0);
            txtForm_Prompt.Location = new Point(0, 0);
            lvwForm.Controls.Add(txtForm_Prompt);
            txtForm_Prompt.KeyDown += txtForm_Prompt_KeyDown;
            txtForm_Prompt.Leave += txtForm_Prompt_Leave;
            txtForm_Prompt.Hide();
            cbxForm_InputType = new ComboBox();
            cbxForm_InputType.Font = new Font("Verdana", 9f);
            cbxForm_InputType.Size = new Size(0, 0);
            cbxForm_InputType.Location = new Point(0, 0);
            cbxForm_InputType.DropDownStyle = ComboBoxStyle.DropDownList;
            cbxForm_InputType.Items.Clear();
            for (int n = 0; n < data_modes.Length; n++)
                cbxForm_InputType.Items.Add(data_modes[n]);
            lvwForm.Controls.Add(cbxForm_InputType);
            cbxForm_InputType.SelectedIndexChanged += cbxForm_InputType_SelectedIndexChanged;
            cbxForm_InputType.Leave += cbxForm_InputType_Leave;
            cbxForm_InputType.Visible = true;
            cbxForm_InputType.Hide();
            cbxForm_Min = new ComboBox();
            cbxForm_Min.Font = new Font("Verdana", 9f);
            cbxForm_Min.Size = new Size(0, 0);
            cbxForm_Min.Location = new Point(0, 0);
            cbxForm_Min.DropDownStyle = ComboBoxStyle.DropDownList;
            cbxForm_Min.MaxDropDownItems = 20;
            cbxForm_Min.Items.Clear();
            // Min and Max list 0 to 80, so a combo's selected index equals the number shown.
            for (int n = 0; n <= 80; n++)
                cbxForm_Min.Items.Add(n.ToString());
            lvwForm.Controls.Add(cbxForm_Min);
            cbxForm_Min.SelectedIndexChanged += cbxForm_Min_SelectedIndexChanged;
            cbxForm_Min.Leave += cbxForm_Min_Leave;
            cbxForm_Min.Visible = true;
            cbxForm_Min.Hide();
            cbxForm_Max = new ComboBox();
            cbxForm_Max.Font = new Font("Verdana", 9f);
            cbxForm_Max.Size = new Size(0, 0);
            cbxForm_Max.Location = new Point(0, 0);
            cbxForm_Max.DropDownStyle = ComboBoxStyle.DropDownList;
            cbxForm_Max.MaxDropDownItems = 20;
            cbxForm_Max.Items.Clear();
            for (int n = 0; n <= 80; n++)
                cbxForm_Max.Items.Add(n.ToString());
            lvwForm.Controls.Add(cbxForm_Max);
            cbxForm_Max.SelectedIndexChanged += cbxForm_Max_SelectedIndexChanged;
            cbxForm_Max.Leave += cbxForm_Max_Leave;
            cbxForm_Max.Visible = true;
            cbxForm_Max.Hide();
            cbxForm_Variables = new ComboBox();
            cbxForm_Variables.Font = new Font("Verdana", 9f);
            cbxForm_Variables.Size = new Size(0, 0);
            cbxForm_Variables.Location = new Point(0, 0);
            cbxForm_Variables.DropDownStyle = ComboBoxStyle.DropDownList;
            cbxForm_Variables.MaxDropDownItems = 25;
            // Unlike the other editors this combo is given no items here.
            lvwForm.Controls.Add(cbxForm_Variables);
            cbxForm_Variables.SelectedIndexChanged += cbxForm_Variables_SelectedIndexChanged;
            cbxForm_Variables.Leave += cbxForm_Variables_Leave;
            cbxForm_Variables.Visible = true;
            cbxForm_Variables.Hide();
            lvwForm.FullRowSelect = true;
            lvwForm.View = View.Details;
        }
        /// <summary>
        /// Undoes AddFormEvents for the editors: detaches their handlers, removes them from lvwForm
        /// and nulls the fields, so AddFormEvents must run again before any code uses those
        /// editors.
        /// </summary>
        private void RemoveFormEvents()
        {
            lvwForm.MouseWheel -= lvwForm_MouseWheel;
            lvwForm.Controls.Remove(cbxForm_DataType);
            cbxForm_DataType.SelectedIndexChanged -= cbxForm_DataType_SelectedIndexChanged;
            cbxForm_DataType.Leave -= cbxForm_DataType_Leave;
            cbxForm_DataType = null;
            lvwForm.Controls.Remove(txtForm_Prompt);
            // Removing a handler that was never attached is a no-op for C# events.
            txtForm_Prompt.KeyPress -= AllKey_KeyPress;
            txtForm_Prompt.KeyDown -= txtForm_Prompt_KeyDown;
            txtForm_Prompt.Leave -= txtForm_Prompt_Leave;
            txtForm_Prompt = null;
            lvwForm.Controls.Remove(cbxForm_InputType);
            cbxForm_InputType.SelectedIndexChanged -= cbxForm_InputType_SelectedIndexChanged;
            cbxForm_InputType.Leave -= cbxForm_InputType_Leave;
            cbxForm_InputType = null;
            lvwForm.Controls.Remove(cbxForm_Min);
            cbxForm_Min.SelectedIndexChanged -= cbxForm_Min_SelectedIndexChanged;
            cbxForm_Min.Leave -= cbxForm_Min_Leave;
            cbxForm_Min = null;
            lvwForm.Controls.Remove(cbxForm_Max);
            cbxForm_Max.SelectedIndexChanged -= cbxForm_Max_SelectedIndexChanged;
            cbxForm_Max.Leave -= cbxForm_Max_Leave;
            cbxForm_Max = null;
            lvwForm.Controls.Remove(cbxForm_Variables);
            cbxForm_Variables.SelectedIndexChanged -= cbxForm_Variables_SelectedIndexChanged;
            cbxForm_Variables.Leave -= cbxForm_Variables_Leave;
            cbxForm_Variables = null;
        }

        /// <summary>
        /// Copies the form page controls into zacFile.form[idxForm]; lvwForm must hold at least
        /// eight rows and each row at least seven columns.
        /// </summary>
        private void WriteFormItem()
        {
            string[] data_types = new[] { "Nil", "Text", "Integer", "Real", "Letter", "Auto [+/-]", "Boolean", "Lookup", "Fixed Data", "Prompt", "Counter", "Passdown", "Extension", "Pause", "Alphmeric", "MSQI" };
            string[] data_modes = new[] { "Reader", "Keypad", "Both" };
            string[] variables = new[] { "Nil", "get v1", "get v2", "get v3", "get v4", "get v5", "get v6", "get v7", "get v8", "set v1", "set v2", "set v3", "set v4", "set v5", "set v6", "set v7", "set v8", "get&set v1", "get&set v2", "get&set v3", "get&set v4", "get&set v5", "get&set v6", "get&set v7", "get&set v8" };
            string[] variables_lookup = new[] { "Nil", "Field1", "Field2", "Field3", "Field4", "Field5", "Field6", "Field7", "Field8",
                "-Field1", "-Field2", "-Field3", "-Field4", "-Field5", "-Field6", "-Field7", "-Field8", "+Field1", "+Field2", "+Field3",
                "+Field4", "+Field5", "+Field6", "+Field7", "+Field8" };
            byte val = 0;
            // A combo with nothing selected has index -1, which the unchecked byte cast stores as
            // 255.
            zacFile.form[idxForm].esc = (byte)cbxForm_ESC.SelectedIndex;
            zacFile.form[idxForm].next = (byte)cbxForm_Next.SelectedIndex;
            zacFile.form[idxForm].record = (byte)cbxForm_Record.SelectedIndex;
            // Stamp index is 0 or 1 for the first two radios, otherwise 2.
            if (rdoForm_Stamp_0.Checked)
            {
                val = 0;
            }
            else if (rdoForm_Stamp_1.Checked)
            {
                val = 1;
            }
            else
            {
                val = 2;
            }

            zacFile.form[idxForm].stamp_index = val;
            // Lookup is 0 to 3; any value other than 0 switches the variable names read later to
            // the Field table.
            if (rdoForm_Lookup0.Checked)
            {
                val = 0;
            }
            else if (rdoForm_Lookup1.Checked)
            {
                val = 1;
            }
            else if (rdoForm_Lookup2.Checked)
            {
                val = 2;
            }
            else
            {
                val = 3;
            }

            zacFile.form[idxForm].lookup = val;
            zacFile.form[idxForm].fn[0] = (byte)cbxForm_FN1.SelectedIndex;
            zacFile.form[idxForm].fn[1] = (byte)cbxForm_FN2.SelectedIndex;
            zacFile.form[idxForm].fn[2] = (byte)cbxForm_FN3.SelectedIndex;
            zacFile.form[idxForm].fn[3] = (byte)cbxForm_FN4.SelectedIndex;
            // Walks all eight form rows.
            for (int n = 0, loopTo = 8 - 1; n <= loopTo; n++)
            {
                var li = lvwForm.Items[n];
                byte[] promptByte = new byte[21];
                // A Nil row also has its start position reset to 0.
                if (li.SubItems[1].Text == "Nil")
                {
                    zacFile.form[idxForm].item[n].start_position = 0;
                }

                // The type code is the position of the shown name in data_types, e.g. "Lookup"
                // gives 7.
                zacFile.form[idxForm].item[n].data_type = (byte)IndexOfArray(data_types, li.SubItems[1].Text);
                // The prompt is encoded into a zeroed 21-byte buffer and copied in full, so the
                // stored prompt array must hold at least 21 bytes.
                memset(ref promptByte, 0, 0, promptByte.Length);
                PromptingToArray(li.SubItems[2].Text, ref promptByte);
                Array.Copy(promptByte, 0, zacFile.form[idxForm].item[n].prompt, 0, promptByte.Length);
                zacFile.form[idxForm].item[n].input_type = (byte)IndexOfArray(data_modes, li.SubItems[3].Text);
                // byte.Parse throws unless the cell text is a whole number from 0 to 255; the Min
                // and Max combos only offer 0 to 80.
                zacFile.form[idxForm].item[n].min = byte.Parse(li.SubItems[4].Text);
                zacFile.form[idxForm].item[n].max = byte.Parse(li.SubItems[5].Text);
                // Variable names are looked up in the table matching the lookup mode: with lookup
                // 0, "set v3" gives 11 and "get&set v1" gives 17; otherwise "-Field2" gives 10 and
                // "+Field1" gives 17.
                if (zacFile.form[idxForm].lookup == 0)
                {
                    zacFile.form[idxForm].item[n].variable = (byte)IndexOfArray(variables, li.SubItems[6].Text);
                }
                else
                {
                    zacFile.form[idxForm].item[n].variable = (byte)IndexOfArray(variables_lookup, li.SubItems[6].Text);
                }
            }

            // MSQI is stored as 1 when checked, else 0.
            zacFile.form[idxForm].MSQI = (byte)(chkForm_MSQI.Checked ? 1 : 0);
            ZAC_Chenged(false);
        }
    }
}
