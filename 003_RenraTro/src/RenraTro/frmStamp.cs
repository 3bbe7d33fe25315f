/*
 * Shows and edits the date and time stamp settings of one form of a ZAC design. Load copies each
 * stamp byte into a check box or list while StartUp is true, so the change events this raises
 * store nothing. After that, every control change runs Stamp_Changed, which writes all fourteen
 * stamp fields back from the controls and flags each open frmMain. EnableSeparators runs on load
 * and on every change, so a list can be used only while its check box is ticked. The zacFile field
 * is declared in the designer part and set by the two-argument constructor.
 */
using System;
using System.Windows.Forms;

namespace RenraTro
{
    /// <summary>
    /// The form page's "Stamp" dialog: edits zacFile.form[idxForm].stamp, the date and time stamp
    /// of a form's records. Every change is stored at once and marks the design changed.
    /// </summary>
    public partial class frmStamp : Form
    {
        /// <summary>
        /// Stays true through frmStamp_Load, because setting Checked and SelectedIndex there raises
        /// Stamp_Changed before all the controls hold their stored values.
        /// </summary>
        private bool StartUp = true;
        private int idxForm = -1;

        public frmStamp()
        {
            InitializeComponent();
        }

        /// <summary>
        /// frmStamp_Load reads zacFile.form[idxForm], so the dialog is ready to show only after
        /// this constructor has set both fields. The constructor with a language argument chains
        /// here. idx is zero-based, and the label shows idx + 1.
        /// </summary>
        public frmStamp(ZAC.ZACFile zFile, int idx)
        {
            idxForm = idx;
            zacFile = zFile;

            InitializeComponent();
        }

        private void frmStamp_Load(object sender, EventArgs e)
        {
            ZAC.FORM_STAMP stamp = zacFile.form[idxForm].stamp;

            frmMain.LanguageSetting(this);
            lblForm.Text = "Form : " + (idxForm + 1);
            // A separator is any character code; the list index is the code.
            ComboBox[] separator = new ComboBox[] { cbxStamp_DateSeparator, cbxStamp_TimeSeparator, cbxStamp_DTSeparate };
            // The 256 entries must exist before SelectedIndex is set from a stored byte, which is
            // always 0 to 255 and so always in range. 0x2F shows as "2F /", and a non-printing
            // code shows as its hex and a space.
            foreach (ComboBox cbx in separator)
                for (int c = 0x00; c <= 0xFF; c++)
                    cbx.Items.Add(c.ToString("X2") + " " + ((c >= 0x20 && c < 0x7F) ? (char)c : ' '));

            chkStamp_Year.Checked = (stamp.year_enable == 1);
            // An out-of-range year_format or date_style shows no selection. If a change is then
            // stored, (byte)(-1) writes 255, which loads again as no selection.
            cbxStamp_YearFormat.SelectedIndex = (stamp.year_format < cbxStamp_YearFormat.Items.Count) ? stamp.year_format : -1;
            chkStamp_Month.Checked = (stamp.month_enable == 1);
            chkStamp_Day.Checked = (stamp.day_enable == 1);
            chkStamp_DateSeparator.Checked = (stamp.date_separator_enable == 1);
            cbxStamp_DateSeparator.SelectedIndex = stamp.date_separator;
            cbxStamp_DateStyle.SelectedIndex = (stamp.date_style < cbxStamp_DateStyle.Items.Count) ? stamp.date_style : -1;
            chkStamp_Hour.Checked = (stamp.hour_enable == 1);
            chkStamp_Minute.Checked = (stamp.minute_enable == 1);
            chkStamp_Second.Checked = (stamp.second_enable == 1);
            chkStamp_TimeSeparator.Checked = (stamp.time_separator_enable == 1);
            cbxStamp_TimeSeparator.SelectedIndex = stamp.time_separator;
            chkStamp_DTSeparate.Checked = (stamp.dt_separate_enable == 1);
            cbxStamp_DTSeparate.SelectedIndex = stamp.dt_separate;
            EnableSeparators();
            StartUp = false;
        }

        private void Stamp_Changed(object sender, EventArgs e)
        {
            EnableSeparators();
            if (StartUp) return;

            // Every field is rewritten on each change, not only the one whose control changed.
            zacFile.form[idxForm].stamp.year_enable = (byte)(chkStamp_Year.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.year_format = (byte)cbxStamp_YearFormat.SelectedIndex;
            zacFile.form[idxForm].stamp.month_enable = (byte)(chkStamp_Month.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.day_enable = (byte)(chkStamp_Day.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.date_separator_enable = (byte)(chkStamp_DateSeparator.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.date_separator = (byte)cbxStamp_DateSeparator.SelectedIndex;
            zacFile.form[idxForm].stamp.date_style = (byte)cbxStamp_DateStyle.SelectedIndex;
            zacFile.form[idxForm].stamp.hour_enable = (byte)(chkStamp_Hour.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.minute_enable = (byte)(chkStamp_Minute.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.second_enable = (byte)(chkStamp_Second.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.time_separator_enable = (byte)(chkStamp_TimeSeparator.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.time_separator = (byte)cbxStamp_TimeSeparator.SelectedIndex;
            zacFile.form[idxForm].stamp.dt_separate_enable = (byte)(chkStamp_DTSeparate.Checked ? 1 : 0);
            zacFile.form[idxForm].stamp.dt_separate = (byte)cbxStamp_DTSeparate.SelectedIndex;
            foreach (Form form in Application.OpenForms)
                if (form is frmMain)
                    ((frmMain)form).ZAC_Chenged(false);
        }

        /// <summary>
        /// A separator can be chosen only while it is switched on.
        /// </summary>
        private void EnableSeparators()
        {
            // The year format list is also gated, by the Year check box.
            cbxStamp_YearFormat.Enabled = chkStamp_Year.Checked;
            cbxStamp_DateSeparator.Enabled = chkStamp_DateSeparator.Checked;
            cbxStamp_TimeSeparator.Enabled = chkStamp_TimeSeparator.Checked;
            cbxStamp_DTSeparate.Enabled = chkStamp_DTSeparate.Checked;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
