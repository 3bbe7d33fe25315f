using System;
using System.IO;
using System.Windows.Forms;

namespace RenraTro
{
    /// <summary>
    /// Shown modally at the start of frmMain.Initialize. It leaves what Initialize then reads: the
    /// language folder, LANG.SET, Default.LNG with the main window's texts, and the identity pairs
    /// in frmMain.langArray and frmMain.lang that a language file then replaces.
    /// </summary>
    public partial class frmInitialize : Form
    {
        /// <summary>
        /// Language files live in a "language" folder beside the executable.
        /// </summary>
        private string m_lang = Application.StartupPath + "\\language";

        public frmInitialize()
        {
            InitializeComponent();
        }

        private void frmInitialize_Shown(object sender, EventArgs e)
        {
            Application.DoEvents();
            InspectDataBase();
            this.Close();
        }

        //
        // Check if the language folder and its files exist.
        // If not, we create them.
        //
        private void InspectDataBase()
        {
            if (Directory.Exists(m_lang) == false)
            {
                Directory.CreateDirectory(m_lang);
            }

            CompactLanguage();
            CreateLangFile();
            ShowProgress(10, 10);
        }

        /// <summary>
        /// Collects the control texts of a separate frmMain instance into langArray, writes each one
        /// as "text = text" to Default.LNG, and seeds lang with identity pairs.
        /// </summary>
        private void CreateLangFile()
        {
            StreamWriter wFile = new StreamWriter(m_lang + "\\Default.LNG", false, System.Text.Encoding.UTF8);

            Language wk_Lang = new Language();

            // This instance only runs its constructor. Since it is never shown, its Load handler,
            // and with it Initialize, never runs.
            Form wk_Form = new frmMain();

            ShowProgress(10, 3);
            wk_Lang.LoadControlString(wk_Form, ref frmMain.langArray);
            wk_Form.Dispose();
            wk_Form = null;
            wk_Lang = null;

            ShowProgress(10, 7);

            for (int i = 0; i < frmMain.langArray.Count; i++)
            {
                wFile.WriteLine(frmMain.langArray[i] + " = " + frmMain.langArray[i]);

                Language._LangInfo wk = new Language._LangInfo();
                wk.OriText = frmMain.langArray[i];
                wk.ChangeText = frmMain.langArray[i];
                frmMain.lang.Add(wk);
            }

            wFile.Close();
            wFile = null;
        }

        /// <summary>
        /// A missing LANG.SET is written with index 0, the first language.
        /// </summary>
        private void CompactLanguage()
        {
            string filename = m_lang + "\\LANG.SET";

            if (File.Exists(filename) == false)
            {
                StreamWriter wFile = new StreamWriter(filename, false, System.Text.Encoding.UTF8);

                wFile.WriteLine("0");
                wFile.Close();
                wFile = null;
            }
        }

        private void ShowProgress(int Max, int Value)
        {
            pgbInitialize.Maximum = Max;
            pgbInitialize.Value = Value;
            pgbInitialize.Refresh();
        }
    }
}
