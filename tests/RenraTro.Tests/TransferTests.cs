/*
 * Drives the transfer forms (send application, upload ZAC, send lookup and data transfer) through
 * their own controls against the Python script in stubs/Terminal, reached over a socat
 * pseudo-terminal pair, and checks the files each exchange leaves in dir or the rows written to
 * dir's copy of settings.dat. The constructor gives each test its own temporary dir, StartTerminal
 * links Port and devside and starts the script, and Open shows a form pointed at dir's settings
 * file while recording message-box texts and every lblMsg text. Send then picks Port, clicks Send
 * and pumps events until bgwRemote is idle. Dispose kills every process in started and deletes
 * Port and dir, so any process a test launches must be added to started to be cleaned up.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Mono.Data.Sqlite;
using RenraTro;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// The Transfer menu's four forms, opened as the main window opens them, against the terminal
    /// stand-in (stubs/Terminal) on the far end of a socat pseudo-terminal pair.
    /// </summary>
    [Collection("UI")]
    public class TransferTests : IDisposable
    {
        // A name of this run's own, listed by Mono as a serial port.
        static readonly string Port = "/dev/ttyS7" + Process.GetCurrentProcess().Id;
        /// <summary>
        /// Found once per run; StartTerminal and the PATH change in the data-transfer test build
        /// their script and viewer paths from it.
        /// </summary>
        static readonly string Root = FindRoot();
        /// <summary>
        /// A new GUID-named directory per test instance, and xUnit makes one instance per test, so
        /// application.dat, records.txt and settings.dat never carry over from one test to the
        /// next.
        /// </summary>
        readonly string dir = Path.Combine(Path.GetTempPath(), "transfer_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// started[0] is the socat process whenever StartTerminal ran first; the hangup test relies
        /// on that to cut the link.
        /// </summary>
        readonly List<Process> started = new List<Process>();
        /// <summary>
        /// Texts of the message boxes the Open timer answered, in the order answered; tests read
        /// messages.Last() after a transfer.
        /// </summary>
        readonly List<string> messages = new List<string>();
        /// <summary>
        /// Every text lblMsg took, in order, so progress lines such as "Send package 327/327" can
        /// be checked after the label has moved on.
        /// </summary>
        readonly List<string> shown = new List<string>();

        public TransferTests()
        {
            Directory.CreateDirectory(dir);
            // Each form is pointed at a copy of the shipped settings.dat (it looks beside the exe,
            // which here is the test host).
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "settings.dat"), Path.Combine(dir, "settings.dat"));
        }

        /// <summary>
        /// Cleans up in an order that lets the script and socat let go of their ptys and files
        /// before the link and directory are removed.
        /// </summary>
        public void Dispose()
        {
            foreach (Process p in started)
            {
                // Kill throws for a process that has already ended; the empty catch keeps that
                // from stopping the rest of the cleanup.
                try { p.Kill(); p.WaitForExit(2000); } catch { }
            }
            // Port is a symlink made by socat or by ln; File.Delete does nothing when it is
            // already gone.
            File.Delete(Port);
            Directory.Delete(dir, true);
        }

        static string FindRoot()
        {
            string d = AppDomain.CurrentDomain.BaseDirectory;
            // Climbs one directory per pass; TrimEnd('/') drops the trailing slash BaseDirectory
            // carries, without which GetDirectoryName would return the same directory and the loop
            // would not advance.
            while (!Directory.Exists(Path.Combine(d, "stubs", "Terminal")))
                d = Path.GetDirectoryName(d.TrimEnd('/'));
            return d;
        }

        void Start(string file, string args)
        {
            ProcessStartInfo si = new ProcessStartInfo(file, args);
            // Runs the program directly, without a shell, so the recorded Process is the program
            // itself and Kill reaches it.
            si.UseShellExecute = false;
            started.Add(Process.Start(si));
        }

        /// <summary>Starts the pty pair and the terminal stand-in holding its files in dir.</summary>
        internal void StartTerminal(string options = "")
        {
            string devside = Path.Combine(dir, "devside");
            // Removes a leftover link so the wait below only succeeds on the link the new socat
            // makes.
            File.Delete(Port);
            // Two raw pty ends with echo off: the forms open Port, the script reads and writes
            // devside.
            Start("socat", "pty,raw,echo=0,link=" + Port + " pty,raw,echo=0,link=" + devside);
            Assert.True(Until(() => File.Exists(Port) && File.Exists(devside), 5), "socat did not start");
            // The script gets the device end, dir as the folder for its files, and any options,
            // such as a version, NAK or hangup count.
            Start("python3", Path.Combine(Root, "stubs", "Terminal", "terminal.py") + " " + devside + " " + dir + " " + options);
            // Nothing reports that the script is ready; the pause gives it time to open devside
            // before a form starts sending.
            Thread.Sleep(300);
        }

        static bool Until(Func<bool> done, int seconds)
        {
            DateTime end = DateTime.Now.AddSeconds(seconds);
            // Pumps WinForms messages while waiting so the answering timer, label updates and
            // BackgroundWorker callbacks keep running on this thread.
            while (!done() && DateTime.Now < end)
            {
                Application.DoEvents();
                Thread.Sleep(5);
            }
            // Checks once more after the deadline, so a condition met during the last sleep still
            // counts as success.
            return done();
        }

        static T Get<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);
        }

        static void Call(object o, string name)
        {
            // Invokes an event handler with a null sender and empty arguments, as a control event
            // would.
            o.GetType().GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(o, new object[] { null, EventArgs.Empty });
        }

        /// <summary>
        /// Shows the form with a timer that answers its message boxes (Yes where asked) and keeps
        /// every text shown in lblMsg.
        /// </summary>
        T Open<T>(T form) where T : Form
        {
            System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
            timer.Interval = 50;
            timer.Tick += delegate
            {
                // A snapshot, because clicking or closing a box changes Application.OpenForms
                // while the loop runs.
                foreach (Form f in Application.OpenForms.Cast<Form>().ToArray())
                {
                    if (f.GetType().Name != "MessageBoxForm")
                        continue;
                    // msgbox_text is a private field of Mono's MessageBoxForm, so this relies on
                    // running under Mono's WinForms.
                    messages.Add(Get<string>(f, "msgbox_text"));
                    // Compares without the '&' mnemonic marker; a box with no Yes button, such as
                    // an OK-only notice, is closed instead.
                    Button yes = f.Controls.OfType<Button>().FirstOrDefault(b => b.Text.Replace("&", "") == "Yes");
                    if (yes != null)
                        yes.PerformClick();
                    else
                        f.Close();
                }
            };
            timer.Start();
            // Each shown form gets its own timer, stopped with the form so a later Open does not
            // answer boxes twice.
            form.FormClosed += delegate { timer.Dispose(); };
            // Set after the constructor and before Show, so from Show on the form uses dir's copy
            // of settings.dat.
            form.GetType().GetField("m_DevFile", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, Path.Combine(dir, "settings.dat"));
            Label lblMsg = Get<Label>(form, "lblMsg");
            lblMsg.TextChanged += delegate { shown.Add(lblMsg.Text); };
            form.Show();
            // Lets the form finish showing and loading before the test touches its controls.
            Application.DoEvents();
            return form;
        }

        /// <summary>Picks the pty port and presses Send; returns the last message once the worker is done.</summary>
        static string Send(Form form, int seconds = 60)
        {
            ComboBox port = Get<ComboBox>(form, "cbxComport");
            port.Text = Port;
            // Fails early if the combo box did not take Port as its text.
            Assert.Equal(Port, port.Text);
            Get<Button>(form, "btnSend").PerformClick();
            BackgroundWorker bgw = Get<BackgroundWorker>(form, "bgwRemote");
            // The worker's end, not the label, marks completion; the default of 60 s allows for
            // slow full transfers.
            Assert.True(Until(() => !bgw.IsBusy, seconds), "the transfer did not end");
            // Lets messages still queued from the worker's completion run before lblMsg is read.
            Application.DoEvents();
            return Get<Label>(form, "lblMsg").Text;
        }

        /// <summary>
        /// The default design from resources, as the main window starts one; the round-trip test
        /// uses a second one as the target LoadZAC_ToZAC fills.
        /// </summary>
        static ZAC.ZACFile NewDesign(string fn)
        {
            ZAC.ZACFile z = new ZAC.ZACFile();
            z.Initialize(fn);
            new ZAC().LoadZAC_FromResource(ref z);
            return z;
        }

        string Receive(string name, string options = "")
        {
            // The upload form saves into the chosen directory under the given name; the explicit
            // Close raises FormClosed so its message timer is disposed before the using block
            // disposes the form.
            using (frmUploadZAC up = Open(new frmUploadZAC()))
            {
                Get<TextBox>(up, "txtFile_Directory").Text = dir;
                Get<TextBox>(up, "txtFile_FileName").Text = name;
                string msg = Send(up);
                up.Close();
                return msg;
            }
        }

        [Fact]
        public void SendApplication_ThenReceiveApplication_GivesTheSameDesign()
        {
            StartTerminal();
            ZAC.ZACFile z = NewDesign(Path.Combine(dir, "design.ZAC"));
            // Non-default values in a form item, two symbologies and code39, so the round trip
            // shows each one survives the send and the upload.
            z.form[0].item[0].fix_data_length = 5;
            z.form[0].item[0].aligns = 1;
            z.symbology.Inter25.TCD = 1;
            z.symbology.Italian.TCD = 0;
            z.barcode.code39.CheckDigitVerification = true;
            z.barcode.code39.ConcatenationEnable = false;
            byte[] package;
            using (frmSendApplication send = Open(new frmSendApplication(z)))
            {
                Assert.Equal("Send application completed !!", Send(send));
                package = Get<byte[]>(send, "package");
                send.Close();
            }
            // A current terminal receives 327 packets for this design; the older-terminal test
            // below expects 300.
            Assert.Contains("Send package 327/327", shown);
            Assert.Equal(package, File.ReadAllBytes(Path.Combine(dir, "application.dat")));

            // The script hands back the application.dat the send just left in dir, and the form
            // saves it as Back.ZAC.
            Assert.Equal("Upload application completed !!", Receive("Back"));
            ZAC.ZACFile back = NewDesign(Path.Combine(dir, "Back.ZAC"));
            Assert.True(new ZAC().LoadZAC_ToZAC(Path.Combine(dir, "Back.ZAC"), ref back));
            Assert.Equal(5, back.form[0].item[0].fix_data_length);
            Assert.Equal(1, back.form[0].item[0].aligns);
            Assert.Equal(1, back.symbology.Inter25.TCD);
            Assert.Equal(0, back.symbology.Italian.TCD);
            Assert.True(back.barcode.code39.CheckDigitVerification);
            Assert.False(back.barcode.code39.ConcatenationEnable);
        }

        [Fact]
        public void SendApplication_WithoutASettingsFile_OpensAndSends()
        {
            StartTerminal();
            // Deleted after the copy was made and before Open, so the form starts with no settings
            // file at all.
            File.Delete(Path.Combine(dir, "settings.dat"));
            using (frmSendApplication send = Open(new frmSendApplication(NewDesign(Path.Combine(dir, "design.ZAC")))))
            {
                Assert.True(send.Visible);
                Assert.Equal("Send application completed !!", Send(send));
                Assert.Equal(Get<byte[]>(send, "package"), File.ReadAllBytes(Path.Combine(dir, "application.dat")));
                send.Close();
            }
            Assert.Contains("Send package 327/327", shown);
        }

        [Fact]
        public void SendApplication_ToAnOlderTerminal_SendsThe30000ByteApplication_AndResendsOnNak()
        {
            StartTerminal("--version V106 --nak 7");
            using (frmSendApplication send = Open(new frmSendApplication(NewDesign(Path.Combine(dir, "design.ZAC")))))
            {
                Assert.Equal("Send application completed !!", Send(send));
                byte[] package = Get<byte[]>(send, "package");
                // The older terminal keeps only the first 30000 bytes of the package, and the NAK
                // option makes the script refuse one packet so the form has to resend it.
                Assert.Equal(package.Take(30000).ToArray(), File.ReadAllBytes(Path.Combine(dir, "application.dat")));
                send.Close();
            }
            // 300 packets cover those 30000 bytes, against 327 for the full package.
            Assert.Contains("Send package 300/300", shown);
        }

        [Fact]
        public void ReceiveApplication_WithTooFewPackets_SavesNothing()
        {
            // A 29900-byte application for the script to offer; the form must refuse it and write
            // no Short.ZAC.
            File.WriteAllBytes(Path.Combine(dir, "application.dat"), new byte[29900]);
            StartTerminal();
            Assert.Equal("Insufficient number of packets received!", Receive("Short"));
            Assert.False(File.Exists(Path.Combine(dir, "Short.ZAC")));
        }

        [Fact]
        public void ReceiveApplication_WhenTheCableIsPulledAfter310Packets_SavesNothing()
        {
            File.WriteAllBytes(Path.Combine(dir, "application.dat"), new byte[32700]);
            StartTerminal("--hangup 310");
            // Killing socat removes both pty ends, which the form sees as a read failure.
            Process cable = started[0];
            using (frmUploadZAC up = Open(new frmUploadZAC()))
            {
                // The pty pair goes once packet 310 is in: the next read of the port throws.
                Label msg = Get<Label>(up, "lblMsg");
                // Runs on the UI thread as soon as the 310th progress text is set, so the link
                // drops right after that packet.
                msg.TextChanged += delegate { if (msg.Text == "Upload package 310") cable.Kill(); };
                Get<TextBox>(up, "txtFile_Directory").Text = dir;
                Get<TextBox>(up, "txtFile_FileName").Text = "Cut";
                Assert.Equal("upload application error !!", Send(up));
                up.Close();
            }
            Assert.False(File.Exists(Path.Combine(dir, "Cut.ZAC")));
        }

        [Fact]
        public void SendLookup_SendsTheFileLines()
        {
            StartTerminal();
            string file = Path.Combine(dir, "lookup source.txt");
            // "AB\x8C" sums to 0x010D: its low byte is sent as 0x0E so it cannot end the line.
            File.WriteAllText(file, "0001,Apple\r\n0002,Pear\r\nAB\u008C\r\n", Encoding.UTF8);
            using (frmSendLookup form = Open(new frmSendLookup()))
            {
                // For this form the directory box holds the full path of the source file.
                Get<TextBox>(form, "txtFile_Directory").Text = file;
                Assert.Equal("Send lookup table completed !!", Send(form));
                form.Close();
            }
            Assert.Contains("Send package 3/3", shown);
            // Line endings and ASCII text arrive unchanged; only the U+008C character comes
            // through as '?'.
            Assert.Equal("0001,Apple\r\n0002,Pear\r\nAB?\r\n", File.ReadAllText(Path.Combine(dir, "lookup.txt")));
        }

        [Fact]
        public void DirectLinkData_SavesTheRecords_OverwriteOrAppend_AndShowsThem()
        {
            StartTerminal();
            // The records the script sends back to the data-transfer form.
            File.WriteAllText(Path.Combine(dir, "records.txt"), "A001,3\nB002,12\n");
            string file = Path.Combine(dir, "data.txt");
            File.WriteAllText(file, "old");
            string path = Environment.GetEnvironmentVariable("PATH");
            // Puts the Notepad stub first on PATH so the viewer the form launches is the stub,
            // which Viewer can find; the finally below restores PATH even when an assertion fails.
            Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs", "Notepad") + ":" + path);
            try
            {
                using (frmDataTransfer form = Open(new frmDataTransfer()))
                {
                    Get<TextBox>(form, "txtFile_Directory").Text = file;
                    // First pass: the old content is replaced, the file starts with a UTF-8
                    // byte-order mark, and both CR and LF checked give CRLF line ends.
                    Get<ComboBox>(form, "cbxFile_SaveMode").SelectedIndex = 0;
                    Get<ComboBox>(form, "cbxFile_Encoding").SelectedIndex = 4;
                    Get<CheckBox>(form, "chkFile_Return").Checked = true;
                    Get<CheckBox>(form, "chkFile_LineFeed").Checked = true;
                    Get<CheckBox>(form, "chkFile_ViewData").Checked = true;
                    Assert.Equal("Receive data completed !!", Send(form));
                    Assert.Equal("Do you want to view received data ?", messages.Last());
                    Assert.True(Until(() => Viewer(file) > 0, 10), "the Notepad stand-in did not start");
                    // Recorded so Dispose kills the viewer with the other processes.
                    started.Add(Process.GetProcessById(Viewer(file)));
                    Assert.Equal(Encoding.UTF8.GetPreamble().Concat(Encoding.ASCII.GetBytes("A001,3\r\nB002,12\r\n")),
                        File.ReadAllBytes(file));
                    Assert.Matches("^Time[0-9]{14}\r$", File.ReadAllText(Path.Combine(dir, "clock.txt")));

                    // Second pass appends: the UTF-16 bytes follow the first pass with no
                    // byte-order mark, and with Return unchecked the lines end in LF only.
                    Get<ComboBox>(form, "cbxFile_SaveMode").SelectedIndex = 1;
                    Get<ComboBox>(form, "cbxFile_Encoding").SelectedIndex = 2;
                    Get<CheckBox>(form, "chkFile_Return").Checked = false;
                    Get<CheckBox>(form, "chkFile_ViewData").Checked = false;
                    Assert.Equal("Receive data completed !!", Send(form));
                    Assert.Equal("Load data completed!!", messages.Last());
                    Assert.Equal(Encoding.UTF8.GetPreamble().Concat(Encoding.ASCII.GetBytes("A001,3\r\nB002,12\r\n"))
                        .Concat(Encoding.Unicode.GetBytes("A001,3\nB002,12\n")), File.ReadAllBytes(file));

                    // ANSI: records in the system code page keep their characters.
                    File.WriteAllBytes(Path.Combine(dir, "records.txt"), Encoding.Default.GetBytes("Café,5\n"));
                    Get<ComboBox>(form, "cbxFile_SaveMode").SelectedIndex = 0;
                    Get<ComboBox>(form, "cbxFile_Encoding").SelectedIndex = 0;
                    Assert.Equal("Receive data completed !!", Send(form));
                    Assert.Equal(Encoding.Default.GetPreamble().Concat(Encoding.Default.GetBytes("Café,5\n")), File.ReadAllBytes(file));
                    form.Close();
                }
            }
            finally { Environment.SetEnvironmentVariable("PATH", path); }
        }

        /// <summary>Process id of the Notepad stand-in's viewer showing file, or 0.</summary>
        static int Viewer(string file)
        {
            foreach (string p in Directory.GetDirectories("/proc"))
            {
                // Only numeric entries of /proc are processes.
                int pid;
                if (!int.TryParse(Path.GetFileName(p), out pid))
                    continue;
                try
                {
                    // cmdline holds the process arguments separated by NUL characters.
                    string[] args = File.ReadAllText(Path.Combine(p, "cmdline")).Split('\0');
                    if (args.Any(a => a.EndsWith("stubs/Notepad/bin/Notepad.exe")) && args.Contains(file))
                        return pid;
                }
                catch { }
            }
            return 0;
        }

        [Fact]
        public void EachForm_KeepsItsSettingsInSettingsDat()
        {
            StartTerminal();
            string file = Path.Combine(dir, "x.txt");
            Func<Form>[] forms = {
                () => new frmSendApplication(NewDesign(Path.Combine(dir, "design.ZAC"))),
                () => new frmUploadZAC(), () => new frmSendLookup(), () => new frmDataTransfer() };
            foreach (Func<Form> create in forms)
            {
                using (Form form = Open(create()))
                {
                    // Index 4 of the baud list reads back below as 9600.
                    Get<ComboBox>(form, "cbxBaudrate").SelectedIndex = 4;
                    if (form is frmUploadZAC)
                        Get<TextBox>(form, "txtFile_Directory").Text = dir;
                    else if (!(form is frmSendApplication))
                        Get<TextBox>(form, "txtFile_Directory").Text = file;
                    if (form is frmDataTransfer)
                        Get<ComboBox>(form, "cbxFile_Encoding").SelectedIndex = 5;
                    Get<ComboBox>(form, "cbxComport").Text = Port;
                    // The settings handler is called directly once all fields are set;
                    // frmDataTransfer names its handler differently.
                    Call(form, form is frmDataTransfer ? "cbxSettings_SelectedIndexChanged" : "cbxComport_SelectedIndexChanged");
                    if (form is frmUploadZAC)
                        Get<TextBox>(form, "txtFile_FileName").Text = "Kept";
                    form.Close();
                }
            }
            // Each row is port, baud and a 0 joined by U+0003, followed by the form's own fields:
            // directory and file name for upload, the path for lookup, and for data transfer the
            // path, save mode, three check boxes and the encoding index 5.
            Assert.Equal(Port + "\u00039600\u00030", Row("Send Application"));
            Assert.Equal(Port + "\u00039600\u00030\u0003" + dir + "\u0003Kept", Row("Upload ZAC"));
            Assert.Equal(Port + "\u00039600\u00030\u0003" + file, Row("Send Lookup"));
            Assert.Equal(Port + "\u00039600\u00030\u0003" + file + "\u00030\u00031\u00031\u00031\u00035", Row("Data Trandfer"));

            // Reopening shows the saved row loads back into the controls.
            using (frmDataTransfer form = Open(new frmDataTransfer()))
            {
                Assert.Equal("9600", Get<ComboBox>(form, "cbxBaudrate").Text);
                Assert.Equal(file, Get<TextBox>(form, "txtFile_Directory").Text);
                Assert.Equal(5, Get<ComboBox>(form, "cbxFile_Encoding").SelectedIndex);
                form.Close();
            }
            using (frmUploadZAC form = Open(new frmUploadZAC()))
            {
                Assert.Equal(dir, Get<TextBox>(form, "txtFile_Directory").Text);
                Assert.Equal("Kept", Get<TextBox>(form, "txtFile_FileName").Text);
                form.Close();
            }
        }

        string Row(string name)
        {
            using (SqliteConnection cnn = new SqliteConnection("data source=" + Path.Combine(dir, "settings.dat")))
            {
                cnn.Open();
                SqliteCommand cmd = new SqliteCommand("SELECT Content FROM SETTINGS WHERE Name = @name;", cnn);
                cmd.Parameters.AddWithValue("@name", name);
                // Content is stored as a UTF-8 blob; a missing name makes ExecuteScalar return
                // null and GetString throw.
                return Encoding.UTF8.GetString((byte[])cmd.ExecuteScalar());
            }
        }

        [Fact]
        public void PortThatFailsToOpen_IsReported()
        {
            // A listed port that cannot be opened: a link to nothing.
            File.Delete(Port);
            // Leaves Port listed under its name while opening it fails, since the link points at a
            // missing file.
            Process.Start("ln", "-s " + Path.Combine(dir, "nowhere") + " " + Port).WaitForExit();
            Form[] forms = { new frmSendApplication(NewDesign(Path.Combine(dir, "design.ZAC"))), new frmUploadZAC(), new frmDataTransfer() };
            foreach (Form form in forms)
            {
                using (Open(form))
                {
                    if (!(form is frmSendApplication))
                        Get<TextBox>(form, "txtFile_Directory").Text = form is frmUploadZAC ? dir : Path.Combine(dir, "out.txt");
                    // A 10-second wait is enough here, because the port fails as soon as the
                    // transfer starts.
                    Assert.Equal("Port open failed !!", Send(form, 10));
                    form.Close();
                }
            }
        }
    }
}
