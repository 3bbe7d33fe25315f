using System;
using System.Windows.Forms;

namespace RenraTro
{
    /// <summary>
    /// Help › About: the program, and the Company, Contact, E_mail, Website and Copyright values
    /// that frmMain.Subtitle read from Subtitle.txt.
    /// </summary>
    public partial class frmAbout : Form
    {
        public frmAbout()
        {
            InitializeComponent();
        }

        private void frmAbout_Load(object sender, EventArgs e)
        {
            frmMain.LanguageSetting(this);
            lblProduct.Text = Application.ProductName + "  " + Application.ProductVersion;
            lblCompany.Text = frmMain.Company;
            lblContact.Text = frmMain.Contact;
            lblMail.Text = frmMain.E_mail;
            lblWebsite.Text = frmMain.Website;
            lblCopyright.Text = frmMain.Copyright;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
