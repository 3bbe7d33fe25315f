/*
 * Handles the main editor window's startup, closing and drag-and-drop loading, and holds the
 * helpers its other parts share. On load it fills branding from files in the startup folder and
 * runs the initialization chain. It then loads a default ZAC from resources into zacFile, lets a
 * file named on the command line replace it, and enables the editing controls. Numeric tree-node
 * tags choose which panel is shown and which loader fills it, and the Setting flag blocks
 * re-entry. ZAC_Chenged keeps the Save buttons and the ZAC_SaveFile flag in step, and that flag
 * drives the save prompts on closing and on a drop.
 */
using System;
using System.Drawing;
using System.IO;
using System.Resources;
using System.Text;
using System.Windows.Forms;

namespace RenraTro
{
    public partial class frmMain: Form
    {

        public frmMain()
        {
            // The constructor only builds the designer controls; all loading waits for the Load
            // event.
            this.InitializeComponent();
        }


        //---------------------------------------------------

        void frmMain_Load(object sender, EventArgs e)
        {
            // The logo is looked up as PNG, then JPG, then BMP in the startup folder. The first
            // file that exists is used, and with none the designer image stays.
            if (File.Exists(Application.StartupPath + @"\Logo.png"))
                this.pcxLogo.Image = Image.FromFile(Application.StartupPath + @"\Logo.png");
            else if (File.Exists(Application.StartupPath + @"\Logo.jpg"))
                this.pcxLogo.Image = Image.FromFile(Application.StartupPath + @"\Logo.jpg");
            else if (File.Exists(Application.StartupPath + @"\Logo.bmp"))
                this.pcxLogo.Image = Image.FromFile(Application.StartupPath + @"\Logo.bmp");

            // Subtitle must run before Initialize, because Initialize builds the mail and website
            // links from the E_mail and Website values that Subtitle reads.
            this.Subtitle();
            this.Initialize();
            // The form is shown first because focusing a control on a hidden form has no effect.
            this.Show();
            this.ReleaseFocus();
            this.tvwMain.Nodes[0].Expand();
            this.tmrClock.Enabled = true;
            // Setting starts true, so tree selections made during initialization are ignored;
            // clearing it here lets tvwMain_AfterSelect react from now on.
            this.Setting = false;

            string[] skParm = Environment.GetCommandLineArgs();
            // A default document is always built from the embedded resource first, so zacFile is
            // filled even without a command-line argument.
            zacFile.Initialize(Application.StartupPath + @"\New File.ZAC");
            this.zac.LoadZAC_FromResource(ref zacFile);
            
            // Element 0 of GetCommandLineArgs is the program path, so index 1 is the first user
            // argument and is the only one used. A missing file is ignored silently; a read
            // failure is reported and loading carries on.
            if (skParm.Length > 1)
            {
                if (File.Exists(skParm[1]))
                {
                    if (!this.zac.LoadZAC_ToZAC(skParm[1], ref zacFile))
                        MessageBox.Show("File format read errors, please confirm!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
            }

            this.tvwMain.Enabled = true;
            this.tvwMain.Focus();
            this.tvwMain.Nodes[0].Expand();
            // Selecting the root raises AfterSelect now that Setting is false, which highlights
            // the node and switches panels by its tag.
            this.tvwMain.SelectedNode = this.tvwMain.Nodes[0];
            this.panMain.Enabled = true;
            this.tsmFile_SaveAs.Enabled = true;
            this.tspMain_Application.Enabled = true;
            this.tspMain_SendLookup.Enabled = true;
            this.tsmTransfer_SendApplication.Enabled = true;
            this.tsmTools_Simulator.Enabled = true;
            // The bracketed suffix added here is what Change_TitleString later replaces, since
            // that method looks for the last "[" in the title.
            this.Text = this.Text + " [ New File.ZAC ]";
            this.Change_TitleString(zacFile.filename + "." + zacFile.subname);
            // Passing true marks the document as saved: Save is disabled and closing will not
            // prompt.
            this.ZAC_Chenged(true);
        }

        void frmMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            // When ZAC_SaveFile is false, Yes saves through the Save handler and then closes, No
            // closes and discards the changes, and Cancel keeps the window open.
            if (!ZAC_SaveFile)
            {
                DialogResult result = DialogResult.None;
                result = MessageBox.Show("The file has not been saved, and whether to save the file ?", "System Message", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                if (result == DialogResult.Yes)
                    this.tsmFile_Save_Click(sender, e);
                else if (result == DialogResult.Cancel)
                    e.Cancel = true;
            }
        }

        void tvwMain_DragEnter(object sender, DragEventArgs e)
        {
            // Only file drops are accepted; any other data gets the no-drop effect, so DragDrop is
            // not raised for it.
            if (e.Data.GetDataPresent(DataFormats.FileDrop))
                e.Effect = DragDropEffects.All;
            else
                e.Effect = DragDropEffects.None;
        }

        void tvwMain_DragDrop(object sender, DragEventArgs e)
        {
            // Only the first dropped path is used; any further files are ignored.
            string[] src = (string[])e.Data.GetData(DataFormats.FileDrop, false);
            DialogResult result = DialogResult.None;
            string fileexe = "";

            if (src.Length > 0)
            {
                if (File.Exists(src[0]))
                {
                    // The window is disabled while prompting and loading. The load-failure
                    // branches and the unknown-extension branch re-enable it before they return.
                    this.Enabled = false;
                    if (!ZAC_SaveFile)
                    {
                        result = MessageBox.Show("The file has not been saved, and whether to save the file ?", "System Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                        if (result == DialogResult.Yes)
                        {
                            // An empty fullname means the document has never been saved to a path,
                            // so Save As is called to ask for one. Placeholder sender and event
                            // objects are passed.
                            if (zacFile.fullname == "")
                            {
                                EventArgs e1 = new EventArgs();
                                object sender1 = new object();
                                this.tsmFile_SaveAs_Click(sender1, e1);
                            }
                            else
                                this.tsmFile_Save_Click(sender, e);
                        }
                        else if (result == DialogResult.Cancel)
                            return;
                    }

                    // The extension comes back in upper case, so "demo.zac" and "DEMO.ZAC" both
                    // match "ZAC".
                    fileexe = this.GetFileInfo_SubName(src[0]);
                    switch (fileexe)
                    {
                        // For 8500 APP File ( *.ZAC )
                        case "ZAC": 
                            if (!this.zac.LoadZAC_ToZAC(src[0], ref zacFile))
                            {
                                MessageBox.Show("File format read errors, please confirm!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                                this.Enabled = true;
                                return;
                            }
                            // A native file that has just been read matches what is on disk, so it
                            // is marked as saved.
                            this.ZAC_Chenged(true);
                            break;
                        // For AGX APP File ( *.AGX )
                        case "AGX": 
                            if (!this.zac.LoadAGX_ToZAC(src[0], ref zacFile))
                            {
                                MessageBox.Show("No support such format!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                                this.Enabled = true;
                                return;
                            }
                            // AGX content is converted into zacFile and differs from any ZAC on
                            // disk, so it is marked unsaved; this enables Save and makes closing
                            // prompt.
                            this.ZAC_Chenged(false);
                            break;
                        // Files with other extensions are ignored without a message.
                        default:
                            this.Enabled = true;
                            return;
                    }
                    
                    this.tvwMain.Enabled = true;
                    this.tvwMain.Focus();
                    this.tvwMain.Nodes[0].Expand();
                    this.tvwMain.SelectedNode = this.tvwMain.Nodes[0];
                    this.panMain.Enabled = true;
                    this.tsmFile_SaveAs.Enabled = true;
                    this.tspMain_Application.Enabled = true;
                    this.tspMain_SendLookup.Enabled = true;
                    this.tsmTransfer_SendApplication.Enabled = true;
                    this.tsmTools_Simulator.Enabled = true;
                    this.Change_TitleString(zacFile.filename + "." + zacFile.subname);
                    this.Enabled = true;
                }
            }
        }

        void tvwMain_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // Setting blocks re-entry while a panel is being filled and during startup. The other
            // checks skip nodes without tags and the case where no document is loaded.
            if (this.Setting) return;
            if (e.Node == null) return;
            if (e.Node.Tag == null) return;
            if (zacFile.filename == null) return;
            this.Setting = true;
            // The highlight moves before the tag is checked, so nodes with non-numeric tags are
            // still highlighted.
            this.SelectedTreeNode(this.tvwMain, ref this.nodeMain);

            // Setting must be cleared before this early return; otherwise every later selection
            // would be ignored.
            if (!this.IsNumeric(e.Node.Tag.ToString())) { this.Setting = false; return; }
            int offset = int.Parse(e.Node.Tag.ToString());
            // Tag encoding: 0–5 pick the top-level panels and 201 picks symbology. 300–399,
            // 400–499 and 500–599 pick the menu, lookup and form editors, with the rest of the tag
            // as the item index; for example, tag 402 shows panLookupEdit and loads lookup 2. A
            // tag outside all of these hides every panel listed here.
            this.panBack_Application.Visible = offset == 0;
            this.panStartup.Visible = offset == 1;
            this.panSettings.Visible = offset == 2;
            this.panBack_Menu.Visible = offset == 3;
            this.panBack_LookUp.Visible = offset == 4;
            this.panBack_Form.Visible = offset == 5;
            this.panSymbology.Visible = offset == 201;
            this.panMenuEdit.Visible = (offset >= 300) && (offset <= 399);
            this.panLookupEdit.Visible = (offset >= 400) && (offset <= 499);
            this.panFormEdit.Visible = (offset >= 500) && (offset <= 599);
            // Tags 0, 3, 4 and 5 only show their background panel and call no loader.
            switch (offset)
            {
                case 1:
                    this.LoadStartUp();
                    break;

                case 2:
                    this.LoadSetting();
                    break;

                case 201:
                    this.LoadBarcode();
                    break;

                default:
                {
                    if ((offset >= 300) && (offset <= 399))
                        this.LoadZAC_Menu(offset - 300);
                    else if ((offset >= 400) && (offset <= 499))
                        this.LoadZAC_Lookup(offset - 400);
                    else if ((offset >= 500) && (offset <= 599))
                        this.LoadZAC_Form(offset - 500);
                    break;
                }
            }
            this.Setting = false;
        }

        void tmrClock_Tick(object sender, EventArgs e)
        {
            // This runs on tmrClock, which Load starts, and keeps the status-bar clock current.
            this.tssClock.Text = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss");
        }

        public void ZAC_Chenged(bool status)
        {
            // A status of true means saved: both Save entries are disabled and the close and drop
            // prompts are skipped.
            this.tspMain_Save.Enabled = !status;
            this.tsmFile_Save.Enabled = !status;
            ZAC_SaveFile = status;
        }

        #region Limit character format
        void Name_KeyPress(object sender, KeyPressEventArgs e)
        {
            char KeyAsc = e.KeyChar;
            // Code 8 is Backspace, which every filter lets through so the text can be edited. This
            // filter accepts printable ASCII from 33 to 126, which excludes the space.
            if (KeyAsc == 8) return;
            if (KeyAsc >= 33 && KeyAsc <= 126) return;
            e.Handled = true;
        }
        void Hex_KeyPress(object sender, KeyPressEventArgs e)
        {
            char KeyAsc = e.KeyChar;
            if (KeyAsc == 8)
                return;
            // Accepts 0–9, A–F and a–f. Lower-case letters are shifted down by 32 to upper case;
            // for example, 'b' (98) becomes 'B' (66).
            if (!(((KeyAsc >= 48) && (KeyAsc <= 57)) || (((KeyAsc >= 65) && (KeyAsc <= 70)) || ((KeyAsc >= 97) && (KeyAsc <= 102)))))
                e.Handled = true;
            else if (KeyAsc >= 97 && KeyAsc <= 102)
                e.KeyChar = (char)(e.KeyChar - 32);
        }
        void Num_KeyPress(object sender, KeyPressEventArgs e)
        {
            char KeyAsc = e.KeyChar;
            if (KeyAsc == 8)
                return;
            // Accepts digits only, with no sign or decimal point.
            if (KeyAsc >= 48 && KeyAsc <= 57)
                return;
            e.Handled = true;
        }
        void AllKey_KeyPress(object sender, KeyPressEventArgs e)
        {
            char KeyAsc = e.KeyChar;
            if (KeyAsc == 8)
                return;
            // Accepts printable ASCII including the space (32).
            if (KeyAsc >= 32 && KeyAsc <= 126)
                return;
            e.Handled = true;
        }
        #endregion
        //======================================================================

        private void Initialize()
        {
            frmInitialize fInit = new frmInitialize();
            // The initialization dialog is modal, so the steps below wait until it closes.
            fInit.ShowDialog();
            fInit = null;
            this.dirLangFile();
            // An index past the end of the language list falls back to 0. For example, a stored
            // index of 5 with three languages selects the first one.
            this.langSet = this.GetLangIndex();
            if (this.langSet >= this.cbxLanguage.Items.Count)
                this.langSet = 0;
            this.cbxLanguage.SelectedIndex = this.langSet;
            this.StartUp_Initialize();
            this.Initial_Initialize();
            this.FuncKey_Initialize();
            this.Security_Initialize();
            this.DataFile_Initialize();
            this.CCD_Initialize();
            this.Menu_Initialize();
            this.Lookup_Initialize();
            this.Form_Initialize();
            // Each link covers the whole label text. Subtitle has already trimmed the trailing
            // CRLF, so a one-line website or address forms the link target.
            this.lklWebSite.Links.Add(0, this.lklWebSite.Text.Length, "http://" + Website);
            this.lklMail.Links.Add(0, this.lklMail.Text.Length, "mailto:" + E_mail);
        }

        /// <summary>
        /// Fills from offset up to, but not including, the index given as length. Callers pass
        /// offset 0, so length works as the byte count.
        /// </summary>
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            for (int i = offset; i < length; i++)
            {
                data[i] = value;
            }
        }

        private bool IsNumeric(object Expression)
        {
            double y;
            // NumberStyles.Any with invariant formatting accepts signs, decimal points, thousands
            // separators, exponents and currency symbols, so "1e2" counts as numeric.
            bool RTval = double.TryParse(Convert.ToString(Expression), System.Globalization.NumberStyles.Any, System.Globalization.NumberFormatInfo.InvariantInfo, out y);
            return RTval;
        }

        private void Subtitle()
        {
            // Without Subtitle.txt, every label keeps its designer text and the contact fields
            // stay as they are.
            if (!File.Exists(Application.StartupPath + "\\Subtitle.txt")) return;
            StreamReader str = new StreamReader(Application.StartupPath + "\\Subtitle.txt", System.Text.Encoding.UTF8);
            String line;
            String mtype = "";

            this.lblApplication.Text = "";
            this.lblMenu.Text = "";
            this.lblLookUp.Text = "";
            this.lblForm.Text = "";
            Company = "";
            Contact = "";
            E_mail = "";
            Website = "";
            for (line = str.ReadLine()?.Trim(); line != null; line = str.ReadLine())
            {
                // A header is a trimmed line longer than two characters that starts with "[" and
                // ends with "]". Only the listed names switch sections, compared in lower case. An
                // unknown header leaves the current section active, so that header and the lines
                // after it join the previous section.
                if ((line.Trim().Length > 2) && ((line.Trim().Substring(0, 1) == "[") && (line.Trim().Substring(line.Trim().Length - 1, 1) == "]")))
                {
                    string str3 = line.Trim().ToLower();
                    switch (str3)
                    {
                        case "[application template]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[menu]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[lookup]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[form]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[company]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[contact way]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[e-mail]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[website]":
                            mtype = line.Trim().ToLower();
                            break;

                        case "[copyright]":
                            mtype = line.Trim().ToLower();
                            break;

                        // "[end script]" stops collecting until the next known header.
                        case "[end script]":
                            mtype = "";
                            break;
                    }
                }
                // Each body line is appended with CRLF; the header line itself is skipped by
                // comparing it in lower case with the section name. For example, "[Company]"
                // followed by "Line A" and "Line B" builds Company as "Line A\r\nLine B\r\n".
                if (mtype.Length > 0)
                {
                    switch (mtype)
                    {
                        case "[application template]":
                            if (line.ToLower() != "[application template]")
                                this.lblApplication.Text += line + "\r\n";
                            break;

                        case "[menu]":
                            if (line.ToLower() != "[menu]")
                                this.lblMenu.Text += line + "\r\n";
                            break;

                        case "[lookup]":
                            if (line.ToLower() != "[lookup]")
                                this.lblLookUp.Text += line + "\r\n";
                            break;

                        case "[form]":
                            if (line.ToLower() != "[form]")
                                this.lblForm.Text += line + "\r\n";
                            break;

                        case "[company]":
                            if (line.ToLower() != "[company]")
                                Company = Company + line + "\r\n";
                            break;

                        case "[contact way]":
                            if (line.ToLower() != "[contact way]")
                                Contact = Contact + line + "\r\n";
                            break;

                        case "[e-mail]":
                            if (line.ToLower() != "[e-mail]")
                                E_mail = E_mail + line + "\r\n";
                            break;

                        case "[website]":
                            if (line.ToLower() != "[website]")
                                Website = Website + line + "\r\n";
                            break;

                        case "[copyright]":
                            if (line.ToLower() != "[copyright]")
                                Copyright = Copyright + line + "\r\n";
                            break;
                    }
                }
            }
            str.Close();
            str.Dispose();
            str = null;
            // The final two characters, the last CRLF, are cut off, so "A\r\nB\r\n" becomes
            // "A\r\nB". Labels are updated only for sections that are not empty.
            if (Company != "")
            {
                Company = Company.Substring(0, Company.Length - 2);
                this.lblCompany.Text = Company;
            }
            if (Contact != "")
            {
                Contact = Contact.Substring(0, Contact.Length - 2);
                this.lblAddress.Text = Contact;
            }
            if (E_mail != "")
            {
                E_mail = E_mail.Substring(0, E_mail.Length - 2);
                this.lklMail.Text = E_mail;
            }
            if (Website != "")
            {
                Website = Website.Substring(0, Website.Length - 2);
                this.lklWebSite.Text = Website;
            }
        }

        /// <summary>
        /// Reads at most Length bytes starting at Offset, stops at the first zero byte, and casts
        /// each byte to a char. For example, bytes 41 42 00 43 with Length 4 give "AB".
        /// </summary>
        private string ASCII_ByteArray2Text(byte[] data, uint Offset, uint Length)
        {
            ASCIIEncoding encoding = new ASCIIEncoding();
            string text = "";
            for (uint i = 0; i < Length; i++)
            {
                if (data[Offset + i] == 0)
                {
                    break;
                }
                text = text + ((char)data[Offset + i]);
            }
            return text;
        }
        

        private void ReleaseFocus()
        {
            // Focus is parked on the title label, so no input control holds the caret.
            this.lblTitle.Focus();
        }

        private void Change_TitleString(string fn)
        {
            int i = 0;
            // Keeps the text before the space that precedes the last "[" and appends the new
            // bracketed name. For example, "Editor [ New File.ZAC ]" with "a.ZAC" becomes "Editor
            // [ a.ZAC ]". A title with no "[", or with "[" at index 0, is left unchanged.
            i = this.Text.LastIndexOf("[");
            if(i > 0)
                this.Text = this.Text.Substring(0, i - 1) + " [ " + fn + " ]";
        }

        private string GetFileInfo_SubName(string fn)
        {
            FileInfo f = new FileInfo(fn);
            string name = f.Name;
            string sname = "";
            int i = 0;
            // The extension is the text after the last dot, in upper case. A name with no dot, or
            // whose only dot is the first character such as ".zac", gives an empty string.
            i=name.LastIndexOf(".");
            if(i > 0)
                sname = name.Substring(i+1,name.Length-i-1).ToUpper();
            
            f = null;
            return sname;
        }

        /// <summary>
        /// The row highlighted before is restored to white with black text, and the current
        /// selection is painted RoyalBlue with white text. Gray text is left gray. The caller's
        /// index is updated through ref; -1 means nothing was highlighted. At least one item must
        /// be selected, and each row needs as many subitems as there are columns.
        /// </summary>
        private void SelectedIndex(ListView lvw, ref int index)
        {
            if(index >= 0)
                for(int i = 0;i < lvw.Columns.Count; i++)
                {
                    lvw.Items[index].SubItems[i].BackColor = Color.White;
                    if(lvw.Items[index].SubItems[i].ForeColor != Color.Gray)
                        lvw.Items[index].SubItems[i].ForeColor = Color.Black;
                }
            index = lvw.SelectedItems[0].Index;
            for(int i = 0;i < lvw.Columns.Count; i++)
            {
                lvw.Items[index].SubItems[i].BackColor = Color.RoyalBlue;
                if(lvw.Items[index].SubItems[i].ForeColor != Color.Gray)
                    lvw.Items[index].SubItems[i].ForeColor = Color.White;
            }
        }

        /// <summary>
        /// Works like SelectedIndex but for a tree: the old node's colours are reset and the
        /// selected node is highlighted. The tree must have a selected node.
        /// </summary>
        private void SelectedTreeNode(TreeView tvw, ref TreeNode node)
        {
            if (node != null)
            {
                node.BackColor = Color.White;
                node.ForeColor = Color.Black;
            }
            node = tvw.SelectedNode;
            node.BackColor = Color.RoyalBlue;
            node.ForeColor = Color.White;
        }

        private void LockColumnWidth(object sender, ColumnWidthChangingEventArgs e)
        {
            // Resizing is cancelled by keeping the column's current width, which fixes every
            // column that uses this handler.
            e.NewWidth = ((ListView)sender).Columns[e.ColumnIndex].Width;
            e.Cancel = true;
        }

        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            // The whole array is converted from the system default code page to UTF-8 and decoded.
            // The string is then cut at the first NUL, so zero padding is dropped.
            byte[] dat8 = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, data);
            string str = System.Text.Encoding.UTF8.GetString(dat8);
            int num = str.IndexOf("\0");
            if (num >= 0)
                str = str.Substring(0, num);

            return str;
        }

        private void PromptingToArray(string str, ref byte[] data)
        {
            // Text is encoded in the default code page, the buffer is zeroed, and the bytes are
            // copied from index 0. Text that encodes to more bytes than the buffer holds makes
            // Array.Copy throw.
            byte[] dat2 = System.Text.Encoding.Unicode.GetBytes(str);
            byte[] bytes = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.Default, dat2);
            this.memset(ref data, 0, 0, data.Length);
            System.Array.Copy(bytes, 0, data, 0, bytes.Length);
        }

