using System;
using System.Windows.Forms;

namespace RenraTro
{
    /// <summary>
    /// The form page's per-item "More" dialog for the Lookup and Counter data types: edits the
    /// detail fields of zacFile.form[idxForm].item[idxFormItem] that apply to a value taken from a
    /// lookup file or counted, as ZAC saves them. Every change is stored at once and marks the
    /// design changed.
    /// </summary>
    public partial class frmLookup : Form
    {
        private bool StartUp = true;
        private int idxForm = -1;
        private int idxFormItem = -1;

        public frmLookup()
        {
            InitializeComponent();
        }

        public frmLookup(ZAC.ZACFile zFile, int idx, int line)
        {
            idxForm = idx;
            idxFormItem = line;
            zacFile = zFile;

            InitializeComponent();
        }

        private void frmLookup_Load(object sender, EventArgs e)
        {
            ZAC.FORM_ITEM item = zacFile.form[idxForm].item[idxFormItem];

            frmMain.LanguageSetting(this);
            lblForm.Text = "Form : " + (idxForm + 1);
            lblLine.Text = "Item : " + (idxFormItem + 1);
            // The length is chosen as a number; the text is the stored value.
            for (int n = 0; n <= 80; n++)
                cbxLookup_FixLength.Items.Add(n.ToString());

            chkLookup_FixData.Checked = (item.fix_data_enable == 1);
            cbxLookup_FixLength.Text = item.fix_data_length.ToString();
            rdoLookup_Left.Checked = (item.aligns == 0);
            rdoLookup_Right.Checked = (item.aligns != 0);
            chkLookup_InitValue.Checked = (item.init_value_enable == 1);
            txtLookup_InitValue.Text = frmMore.ByteToText(item.init_value);
            chkLookup_Prefix.Checked = (item.add_prefix_enable == 1);
            txtLookup_Prefix.Text = frmMore.ByteToText(item.add_prefix_code);
            chkLookup_Suffix.Checked = (item.add_suffix_enable == 1);
            txtLookup_Suffix.Text = frmMore.ByteToText(item.add_suffix_code);
            chkLookup_AutoEnter.Checked = (item.auto_enter == 1);
            EnableControls();
            StartUp = false;
        }

        private void Lookup_Changed(object sender, EventArgs e)
        {
            EnableControls();
            if (StartUp) return;

            // The struct is copied, changed and put back; its byte arrays are shared with the
            // design, so TextToByte writes into the design directly.
            ZAC.FORM_ITEM item = zacFile.form[idxForm].item[idxFormItem];
            item.fix_data_enable = (byte)(chkLookup_FixData.Checked ? 1 : 0);
            if (cbxLookup_FixLength.SelectedIndex >= 0)
                item.fix_data_length = byte.Parse(cbxLookup_FixLength.Text);
            item.aligns = (byte)(rdoLookup_Right.Checked ? 1 : 0);
            item.init_value_enable = (byte)(chkLookup_InitValue.Checked ? 1 : 0);
            frmMore.TextToByte(txtLookup_InitValue.Text, item.init_value);
            item.add_prefix_enable = (byte)(chkLookup_Prefix.Checked ? 1 : 0);
            frmMore.TextToByte(txtLookup_Prefix.Text, item.add_prefix_code);
            item.add_suffix_enable = (byte)(chkLookup_Suffix.Checked ? 1 : 0);
            frmMore.TextToByte(txtLookup_Suffix.Text, item.add_suffix_code);
            item.auto_enter = (byte)(chkLookup_AutoEnter.Checked ? 1 : 0);
            zacFile.form[idxForm].item[idxFormItem] = item;
            foreach (Form form in Application.OpenForms)
                if (form is frmMain)
                    ((frmMain)form).ZAC_Chenged(false);
        }

        /// <summary>
        /// Each value can be edited only while its option is switched on.
        /// </summary>
        private void EnableControls()
        {
            cbxLookup_FixLength.Enabled = chkLookup_FixData.Checked;
            rdoLookup_Left.Enabled = chkLookup_FixData.Checked;
            rdoLookup_Right.Enabled = chkLookup_FixData.Checked;
            txtLookup_InitValue.Enabled = chkLookup_InitValue.Checked;
            txtLookup_Prefix.Enabled = chkLookup_Prefix.Checked;
            txtLookup_Suffix.Enabled = chkLookup_Suffix.Checked;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
