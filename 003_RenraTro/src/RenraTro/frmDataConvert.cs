/*
 * Takes a source text file path and a target .xls path from file dialogs, lets the user pick
 * delimiter mode or a list of fixed-width fields, and hands them to Execl for the conversion.
 * Field definitions exist only as rows in lvwField, and the ListView itself is passed to RunField.
 * SetMode decides which mode's controls are enabled, both on Load and whenever either radio button
 * changes. Convert checks the paths first, shows a wait cursor around the Execl call, then reports
 * the outcome from the returned string.
 */
using System;
using System.IO;
using System.Windows.Forms;
using ExcelLibrary.SpreadSheet;

namespace RenraTro
{
    /// <summary>
    /// Turns a received text file into an Excel workbook, either cut at a delimiter or into
    /// fixed-width fields.
    /// </summary>
    public partial class frmDataConvert : Form
    {
        public frmDataConvert()
        {
            // The InitializeComponent() call is required for Windows Forms designer support.
            InitializeComponent();
        }

        private void frmDataConvert_Load(object sender, EventArgs e)
        {
            // Language Reset
            frmMain.LanguageSetting(this);
            // CheckedChanged has not fired yet for the designer default of delimiter mode, so this
            // call sets the starting enabled state.
            this.SetMode();
        }

        private void btnSource_Click(object sender, EventArgs e)
        {
            OpenFileDialog ofdxFile = new OpenFileDialog();

            ofdxFile.Filter = "Data File(*.txt)|*.txt|All File(*.*)|*.*";
            // Both path boxes are read-only, so these dialogs are the only way to set them; Cancel
            // leaves the previous path unchanged.
            if (ofdxFile.ShowDialog() != DialogResult.Cancel) {
                this.txtSource.Text = ofdxFile.FileName;
            }

            ofdxFile.Dispose();
            ofdxFile = null;
        }

        private void btnTarget_Click(object sender, EventArgs e)
        {
            SaveFileDialog sfdxFile = new SaveFileDialog();

            sfdxFile.Filter = "Excel File(*.xls)|*.xls|All File(*.*)|*.*";
            if (sfdxFile.ShowDialog() != DialogResult.Cancel) {
                this.txtTarget.Text = sfdxFile.FileName;
            }

            sfdxFile.Dispose();
            sfdxFile = null;
        }

        /// <summary>
        /// Both radio buttons share this handler, so one switch fires it twice, once for the box
        /// being unchecked and once for the one being checked; SetMode reads only the current
        /// states, so both calls give the same result.
        /// </summary>
        private void rdoMode_CheckedChanged(object sender, EventArgs e)
        {
            this.SetMode();
        }

        // Only the controls of the chosen mode can be changed.
        private void SetMode()
        {
            this.txtDelimiter.Enabled = this.rdoDelimiter.Checked;
            this.panField.Enabled = this.rdoField.Checked;
        }

        private void lvwField_SelectedIndexChanged(object sender, EventArgs e)
        {
            // MultiSelect is off, so at most one item is selected; clearing the selection leaves
            // the text boxes with their last values.
            if (this.lvwField.SelectedItems.Count > 0) {
                this.txtFieldName.Text = this.lvwField.SelectedItems[0].Text;
                this.txtFieldLength.Text = this.lvwField.SelectedItems[0].SubItems[1].Text;
            }
        }

        // Each field's width is kept in SubItems[1], where Execl.RunField reads it.
        private void btnFieldAdd_Click(object sender, EventArgs e)
        {
            // Name and length are added as typed, so empty or duplicate entries are kept.
            ListViewItem item = this.lvwField.Items.Add(this.txtFieldName.Text);
            item.SubItems.Add(this.txtFieldLength.Text);
        }

        private void btnFieldEdit_Click(object sender, EventArgs e)
        {
            if (this.lvwField.SelectedItems.Count > 0) {
                this.lvwField.SelectedItems[0].Text = this.txtFieldName.Text;
                this.lvwField.SelectedItems[0].SubItems[1].Text = this.txtFieldLength.Text;
            }
        }

        private void btnFieldRemove_Click(object sender, EventArgs e)
        {
            if (this.lvwField.SelectedItems.Count > 0) {
                this.lvwField.Items.Remove(this.lvwField.SelectedItems[0]);
            }
        }

        private void btnConvert_Click(object sender, EventArgs e)
        {
            Execl execl = new Execl();
            string ret = "";

            // The source must already exist, while the target only has to be non-empty.
            if (!File.Exists(this.txtSource.Text) || this.txtTarget.Text == "") {
                MessageBox.Show("Please select the text file and the Excel file!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            this.Cursor = Cursors.WaitCursor;
            if (this.rdoDelimiter.Checked) {
                ret = execl.RunDelimiter(this.txtTarget.Text, this.txtSource.Text, this.txtDelimiter.Text, this.chkFirst.Checked);
            } else {
                // The skip-first-record option applies in both modes; the merge option is passed
                // only in field mode.
                ret = execl.RunField(this.txtTarget.Text, this.txtSource.Text, this.lvwField, this.chkFirst.Checked, this.chkMerge.Checked);
            }
            this.Cursor = Cursors.Default;

            // Execl returns "" on success and "-1" on failure.
            if (ret == "") {
                MessageBox.Show("Data conversion completed!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Information);
            } else {
                MessageBox.Show("Data conversion failed!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
