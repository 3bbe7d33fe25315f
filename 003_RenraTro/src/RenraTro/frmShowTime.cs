/*
 * Edits the show-time flag of one line item within one form of a ZAC file and opens the stamp
 * format dialog for that form. Load copies the flag into the checkbox and shows 1-based form and
 * line numbers. Each later checkbox change writes the flag back and clears frmMain.ZAC_SaveFile.
 */
using System;
using System.Windows.Forms;

namespace RenraTro
{
    public partial class frmShowTime : Form
    {
        private string language = "";
        /// <summary>
        /// True until Load has set the checkbox, so the change event raised by that first
        /// assignment doesn't write back.
        /// </summary>
        private bool StartUp = true;
        private int idxForm = -1;
        private int idxFormItem = -1;

        public frmShowTime()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Load needs this constructor, since it indexes zacFile.form[idx].item[line] directly.
        /// </summary>
        public frmShowTime(ZAC.ZACFile zFile, int idx, int line, string lang)
        {
            idxForm = idx;
            idxFormItem = line;
            zacFile = zFile;
            language = lang;

            InitializeComponent();
        }

        private void frmShowTime_Load(object sender, EventArgs e)
        {
            frmMain.LanguageSetting(this);
            chkShowTime.Checked = (zacFile.form[idxForm].item[idxFormItem].show_time_on_display == 1) ? true : false;

            if (frmMain.proj_alias == ZAC.PROJ_NAME.PRIRIRO && language == "Português")
            {
                lblForm.Text = "Formulário : " + (idxForm + 1);
                lblLine.Text = "Linha : " + (idxFormItem + 1);
            }
            else
            {
                lblForm.Text = "Form : " + (idxForm + 1);
                lblLine.Text = "Line : " + (idxFormItem + 1);
            }
            StartUp = false;
            Show();
            ReleaseFocus();
        }

        private void chkShowTime_CheckedChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            if (StartUp) return;
            zacFile.form[idxForm].item[idxFormItem].show_time_on_display = (byte)((chkShowTime.Checked) ? 1 : 0);
            frmMain.ZAC_SaveFile = false;
        }

        private void btnForm_Stamp_Click(object sender, EventArgs e)
        {
            ReleaseFocus();
            // Modal, and disposed once closed; frmStamp gets the file and form index but not the
            // line.
            Form form = new frmStamp(zacFile, idxForm, language);
            form.ShowDialog();
            form.Dispose();
            form = null;
        }

        private void ReleaseFocus()
        {
            lblForm.Focus();
        }
    }
}