        private string SiftArrayToString(byte[] data, int offset, int length)
        {
            string str = "";
            for (int i = offset; i < (offset + length); i++)
            {
                // Only printable ASCII from 0x20 to 0x7E is kept, and reading stops at the first
                // other byte. For example, "AB\0C" gives "AB".
                if ((data[i] < 0x20) || (data[i] > 0x7e)) break;

                str = str + ((char)data[i]);
            }
            return str;
        }

        private byte BinaryToByte(byte[] data)
        {
            byte num = 0;
            // Element 0 is the least significant bit. For example, {1,0,1,0,0,0,0,0} gives 1 + 4 =
            // 5. The array needs at least 8 elements.
            for (int i = 0; i < 8; i++)
                num += (byte)(data[i] * Math.Pow(2, i));

            return num;
        }

        private void StrToByteArray(string str, ref byte[] data)
        {
            ASCIIEncoding encoding = new ASCIIEncoding();
            // ASCII encoding turns non-ASCII characters into '?'. The buffer is zero-padded after
            // the text, and text longer than the buffer throws.
            byte[] bytes = encoding.GetBytes(str);
            this.memset(ref data, 0, 0, data.Length);
            System.Array.Copy(bytes, 0, data, 0, bytes.Length);
        }

        private int IndexOfArray(string[] list, string data)
        {
            int num = -1;
            // Returns the index of the first exact, case-sensitive match, or -1 if there is none.
            for (int i = 0; i < list.Length; i++)
            {
                if (list[i] == data)
                {
                    num = i;
                    break;
                }
            }
            return num;
        }

