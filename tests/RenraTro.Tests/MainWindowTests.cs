/*
 * Starts a real frmMain for each test, over a copied settings file, and a 50 ms timer (Answer)
 * deals with every modal window the driven code opens. Answer gives each new window the next entry
 * of the answers queue and records message texts in messages and dialog type names in dialogs, so
 * answers must be queued before the action, in the order the windows appear. Private controls and
 * handlers are reached by reflection, pages are chosen by tree-node tag, and list cells are
 * clicked through their handlers. Most tests edit a page, then SaveNewOpen saves, clears and
 * reopens the design to show the edits survive in frmMain.zacFile and in the controls. frmMain's
 * static state outlives a test, so tests that change it restore it.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using RenraTro;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// The main window's jobs, driven as the program starts it: frmMain is created and shown, its
    /// pages are opened through the tree, edits go through the pages' handlers, and the design is
    /// saved and opened again. Message boxes and dialogs are answered by a WinForms timer.
    /// </summary>
    public class MainWindowTests : IDisposable
    {
        /// <summary>
        /// Covers instance and static as well as public and private members, so one set of flags
        /// serves fields, methods and properties alike.
        /// </summary>
        const BindingFlags BF = BindingFlags.Instance | BindingFlags.Static | BindingFlags.NonPublic | BindingFlags.Public;
        readonly frmMain f;
        readonly List<string> files = new List<string>();
        /// <summary>Texts of the message boxes answered so far.</summary>
        readonly List<string> messages = new List<string>();
        /// <summary>Answers for the next modal windows: a button text for a message box, or an action for a dialog.</summary>
        readonly Queue<object> answers = new Queue<object>();
        /// <summary>
        /// Type names of answered windows that have no msgbox_text field, in the order first seen.
        /// </summary>
        readonly List<string> dialogs = new List<string>();
        /// <summary>
        /// Each modal window seen so far and the answer it was given; a dialog's entry is set to
        /// null once its action has run.
        /// </summary>
        readonly Dictionary<Form, object> handled = new Dictionary<Form, object>();
        /// <summary>
        /// A WinForms timer ticks on the UI thread, so it keeps running inside the modal loops that
        /// the tests' clicks start.
        /// </summary>
        readonly Timer timer = new Timer();

        public MainWindowTests()
        {
            // The shipped settings file beside the exe, which here is the test host.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "settings.dat"), Path.Combine(Application.StartupPath, "settings.dat"), true);
            f = new frmMain();
            f.Show();
            // Lets the newly shown window handle its pending messages before a test starts driving
            // it.
            Application.DoEvents();
            timer.Interval = 50;
            timer.Tick += Answer;
            timer.Start();
        }

        public void Dispose()
        {
            // Marks the design saved so that Close does not ask the save question, which no test
            // would be left to answer.
            frmMain.ZAC_SaveFile = true;
            f.Close();
            f.Dispose();
            timer.Stop();
            // Only names made by NewFile are listed here; a name never written raises no error,
            // because File.Delete ignores a missing file.
            foreach (string fn in files) File.Delete(fn);
        }

        void Answer(object sender, EventArgs e)
        {
            // The forms are copied first because answering closes forms, which changes
            // Application.OpenForms while it is being walked.
            foreach (Form form in new List<Form>(FormsOpen()))
            {
                // Skips the main window, hidden forms and modeless forms; only modal windows
                // started by the test's actions are answered.
                if (form == f || !form.Visible || !form.Modal) continue;
                FieldInfo text = form.GetType().GetField("msgbox_text", BF);
                object answer;
                if (!handled.TryGetValue(form, out answer))
                {
                    // Counted when first seen, answered from the next tick on, once it has loaded.
                    handled[form] = answers.Count > 0 ? answers.Dequeue() : null;
                    if (text != null)
                        messages.Add((string)text.GetValue(form));
                    else
                        dialogs.Add(form.GetType().Name);
                }
                else if (text != null)
                {
                    // A message box is answered by clicking the button whose text equals the
                    // queued answer, or "OK" for none, on each tick until it closes.
                    foreach (Control c in form.Controls)
                        if (c is Button && c.Text == (string)(answer ?? "OK"))
                            Click(c);
                }
                else
                {
                    // The dialog's action runs once; if the action leaves the dialog open, the
                    // dialog is closed.
                    handled[form] = null;
                    if (answer is Action<Form>) ((Action<Form>)answer)(form);
                    if (form.Visible) form.Close();
                }
            }
        }

        static IEnumerable<Form> FormsOpen()
        {
            // Exposes Application.OpenForms as IEnumerable<Form> so Answer can copy it into a
            // list.
            foreach (Form form in Application.OpenForms) yield return form;
        }

        /// <summary>
        /// Looks up the field on the object's runtime type; a private field declared in a base
        /// class is not found this way.
        /// </summary>
        static object Get(object o, string name) { return o.GetType().GetField(name, BF).GetValue(o); }
        T Ctl<T>(string name) { return (T)Get(f, name); }
        static object Call(object o, string name, params object[] args) { return o.GetType().GetMethod(name, BF).Invoke(o, args); }
        /// <summary>
        /// Raises the control's Click event through its protected OnClick method, by reflection.
        /// </summary>
        static void Click(Control c) { Call(c, "OnClick", EventArgs.Empty); }
        /// <summary>
        /// The design is static on frmMain, so it is the same object across pages, saves and tests.
        /// </summary>
        static ZAC.ZACFile Z { get { return frmMain.zacFile; } }

        /// <summary>A file dialog answered with the given path, as a user types it and presses Open/Save.</summary>
        static Action<Form> FileAnswer(string path)
        {
            return delegate(Form form)
            {
                // The dialog form's private "owner" field holds the FileDialog; that dialog's own
                // name box and Open/Save button are private fields of FileDialog.
                object dlg = Get(form, "owner");
                ((Control)typeof(FileDialog).GetField("fileNameComboBox", BF).GetValue(dlg)).Text = path;
                ((Button)typeof(FileDialog).GetField("openSaveButton", BF).GetValue(dlg)).PerformClick();
            };
        }

        /// <summary>
        /// Only makes a unique name in the temp folder and records it for Dispose; the file itself
        /// is not created.
        /// </summary>
        string NewFile(string ext)
        {
            string fn = Path.Combine(Path.GetTempPath(), "rt_" + Guid.NewGuid().ToString("N") + ext);
            files.Add(fn);
            return fn;
        }

        void Page(string tag)
        {
            TreeView tvw = Ctl<TreeView>("tvwMain");
            tvw.SelectedNode = Find(tvw.Nodes, tag);
            // Selecting the node runs the tree's selection handler, and DoEvents processes what
            // that handler posts before the test continues.
            Application.DoEvents();
        }

        /// <summary>
        /// Searches depth-first, children before later siblings, and returns the first node whose
        /// tag matches, or null.
        /// </summary>
        static TreeNode Find(TreeNodeCollection nodes, string tag)
        {
            foreach (TreeNode n in nodes)
            {
                if ((n.Tag as string) == tag) return n;
                TreeNode found = Find(n.Nodes, tag);
                if (found != null) return found;
            }
            return null;
        }

        /// <summary>Saves through File › Save As, starts a new design and opens the file again through File › Open.</summary>
        void SaveNewOpen()
        {
            // Two answers are queued, one for each file dialog. After Save As the design is saved,
            // so New asks nothing and the second answer reaches Open's dialog.
            string fn = NewFile(".ZAC");
            answers.Enqueue(FileAnswer(fn));
            Ctl<ToolStripMenuItem>("tsmFile_SaveAs").PerformClick();
            Assert.True(File.Exists(fn));
            Assert.True(frmMain.ZAC_SaveFile);
            Ctl<ToolStripMenuItem>("tsmFile_New").PerformClick();
            answers.Enqueue(FileAnswer(fn));
            Ctl<ToolStripMenuItem>("tsmFile_Open").PerformClick();
            // The loaded design's filename is kept without its extension, while the title shows it
            // with the extension.
            Assert.Equal(Path.GetFileNameWithoutExtension(fn), Z.filename);
            Assert.EndsWith("[ " + Path.GetFileName(fn) + " ]", f.Text);
        }

        /// <summary>Clicks a list view cell the way the in-place editors expect it: mouse down at the cell, then click.</summary>
        void ClickCell(ListView lvw, string owner, int row, int column)
        {
            // x starts 2 px inside the first column and adds the width of every column before the
            // target; with a first column 100 px wide, column 1 gives x = 102. y is 2 px below the
            // top of the row.
            lvw.Items[row].Selected = true;
            int x = 2;
            for (int i = 0; i < column; i++) x += lvw.Columns[i].Width;
            var bounds = lvw.Items[row].Bounds;
            Call(f, owner + "_MouseDown", lvw, new MouseEventArgs(MouseButtons.Left, 1, x, bounds.Y + 2, 0));
            Call(f, owner + "_Click", lvw, EventArgs.Empty);
        }

        static byte[] Text(string s, int n)
        {
            // The ASCII bytes are followed by zeros up to n; Text("1234", 10) gives four
            // characters and six zero bytes. A string longer than n makes GetBytes throw.
            byte[] b = new byte[n];
            System.Text.Encoding.ASCII.GetBytes(s, 0, s.Length, b, 0);
            return b;
        }

        [Fact]
        public void StartUp_ShowsNewDesignAndLanguageFiles()
        {
            string lang = Application.StartupPath + "/language";
            Assert.EndsWith("[ New File.ZAC ]", f.Text);
            Assert.True(File.Exists(lang + "/LANG.SET"));
            // The menu's Tag is the key that language files use; in Default.LNG each key maps to
            // itself.
            string file = (string)Ctl<ToolStripMenuItem>("tsmFile").Tag;
            Assert.Contains(file + " = " + file, File.ReadAllLines(lang + "/Default.LNG"));
            Assert.Contains(frmMain.lang, l => l.OriText == file && l.ChangeText == file);
            Assert.True(Ctl<ComboBox>("cbxLanguage").Items.Count > 0);
            Assert.True(Ctl<Panel>("panBack_Application").Visible);
            Assert.Equal("New File", Z.filename);
            Assert.True(frmMain.ZAC_SaveFile);
        }

        [Fact]
        public void LanguageFile_RelabelsTheWindow()
        {
            string lang = Application.StartupPath + "/language";
            File.WriteAllLines(lang + "/Test.lng", new[] { Ctl<ToolStripMenuItem>("tsmFile").Tag + " = Datei", Ctl<ToolStripMenuItem>("tsmHelp").Tag + " = Hilfe" });
            try
            {
                // Rescans the language folder so the new Test file appears in the combo box before
                // it is chosen.
                Call(f, "dirLangFile");
                ComboBox cbx = Ctl<ComboBox>("cbxLanguage");
                cbx.SelectedItem = "Test";
                Assert.Equal("Datei", Ctl<ToolStripMenuItem>("tsmFile").Text);
                Assert.Equal("Hilfe", Ctl<ToolStripMenuItem>("tsmHelp").Text);
                // LANG.SET keeps the index of the chosen language on its first line.
                Assert.Equal(cbx.SelectedIndex.ToString(), File.ReadAllLines(lang + "/LANG.SET")[0]);
            }
            finally
            {
                File.Delete(lang + "/Test.lng");
                File.WriteAllText(lang + "/LANG.SET", "0\r\n");
                // lang is static and would otherwise keep the German texts for later tests, so
                // every entry is set back to map its key to itself.
                foreach (var l in frmMain.lang.ToArray())
                    if (l.OriText != l.ChangeText)
                        frmMain.lang[frmMain.lang.IndexOf(l)] = new Language._LangInfo { OriText = l.OriText, ChangeText = l.OriText };
            }
        }

        [Fact]
        public void UnsavedChanges_AskBeforeNewOpenDropAndExit()
        {
            // Marks the design unsaved, so New and Close each ask the save question first.
            f.ZAC_Chenged(false);
            answers.Enqueue("Cancel");
            Ctl<ToolStripMenuItem>("tsmFile_New").PerformClick();
            Assert.False(frmMain.ZAC_SaveFile);
            Assert.Equal("The file has not been saved, and whether to save the file ?", messages[0]);

            answers.Enqueue("Cancel");
            f.Close();
            Assert.True(f.Visible);

            answers.Enqueue("No");
            Ctl<ToolStripMenuItem>("tsmFile_New").PerformClick();
            Assert.True(frmMain.ZAC_SaveFile);
            // Three questions were asked: New with Cancel, Close with Cancel, and New with No,
            // which drops the edits and leaves a saved new design.
            Assert.Equal(3, messages.Count);
        }

        [Fact]
        public void AgxImportAndDropOnTree_OpenTheFile()
        {
            string zac = NewFile(".ZAC");
            // The caption is a 21-byte buffer; saving straight through ZAC puts "DROPPED" in a
            // file without any dialog.
            frmMain.zacFile.menu[0].caption = Text("DROPPED", 21);
            frmMain.zacFile.fullname = zac;
            Assert.True(new ZAC().SaveZAC_ToFile(Z));
            Ctl<ToolStripMenuItem>("tsmFile_New").PerformClick();

            string agx = NewFile(".AGX");
            // An AGX file is written from the program's embedded resource; opening it imports it
            // as an unsaved design.
            File.WriteAllBytes(agx, (byte[])typeof(ZAC).Assembly.GetType("RenraTro.Properties.Resources").GetProperty("agx", BF).GetValue(null));
            answers.Enqueue(FileAnswer(agx));
            Ctl<ToolStripMenuItem>("tsmFile_Open").PerformClick();
            Assert.Equal("AGX", Z.subname);
            Assert.False(frmMain.ZAC_SaveFile);

            DataObject data = new DataObject(DataFormats.FileDrop, new[] { zac });
            // The imported design is unsaved, so the drop first asks the save question; "No" drops
            // the import and loads the dropped file.
            answers.Enqueue("No");
            Call(f, "tvwMain_DragDrop", Ctl<TreeView>("tvwMain"), new DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None));
            Assert.Equal("DROPPED", System.Text.Encoding.ASCII.GetString(Z.menu[0].caption, 0, 7));
            Assert.True(frmMain.ZAC_SaveFile);
            Assert.EndsWith("[ " + Path.GetFileName(zac) + " ]", f.Text);
        }

        [Fact]
        public void AgxImport_SavedAsZacWhenNewAsksToSave()
        {
            string agx = NewFile(".AGX");
            File.WriteAllBytes(agx, (byte[])typeof(ZAC).Assembly.GetType("RenraTro.Properties.Resources").GetProperty("agx", BF).GetValue(null));
            answers.Enqueue(FileAnswer(agx));
            Ctl<ToolStripMenuItem>("tsmFile_Open").PerformClick();
            frmMain.zacFile.menu[0].caption = Text("KEPT", 21);
            string zac = NewFile(".ZAC");
            // The save question gets "Yes", and the Save dialog that follows gets the .ZAC path;
            // reloading that file then shows the edit was written.
            answers.Enqueue("Yes");
            answers.Enqueue(FileAnswer(zac));
            Ctl<ToolStripMenuItem>("tsmFile_New").PerformClick();
            Assert.Equal("New File", Z.filename);
            Assert.True(new ZAC().LoadZAC_ToZAC(zac, ref frmMain.zacFile));
            Assert.Equal("KEPT", System.Text.Encoding.ASCII.GetString(Z.menu[0].caption, 0, 4));
        }

        [Fact]
        public void StartupPage_EditsAUserPrompt()
        {
            Page("1");
            Assert.True(Ctl<Panel>("panStartup").Visible);
            Assert.Equal(Z.startup.start_form == 0, Ctl<RadioButton>("rdoStartUp_Form1").Checked);
            Assert.Equal(Z.startup.data_delimiter[0], Ctl<ComboBox>("cbxField_Delimiter_1").SelectedIndex);

            TreeView tvw = Ctl<TreeView>("tvwPrompt");
            TreeNode node = null;
            // Takes the first prompt node whose tag is one of "0" to "30"; the tag is also the
            // prompt's index in the design.
            for (int i = 0; node == null && i < 31; i++) node = Find(tvw.Nodes, i.ToString());
            tvw.SelectedNode = node;
            ListView lvw = Ctl<ListView>("lvwPrompt");
            Assert.True(lvw.Items.Count > 0);
            // Column 1 of row 0 opens the text editor; Return commits the text to the row and to
            // the design.
            ClickCell(lvw, "lvwPrompt", 0, 1);
            TextBox txt = Ctl<TextBox>("txtStartup_UserPrompt");
            Assert.True(txt.Visible);
            txt.Text = "HELLO";
            Call(f, "txtStartup_UserPrompt_KeyDown", txt, new KeyEventArgs(Keys.Return));
            Assert.False(txt.Visible);
            Assert.Equal("HELLO", lvw.Items[0].SubItems[1].Text);
            Assert.False(frmMain.ZAC_SaveFile);

            int p = int.Parse((string)node.Tag);
            SaveNewOpen();
            Assert.Equal("HELLO", System.Text.Encoding.ASCII.GetString(Z.startup.prompt[p].data[0], 0, 5));
        }

        [Fact]
        public void SettingsPage_ShowsTheDesign()
        {
            // These values are set before the page opens, so they check that the page loads from
            // the design. fn[2] appears in cbxFunc_3, while data_file[3] appears in the Form3
            // controls.
            frmMain.zacFile.function_key.enable = 1;
            frmMain.zacFile.function_key.fn[2] = 1;
            frmMain.zacFile.security.Password10 = Text("1234", 10);
            frmMain.zacFile.security.EditData = 1;
            frmMain.zacFile.data_file[3].enable = 1;
            frmMain.zacFile.data_file[3].filename = Text("DATA3.TXT", 16);
            frmMain.zacFile.initial.Entry_Options = 1;
            Page("2");
            Assert.True(Ctl<Panel>("panSettings").Visible);
            Assert.True(Ctl<CheckBox>("chkFunc").Checked);
            Assert.Equal(1, Ctl<ComboBox>("cbxFunc_3").SelectedIndex);
            Assert.Equal("1234", Ctl<TextBox>("txtSecurity_Password").Text);
            Assert.True(Ctl<CheckBox>("chkSecurity_EditData").Checked);
            Assert.True(Ctl<CheckBox>("chkFn_Form3").Checked);
            Assert.Equal("DATA3.TXT", Ctl<TextBox>("txtFn_Form3").Text);
            Assert.Equal(1, Ctl<ComboBox>("cbxInit_EntryOptions").SelectedIndex);
        }

        [Fact]
        public void StartupAndSettingsEdits_AreSavedWithTheDesign()
        {
            // Only visiting the pages leaves the design saved; the edits that follow mark it
            // unsaved.
            Page("1");
            Page("2");
            Assert.True(frmMain.ZAC_SaveFile);
            Page("1");
            Ctl<RadioButton>("rdoStartUp_Menu1").Checked = true;
            Ctl<ComboBox>("cbxStartup_Delimeter").SelectedIndex = 2;
            // The index chosen is also the byte stored: index 0x3B in the second delimiter box
            // becomes data_delimiter[1] = 0x3B.
            Ctl<ComboBox>("cbxField_Delimiter_2").SelectedIndex = 0x3B;
            Assert.False(frmMain.ZAC_SaveFile);
            Page("2");
            Ctl<CheckBox>("chkFunc").Checked = true;
            Ctl<ComboBox>("cbxFunc_2").SelectedIndex = 3;
            Ctl<TextBox>("txtSecurity_Password5").Text = "42";
            Ctl<RadioButton>("rdoInit_StayLCD").Checked = true;
            Ctl<ComboBox>("cbxInit_StayLCD").SelectedIndex = 5;

            SaveNewOpen();
            Assert.Equal(1, Z.startup.start_form);
            Assert.Equal(0x3B, Z.startup.data_delimiter[1]);
            Page("1");
            Assert.True(Ctl<RadioButton>("rdoStartUp_Menu1").Checked);
            Assert.Equal(2, Ctl<ComboBox>("cbxStartup_Delimeter").SelectedIndex);
            Page("2");
            Assert.True(Ctl<Panel>("panFunction").Enabled);
            Assert.Equal(3, Ctl<ComboBox>("cbxFunc_2").SelectedIndex);
            Assert.Equal("42", Ctl<TextBox>("txtSecurity_Password5").Text);
            Assert.Equal(5, Ctl<ComboBox>("cbxInit_StayLCD").SelectedIndex);
        }

        [Fact]
        public void BarcodePage_EditsRestoreAndPreamble()
        {
            Page("201");
            Assert.True(Ctl<Panel>("panSymbology").Visible);
            ListView lvw = Ctl<ListView>("lvwLaser");
            // The laser list has 17 symbology rows; selecting row 3 shows the Code 39 panel.
            Assert.Equal(17, lvw.Items.Count);
            lvw.Items[3].Selected = true;
            Assert.True(Ctl<Panel>("panLaser_C39").Visible);

            Ctl<CheckBox>("chkLC39_Enable").Checked = !Z.barcode.code39.Enable;
            // Read after the toggle so the later check compares with whatever value the design now
            // holds.
            bool c39 = Z.barcode.code39.Enable;
            Ctl<ComboBox>("cbxC39_Max").Text = "40";
            Ctl<CheckBox>("chkLC128_3").Checked = false;
            Assert.False(Z.barcode.code128.CheckDigitEnable);
            Ctl<ComboBox>("cbxLCodabar_STSP").SelectedIndex = 2;
            Ctl<CheckBox>("chkLMSI_Enable").Checked = false;
            Ctl<ComboBox>("cbxLMSI_1").SelectedIndex = 4;
            Ctl<ComboBox>("cbxLaser_ScanMode").SelectedIndex = 2;
            Ctl<CheckBox>("chkLC11_2").Checked = true;
            Ctl<ComboBox>("cbxLC11_nCheck").SelectedIndex = 1;
            Ctl<ComboBox>("cbxTelepen_Mode").SelectedIndex = 1;
            // UPC-A to EAN-13 reaches the symbology bit that Send Application writes.
            Ctl<CheckBox>("chkUE_2").Checked = false;
            // Turned off, then on, so the change handler runs even when the box was already
            // checked.
            Ctl<CheckBox>("chkUE_2").Checked = true;
            Assert.Equal(1, Z.symbology.Ean13a.Convert_UPCA_E13);
            Ctl<TextBox>("txtLaser_Preambe").Text = "PRE";
            Click(Ctl<Button>("btnLaser_UpdatePrePostamble"));
            Assert.Equal("Set Pre/Postamble completed !!", messages[0]);
            Assert.Equal(40, Z.barcode.code39.Max);
            // The stored values differ from the combo indexes chosen: the codabar index 2 is kept
            // as 8, and the MSI settings together as 203.
            Assert.Equal(8, Z.barcode.codabar.STSP);
            Assert.Equal(203, Z.barcode.msi.MSI_Flag);

            SaveNewOpen();
            Page("201");
            Assert.Equal(c39, Ctl<CheckBox>("chkLC39_Enable").Checked);
            Assert.Equal("40", Ctl<ComboBox>("cbxC39_Max").Text);
            Assert.False(Ctl<CheckBox>("chkLC128_3").Checked);
            Assert.Equal(2, Ctl<ComboBox>("cbxLCodabar_STSP").SelectedIndex);
            Assert.Equal(4, Ctl<ComboBox>("cbxLMSI_1").SelectedIndex);
            Assert.False(Ctl<CheckBox>("chkLMSI_Enable").Checked);
            Assert.Equal(2, Ctl<ComboBox>("cbxLaser_ScanMode").SelectedIndex);
            Assert.Equal(1, Ctl<ComboBox>("cbxLC11_nCheck").SelectedIndex);
            Assert.Equal(1, Ctl<ComboBox>("cbxTelepen_Mode").SelectedIndex);
            Assert.Equal("PRE", Ctl<TextBox>("txtLaser_Preambe").Text);

            // Restore sets the symbology defaults back, including Code 39 on with maximum 62 and
            // the check digit on, and clears the preamble length. It also marks the design
            // unsaved.
            Click(Ctl<Button>("btnBarcode_Restore"));
            Assert.True(Z.barcode.code39.Enable);
            Assert.Equal(62, Z.barcode.code39.Max);
            Assert.True(Z.barcode.code128.CheckDigitEnable);
            Assert.Equal(0, Z.barcode.text[0].length);
            Assert.False(frmMain.ZAC_SaveFile);
        }

        [Fact]
        public void BarcodePage_VerificationOffStopsSendingTheCheckDigit()
        {
            Page("201");
            // Each pair is a verification box and its transmit-check-digit box for Code 39,
            // Interleaved 2 of 5, Industrial 2 of 5 and Matrix 2 of 5.
            string[][] boxes = { new[] { "chkC39_2", "chkC39_3" }, new[] { "chkLITF25_2", "chkLITF25_1" }, new[] { "chkLI25_2", "chkLI25_1" }, new[] { "chkLMartix25_2", "chkLMartix25_1" } };
            foreach (string[] b in boxes)
            {
                Ctl<CheckBox>(b[0]).Checked = true;
                Ctl<CheckBox>(b[1]).Checked = true;
                // Both are turned on first so that turning verification off is a real change,
                // which must also clear the transmit flag.
                Ctl<CheckBox>(b[0]).Checked = false;
            }
            Func<ZAC.ZACFile, byte[]> tcd = z => new[] { z.symbology.Code39.TCD, z.symbology.Inter25.TCD, z.symbology.Ind25.TCD, z.symbology.Matrix25.TCD };
            Assert.Equal(new byte[4], tcd(Z));
            SaveNewOpen();
            Assert.Equal(new byte[4], tcd(Z));
        }

        [Fact]
        public void MenuPage_EditsCaptionItemsAndReset()
        {
            Page("301");
            Assert.True(Ctl<Panel>("panMenuEdit").Visible);
            Ctl<CheckBox>("chkMenu_Caption").Checked = true;
            Ctl<TextBox>("txtMenu_Caption").Text = "SHOP";
            Ctl<ComboBox>("cbxMenu_ESC").SelectedIndex = 2;
            ListView lvw = Ctl<ListView>("lvwMenu");
            // In the menu list, column 1 edits the item name and column 2 opens the next-item
            // combo box.
            ClickCell(lvw, "lvwMenu", 1, 1);
            TextBox txt = Ctl<TextBox>("txtMenu_ItemName");
            txt.Text = "Count";
            Call(f, "txtMenu_ItemName_KeyDown", txt, new KeyEventArgs(Keys.Return));
            ClickCell(lvw, "lvwMenu", 1, 2);
            // Index 3 shows as "Form 3" in the row and is saved as next = 3 in the second menu.
            Ctl<ComboBox>("cbxMenu_NextItem").SelectedIndex = 3;
            Assert.Equal("Form 3", lvw.Items[1].SubItems[2].Text);

            SaveNewOpen();
            Page("301");
            Assert.True(Ctl<CheckBox>("chkMenu_Caption").Checked);
            Assert.Equal("SHOP", Ctl<TextBox>("txtMenu_Caption").Text);
            Assert.Equal(2, Ctl<ComboBox>("cbxMenu_ESC").SelectedIndex);
            Assert.Equal("Count", lvw.Items[1].SubItems[1].Text);
            Assert.Equal(3, Z.menu[1].item[1].next);

            answers.Enqueue("Yes");
            // The reset asks first; "Yes" clears the item names and targets and turns the caption
            // off.
            Click(Ctl<Button>("btnMenu_Reset"));
            Assert.Equal("", lvw.Items[1].SubItems[1].Text);
            Assert.Equal(0, Z.menu[1].item[1].next);
            Assert.Equal(0, Z.menu[1].caption_enable);
        }

        [Fact]
        public void LookupPage_EditsFieldsKeyAndOptions()
        {
            Page("400");
            Assert.True(Ctl<Panel>("panLookupEdit").Visible);
            // The field count comes from the combo's text, and the list follows it with one row
            // for each field.
            Ctl<ComboBox>("cbxLookUp_Number").Text = "3";
            ListView lvw = Ctl<ListView>("lvwLookup");
            Assert.Equal(3, lvw.Items.Count);
            // In the lookup list, column 2 opens the length editor and column 1 the offset editor.
            ClickCell(lvw, "lvwLookup", 1, 2);
            Ctl<NumericUpDown>("nudLookUp_Length").Value = 5;
            ClickCell(lvw, "lvwLookup", 2, 1);
            Ctl<NumericUpDown>("nudLookUp_Offset").Value = 7;
            ((RadioButton[])Get(f, "rdoKeyField"))[2].Checked = true;
            Ctl<CheckBox>("chkLookUp_TrimSpace").Checked = true;
            Ctl<CheckBox>("chkLookUp_CanbeUpload").Checked = false;
            Ctl<RadioButton>("rdoLookUp_Skip").Checked = true;
            Ctl<RadioButton>("rdoLookUp_ShowWarning").Checked = true;
            Ctl<CheckBox>("chkLookUp_OnlyRead").Checked = true;
            Ctl<CheckBox>("chkLookUp_ShowMessage").Checked = true;
            Assert.Equal(2, Z.lookup[0].only_read_data_once);
            Assert.Equal(7, Z.lookup[0].total_length);

            SaveNewOpen();
            Assert.Equal(3, Z.lookup[0].number_of_field);
            Assert.Equal(5, Z.lookup[0].item[1].length);
            Assert.Equal(7, Z.lookup[0].item[2].offset);
            Assert.Equal(2, Z.lookup[0].key_field);
            Assert.Equal(0, Z.lookup[0].can_be_uploaded);
            Assert.Equal(2, Z.lookup[0].record_wrong);
            Assert.Equal(2, Z.lookup[0].only_read_data_once);
            Page("400");
            Assert.Equal("5", lvw.Items[1].SubItems[2].Text);
            Assert.True(Ctl<RadioButton>("rdoLookUp_Skip").Checked);
            Assert.True(Ctl<CheckBox>("chkLookUp_ShowMessage").Checked);

            answers.Enqueue("Yes");
            // After "Yes", the lookup has no fields and uploading is allowed again.
            Click(Ctl<Button>("btnLookUp_Reset"));
            Assert.Equal(0, Z.lookup[0].number_of_field);
            Assert.Equal(1, Z.lookup[0].can_be_uploaded);
        }

        [Fact]
        public void FormPage_EditsTargetsStampItemsAndMore()
        {
            // Gives the second lookup two fields before the page loads; the form is later linked
            // to lookup 2 and a row's variable set to "+Field2".
            frmMain.zacFile.lookup[1].number_of_field = 2;
            Page("500");
            Assert.True(Ctl<Panel>("panFormEdit").Visible);
            Ctl<ComboBox>("cbxForm_Next").SelectedIndex = 3;
            Ctl<ComboBox>("cbxForm_FN2").SelectedIndex = 1;
            Ctl<RadioButton>("rdoForm_Stamp_1").Checked = true;
            Assert.True(Ctl<Button>("btnForm_Stamp").Enabled);
            bool second = Z.form[0].stamp.second_enable == 1;
            // This queued action is the Stamp dialog's answer: it flips the seconds box, sets the
            // date separator by its character code, and presses OK.
            answers.Enqueue((Action<Form>)delegate(Form d)
            {
                CheckBox chk = (CheckBox)Get(d, "chkStamp_Second");
                chk.Checked = !chk.Checked;
                ((ComboBox)Get(d, "cbxStamp_DateSeparator")).SelectedIndex = '-';
                Click((Button)Get(d, "btnOK"));
            });
            Click(Ctl<Button>("btnForm_Stamp"));
            Assert.Equal("frmStamp", dialogs[0]);
            Ctl<RadioButton>("rdoForm_Lookup2").Checked = true;

            ListView lvw = Ctl<ListView>("lvwForm");
            ClickCell(lvw, "lvwForm", 1, 1);
            Ctl<ComboBox>("cbxForm_DataType").SelectedItem = "Integer";
            ClickCell(lvw, "lvwForm", 1, 2);
            TextBox txt = Ctl<TextBox>("txtForm_Prompt");
            txt.Text = "Qty";
            Call(f, "txtForm_Prompt_KeyDown", txt, new KeyEventArgs(Keys.Return));
            ClickCell(lvw, "lvwForm", 1, 4);
            Ctl<ComboBox>("cbxForm_Min").SelectedItem = "2";
            ClickCell(lvw, "lvwForm", 1, 6);
            Ctl<ComboBox>("cbxForm_Variables").SelectedItem = "+Field2";
            answers.Enqueue((Action<Form>)delegate(Form d)
            {
                ((CheckBox)Get(d, "chkMore_Prefix")).Checked = true;
                ((TextBox)Get(d, "txtMore_Prefix")).Text = "Q";
                ((ComboBox)Get(d, "cbxMore_MaxLength")).SelectedItem = "12";
                Click((Button)Get(d, "btnOK"));
            });
            // The More buttons are an array with one button for each row, so index 1 opens the
            // dialog for the row just edited.
            Click(((Button[])Get(f, "btnMore"))[1]);
            Assert.Equal("frmMore", dialogs[1]);

            SaveNewOpen();
            ZAC.FORM form = Z.form[0];
            Assert.Equal(3, form.next);
            Assert.Equal(1, form.fn[1]);
            Assert.Equal(1, form.stamp_index);
            Assert.Equal(second ? 0 : 1, form.stamp.second_enable);
            Assert.Equal((byte)'-', form.stamp.date_separator);
            Assert.Equal(2, form.lookup);
            Assert.Equal(2, form.item[1].data_type);
            Assert.Equal("Qty", System.Text.Encoding.ASCII.GetString(form.item[1].prompt, 0, 3));
            Assert.Equal(2, form.item[1].min);
            Assert.Equal(18, form.item[1].variable);
            Assert.Equal(1, form.item[1].add_prefix_enable);
            Assert.Equal((byte)'Q', form.item[1].add_prefix_code[0]);
            Assert.Equal(12, form.item[1].max_length);
            Page("500");
            Assert.Equal("Integer", lvw.Items[1].SubItems[1].Text);
            Assert.Equal("+Field2", lvw.Items[1].SubItems[6].Text);

            // With data type 10, row 2's More button opens frmLookup instead of frmMore, as the
            // assertion below shows.
            frmMain.zacFile.form[0].item[2].data_type = 10;
            answers.Enqueue((Action<Form>)delegate(Form d)
            {
                ((CheckBox)Get(d, "chkLookup_InitValue")).Checked = true;
                ((TextBox)Get(d, "txtLookup_InitValue")).Text = "100";
                Click((Button)Get(d, "btnOK"));
            });
            Click(((Button[])Get(f, "btnMore"))[2]);
            Assert.Equal("frmLookup", dialogs[dialogs.Count - 1]);
            Assert.Equal("100", System.Text.Encoding.ASCII.GetString(Z.form[0].item[2].init_value, 0, 3));
            Assert.False(frmMain.ZAC_SaveFile);

            answers.Enqueue("Yes");
            // After "Yes", the form's items, lookup link and next target go back to their
            // defaults.
            Click(Ctl<Button>("btnForm_Reset"));
            Assert.Equal(0, Z.form[0].item[1].data_type);
            Assert.Equal(0, Z.form[0].lookup);
            Assert.Equal(1, Z.form[0].next);
        }

        [Fact]
        public void OpenAndDrop_RefuseOtherFiles()
        {
            string txt = NewFile(".txt");
            File.WriteAllText(txt, "x");
            answers.Enqueue(FileAnswer(txt));
            Ctl<ToolStripMenuItem>("tsmFile_Open").PerformClick();
            Assert.Equal("This file is not ZAC access patterns !!", messages[0]);
            Assert.Equal("New File", Z.filename);

            // Dropping a non-ZAC file shows no message and leaves the window enabled.
            Call(f, "tvwMain_DragDrop", Ctl<TreeView>("tvwMain"), new DragEventArgs(new DataObject(DataFormats.FileDrop, new[] { txt }), 0, 0, 0, DragDropEffects.All, DragDropEffects.None));
            Assert.True(f.Enabled);
            Assert.Single(messages);

            // A text file named .ZAC is no design: refused, the open design stays.
            string notes = NewFile(".ZAC");
            File.WriteAllText(notes, "notes");
            answers.Enqueue(FileAnswer(notes));
            Ctl<ToolStripMenuItem>("tsmFile_Open").PerformClick();
            Assert.Equal("File format read errors, please confirm!!", messages[1]);
            Assert.Equal("New File", Z.filename);
            Assert.EndsWith("[ New File.ZAC ]", f.Text);
            Assert.True(frmMain.ZAC_SaveFile);
        }

        /// <summary>
        /// XQueryTree returns a window's children in stacking order, bottom-most first.
        /// </summary>
        [DllImport("libX11")]
        static extern int XQueryTree(IntPtr display, IntPtr w, out IntPtr root, out IntPtr parent, out IntPtr children, out int n);

        /// <summary>True when the control's window lies above the list's row area in the window stacking, so it is seen.</summary>
        static bool AboveRows(Control c, ListView lvw)
        {
            Type hwnd = typeof(Control).Assembly.GetType("System.Windows.Forms.Hwnd");
            // Maps a control to its top-level X window through Mono's internal Hwnd table.
            Func<Control, IntPtr> whole = ctl => (IntPtr)hwnd.GetField("whole_window", BF).GetValue(hwnd.GetMethod("ObjectFromHandle", BF).Invoke(null, new object[] { ctl.Handle }));
            object display = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("DisplayHandle", BF).GetValue(null);
            IntPtr root, parent, children;
            int n;
            XQueryTree((IntPtr)display, lvw.Handle, out root, out parent, out children, out n);
            List<IntPtr> order = new List<IntPtr>();
            for (int i = 0; i < n; i++) order.Add(Marshal.ReadIntPtr(children, i * IntPtr.Size));
            // A control that is not a direct child of the list's window gets -1, so it never
            // counts as above the rows.
            return order.IndexOf(whole(c)) > order.IndexOf(whole((Control)Get(lvw, "item_control")));
        }

        [Fact]
        public void CellEditors_LieAboveTheListRows()
        {
            Page("1");
            TreeView tvw = Ctl<TreeView>("tvwPrompt");
            tvw.SelectedNode = Find(tvw.Nodes, "3");
            // Each in-place editor is opened the way a user opens it, then checked to lie above
            // the list's row window.
            ClickCell(Ctl<ListView>("lvwPrompt"), "lvwPrompt", 1, 1);
            Assert.True(AboveRows(Ctl<TextBox>("txtStartup_UserPrompt"), Ctl<ListView>("lvwPrompt")));
            Page("301");
            ClickCell(Ctl<ListView>("lvwMenu"), "lvwMenu", 1, 1);
            Assert.True(AboveRows(Ctl<TextBox>("txtMenu_ItemName"), Ctl<ListView>("lvwMenu")));
            Page("400");
            Ctl<ComboBox>("cbxLookUp_Number").Text = "3";
            ClickCell(Ctl<ListView>("lvwLookup"), "lvwLookup", 1, 2);
            Assert.True(AboveRows(Ctl<NumericUpDown>("nudLookUp_Length"), Ctl<ListView>("lvwLookup")));
            Assert.True(AboveRows(((RadioButton[])Get(f, "rdoKeyField"))[0], Ctl<ListView>("lvwLookup")));
        }

        [Fact]
        public void UserPromptEditor_LeaveStoresOnlyAChange_WithinTheBuffer()
        {
            Page("1");
            TreeView tvw = Ctl<TreeView>("tvwPrompt");
            tvw.SelectedNode = Find(tvw.Nodes, "3");
            ListView lvw = Ctl<ListView>("lvwPrompt");
            ClickCell(lvw, "lvwPrompt", 1, 1);
            TextBox txt = Ctl<TextBox>("txtStartup_UserPrompt");
            byte[] data = Z.startup.prompt[3].data[1];
            // The editor's length limit fits the prompt buffer, so committed text can never run
            // past it.
            Assert.True(txt.MaxLength <= data.Length);
            // Leaving without a change keeps the design saved but still hides the editor.
            Call(f, "txtStartup_UserPrompt_Leave", txt, EventArgs.Empty);
            Assert.True(frmMain.ZAC_SaveFile);
            Assert.False(txt.Visible);

            ClickCell(lvw, "lvwPrompt", 1, 1);
            txt.Text = "Other";
            Call(f, "txtStartup_UserPrompt_Leave", txt, EventArgs.Empty);
            Assert.False(frmMain.ZAC_SaveFile);
            Assert.Equal("Other", System.Text.Encoding.ASCII.GetString(data, 0, 5));
            // The byte after the new text is zero, which ends the prompt inside the fixed buffer.
            Assert.Equal(0, data[5]);
        }

        [Fact]
        public void HelpAbout_ShowsTheSubtitleValues()
        {
            frmMain.Company = "ACME";
            frmMain.Copyright = "(c) ACME";
            string company = null, copyright = null;
            // The About dialog's labels are read inside its answer, before the timer closes it.
            answers.Enqueue((Action<Form>)delegate(Form d)
            {
                company = ((Label)Get(d, "lblCompany")).Text;
                copyright = ((Label)Get(d, "lblCopyright")).Text;
            });
            Ctl<ToolStripMenuItem>("tsmHelp_About").PerformClick();
            Assert.Equal(new[] { "frmAbout" }, dialogs.ToArray());
            Assert.Equal("ACME", company);
            Assert.Equal("(c) ACME", copyright);
            frmMain.Company = frmMain.Copyright = "";
        }

        [Fact]
        public void SubtitleFile_EmptyGivesBlankPageTexts()
        {
            string fn = Application.StartupPath + "/Subtitle.txt";
            File.WriteAllText(fn, "");
            try
            {
                Call(f, "Subtitle");
            }
            finally
            {
                // The file is deleted before the checks so that a failing assertion cannot leave
                // it for later tests.
                File.Delete(fn);
            }
            Assert.Equal("", Ctl<Label>("lblApplication").Text);
            Assert.Equal("", frmMain.Company);
        }

        [Fact]
        public void TransferAndToolsMenus_OpenTheirForms()
        {
            // A serial port listed (the transfer tests' pty pair), else the transfer forms close in Load.
            using (TransferTests port = new TransferTests())
            {
                port.StartTerminal();
                // Each menu opens a modal window that the timer closes, since no answer is queued
                // for it.
                foreach (string item in new[] { "tsmTransfer_SendApplication", "tsmTransfer_RecvApplication", "tsmTransfer_SendLookup", "tsmTransfer_DirectlLinkData" })
                    Ctl<ToolStripMenuItem>(item).PerformClick();
            }
            Assert.Empty(messages);
            using (new MessageBoxes(DialogResult.Yes))
                Ctl<ToolStripMenuItem>("tsmTools_Simulator").PerformClick();
            Assert.Equal(new[] { "frmSendApplication", "frmUploadZAC", "frmSendLookup", "frmDataTransfer", "frmSimulator" }, dialogs.ToArray());
        }
    }
}
