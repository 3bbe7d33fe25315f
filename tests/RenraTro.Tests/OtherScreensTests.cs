/*
 * Tests three screens: an update screen against a local FTP server, a Bluetooth pairing screen
 * against a device list file, and a show-time screen on a loaded design. FtpServer is a class
 * fixture that starts a Python FTP subprocess on a free loopback port and learns the port from its
 * first output line. It serves a temp folder holding two seeded random files. Each test moves the
 * working folder into a fresh temp folder so the update screen's save folder lands there. The
 * tests read private controls by reflection, and WinForms timers act while a clicked handler keeps
 * messages pumping.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// The update server: a local FTP server (Debian's python3-pyftpdlib) on 127.0.0.1 with the
    /// update account, serving a temp folder in the layout frmAutoUpdate asks for. Downloads are
    /// throttled to 32 KB/s so that a download can be cancelled halfway.
    /// </summary>
    public sealed class FtpServer : IDisposable
    {
        /// <summary>
        /// The script takes root, user and password as arguments and gives the user read and list
        /// rights. It caps sending at 32768 bytes/s, so the 64000 served bytes take about two
        /// seconds. Binding port 0 lets the system pick a free port, and the flushed print hands
        /// that port to the constructor before serve_forever blocks.
        /// </summary>
        private const string Script =
            "import sys\n" +
            "from pyftpdlib.authorizers import DummyAuthorizer\n" +
            "from pyftpdlib.handlers import FTPHandler, ThrottledDTPHandler\n" +
            "from pyftpdlib.servers import FTPServer\n" +
            "a = DummyAuthorizer(); a.add_user(sys.argv[2], sys.argv[3], sys.argv[1], perm='elr')\n" +
            "d = ThrottledDTPHandler; d.write_limit = 32768; d.ac_out_buffer_size = 4096\n" +
            "h = FTPHandler; h.authorizer = a; h.dtp_handler = d\n" +
            "s = FTPServer(('127.0.0.1', 0), h); print(s.address[1], flush=True); s.serve_forever()\n";
        private readonly Process server;
        /// <summary>
        /// The GUID in "N" form keeps fixtures apart, and the same folder name also names the
        /// script file beside it.
        /// </summary>
        public readonly string Root = Path.Combine(Path.GetTempPath(), "ftp-" + Guid.NewGuid().ToString("N"));
        public readonly string Url;

        public FtpServer()
        {
            Directory.CreateDirectory(Path.Combine(Root, "Update", "ZAC"));
            // Fixed seeds make the contents reproducible, so tests rebuild the expected bytes with
            // Bytes instead of keeping copies. The sizes add up to 64000.
            File.WriteAllBytes(Path.Combine(Root, "Update", "ZAC", "setup.exe"), Bytes(24000, 1));
            File.WriteAllBytes(Path.Combine(Root, "Update", "ZAC", "RenraTro.msi"), Bytes(40000, 2));
            // The script sits in Root's parent, not inside Root, so the server does not list it;
            // Dispose rebuilds this same path.
            string script = Path.Combine(Root, "..", Path.GetFileName(Root) + ".py");
            File.WriteAllText(script, Script);
            // The argument order matches the script's arguments 1 to 3: root, user and password.
            ProcessStartInfo psi = new ProcessStartInfo(File.Exists("/usr/bin/python3") ? "/usr/bin/python3" : "python3",
                "\"" + script + "\" \"" + Root + "\" AutoUpdate \"<ftp-password>\"");
            psi.UseShellExecute = false;
            psi.RedirectStandardOutput = true;
            server = Process.Start(psi);
            // ReadLineAsync lets the wait give up after 10 s instead of blocking for good on a
            // server that never prints.
            var line = server.StandardOutput.ReadLineAsync();
            if (!line.Wait(10000)) throw new TimeoutException("FTP server did not start");
            Url = "ftp://127.0.0.1:" + line.Result.Trim() + "/";
        }

        public static byte[] Bytes(int count, int seed)
        {
            byte[] data = new byte[count];
            // A Random with the same seed gives the same sequence each time in the same runtime,
            // so equal arguments give equal bytes.
            new Random(seed).NextBytes(data);
            return data;
        }

        /// <summary>The information file, with the version on offer.</summary>
        public void Offer(string version)
        {
            // Each call overwrites the file, so a test can change the offered version between
            // checks against the same server.
            File.WriteAllText(Path.Combine(Root, "Information.txt"),
                "Version = [" + version + "]\r\nRemove Project = RenraTro\r\nInstall Project = RenraTro.msi\r\n" +
                "Execute App patch = RenraTro.exe\r\nPlaced Date = 2026/12/01\r\n");
        }

        public void Dispose()
        {
            // The server is killed only if still running, and the wait is capped at 5 s before the
            // folder and script are deleted.
            if (!server.HasExited) server.Kill();
            server.WaitForExit(5000);
            Directory.Delete(Root, true);
            File.Delete(Path.Combine(Root, "..", Path.GetFileName(Root) + ".py"));
        }
    }

    /// <summary>
    /// frmAutoUpdate against the local FTP server, frmBTMessage against the Bluetooth stand-in
    /// and frmShowTime on a design, each created and shown as a caller would.
    /// </summary>
    [Collection("UI")]
    public class OtherScreensTests : IClassFixture<FtpServer>, IDisposable
    {
        /// <summary>
        /// One server is shared by all tests of the class.
        /// </summary>
        private readonly FtpServer ftp;
        private readonly string oldDirectory = Environment.CurrentDirectory;
        /// <summary>
        /// xUnit makes a new instance per test, so each test gets its own work folder.
        /// </summary>
        private readonly string work = Path.Combine(Path.GetTempPath(), "update-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// The Bluetooth tests write this device list and Dispose deletes it; with no file the
        /// pairing screen reports no radio.
        /// </summary>
        private readonly string devices = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bluetooth.txt");

        public OtherScreensTests(FtpServer ftp)
        {
            this.ftp = ftp;
            // The update folder C:\Calverio_Update\ is C:/Calverio_Update/ under the working folder.
            Directory.CreateDirectory(work);
            Environment.CurrentDirectory = work;
        }

        public void Dispose()
        {
            // The old working folder comes back before the work folder is deleted.
            Environment.CurrentDirectory = oldDirectory;
            Directory.Delete(work, true);
            // File.Delete does not throw for a missing file, so tests that never write the list
            // are fine here.
            File.Delete(devices);
        }

        private static T Field<T>(object form, string name)
        {
            // Designer fields are found by name whether public or not. A wrong name makes GetField
            // return null and fails with NullReferenceException.
            return (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Public).GetValue(form);
        }

        private static string Version(int step)
        {
            Version local = new Version(new AutoUpdate.Udpate().Component_Version());
            return new Version(local.Major + step, local.Minor, local.Build, local.Revision).ToString();
        }

        /// <summary>Opens the update screen pointed at host (as the UpdateHost setting does).</summary>
        private frmAutoUpdate Update(string host, MessageBoxes boxes)
        {
            frmAutoUpdate form = new frmAutoUpdate(0, 0);
            // The host is set before Show, so the shown form talks to the given server.
            form.GetType().GetField("hostIP", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, host);
            form.Show();
            Button button = Field<Button>(form, "btnUpdate");
            // This waits up to 15 s for the check to end: either the form closes, or the button
            // stops reading Cancel.
            MessageBoxes.Pump(() => form.IsDisposed || button.Text != "Cancel", 15000);
            return form;
        }

        private static byte[] Saved(string name)
        {
            // The relative path resolves under the work folder.
            return File.ReadAllBytes(Path.Combine("C:", "Calverio_Update", name));
        }

        [Fact]
        public void AutoUpdate_NewerVersion_OfferedAndDownloadedWithProgress()
        {
            ftp.Offer(Version(1));
            // Every message box is answered OK, and boxes.Text collects the texts, each ending in
            // a newline.
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                frmAutoUpdate form = Update(ftp.Url, boxes);
                Assert.Equal("A new version is available", Field<Label>(form, "lblTitleMsg").Text);
                ProgressBar bar = Field<ProgressBar>(form, "progressBar");
                int seen = 0;
                Timer watch = new Timer { Interval = 20 };
                // 64000 is the two files together. A tick counts only while the bar is strictly
                // between empty and full, which proves progress was shown mid-download.
                watch.Tick += delegate { if (bar.Maximum == 64000 && bar.Value > 0 && bar.Value < bar.Maximum) seen++; };
                watch.Start();
                // The click returns only once downloading has ended. The timer ticks meanwhile
                // because the handler keeps the message loop running.
                Field<Button>(form, "btnUpdate").PerformClick();
                watch.Stop();

                Assert.Equal("Are you sure want to download it ?\n", boxes.Text);
                Assert.True(form.IsDisposed);
                Assert.True(seen > 0);
                Assert.True(frmMain._RunAutoUpdate);
                Assert.Equal(FtpServer.Bytes(24000, 1), Saved("setup.exe"));
                Assert.Equal(FtpServer.Bytes(40000, 2), Saved("RenraTro.msi"));
                // Update.set records the local version, not the offered one.
                Assert.Contains("Version = " + new AutoUpdate.Udpate().Component_Version(), File.ReadAllLines(Path.Combine("C:", "Calverio_Update", "Update.set")));
            }
        }

        [Fact]
        public void AutoUpdate_SameOrOlderVersion_UpToDate()
        {
            // Step 0 offers the same version and step -1 an older one.
            foreach (int step in new[] { 0, -1 })
            {
                ftp.Offer(Version(step));
                using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
                {
                    frmAutoUpdate form = Update(ftp.Url, boxes);
                    Assert.Equal("You're up to date !", Field<Label>(form, "lblTitleMsg").Text);
                    Assert.Equal("Close", Field<Button>(form, "btnUpdate").Text);
                    Field<Button>(form, "btnUpdate").PerformClick();
                    Assert.True(form.IsDisposed);
                }
            }
        }

        [Fact]
        public void AutoUpdate_ServerUnreachable_SaysSo()
        {
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                // Nothing listens on port 1 on loopback, so the connection is refused at once.
                frmAutoUpdate form = Update("ftp://127.0.0.1:1/", boxes);
                // The form may still be open when Update returns, so this waits separately for it
                // to close.
                MessageBoxes.Pump(() => form.IsDisposed, 10000);
                Assert.True(form.IsDisposed);
                Assert.Equal("Connect interruption !!\n", boxes.Text);
            }
        }

        [Fact]
        public void AutoUpdate_CancelDuringDownload_StopsIt()
        {
            ftp.Offer(Version(1));
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                frmAutoUpdate form = Update(ftp.Url, boxes);
                // It is preset to true so the assertion below shows that cancelling clears it.
                frmMain._RunAutoUpdate = true;
                Button button = Field<Button>(form, "btnUpdate");
                ProgressBar bar = Field<ProgressBar>(form, "progressBar");
                Timer cancel = new Timer { Interval = 20 };
                cancel.Tick += delegate
                {
                    // The tick waits until bytes have arrived while the button reads Cancel. It
                    // stops itself before clicking so a later tick cannot click again.
                    if (bar.Value > 0 && button.Text == "Cancel")
                    {
                        cancel.Stop();
                        button.PerformClick();
                    }
                };
                cancel.Start();
                button.PerformClick();
                cancel.Stop();

                // After the confirmation, a cancel surfaces as a connection-error message.
                Assert.Equal("Are you sure want to download it ?\nError establishing connection.\n", boxes.Text);
                Assert.True(form.IsDisposed);
                Assert.False(frmMain._RunAutoUpdate);
                // No downloaded file is left behind after cancelling.
                Assert.False(File.Exists(Path.Combine("C:", "Calverio_Update", "setup.exe")));
            }
        }

        private frmBTMessage Pair(string mac, string pin)
        {
            frmBTMessage form = new frmBTMessage(0, 0);
            form.MAC = mac;
            form.PIN = pin;
            form.BT_mode = 1;
            form.Show();
            // The form closes itself when pairing ends; this waits up to 10 s for that.
            MessageBoxes.Pump(() => form.IsDisposed, 10000);
            Assert.True(form.IsDisposed);
            return form;
        }

        [Fact]
        public void BTMessage_PairsTheDevice_FindsItsComPort()
        {
            // A "radio" line comes first, then one line per device with MAC, PIN and a name that
            // may contain spaces.
            File.WriteAllText(devices, "radio\ndevice 001122334455 1234 Z-9000 terminal\ndevice 00:11:22:33:44:66 12345678 Other\n");
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                frmBTMessage form = Pair("001122334455", "1234");
                Assert.Equal("", boxes.Text);
                Assert.Equal("Z-9000 terminal", form.BT_Device_Name);
                // The stand-in numbers the ports for the process, so only the form is checked.
                Assert.Matches("^COM[0-9]+$", form.COM);
                Assert.True(form.Dongle);
                // The bar reaches 100 whether or not pairing succeeds, as the next test also
                // checks.
                Assert.Equal(100, Field<ProgressBar>(form, "pbrCompare").Value);
            }
        }

        [Fact]
        public void BTMessage_WrongPin_NotPairedAndNoComPort()
        {
            File.WriteAllText(devices, "radio\ndevice 001122334455 1234 Z-9000 terminal\n");
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                // Turning the serial service on fails for the unpaired device; the form's catch ends it.
                frmBTMessage form = Pair("001122334455", "0000");
                Assert.Equal("", boxes.Text);
                Assert.Equal("Z-9000 terminal", form.BT_Device_Name);
                Assert.Equal("", form.COM);
                Assert.False(form.Dongle);
                Assert.Equal(100, Field<ProgressBar>(form, "pbrCompare").Value);
            }
        }

        [Fact]
        public void BTMessage_NoRadio_SaysSo()
        {
            File.Delete(devices);
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.OK))
            {
                // A colon-separated MAC is used here, and the device name stays null because no
                // device list is read.
                frmBTMessage form = Pair("00:11:22:33:44:55", "1234");
                Assert.StartsWith("No Bluetooth Available", boxes.Text);
                Assert.False(form.Dongle);
                Assert.Null(form.BT_Device_Name);
            }
        }

        [Fact]
        public void ShowTime_CheckBoxShowsAndSetsTheFlag_ButtonOpensTheStampDialog()
        {
            ZAC.ZACFile design = new ZAC.ZACFile();
            design.Initialize("New File.ZAC");
            // The design starts as a new file and is then filled from the embedded resource
            // through the ref argument.
            new ZAC().LoadZAC_FromResource(ref design);
            design.form[1].item[2].show_time_on_display = 1;
            // The stamp dialog lists printable separators only.
            design.form[1].stamp.date_separator = (byte)'/';
            design.form[1].stamp.time_separator = (byte)':';
            design.form[1].stamp.dt_separate = (byte)' ';
            // Preset to true so the test can show that showing the form leaves the flag alone and
            // unchecking clears it.
            frmMain.ZAC_SaveFile = true;

            frmShowTime form = new frmShowTime(design, 1, 2, "English");
            form.Show();
            CheckBox check = Field<CheckBox>(form, "chkShowTime");
            Assert.True(check.Checked);
            Assert.Equal("Form : 2", Field<Label>(form, "lblForm").Text);
            Assert.Equal("Line : 3", Field<Label>(form, "lblLine").Text);
            Assert.True(frmMain.ZAC_SaveFile);
            // Setting Checked raises the check box's change handler, which writes 0 into the item.
            check.Checked = false;
            Assert.Equal(0, design.form[1].item[2].show_time_on_display);
            Assert.False(frmMain.ZAC_SaveFile);

            string opened = null;
            Timer timer = new Timer { Interval = 50 };
            // The stamp dialog is modal, so the click would block until it closes. The tick
            // records its title and closes it to let the click return.
            timer.Tick += delegate
            {
                foreach (Form f in Application.OpenForms)
                {
                    if (f is frmStamp && f.Visible && f.Modal)
                    {
                        opened = f.Text;
                        timer.Stop();
                        f.Close();
                        return;
                    }
                }
            };
            timer.Start();
            Field<Button>(form, "btnForm_Stamp").PerformClick();
            timer.Stop();
            Assert.NotNull(opened);
            form.Close();
            form.Dispose();
            // The static flag is restored to true for later tests in the UI collection.
            frmMain.ZAC_SaveFile = true;
        }
    }
}
