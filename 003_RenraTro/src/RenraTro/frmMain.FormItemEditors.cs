/*
 * Edits the cells of the form-item list in place. A click on a row finds the column under X_Axis
 * and lays a text box or combo box over that cell, filled with the cell's text. The editors'
 * selection and key handlers store the choice in zacFile.form[idxForm].item[idxFormItem] and call
 * LvwForm_Settings(true, false), and Leave hides the editor when a row is selected. The Setting
 * flag, held true while lvwForm_Click fills an editor, makes the selection handlers skip storing
 * during that fill. A per-row button opens frmLookup or frmMore as a modal dialog.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace RenraTro
{
  public partial class frmMain : Form
  {
    /// <summary>
    /// These are static, so one copy is shared by every frmMain instance and is reached without an
    /// instance.
    /// </summary>
    public static string title = "";
    public static string Company = "";
    public static string Contact = "";
    public static string E_mail = "";
    public static string Website = "";
    public static string Copyright = "";
    public static bool ZAC_SaveFile = true;
    public static List<Language._LangInfo> lang = new List<Language._LangInfo>();
    public static List<string> langArray = new List<string>();

    private void lvwForm_Click(object sender, EventArgs e)
    {
      // The list offers 15 names. Their positions are the stored data_type codes, matching the
      // first 15 entries of dataTypeNames in cbxForm_DataType_SelectedIndexChanged.
      string[] dataTypeNames = new string[15]
      {
        "Nil",
        "Text",
        "Integer",
        "Real",
        "Letter",
        "Auto [+/-]",
        "Boolean",
        "Lookup",
        "Fixed Data",
        "Prompt",
        "Counter",
        "Passdown",
        "Extension",
        "Pause",
        "Alphmeric"
      };
      // These are the variable choices when the form has no lookup. The order must match variableNames
      // in cbxForm_Variables_SelectedIndexChanged.
      string[] variableNames = new string[25]
      {
        "Nil",
        "get v1",
        "get v2",
        "get v3",
        "get v4",
        "get v5",
        "get v6",
        "get v7",
        "get v8",
        "set v1",
        "set v2",
        "set v3",
        "set v4",
        "set v5",
        "set v6",
        "set v7",
        "set v8",
        "get&set v1",
        "get&set v2",
        "get&set v3",
        "get&set v4",
        "get&set v5",
        "get&set v6",
        "get&set v7",
        "get&set v8"
      };
      // endPos is the right edge and startPos the left edge of the column being
      // tested.
      int endPos = this.lvwForm.Columns[0].Width;
      bool listFilled = false;
      int index = 0;
      int startPos = 0;
      // Walks the columns left to right, moving both edges by one column width each step, until
      // X_Axis lies strictly between them or the last column is reached. Example: widths 100, 80
      // and 120 with X_Axis 150 test 0-100, then 100-180, and stop with index 1. A point exactly
      // on an edge does not count as inside, and a point past all columns leaves index on the last
      // one.
      for (index = 0; index < this.lvwForm.Columns.Count - 1 && (X_Axis <= startPos || X_Axis >= endPos); ++index)
      {
        startPos = endPos;
        endPos += this.lvwForm.Columns[index + 1].Width;
      }

      if (index < 0)
        return;

      // Setting stays true until the end of this method, so the Text assignments below, which can
      // raise SelectedIndexChanged, make those handlers return before writing to zacFile.
      this.Setting = true;
      switch (index)
      {
        case 1:
          // A gray sub-item is left uneditable, so no editor is shown. Each editor takes the
          // column's width and the row's height, with its left edge at the column offset plus the
          // row's X.
          if (this.lvwForm.Items[this.idxFormItem].SubItems[1].ForeColor != Color.Gray)
          {
            this.cbxForm_DataType.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
            this.cbxForm_DataType.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
            // Cleared before refilling so repeated clicks do not add the names again.
            this.cbxForm_DataType.Items.Clear();
            for (int index1 = 0; index1 < dataTypeNames.Length; ++index1)
              this.cbxForm_DataType.Items.Add(dataTypeNames[index1]);
            this.cbxForm_DataType.Text = this.selectedItem.SubItems[index].Text;
            this.cbxForm_DataType.Show();
            this.cbxForm_DataType.Focus();
          } 
          break;
        case 2:
          if (this.lvwForm.Items[this.idxFormItem].SubItems[2].ForeColor != Color.Gray)
          {
            this.txtForm_Prompt.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
            this.txtForm_Prompt.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
            this.txtForm_Prompt.Show();
            // The prompt length limit depends on the form's font size: 16 characters when
            // font_size is 0, otherwise 12.
            this.txtForm_Prompt.MaxLength = frmMain.zacFile.form[this.idxForm].font_size == 0 ? 16 : 12;
            this.txtForm_Prompt.Text = this.selectedItem.SubItems[index].Text;
            this.txtForm_Prompt.SelectAll();
            this.txtForm_Prompt.Focus();
          } 
          break;
        case 3:
          if (this.lvwForm.Items[this.idxFormItem].SubItems[3].ForeColor != Color.Gray)
          {
            this.cbxForm_InputType.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
            this.cbxForm_InputType.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
            this.cbxForm_InputType.Text = this.selectedItem.SubItems[index].Text;
            this.cbxForm_InputType.Show();
            this.cbxForm_InputType.Focus();
          } 
          break;
        case 4:
          if (this.lvwForm.Items[this.idxFormItem].SubItems[4].ForeColor != Color.Gray)
          {
            this.cbxForm_Min.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
            this.cbxForm_Min.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
            this.cbxForm_Min.Text = this.selectedItem.SubItems[index].Text;
            this.cbxForm_Min.Show();
            this.cbxForm_Min.Focus();
          } 
          break;
        case 5:
          if (this.lvwForm.Items[this.idxFormItem].SubItems[5].ForeColor != Color.Gray)
          {
            this.cbxForm_Max.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
            this.cbxForm_Max.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
            this.cbxForm_Max.Text = this.selectedItem.SubItems[index].Text;
            this.cbxForm_Max.Show();
            this.cbxForm_Max.Focus();
          } 
          break;
        case 6:
          if (this.lvwForm.Items[this.idxFormItem].SubItems[6].ForeColor != Color.Gray)
          {
            // Rebuilt on each click because its contents depend on whether the form has a lookup
            // and on the item's data type.
            this.cbxForm_Variables.Items.Clear();
            listFilled = false;
            // A lookup value of 0 means no lookup; any other value is a 1-based position in
            // zacFile.lookup, hence the lookup - 1 below.
            if (frmMain.zacFile.form[this.idxForm].lookup == 0)
            {
              for (int index1 = 0; index1 < variableNames.Length; ++index1)
                this.cbxForm_Variables.Items.Add(variableNames[index1]);
              listFilled = true;
            }
            else
            {
              // Types 1, 4, 6, 7, 14 and 15 offer plain fields. Types 2, 3 and 5 also offer -Field
              // and +Field. Example: 3 fields give Nil, Field1-3, -Field1-3 and +Field1-3, 10
              // items in all. Any other type leaves listFilled false.
              switch (frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].data_type)
              {
                case 1:
                case 4:
                case 6:
                case 7:
                case 14:
                case 15:
                  this.cbxForm_Variables.Items.Add("Nil");
                  for (int index1 = 0; index1 < frmMain.zacFile.lookup[frmMain.zacFile.form[this.idxForm].lookup - 1].number_of_field; ++index1)
                    this.cbxForm_Variables.Items.Add("Field" + (index1 + 1).ToString());
                  listFilled = true;
                  break;
                case 2:
                case 3:
                case 5:
                  this.cbxForm_Variables.Items.Add("Nil");
                  int index2;
                  for (int index1 = 0; index1 < frmMain.zacFile.lookup[frmMain.zacFile.form[this.idxForm].lookup - 1].number_of_field; ++index1)
                    this.cbxForm_Variables.Items.Add("Field" + (index1 + 1).ToString());
                  for (index2 = 0; index2 < frmMain.zacFile.lookup[frmMain.zacFile.form[this.idxForm].lookup - 1].number_of_field; ++index2)
                    this.cbxForm_Variables.Items.Add("-Field" + (index2 + 1).ToString());
                  for (index2 = 0; index2 < frmMain.zacFile.lookup[frmMain.zacFile.form[this.idxForm].lookup - 1].number_of_field; ++index2)
                    this.cbxForm_Variables.Items.Add("+Field" + (index2 + 1).ToString());
                  listFilled = true;
                  break;
              }
            }
            // If no list was built, the combo stays hidden and the cell cannot be edited.
            if (listFilled)
            {
              this.cbxForm_Variables.Size = new Size(endPos - startPos, this.selectedItem.Bounds.Bottom - this.selectedItem.Bounds.Top);
              this.cbxForm_Variables.Location = new Point(startPos + this.selectedItem.Bounds.X, this.selectedItem.Bounds.Y);
              this.cbxForm_Variables.Text = this.selectedItem.SubItems[index].Text;
              this.cbxForm_Variables.Show();
              this.cbxForm_Variables.Focus();
            }
          } 
          break;
      }
      // Cleared so that later choices made by the user are stored again.
      this.Setting = false;
    }

    private void cbxForm_DataType_SelectedIndexChanged(object sender, EventArgs e)
    {
      string[] dataTypeNames = new string[16]
      {
        "Nil",
        "Text",
        "Integer",
        "Real",
        "Letter",
        "Auto [+/-]",
        "Boolean",
        "Lookup",
        "Fixed Data",
        "Prompt",
        "Counter",
        "Passdown",
        "Extension",
        "Pause",
        "Alphmeric",
        "MSQI"
      };
      // ReleaseFocus runs before the Setting check, so it also runs while lvwForm_Click is filling
      // the combo.
      this.ReleaseFocus();

      // True only during lvwForm_Click; returning here keeps the value being displayed from being
      // written back.
      if (this.Setting) return;

      if (this.selectedItem != null)
      {
        // The stored byte is the name's position in dataTypeNames, so "MSQI" is 15.
        frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].data_type = (byte)this.IndexOfArray(dataTypeNames, this.cbxForm_DataType.Text);
        this.LvwForm_Settings(true, false);
      }
    }

    private void cbxForm_DataType_Leave(object sender, EventArgs e)
    {
      // Only hides the editor; the choice itself was stored by the selection handler.
      if (this.selectedItem == null) return;

      this.cbxForm_DataType.Hide();
    }

    private void txtForm_Prompt_TextChanged(object sender, EventArgs e)
    {
      
    }

    private void txtForm_Prompt_KeyDown(object sender, KeyEventArgs e)
    {
      // Both Enter and Escape commit the typed text; other keys do nothing here.
      if (e.KeyCode != Keys.Return && e.KeyCode != Keys.Escape) return;

      this.PromptingToArray(this.txtForm_Prompt.Text, ref frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].prompt);
      this.txtForm_Prompt.Hide();
      this.ReleaseFocus();
      this.LvwForm_Settings(true, false);
    }

    private void txtForm_Prompt_Leave(object sender, EventArgs e)
    {
      if (this.selectedItem == null) return;

      // The item is written only when the text differs from the prompt column, so leaving without
      // an edit changes nothing.
      if (this.txtForm_Prompt.Text != this.lvwForm.Items[this.idxFormItem].SubItems[2].Text)
      {
        this.PromptingToArray(this.txtForm_Prompt.Text, ref frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].prompt);
        this.LvwForm_Settings(true, false);
      }
      this.txtForm_Prompt.Hide();
      this.ReleaseFocus();
    }

    private void cbxForm_InputType_SelectedIndexChanged(object sender, EventArgs e)
    {
      this.ReleaseFocus();

      if (this.Setting) return;

      if (this.selectedItem != null)
      {
        // The stored input_type is the list position itself, so the order of the combo's items
        // defines the codes.
        frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].input_type = (byte)this.cbxForm_InputType.SelectedIndex;
        this.LvwForm_Settings(true, false);
      }
    }

    private void cbxForm_InputType_Leave(object sender, EventArgs e)
    {
      if (this.selectedItem == null) return;

      this.cbxForm_InputType.Hide();
    }

    private void cbxForm_Min_SelectedIndexChanged(object sender, EventArgs e)
    {
      this.ReleaseFocus();

      if (this.Setting) return;

      if (this.selectedItem != null)
      {
        // byte.Parse accepts only whole numbers from 0 to 255 and throws on anything else,
        // including empty text.
        frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].min = byte.Parse(this.cbxForm_Min.Text);
        this.LvwForm_Settings(true, false);
      }
    }

    private void cbxForm_Min_Leave(object sender, EventArgs e)
    {
      if (this.selectedItem == null) return;
      this.cbxForm_Min.Hide();
    }

    private void cbxForm_Max_SelectedIndexChanged(object sender, EventArgs e)
    {
      this.ReleaseFocus();

      if (this.Setting) return;

      if (this.selectedItem != null)
      {
        frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].max = byte.Parse(this.cbxForm_Max.Text);
        this.LvwForm_Settings(true, false);
      }
    }

    private void cbxForm_Max_Leave(object sender, EventArgs e)
    {
      if (this.selectedItem == null) return;
      this.cbxForm_Max.Hide();
    }

    private void cbxForm_Variables_SelectedIndexChanged(object sender, EventArgs e)
    {
      string[] variableNames = new string[25]
      {
        "Nil",
        "get v1",
        "get v2",
        "get v3",
        "get v4",
        "get v5",
        "get v6",
        "get v7",
        "get v8",
        "set v1",
        "set v2",
        "set v3",
        "set v4",
        "set v5",
        "set v6",
        "set v7",
        "set v8",
        "get&set v1",
        "get&set v2",
        "get&set v3",
        "get&set v4",
        "get&set v5",
        "get&set v6",
        "get&set v7",
        "get&set v8"
      };
      // Unlike the list built in lvwForm_Click, this table always assumes eight fields, so each
      // name has a fixed code whatever the lookup's field count.
      string[] fieldNames = new string[25]
      {
        "Nil",
        "Field1",
        "Field2",
        "Field3",
        "Field4",
        "Field5",
        "Field6",
        "Field7",
        "Field8",
        "-Field1",
        "-Field2",
        "-Field3",
        "-Field4",
        "-Field5",
        "-Field6",
        "-Field7",
        "-Field8",
        "+Field1",
        "+Field2",
        "+Field3",
        "+Field4",
        "+Field5",
        "+Field6",
        "+Field7",
        "+Field8"
      };
      this.ReleaseFocus();

      if (this.Setting) return;

      if (this.selectedItem != null)
      {
        // Codes come from the chosen text's place in a fixed table, not from SelectedIndex,
        // because the shown list is shorter when a lookup has fewer fields. Example: with 3
        // fields, -Field1 is at list position 4 but at position 9 in fieldNames.
        if (frmMain.zacFile.form[this.idxForm].lookup == 0)
          frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].variable = (byte)this.IndexOfArray(variableNames, this.cbxForm_Variables.Text);
        else
          frmMain.zacFile.form[this.idxForm].item[this.idxFormItem].variable = (byte)this.IndexOfArray(fieldNames, this.cbxForm_Variables.Text);
        this.LvwForm_Settings(true, false);
      }
    }

    private void cbxForm_Variables_Leave(object sender, EventArgs e)
    {
      if (this.selectedItem == null) return;
      this.cbxForm_Variables.Hide();
    }

    private void btnMoreEdit_Click(object sender, EventArgs e)
    {
      Button button = (Button)sender;
      byte dataType = 0;
      int index = 0;

      string Name = button.Name;
      // The row comes from the last character of the button's name, read as a 1-based digit: a
      // name ending in 3 selects item index 2. Only one character is read, so the number must be a
      // single digit.
      index = int.Parse(Name.Substring(Name.Length - 1, 1)) - 1;
      dataType = frmMain.zacFile.form[this.idxForm].item[index].data_type;
      lvwForm.Items[index].Selected = true;
      ReleaseFocus();

      // A start_position of 0 is raised to 1 before either dialog opens.
      if (frmMain.zacFile.form[this.idxForm].item[index].start_position == 0)
      {
        frmMain.zacFile.form[this.idxForm].item[index].start_position = 1;
      }

      // Data types 7 and 10, listed as Lookup and Counter in the click handler's names, open
      // frmLookup; every other type opens frmMore.
      Form frmChild = (dataType == 7 || dataType == 10) ? (Form)new frmLookup(frmMain.zacFile, this.idxForm, index) : new frmMore(frmMain.zacFile, this.idxForm, index);
      frmChild.ShowDialog();
      // A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
      frmChild.Dispose();
    }
  }
}
