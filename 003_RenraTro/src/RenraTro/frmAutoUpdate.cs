/*
 * Checks an FTP update server for a newer build of the running program and, if the user agrees,
 * downloads the installer files. Load lays out a "checking" view, shows the form and tests the
 * connection on the UI thread. It then starts showConnectMsg on a worker thread, which reads the
 * server's information file, compares its four-part version with the local one and hands the
 * result back through Invoke-based helpers such as IsUpdate and viewClose. Both threads share the
 * OnUpdate flag: the worker sets it, and btnUpdate_Click reads it together with the button's
 * caption, which acts as the form's state, to decide whether a click cancels, downloads or closes.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;

namespace RenraTro
{
    public partial class frmAutoUpdate : Form
    {
        /// <summary>
        /// Shared by all instances: the two-argument constructor sets them and Load places the form
        /// at an offset of (270, 300) from them, so the parameterless constructor reuses the last
        /// stored position, initially (0, 0).
        /// </summary>
        public static int frmLeft = 0;
        public static int frmTop = 0;
        /// <summary>
        /// viewClose, IsUpdate and viewProgressBar use these delegate types to call themselves
        /// again on the UI thread when the worker thread calls them.
        /// </summary>
        private delegate void InvokeClose(bool close);
        private delegate void InvokeIsUpdate(bool view);
        private delegate void InvokeprogressBar(int Value);
        private Thread threadVersion;
        /// <summary>
        /// True once the version check finds a newer server version. It decides whether Cancel
        /// raises the exit flag or closes the form, and whether Update starts downloading.
        /// </summary>
        private bool OnUpdate = false;
        /// <summary>
        /// Copied into the static AutoUpdate.Udpate.ExitUpdate whenever it changes, so the download
        /// code sees a cancel request.
        /// </summary>
        private bool ExitUpdate = false;
         // class file Information
        private string FileName = "Update.set";
        /// <summary>
        /// Joined with FileName in showConnectMsg to form pcInformation.fileName, which is handed
        /// to ftp.WirteAppInformation.
        /// </summary>
        private string DirName = "C:\\Calverio_Update\\";
        // class download file
        // The program's settings UpdateHost, UpdateUser and UpdatePassword (RenraTro.exe.config) override these.
        private string hostIP = ConfigurationManager.AppSettings["UpdateHost"] ?? "ftp://updates.example/fw/software/";
        private string userName = ConfigurationManager.AppSettings["UpdateUser"] ?? "AutoUpdate";
        private string Password = ConfigurationManager.AppSettings["UpdatePassword"] ?? "<ftp-password>";
        /// <summary>
        /// Name of the information file read through ftp.Information; its lines are key=value pairs
        /// parsed in showConnectMsg.
        /// </summary>
        private string infoPath = "Information.txt";
        // class connect
        private AutoUpdate.Udpate ftp = new AutoUpdate.Udpate();
        /// <summary>
        /// Server-side release data filled from the information file; its MSI name chooses the
        /// second download.
        /// </summary>
        private AutoUpdate.Udpate.ftpInfo ftpInformation = new AutoUpdate.Udpate.ftpInfo();
        /// <summary>
        /// Description of the local installation; its Install value names the server folder the
        /// installers are taken from.
        /// </summary>
        private AutoUpdate.Udpate.pcinfo pcInformation = new AutoUpdate.Udpate.pcinfo();
        // Message
        public static string[] Message = new string[] { "System Message", 
                                                        "Checking to updates....", 
                                                        "Please enter Password ...", 
                                                        "currently the newest version available",
                                                        "Please enter UserName ...",
                                                        "an error occurred in retrieving update information;are you connected to the internet? plase try again later.",
                                                        "Are you sure want to download it ?",
                                                        "Now have available newest version",
                                                        "A new version is available",
                                                        "You're up to date !",
                                                        "Network connection failed!",
                                                        "Error establishing connection."};
        
        public frmAutoUpdate()
        {
            InitializeComponent();
        }

        public frmAutoUpdate(int x, int y)
        {
            InitializeComponent();

            frmLeft = x;
            frmTop = y;
        }

        /// <summary>
        /// Builds the compact checking layout and makes it visible. It starts the version check on
        /// threadVersion only if a connection exists; otherwise the form closes before any thread
        /// runs.
        /// </summary>
        private void frmAutoUpdate_Load(object sender, EventArgs e)
        {
            this.Left = frmLeft + 270;
            this.Top = frmTop + 300;

            // The title icon is read from the current working directory, while the logo below is
            // looked up beside the executable.
            if (System.IO.File.Exists("UpdateLogo_title.ico"))
            {
                Icon myicon = new Icon(System.Environment.CurrentDirectory + "\\UpdateLogo_title.ico");
                Icon = myicon;
            }

            // Each extension is tried in turn, and every existing file replaces the previous
            // image, so when several files exist the last match wins, e.g. png over ico. The old
            // image is disposed first to release it.
            string[] extension = new string[] { "ico", "jpg", "bmp", "png" };
            for (int idx = 0; idx < extension.Length; idx++)
            {
                if (System.IO.File.Exists(Application.StartupPath + "\\UpdateLogo_view." + extension[idx]))
                {
                    if (plLogo.BackgroundImage != null) plLogo.BackgroundImage.Dispose();
                    plLogo.BackgroundImage = Image.FromFile(Application.StartupPath + "\\UpdateLogo_view." + extension[idx]);
                }
            }

            lblTitleMsg.Visible = false;
            lblMsg.Top = 5;
            lblMsg.Text = Message[1];
            btnUpdate.Text = "Cancel";
            progressBar.Value = 1;
            progressBar.Top = 45;

            this.Height -= 30;

            // Show and DoEvents paint the form before ConnectionExists blocks the UI thread.
            Show();
            Application.DoEvents();

            // 인터넷 연결 확인
            if (!ftp.ConnectionExists())
            {
                MessageBox.Show(Message[10], frmMain.Message[0], MessageBoxButtons.OK, MessageBoxIcon.Warning);
                Close();
                return;
            }

            // The check runs off the UI thread, so the form stays responsive meanwhile. OnUpdate
            // is still false then, so a Cancel click closes the form instead of raising the exit
            // flag.
            threadVersion = new Thread(showConnectMsg);
            threadVersion.Start();
        }

        /// <summary>
        /// The caption is the form's state: Close after an up-to-date result, Cancel while checking
        /// or downloading, and Update when a newer version was found.
        /// </summary>
        private void btnUpdate_Click(object sender, EventArgs e)
        {
            switch (btnUpdate.Text)
            {
                case "Close":
                    Close();
                    break;

                case "Cancel":
                    // While OnUpdate is true a download may be running, so Cancel raises the
                    // shared exit flag instead of closing.
                    if (OnUpdate)
                    {
                        ExitUpdate = true;
                        AutoUpdate.Udpate.ExitUpdate = ExitUpdate;
                    }
                    else
                    {
                        Close();
                    }
                    break;

                case "Update":
                    // Update proceeds only when the check found a newer version.
                    if (OnUpdate)
                    {
                        DialogResult result = MessageBox.Show(Message[6], Message[0], MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
                        if (result != DialogResult.OK) break;

                        btnUpdate.Text = "Cancel";

                        // Cleared before downloading and set to the result only after both files
                        // succeed, so a failure leaves it false.
                        frmMain._RunAutoUpdate = false;

                        // Clears a cancel request left over from an earlier attempt.
                        ExitUpdate = false;
                        AutoUpdate.Udpate.ExitUpdate = ExitUpdate;
                        // 신규 버젼 파일 다운로드
                        long sizebytes = ftp.GetFileSize(ftp.GetFileList((hostIP + "/Update/ZAC"), userName, Password), (hostIP + "/Update/ZAC"), userName, Password);
                        // The bar's maximum is the byte count reported for the Update/ZAC folder,
                        // the same folder pcInformation.Install names. Convert.ToInt32 throws
                        // OverflowException above int.MaxValue bytes.
                        progressBar.Maximum = Convert.ToInt32(sizebytes);
                        progressBar.Style = ProgressBarStyle.Continuous;

                        lblTitleMsg.Visible = false;
                        progressBar.Visible = true;

                        progressBar.Value = 0;
                        lblMsg.Top = 5;
                        // setup.exe is fetched first with the bar starting at 0. The MSI download
                        // then starts from the bar's current value, so both files move one shared
                        // bar.
                        bool result1 = ftp.downloadFile(hostIP, ("Update/" + pcInformation.Install + "/setup.exe"), userName, Password, ref lblMsg, progressBar, 0);
                        if (result1 == false)
                        {
                            MessageBox.Show(Message[11], "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                            Close();
                            break;
                        }
                        ftp.Save_download_data(ref lblMsg, "setup.exe");
                        result1 = ftp.downloadFile(hostIP, ("Update/" + pcInformation.Install + "/" + ftpInformation.MSI), userName, Password, ref lblMsg, progressBar, progressBar.Value);
                        if (result1 == false)
                        {
                            MessageBox.Show(Message[11], "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                            Close();
                            break;
                        }

                        ftp.Save_download_data(ref lblMsg, ftpInformation.MSI);
                        // result1 is true here, since both failure branches have already left the
                        // switch.
                        frmMain._RunAutoUpdate = result1;
                        Close();
                    }
                    break;
            }
        }

        // Check Version
        private void showConnectMsg()
        {
            // Runs on threadVersion. Any exception ends in the catch below, which reports an
            // interruption and closes the form. Examples are a known key without '=' or a version
            // that can't be parsed or has fewer than four parts.
            try
            {
                List<string> ftpStrInfo = new List<string>{};
                ftpStrInfo.Clear();
                // Resetting OnUpdate and both records makes each check start from empty data.
                OnUpdate = false;
                ftpInformation.Initialize();
                pcInformation.Initialize();

                pcInformation.fileName = DirName + FileName;
                pcInformation.title = "CALVERIO";
                pcInformation.Install = "ZAC";
                pcInformation.Project = Application.ProductName;
                pcInformation.Version = ftp.Component_Version();
                pcInformation.Path = Application.ExecutablePath;

                // The local description is written out through the client before the server is
                // queried.
                ftp.WirteAppInformation(pcInformation);

                // An empty errMsg means success; ftpStrInfo then holds one or more strings, each
                // split into CRLF lines below.
                string errMsg = ftp.Information(hostIP, userName, Password, infoPath, ref ftpStrInfo);

                if (errMsg == "")
                {
                    string[] ftpVersion, localVersion;
                    for (int i = 0; i < ftpStrInfo.Count; i++)
                    {
                        string temp = ftpStrInfo[i].ToString();
                        foreach (string s in temp.Split(new string[] { "\r\n" }, StringSplitOptions.None))
                        {
                            // Each line is split on '='. Keys are trimmed and matched exactly,
                            // unknown keys are skipped, and only a matched key reads list[1].
                            string[] list = s.Split('=');
                            switch (list[0].Trim())
                            {
                                case "Version":
                                    list[1] = list[1].Trim().Replace('[', ' ');
                                    ftpInformation.FinalVersion = list[1].Trim().Replace(']', ' ');
                                    break;
                                case "Remove Project":
                                    ftpInformation.ProjectName = list[1].Trim();
                                    break;
                                case "Install Project":
                                    ftpInformation.MSI = list[1].Trim();
                                    break;
                                case "Execute App patch":
                                    ftpInformation.exePath = list[1].Trim();
                                    break;
                                case "Placed Date":
                                    ftpInformation.PlacedDate = list[1].Trim();
                                    break;
                            }
                        }
                    }

                    // Both versions are split on '.', and each side must have at least four parts.
                    ftpVersion = ftpInformation.FinalVersion.Split('.');
                    localVersion = pcInformation.Version.Split('.');

                    // The last part is scaled by its digit count: 25 becomes 25 / 10^1 = 2.5, 5
                    // stays 5, and 125 becomes 1.25.
                    double ftpLastPart = double.Parse(ftpVersion[ftpVersion.Length - 1]) / Math.Pow(10, ftpVersion[ftpVersion.Length - 1].Length - 1);
                    double localLastPart = double.Parse(localVersion[localVersion.Length - 1]) / Math.Pow(10, localVersion[localVersion.Length - 1].Length - 1);

                    for (int i = 0; i < 4; i++)
                    {
                        if (int.Parse(ftpVersion[i]) != int.Parse(localVersion[i]))
                        {
                            if (int.Parse(ftpVersion[i]) < int.Parse(localVersion[i]))
                            {
                                OnUpdate = false;
                                break;
                            }
                            OnUpdate = true;
                            break;
                        }
                        else
                        {
                            if (i == 4 && ftpLastPart != localLastPart)
                            {
                                if (ftpLastPart < localLastPart)
                                {
                                    OnUpdate = false;
                                }
                                else
                                {
                                    OnUpdate = true;
                                }
                            }
                        }
                    }
                    // Hands the outcome to the UI thread, which lays out the result view.
                    IsUpdate(OnUpdate);
                }
                else
                {
                    // A failed information read is reported, and the form is closed through
                    // viewClose on the UI thread.
                    MessageBox.Show("Connect interruption !!", frmMain.Message[0], MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    viewClose(true);
                }

            }
            catch
            {
                // Cancel may have closed the form while the check ran: nothing is left to tell or close.
                if (IsDisposed) return;
                MessageBox.Show("Connect interruption !!", frmMain.Message[0], MessageBoxButtons.OK, MessageBoxIcon.Warning);
                viewClose(true);
            }
        }

        /// <summary>
        /// Marshals to the UI thread, switches the bar to a fixed value and sets the caption back
        /// to Update.
        /// </summary>
        private void viewProgressBar(int Value)
        {
            if (InvokeRequired)
            {
                this.Invoke(new InvokeprogressBar(viewProgressBar), new object[] { Value });
                return;
            }
            progressBar.Style = ProgressBarStyle.Continuous;
            progressBar.Value = Value;
            btnUpdate.Text = "Update";
        }

        /// <summary>
        /// Replaces the checking view with a result view: the bar is hidden, the title shown and
        /// the message moved below it. OnUpdate and the caption are set together on the UI thread,
        /// so the click handler sees matching state.
        /// </summary>
        private void IsUpdate(bool view)
        {
            if (InvokeRequired)
            {
                this.Invoke(new InvokeIsUpdate(IsUpdate), new object[] { view });
                return;
            }

            progressBar.Visible = false;
            lblMsg.Top = 35;
            lblTitleMsg.Visible = true;

            if (view == true)
            {
                lblTitleMsg.Text = Message[8];
                lblMsg.Text = ftpInformation.FinalVersion + " is now available (you have" + pcInformation.Version + ")\r\nwould you like to download it now ?";

                btnUpdate.Text = "Update";
                OnUpdate = true;
            }
            else
            {
                lblTitleMsg.Text = Message[9];
                lblMsg.Text = pcInformation.Project + " is currently the newest version";

                btnUpdate.Text = "Close";
                OnUpdate = false;
            }

        }

        /// <summary>
        /// Close must run on the UI thread, so a worker-thread call is sent again through Invoke;
        /// false leaves the form open.
        /// </summary>
        private void viewClose(bool close)
        {
            if (InvokeRequired)
            {
                this.Invoke(new InvokeClose(viewClose), new object[] { close });
                return;
            }

            if (close) Close();
        }

    }
}
