using System;
using System.Text;
using System.Windows.Forms;

namespace RenraTro
{
    /// <summary>
    /// The form page's per-item "More" dialog for every data type but Lookup and Counter: edits the
    /// detail fields of zacFile.form[idxForm].item[idxFormItem] as ZAC saves them. Every change is
    /// stored at once and marks the design changed.
    /// </summary>
    public partial class frmMore : Form
    {
        private bool StartUp = true;
        private int idxForm = -1;
        private int idxFormItem = -1;

        public frmMore()
        {
            InitializeComponent();
        }

        public frmMore(ZAC.ZACFile zFile, int idx, int line)
        {
            idxForm = idx;
            idxFormItem = line;
            zacFile = zFile;

            InitializeComponent();
        }

        private void frmMore_Load(object sender, EventArgs e)
        {
            ZAC.FORM_ITEM item = zacFile.form[idxForm].item[idxFormItem];

            frmMain.LanguageSetting(this);
            lblForm.Text = "Form : " + (idxForm + 1);
            lblLine.Text = "Item : " + (idxFormItem + 1);
            // The lengths and positions are chosen as numbers; the text is the stored value.
            for (int n = 0; n <= 80; n++)
            {
                cbxMore_FixLength.Items.Add(n.ToString());
                if (n > 0)
                {
                    cbxMore_StartPosition.Items.Add(n.ToString());
                    cbxMore_MaxLength.Items.Add(n.ToString());
                }
            }

            chkMore_FixData.Checked = (item.fix_data_enable == 1);
            cbxMore_FixLength.Text = item.fix_data_length.ToString();
            rdoMore_Left.Checked = (item.aligns == 0);
            rdoMore_Right.Checked = (item.aligns != 0);
            chkMore_InitValue.Checked = (item.init_value_enable == 1);
            txtMore_InitValue.Text = ByteToText(item.init_value);
            chkMore_Prefix.Checked = (item.add_prefix_enable == 1);
            txtMore_Prefix.Text = ByteToText(item.add_prefix_code);
            chkMore_Suffix.Checked = (item.add_suffix_enable == 1);
            txtMore_Suffix.Text = ByteToText(item.add_suffix_code);
            chkMore_InputMask.Checked = (item.input_mask == 1);
            chkMore_Partial.Checked = (item.read_partial_barcode == 1);
            cbxMore_StartPosition.Text = item.start_position.ToString();
            cbxMore_MaxLength.Text = item.max_length.ToString();
            chkMore_Leading.Checked = (item.check_leading_enable == 1);
            txtMore_Leading.Text = ByteToText(item.check_leading_code);
            chkMore_CheckDigit.Checked = (item.cdv == 1);
            chkMore_AutoEnter.Checked = (item.auto_enter == 1);
            EnableControls();
            StartUp = false;
        }

        private void More_Changed(object sender, EventArgs e)
        {
            EnableControls();
            if (StartUp) return;

            // The struct is copied, changed and put back; its byte arrays are shared with the
            // design, so TextToByte writes into the design directly.
            ZAC.FORM_ITEM item = zacFile.form[idxForm].item[idxFormItem];
            item.fix_data_enable = (byte)(chkMore_FixData.Checked ? 1 : 0);
            if (cbxMore_FixLength.SelectedIndex >= 0)
                item.fix_data_length = byte.Parse(cbxMore_FixLength.Text);
            item.aligns = (byte)(rdoMore_Right.Checked ? 1 : 0);
            item.init_value_enable = (byte)(chkMore_InitValue.Checked ? 1 : 0);
            TextToByte(txtMore_InitValue.Text, item.init_value);
            item.add_prefix_enable = (byte)(chkMore_Prefix.Checked ? 1 : 0);
            TextToByte(txtMore_Prefix.Text, item.add_prefix_code);
            item.add_suffix_enable = (byte)(chkMore_Suffix.Checked ? 1 : 0);
            TextToByte(txtMore_Suffix.Text, item.add_suffix_code);
            item.input_mask = (byte)(chkMore_InputMask.Checked ? 1 : 0);
            item.read_partial_barcode = (byte)(chkMore_Partial.Checked ? 1 : 0);
            if (cbxMore_StartPosition.SelectedIndex >= 0)
                item.start_position = byte.Parse(cbxMore_StartPosition.Text);
            if (cbxMore_MaxLength.SelectedIndex >= 0)
                item.max_length = byte.Parse(cbxMore_MaxLength.Text);
            item.check_leading_enable = (byte)(chkMore_Leading.Checked ? 1 : 0);
            TextToByte(txtMore_Leading.Text, item.check_leading_code);
            item.cdv = (byte)(chkMore_CheckDigit.Checked ? 1 : 0);
            item.auto_enter = (byte)(chkMore_AutoEnter.Checked ? 1 : 0);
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
            cbxMore_FixLength.Enabled = chkMore_FixData.Checked;
            rdoMore_Left.Enabled = chkMore_FixData.Checked;
            rdoMore_Right.Enabled = chkMore_FixData.Checked;
            txtMore_InitValue.Enabled = chkMore_InitValue.Checked;
            txtMore_Prefix.Enabled = chkMore_Prefix.Checked;
            txtMore_Suffix.Enabled = chkMore_Suffix.Checked;
            cbxMore_StartPosition.Enabled = chkMore_Partial.Checked;
            cbxMore_MaxLength.Enabled = chkMore_Partial.Checked;
            txtMore_Leading.Enabled = chkMore_Leading.Checked;
        }

        /// <summary>
        /// The text up to the first zero byte.
        /// </summary>
        internal static string ByteToText(byte[] data)
        {
            string text = Encoding.ASCII.GetString(data);
            int n = text.IndexOf('\0');
            return (n >= 0) ? text.Substring(0, n) : text;
        }

        /// <summary>
        /// Writes the text into the buffer and pads it with zero bytes; the text boxes' MaxLength
        /// keeps it within the buffer.
        /// </summary>
        internal static void TextToByte(string text, byte[] data)
        {
            Array.Clear(data, 0, data.Length);
            Encoding.ASCII.GetBytes(text, 0, text.Length, data, 0);
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