        private Predicate<Language._LangInfo> predicate = new Predicate<Language._LangInfo>(findList);
        private string m_lang = Application.StartupPath + @"\language";
        private int[] FontSize_Small = new int[] { 16, 12, 12, 16, 16, 12, 12, 12, 16, 
            16, 16, 16, 16, 16, 16, 16, 16, 12, 12, 12, 12, 12, 12, 12, 12, 16, 16, 
            16, 16, 16, 16 };
        private int[] FontSize_Large = new int[] { 16, 12, 12, 12, 12, 12, 12, 12, 12, 
            12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 12, 16, 12, 
            12, 16, 12, 12 };
        /// <summary>
        /// Index fields start at -1, meaning nothing is selected; this matches the index &gt;= 0
        /// check in SelectedIndex.
        /// </summary>
        private int idxPrompt = -1;
        private int idxWord = -1;
        /// <summary>
        /// These control arrays start with null elements, which must be filled before use.
        /// </summary>
        private ComboBox[] cbxFunc = new ComboBox[7];
        private CheckBox[] chkFn = new CheckBox[10];
        private TextBox[] txtFn = new TextBox[10];
        private void Write_DefineBarcode()
        {
            // The buffer is zeroed first, so every position not set below stays 0.
            this.memset(ref def_Barcode, 0, 0, def_Barcode.Length);
            this.def_Barcode[2] = 0xa3;
            this.def_Barcode[3] = 0xf3;
            this.def_Barcode[4] = 0x80;
            this.def_Barcode[5] = 1;
            this.def_Barcode[6] = 3;
            this.def_Barcode[7] = 0x3e;
            this.def_Barcode[8] = 0x63;
            this.def_Barcode[9] = 6;
            this.def_Barcode[10] = 0x20;
            this.def_Barcode[11] = 1;
            this.def_Barcode[12] = 4;
            this.def_Barcode[13] = 0x20;
            this.def_Barcode[14] = 0;
            this.def_Barcode[15] = 0;
            this.def_Barcode[0x10] = 0x4e;
            this.def_Barcode[0x11] = 3;
            this.def_Barcode[0x12] = 0x3e;
            this.def_Barcode[0x13] = 5;
            this.def_Barcode[20] = 3;
            this.def_Barcode[0x15] = 0x3e;
            this.def_Barcode[0x16] = 0;
            this.def_Barcode[0x17] = 10;
            this.def_Barcode[0x18] = 0x10;
            this.def_Barcode[0x19] = 130;
            this.def_Barcode[0x1a] = 4;
            this.def_Barcode[0x1b] = 0x20;
            this.def_Barcode[0x1c] = 0x18;
            this.def_Barcode[0x1d] = 0;
            this.def_Barcode[30] = 6;
            this.def_Barcode[0x1f] = 0x20;
            this.def_Barcode[0x20] = 0;
            this.def_Barcode[0x21] = 6;
            this.def_Barcode[0x22] = 0x20;
            this.def_Barcode[0x23] = 0x98;
            this.def_Barcode[0x24] = 0xb3;
            this.def_Barcode[0x25] = 6;
            this.def_Barcode[0x26] = 0x30;
            this.def_Barcode[0x27] = 3;
            this.def_Barcode[40] = 0;
            this.def_Barcode[0x2a] = 4;
            this.def_Barcode[0x2b] = 6;
            this.def_Barcode[0x2c] = 0x20;
            this.def_Barcode[0x30] = 0;
            this.def_Barcode[0x31] = 4;
            this.def_Barcode[50] = 0x20;
            this.def_Barcode[0x33] = 4;
            this.def_Barcode[110] = 0;
            this.def_Barcode[0x6f] = 1;
            this.def_Barcode[0x70] = (byte)'M';
            this.def_Barcode[0x72] = 1;
            this.def_Barcode[0x73] = (byte)'I';
            this.def_Barcode[0x75] = 1;
            this.def_Barcode[0x76] = (byte)'H';
            this.def_Barcode[120] = 1;
            this.def_Barcode[0x79] = (byte)'E';
            this.def_Barcode[0x7b] = 1;
            this.def_Barcode[0x7c] = (byte)'A';
            this.def_Barcode[0x7e] = 1;
            this.def_Barcode[0x7f] = (byte)'F';
            this.def_Barcode[0x81] = 2;
            this.def_Barcode[130] = (byte)'F';
            this.def_Barcode[0x83] = (byte)'F';
            this.def_Barcode[0x84] = 1;
            this.def_Barcode[0x85] = (byte)'N';
            this.def_Barcode[0x87] = 1;
            this.def_Barcode[0x88] = (byte)'K';
            this.def_Barcode[0x8a] = 1;
            this.def_Barcode[0x8b] = (byte)'L';
            this.def_Barcode[0x8d] = 1;
            this.def_Barcode[0x8e] = (byte)'P';
            this.def_Barcode[0x90] = 1;
            this.def_Barcode[0x91] = (byte)'S';
            this.def_Barcode[0x93] = 1;
            this.def_Barcode[0x94] = (byte)'D';
            this.def_Barcode[150] = 1;
            this.def_Barcode[0x97] = (byte)'O';
            this.def_Barcode[0x9c] = 2;
            this.def_Barcode[0x9d] = (byte)'R';
            this.def_Barcode[0x9e] = (byte)'S';
            this.def_Barcode[0x9f] = 2;
            this.def_Barcode[160] = (byte)'R';
            this.def_Barcode[0xa1] = (byte)'L';
            this.def_Barcode[0xa2] = 2;
            this.def_Barcode[0xa3] = (byte)'R';
            this.def_Barcode[0xa4] = (byte)'X';
            this.def_Barcode[0xa5] = 1;
            this.def_Barcode[0xa6] = (byte)'T';
            // The record is appended only when ss.dat already exists. The order is the 250-byte
            // block, a 21-byte text record, three 16-byte text records, then a single byte 2. Each
            // text is zero-padded to its record size; "1.Disable Cursor" is exactly 16 characters,
            // so it has no terminating zero.
            if (File.Exists(Application.StartupPath + @"\" + @"\ss.dat"))
            {
                FileStream strm = new FileStream(Application.StartupPath + @"\" + @"\ss.dat", FileMode.Append);
                byte[] buffer, bytes = new byte[] { 2 };
                buffer = new byte[21];
                strm.Write(this.def_Barcode, 0, this.def_Barcode.Length);
                buffer = new byte[21];
                this.memset(ref buffer, 0, 0, buffer.Length);
                this.StrToByteArray("1.Cousor Mode", ref buffer);
                strm.Write(buffer, 0, buffer.Length);
                buffer = new byte[16];

                this.memset(ref buffer, 0, 0, buffer.Length);
                this.StrToByteArray("1.Disable Cursor", ref buffer);
                strm.Write(buffer, 0, buffer.Length);
                this.memset(ref buffer, 0, 0, buffer.Length);
                this.StrToByteArray("2.Fixed   Cursor", ref buffer);
                strm.Write(buffer, 0, buffer.Length);
                this.memset(ref buffer, 0, 0, buffer.Length);
                this.StrToByteArray("3.Blink   Cursor", ref buffer);
                strm.Write(buffer, 0, buffer.Length);
                strm.Write(bytes, 0, bytes.Length);
                strm.Close();
                strm = null;
            }
        }

        /// <summary>
        /// This 250-byte block is filled by Write_DefineBarcode.
        /// </summary>
        private byte[] def_Barcode = new byte[250];
        private int idxLaser = -1;
        private int idxMenu = -1;
        private int idxMenuItem = -1;
        private RadioButton[] rdoKeyField = new RadioButton[8];
        private int idxLookup = -1;
        private int idxLookupItem = -1;
        private Button[] btnMore = new Button[8];
        private int idxForm = -1;
        private int idxFormItem = -1;
        /// <summary>
        /// Setting starts true, so tvwMain_AfterSelect ignores selections until Load clears the
        /// flag.
        /// </summary>
        private bool Setting = true;
        /// <summary>
        /// This single loader is used by both the startup load and drag-and-drop to fill zacFile.
        /// </summary>
        private ZAC zac = new ZAC();

    }
}
