/*
 * Edits one form of the loaded ZAC file through the form page of the main window. LoadZAC_Form
 * copies a form's header bytes into the combo boxes, radio buttons and MSQI check box, then calls
 * LvwForm_Settings. LvwForm_Settings fixes up each item's fields by data type, greys out list-view
 * columns that do not apply, refreshes the row text and can write back through WriteFormItem. The
 * control event handlers save a change only while the shared Setting flag is down, since that flag
 * marks updates made by code. They share the static zacFile with the indexes idxForm and
 * idxFormItem.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace RenraTro
{
	public partial class frmMain : Form
	{
		/// <summary>
		/// Static, so every frmMain instance shares one file; every method here indexes
		/// zacFile.form[idxForm], so the file must be loaded before any of this page's code runs.
		/// </summary>
		public static ZAC.ZACFile zacFile;
		
		/// <summary>
		/// Saved makes the method end with WriteFormItem; Changed first overwrites the first eight
		/// items with the defaults for the current MSQI mode. The steps run in order: read the MSQI
		/// box, optionally reset items, colour the rows, then fix up and display each item.
		/// </summary>
		private void LvwForm_Settings(bool Saved, bool Changed)
		{
			// Indexed by an item's data_type; entry 15 is only assigned to the second item in MSQI
			// mode.
			string[] dataTypeNames = new string[16]
			{
				"Nil", "Text", "Integer", "Real", "Letter", "Auto [+/-]", "Boolean", "Lookup", "Fixed Data", "Prompt",
				"Counter", "Passdown", "Extension", "Pause", "Alphmeric", "MSQI"
			};
			// Text for column 6 when the form uses no lookup; valid indexes are 0 to 24.
			string[] variableNames = new string[25]
			{
				"Nil", "get v1", "get v2", "get v3", "get v4", "get v5", "get v6", "get v7", "get v8", "set v1",
				"set v2", "set v3", "set v4", "set v5", "set v6", "set v7", "set v8", "get&set v1", "get&set v2", "get&set v3",
				"get&set v4", "get&set v5", "get&set v6", "get&set v7", "get&set v8"
			};
			// Text for column 6 when a lookup is chosen; entries 9 to 24 are the "-" and "+" forms
			// of Field1 to Field8.
			string[] fieldNames = new string[25]
			{
				"Nil", "Field1", "Field2", "Field3", "Field4", "Field5", "Field6", "Field7", "Field8", "-Field1",
				"-Field2", "-Field3", "-Field4", "-Field5", "-Field6", "-Field7", "-Field8", "+Field1", "+Field2", "+Field3",
				"+Field4", "+Field5", "+Field6", "+Field7", "+Field8"
			};
			// Indexed by input_type; every reset in this file writes 2, shown as "Both".
			string[] inputTypeNames = new string[3]
			{
				"Reader",
				"Keypad",
				"Both"
			};
			// The earlier Setting value is kept so that a call made while Setting is already
			// raised does not lower it; only the outermost call clears it again.
			bool wasSetting = false;
			int dataType = 0;
			wasSetting = Setting;
			if (!wasSetting)
			{
				Setting = true;
			}
			// The check box is copied into MSQI first, so everything below reads the new mode.
			zacFile.form[idxForm].MSQI = (byte)((chkForm_MSQI.Checked ? 1 : 0));
			// With MSQI set to 1 the Next, Record and branch controls are disabled.
			cbxForm_Next.Enabled = (zacFile.form[idxForm].MSQI == 0);
			cbxForm_Record.Enabled = (zacFile.form[idxForm].MSQI == 0);
			gbxForm_Branch.Enabled = (zacFile.form[idxForm].MSQI == 0);
			if (Changed)
			{
				if (!chkForm_MSQI.Checked)
				{
					// Non-MSQI defaults: item 0 becomes data type 1 and keeps its variable, and
					// items 1 to 7 become type 0 with variable 0. The loop always covers items and
					// btnMore entries 0 to 7, whatever item.Length is.
					for (int i = 0; i < 8; i++)
					{
						if (i == 0)
						{
							zacFile.form[idxForm].item[i].data_type = 1;
						}
						else
						{
							zacFile.form[idxForm].item[i].data_type = 0;
						}
						dataType = zacFile.form[idxForm].item[i].data_type;
						// memset is called with value 0 from offset 0 over the prompt's full
						// length.
						memset(ref zacFile.form[idxForm].item[i].prompt, 0, 0, zacFile.form[idxForm].item[i].prompt.Length);
						zacFile.form[idxForm].item[i].input_type = 2;
						zacFile.form[idxForm].item[i].min = 0;
						zacFile.form[idxForm].item[i].max = 80;
						if (i != 0)
						{
							zacFile.form[idxForm].item[i].variable = 0;
						}
						// The More button is disabled for data types 0, 9, 11, 12 and 13. For
						// example, item 0 (type 1) is enabled and items 1 to 7 (type 0) are
						// disabled.
						btnMore[i].Enabled = !(dataType == 0 || dataType == 9 || dataType == 11 || dataType == 12 || dataType == 13);
					}
				}
				else
				{
					// MSQI defaults: item 0 gets type 1, item 1 gets type 15, the rest get 0, and
					// every variable is cleared, item 0's included.
					for (int j = 0; j < 8; j++)
					{
						if (j == 0)
						{
							zacFile.form[idxForm].item[j].data_type = 1;
						}
						else if (j == 1)
						{
							zacFile.form[idxForm].item[j].data_type = 15;
						}
						else
						{
							zacFile.form[idxForm].item[j].data_type = 0;
						}
						dataType = zacFile.form[idxForm].item[j].data_type;
						memset(ref zacFile.form[idxForm].item[j].prompt, 0, 0, zacFile.form[idxForm].item[j].prompt.Length);
						zacFile.form[idxForm].item[j].input_type = 2;
						zacFile.form[idxForm].item[j].min = 0;
						zacFile.form[idxForm].item[j].max = 80;
						zacFile.form[idxForm].item[j].variable = 0;
						btnMore[j].Enabled = !(dataType == 0 || dataType == 9 || dataType == 11 || dataType == 12 || dataType == 13);
					}
				}
			}
			// Row colouring for normal forms: column 0 is never touched. The row at idxFormItem
			// gets white text and the other rows black, while grey marks columns that do not apply
			// to the row's data type.
			if (zacFile.form[idxForm].MSQI == 0)
			{
				for (int k = 0; k < zacFile.form[idxForm].item.Length; k++)
				{
					ListViewItem listViewItem = lvwForm.Items[k];
					switch (zacFile.form[idxForm].item[k].data_type)
					{
					// Type 0 leaves only column 1, the data type, active; every later column is
					// grey.
					case 0:
						for (int l = 1; l < lvwForm.Columns.Count; l++)
						{
							if (l < 2)
							{
								if (k == idxFormItem)
								{
									listViewItem.SubItems[l].ForeColor = Color.White;
								}
								else
								{
									listViewItem.SubItems[l].ForeColor = Color.Black;
								}
							}
							else
							{
								listViewItem.SubItems[l].ForeColor = Color.Gray;
							}
						}
						break;
					// Type 6 greys columns 4 and 5, which matches the fix-up below that locks min
					// and max to 1.
					case 6:
						for (int m = 1; m < lvwForm.Columns.Count; m++)
						{
							if (m == 4 || m == 5)
							{
								listViewItem.SubItems[m].ForeColor = Color.Gray;
							}
							else if (k == idxFormItem)
							{
								listViewItem.SubItems[m].ForeColor = Color.White;
							}
							else
							{
								listViewItem.SubItems[m].ForeColor = Color.Black;
							}
						}
						break;
					// Type 7 greys columns 3 to 5. Column 6 is also grey when the form has no
					// lookup.
					case 7:
						for (int n = 1; n < lvwForm.Columns.Count; n++)
						{
							if (n == 3 || n == 4 || n == 5)
							{
								listViewItem.SubItems[n].ForeColor = Color.Gray;
							}
							else if (n == 6)
							{
								if (zacFile.form[idxForm].lookup == 0)
								{
									listViewItem.SubItems[n].ForeColor = Color.Gray;
								}
								else if (k == idxFormItem)
								{
									listViewItem.SubItems[n].ForeColor = Color.White;
								}
								else
								{
									listViewItem.SubItems[n].ForeColor = Color.Black;
								}
							}
							else if (k == idxFormItem)
							{
								listViewItem.SubItems[n].ForeColor = Color.White;
							}
							else
							{
								listViewItem.SubItems[n].ForeColor = Color.Black;
							}
						}
						break;
					// Types 8 to 13 grey columns 3 to 6, leaving only the data type and prompt
					// columns active.
					case 8:
					case 9:
					case 10:
					case 11:
					case 12:
					case 13:
						for (int column = 1; column < lvwForm.Columns.Count; column++)
						{
							if (column == 3 || column == 4 || column == 5 || column == 6)
							{
								listViewItem.SubItems[column].ForeColor = Color.Gray;
							}
							else if (k == idxFormItem)
							{
								listViewItem.SubItems[column].ForeColor = Color.White;
							}
							else
							{
								listViewItem.SubItems[column].ForeColor = Color.Black;
							}
						}
						break;
					// Any other type, 1 to 5 included, keeps every column active.
					default:
						for (int column = 1; column < lvwForm.Columns.Count; column++)
						{
							if (k == idxFormItem)
							{
								listViewItem.SubItems[column].ForeColor = Color.White;
							}
							else
							{
								listViewItem.SubItems[column].ForeColor = Color.Black;
							}
						}
						break;
					}
				}
			}
            else
            {
                // MSQI colouring uses only black and grey, so the selected row gets no white text
                // here.
                for (int itemIndex = 0; itemIndex < zacFile.form[idxForm].item.Length; itemIndex++)
                {
                    // Without a lookup, rows 0 and 1 keep only min and max (columns 4 and 5)
                    // black; every other cell is grey.
                    if (zacFile.form[idxForm].lookup == 0)
                    {
                        for (int column = 1; column < lvwForm.Columns.Count; column++)
                        {
                            if (itemIndex <= 1)
                            {
                                if (column == 4 || column == 5)
                                {
                                    lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Black;
                                }
                                else
                                {
                                    lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                                }
                            }
                            else
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                            }
                        }
                        continue;
                    }

                    // With a lookup, row 0 keeps min and max, and row 1 also keeps column 6. Later
                    // rows keep column 1, plus column 6 when their data type is not 0.
                    for (int column = 1; column < lvwForm.Columns.Count; column++)
                    {
                        if (itemIndex == 0)
                        {
                            if (column == 4 || column == 5)
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Black;
                            }
                            else
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                            }
                        }
                        else if (itemIndex == 1)
                        {
                            if (column == 4 || column == 5 || column == 6)
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Black;
                            }
                            else
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                            }
                        }
                        else if (column == 1)
                        {
                            lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Black;
                        }
                        else if (column == 6)
                        {
                            if (zacFile.form[idxForm].item[itemIndex].data_type == 0)
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                            }
                            else
                            {
                                lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Black;
                            }
                        }
                        else
                        {
                            lvwForm.Items[itemIndex].SubItems[column].ForeColor = Color.Gray;
                        }
                    }
                }
            }
            // The header of column 6 changes to match the list that the column's values come from.
            lvwForm.Columns[6].Text = ((zacFile.form[idxForm].lookup == 0) ? "Variables" : "Fields");
            // Fix-up pass: it writes corrected values back into zacFile before showing them, so a
            // following WriteFormItem stores the corrected values.
            for (int itemIndex = 0; itemIndex < zacFile.form[idxForm].item.Length; itemIndex++)
            {
                ListViewItem listViewItem2 = lvwForm.Items[itemIndex];
                listViewItem2.SubItems[1].Text = dataTypeNames[zacFile.form[idxForm].item[itemIndex].data_type];
                dataType = zacFile.form[idxForm].item[itemIndex].data_type;
                btnMore[itemIndex].Enabled = !(dataType == 0 || dataType == 9 || dataType == 11 || dataType == 12 || dataType == 13);
                switch (zacFile.form[idxForm].item[itemIndex].data_type)
                {
                // Type 0 items are forced back to the default min 0, max 80, no variable, input
                // type 2 and an empty prompt.
                case 0:
                    zacFile.form[idxForm].item[itemIndex].min = 0;
                    zacFile.form[idxForm].item[itemIndex].max = 80;
                    zacFile.form[idxForm].item[itemIndex].variable = 0;
                    zacFile.form[idxForm].item[itemIndex].input_type = 2;
                    memset(ref zacFile.form[idxForm].item[itemIndex].prompt, 0, 0, zacFile.form[idxForm].item[itemIndex].prompt.Length);
                    break;
                // A type 6 item clears an out-of-range variable. With a lookup, form.lookup values
                // 1 to 3 map to zacFile.lookup[0..2]. For example, with lookup 2,
                // lookup[1].number_of_field 3 and variable 5, the variable becomes 0.
                case 6:
                    zacFile.form[idxForm].item[itemIndex].min = 1;
                    zacFile.form[idxForm].item[itemIndex].max = 1;
                    if (zacFile.form[idxForm].lookup == 0)
                    {
                        if (zacFile.form[idxForm].item[itemIndex].variable > variableNames.Length)
                        {
                            zacFile.form[idxForm].item[itemIndex].variable = 0;
                        }
                    }
                    else if (zacFile.form[idxForm].item[itemIndex].variable > zacFile.lookup[zacFile.form[idxForm].lookup - 1].number_of_field)
                    {
                        zacFile.form[idxForm].item[itemIndex].variable = 0;
                    }
                    break;
                // Type 7 follows the same variable rule as type 6 and also forces input type 2.
                case 7:
                    zacFile.form[idxForm].item[itemIndex].min = 1;
                    zacFile.form[idxForm].item[itemIndex].max = 1;
                    zacFile.form[idxForm].item[itemIndex].input_type = 2;
                    if (zacFile.form[idxForm].lookup == 0)
                    {
                        if (zacFile.form[idxForm].item[itemIndex].variable > variableNames.Length)
                        {
                            zacFile.form[idxForm].item[itemIndex].variable = 0;
                        }
                    }
                    else if (zacFile.form[idxForm].item[itemIndex].variable > zacFile.lookup[zacFile.form[idxForm].lookup - 1].number_of_field)
                    {
                        zacFile.form[idxForm].item[itemIndex].variable = 0;
                    }
                    break;
                // Types 8 to 13 take no variable, so it is cleared along with fixed min, max and
                // input type.
                case 8:
                case 9:
                case 10:
                case 11:
                case 12:
                case 13:
                    zacFile.form[idxForm].item[itemIndex].min = 1;
                    zacFile.form[idxForm].item[itemIndex].max = 1;
                    zacFile.form[idxForm].item[itemIndex].input_type = 2;
                    zacFile.form[idxForm].item[itemIndex].variable = 0;
                    break;
                }
                // Column 2 shows the prompt bytes converted by ArrayToPrompting over offset 0 and
                // length 21.
                listViewItem2.SubItems[2].Text = ArrayToPrompting(zacFile.form[idxForm].item[itemIndex].prompt, 0, 21);
                listViewItem2.SubItems[3].Text = inputTypeNames[zacFile.form[idxForm].item[itemIndex].input_type];
                listViewItem2.SubItems[4].Text = zacFile.form[idxForm].item[itemIndex].min.ToString();
                listViewItem2.SubItems[5].Text = zacFile.form[idxForm].item[itemIndex].max.ToString();
                // Without a lookup, a variable past the end of variableNames is displayed as "Nil"
                // but left unchanged in zacFile.
                if (zacFile.form[idxForm].lookup == 0)
                {
                    if (zacFile.form[idxForm].item[itemIndex].variable < variableNames.Length)
                    {
                        listViewItem2.SubItems[6].Text = variableNames[zacFile.form[idxForm].item[itemIndex].variable];
                    }
                    else
                    {
                        listViewItem2.SubItems[6].Text = variableNames[0];
                    }
                }
                else
                {
                    // With a lookup, types 1, 4, 6, 7 and 14 accept only plain fields 1 to 8;
                    // other types keep the "-" and "+" entries. For example, a type 1 item with
                    // variable 12 is reset to 0 ("Nil"), while a type 2 item keeps 12 ("-Field4").
                    byte data_type = zacFile.form[idxForm].item[itemIndex].data_type;
                    if ((data_type == 1 || data_type == 4 || data_type == 6 || data_type == 7 || data_type == 14) && zacFile.form[idxForm].item[itemIndex].variable > 8)
                    {
                        zacFile.form[idxForm].item[itemIndex].variable = 0;
                    }
                    listViewItem2.SubItems[6].Text = fieldNames[zacFile.form[idxForm].item[itemIndex].variable];
                }
                // Column 7 is always blanked on refresh.
                listViewItem2.SubItems[7].Text = "";
            }
            if (!wasSetting)
            {
                Setting = false;
            }
            // The write happens after Setting is restored.
            if (Saved)
            {
                WriteFormItem();
            }
		}

		/// <summary>
		/// Loads the form at a zero-based index; the tab title is one-based, so index 2 shows
		/// "Form3".
		/// </summary>
		private void LoadZAC_Form(int index)
		{
			tbcFormEdit.TabPages[0].Text = "Form" + (index + 1).ToString();
			// idxForm is set before any control changes, because the change handlers and
			// LvwForm_Settings all index by it.
			idxForm = index;
			// The stored bytes are used directly as combo selection indexes.
			cbxForm_ESC.SelectedIndex = zacFile.form[index].esc;
			cbxForm_Next.SelectedIndex = zacFile.form[index].next;
			cbxForm_Record.SelectedIndex = zacFile.form[index].record;
			cbxForm_FN1.SelectedIndex = zacFile.form[index].fn[0];
			cbxForm_FN2.SelectedIndex = zacFile.form[index].fn[1];
			cbxForm_FN3.SelectedIndex = zacFile.form[index].fn[2];
			cbxForm_FN4.SelectedIndex = zacFile.form[index].fn[3];
			rdoForm_Stamp_0.Checked = (zacFile.form[index].stamp_index == 0);
			rdoForm_Stamp_1.Checked = (zacFile.form[index].stamp_index == 1);
			rdoForm_Stamp_2.Checked = (zacFile.form[index].stamp_index == 2);
			rdoForm_Lookup0.Checked = (zacFile.form[index].lookup == 0);
			rdoForm_Lookup1.Checked = (zacFile.form[index].lookup == 1);
			rdoForm_Lookup2.Checked = (zacFile.form[index].lookup == 2);
			rdoForm_Lookup3.Checked = (zacFile.form[index].lookup == 3);
			chkForm_MSQI.Checked = (zacFile.form[index].MSQI == 1);
			// Selecting row 0 raises lvwForm_SelectedIndexChanged, which updates idxFormItem.
			lvwForm.Items[0].Selected = true;
			// Lookup radio n stays usable only while zacFile.lookup[n-1] has at least one field.
			rdoForm_Lookup1.Enabled = (zacFile.lookup[0].number_of_field > 0);
			rdoForm_Lookup2.Enabled = (zacFile.lookup[1].number_of_field > 0);
			rdoForm_Lookup3.Enabled = (zacFile.lookup[2].number_of_field > 0);
			// Refreshes the list without saving and without resetting items.
			LvwForm_Settings(Saved: false, Changed: false);
		}

        private void btnGoto_Form_Click(object sender, EventArgs e)
        {
            // Selects the first child of the fifth child of the tree's first root node.
            tvwMain.SelectedNode = tvwMain.Nodes[0].Nodes[4].Nodes[0];
        }

        private void btnForm_Reset_Click(object sender, EventArgs e)
        {
            ReleaseFocus();
            // Any answer except Yes leaves the form untouched.
            if (MessageBox.Show("This operation will to reset current form settings to default.\r\nDo you want to perform?", "System Message", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) != DialogResult.Yes)
            {
                return;
            }

            // Next defaults to the index one past the current form index.
            cbxForm_ESC.SelectedIndex = 0;
            cbxForm_Next.SelectedIndex = idxForm + 1;
            cbxForm_Record.SelectedIndex = 0;
            rdoForm_Stamp_0.Checked = true;
            rdoForm_Stamp_1.Checked = false;
            rdoForm_Stamp_2.Checked = false;
            // The stamp fields are written straight into zacFile because no control on this page
            // shows them; frmStamp edits them.
            zacFile.form[idxForm].stamp.dt_separate_enable = 1;
            zacFile.form[idxForm].stamp.dt_separate = 44;
            zacFile.form[idxForm].stamp.year_enable = 1;
            zacFile.form[idxForm].stamp.year_format = 0;
            zacFile.form[idxForm].stamp.month_enable = 1;
            zacFile.form[idxForm].stamp.day_enable = 1;
            zacFile.form[idxForm].stamp.date_separator_enable = 1;
            zacFile.form[idxForm].stamp.date_separator = 47;
            zacFile.form[idxForm].stamp.date_style = 0;
            zacFile.form[idxForm].stamp.hour_enable = 1;
            zacFile.form[idxForm].stamp.minute_enable = 1;
            zacFile.form[idxForm].stamp.second_enable = 1;
            zacFile.form[idxForm].stamp.time_separator_enable = 1;
            zacFile.form[idxForm].stamp.time_separator = 58;
            // Setting is not raised here, so these control changes run their handlers just as user
            // edits would.
            rdoForm_Lookup0.Checked = true;
            rdoForm_Lookup1.Checked = false;
            rdoForm_Lookup2.Checked = false;
            rdoForm_Lookup3.Checked = false;
            cbxForm_FN1.SelectedIndex = 0;
            cbxForm_FN2.SelectedIndex = 0;
            cbxForm_FN3.SelectedIndex = 0;
            cbxForm_FN4.SelectedIndex = 0;
            chkForm_MSQI.Checked = false;

            // One item is reset per list row, so the form must have at least as many items as
            // lvwForm has rows.
            for (int a = 0; a < lvwForm.Items.Count; a++)
            {
                ListViewItem listViewItem = lvwForm.Items[a];
                // A fresh 21-byte zero buffer is the source of every byte-array clear below.
                byte[] emptyBytes = new byte[21];
                memset(ref emptyBytes, 0, 0, emptyBytes.Length);
                listViewItem.SubItems[1].Text = "Nil";
                listViewItem.SubItems[2].Text = "";
                listViewItem.SubItems[3].Text = "Both";
                listViewItem.SubItems[4].Text = "0";
                listViewItem.SubItems[5].Text = "80";
                listViewItem.SubItems[6].Text = "Nil";
                zacFile.form[idxForm].item[a].data_type = 0;
                // This copy moves all 21 bytes, so prompt must hold at least 21. The copies below
                // use each destination's own length, so those arrays must hold at most 21.
                Array.Copy(emptyBytes, 0, zacFile.form[idxForm].item[a].prompt, 0, emptyBytes.Length);
                zacFile.form[idxForm].item[a].input_type = 2;
                zacFile.form[idxForm].item[a].min = 0;
                zacFile.form[idxForm].item[a].max = 80;
                zacFile.form[idxForm].item[a].variable = 0;
                zacFile.form[idxForm].item[a].fix_data_enable = 0;
                zacFile.form[idxForm].item[a].fix_data_length = 0;
                zacFile.form[idxForm].item[a].aligns = 0;
                zacFile.form[idxForm].item[a].init_value_enable = 0;
                Array.Copy(emptyBytes, 0, zacFile.form[idxForm].item[a].init_value, 0, zacFile.form[idxForm].item[a].init_value.Length);
                zacFile.form[idxForm].item[a].add_prefix_enable = 0;
                Array.Copy(emptyBytes, 0, zacFile.form[idxForm].item[a].add_prefix_code, 0, zacFile.form[idxForm].item[a].add_prefix_code.Length);
                zacFile.form[idxForm].item[a].add_suffix_enable = 0;
                Array.Copy(emptyBytes, 0, zacFile.form[idxForm].item[a].add_suffix_code, 0, zacFile.form[idxForm].item[a].add_suffix_code.Length);
                zacFile.form[idxForm].item[a].input_mask = 0;
                zacFile.form[idxForm].item[a].read_partial_barcode = 0;
                zacFile.form[idxForm].item[a].start_position = 1;
                zacFile.form[idxForm].item[a].max_length = 20;
                zacFile.form[idxForm].item[a].check_leading_enable = 0;
                Array.Copy(emptyBytes, 0, zacFile.form[idxForm].item[a].check_leading_code, 0, zacFile.form[idxForm].item[a].check_leading_code.Length);
                zacFile.form[idxForm].item[a].cdv = 0;
                zacFile.form[idxForm].item[a].auto_enter = 1;
            }

            // Refreshes and saves after the reset.
            LvwForm_Settings(Saved: true, Changed: false);
        }

        /// <summary>
        /// Like the other header handlers, this one saves only for user edits, not while Setting is
        /// raised.
        /// </summary>
        private void cbxForm_ESC_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!Setting)
            {
                WriteFormItem();
            }
        }

        private void cbxForm_Next_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!Setting)
            {
                WriteFormItem();
            }
        }

        private void cbxForm_Record_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The MSQI box stays usable only while Record is at index 0. This line runs even
            // during Setting, so loading a form keeps it in step.
            chkForm_MSQI.Enabled = (cbxForm_Record.SelectedIndex == 0);
            if (!Setting)
            {
                WriteFormItem();
            }
        }

        /// <summary>
        /// Runs for both the radio that turns off and the one that turns on; only the checked one
        /// acts.
        /// </summary>
        private void rdoForm_Stamp_CheckedChanged(object sender, EventArgs e)
        {
            RadioButton radioButton = (RadioButton)sender;
            // The stamp index is the last character of the control name, so rdoForm_Stamp_2 gives
            // 2.
            byte stampIndex = byte.Parse(radioButton.Name.Substring(radioButton.Name.Length - 1, 1));
            ReleaseFocus();
            if (radioButton.Checked)
            {
                // The stamp button works only for indexes 1 and 2.
                btnForm_Stamp.Enabled = (stampIndex != 0);
                if (!Setting)
                {
                    WriteFormItem();
                }
            }
        }

        private void cbxForm_FN_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (!Setting)
            {
                WriteFormItem();
            }
        }

        /// <summary>
        /// The last digit of the radio name becomes the form's lookup number, 0 to 3.
        /// </summary>
        private void rdoForm_Lookup_CheckedChanged(object sender, EventArgs e)
        {
            RadioButton radioButton = (RadioButton)sender;
            ReleaseFocus();
            if (!Setting && radioButton.Checked)
            {
                zacFile.form[idxForm].lookup = byte.Parse(radioButton.Name.Substring(radioButton.Name.Length - 1, 1));
                CheckFormSettings();
                // Changed follows the MSQI box, so switching lookup in MSQI mode also resets the
                // eight items.
                LvwForm_Settings(Saved: true, Changed: chkForm_MSQI.Checked);
            }
        }

        /// <summary>
        /// The dialog receives the file and current form index and edits that form's stamp; it is
        /// disposed once closed.
        /// </summary>
        private void btnForm_Stamp_Click(object sender, EventArgs e)
        {
            ReleaseFocus();
            frmStamp frmStamp = new frmStamp(zacFile, idxForm);
            frmStamp.ShowDialog();
            frmStamp.Dispose();
            frmStamp = null;
        }

        /// <summary>
        /// The data-type combo is hidden on wheel scroll only if the last mouse-down hit a row.
        /// </summary>
        private void lvwForm_MouseWheel(object sender, MouseEventArgs e)
        {
            if (selectedItem != null)
            {
                cbxForm_DataType.Hide();
            }
        }

        private void lvwForm_SelectedIndexChanged(object sender, EventArgs e)
        {
            // SelectedIndexChanged also fires when the selection empties, so that case is skipped.
            if (lvwForm.Items.Count > 0 && lvwForm.SelectedItems.Count > 0)
            {
                bool wasSetting = false;
                wasSetting = Setting;
                if (!wasSetting)
                {
                    Setting = true;
                }
                // SelectedIndex updates idxFormItem through ref while Setting is raised, so
                // handlers that check Setting do not save during the change.
                SelectedIndex(lvwForm, ref idxFormItem);
                if (!wasSetting)
                {
                    Setting = false;
                }
            }
        }

        private void lvwForm_MouseDown(object sender, MouseEventArgs e)
        {
            // GetItemAt gives null when no row is under the pointer; lvwForm_MouseWheel checks for
            // that, and the X position is kept in X_Axis.
            selectedItem = lvwForm.GetItemAt(e.X, e.Y);
            X_Axis = e.X;
        }
    }
}
