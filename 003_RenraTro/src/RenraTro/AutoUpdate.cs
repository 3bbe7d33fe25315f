// The maker's software update client, as frmAutoUpdate uses it: checks the update server's
// information file and downloads the update files over FTP (System.Net's FTP client).
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.NetworkInformation;
using System.Reflection;
using System.Text;
using System.Windows.Forms;

namespace AutoUpdate
{
    public class Udpate
    {
        /// <summary>
        /// Set to true to stop a running download; downloadFile then returns false.
        /// </summary>
        public static bool ExitUpdate = false;
        // The last downloaded file, kept until Save_download_data writes it.
        private byte[] download = new byte[0];
        // The folder of the application information file; downloads are saved there.
        private string folder = "";

        /// <summary>
        /// What the server's information file says about the newest version.
        /// </summary>
        public struct ftpInfo
        {
            public string FinalVersion;
            public string ProjectName;
            public string MSI;
            public string exePath;
            public string PlacedDate;
            public void Initialize()
            {
                FinalVersion = ProjectName = MSI = exePath = PlacedDate = "";
            }
        }

        /// <summary>
        /// What this computer has: the installed program and where its information file goes.
        /// </summary>
        public struct pcinfo
        {
            public string fileName;
            public string title;
            public string Install;
            public string Project;
            public string Version;
            public string Path;
            public void Initialize()
            {
                fileName = title = Install = Project = Version = Path = "";
            }
        }

        public bool ConnectionExists()
        {
            return NetworkInterface.GetIsNetworkAvailable();
        }

        /// <summary>
        /// Callers join host and path with a '/' of their own, so double slashes after the scheme
        /// are made single.
        /// </summary>
        private FtpWebRequest Request(string url, string user, string pwd, string method)
        {
            int start = url.IndexOf("://") + 3;
            url = url.Substring(0, start) + url.Substring(start).Replace("//", "/");
            FtpWebRequest request = (FtpWebRequest)WebRequest.Create(url);
            request.Method = method;
            request.Credentials = new NetworkCredential(user, pwd);
            request.UseBinary = true;
            request.Timeout = 10000;
            request.ReadWriteTimeout = 10000;
            return request;
        }

        private List<string> ReadLines(string url, string user, string pwd, string method)
        {
            List<string> lines = new List<string>();
            using (WebResponse response = Request(url, user, pwd, method).GetResponse())
            using (StreamReader reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
            {
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    lines.Add(line);
                }
            }
            return lines;
        }

        /// <summary>
        /// Names of the files in the server folder url; empty when it can't be listed.
        /// </summary>
        public string[] GetFileList(string url, string user, string pwd)
        {
            List<string> files = new List<string>();
            try
            {
                foreach (string line in ReadLines(url, user, pwd, WebRequestMethods.Ftp.ListDirectory))
                {
                    if (line.Trim() != "")
                        files.Add(Path.GetFileName(line.Trim()));
                }
            }
            catch (Exception)
            {
            }
            return files.ToArray();
        }

        /// <summary>
        /// Total size in bytes of the listed files of folder url, from its long listing (Unix
        /// "ls -l" lines: the size is the fifth field, the name the last); 0 when it can't be read.
        /// </summary>
        public long GetFileSize(string[] list, string url, string user, string pwd)
        {
            long size = 0;
            try
            {
                foreach (string line in ReadLines(url, user, pwd, WebRequestMethods.Ftp.ListDirectoryDetails))
                {
                    string[] field = line.Split(new char[] { ' ' }, 9, StringSplitOptions.RemoveEmptyEntries);
                    if (field.Length == 9 && Array.IndexOf(list, field[8].Trim()) >= 0)
                        size += long.Parse(field[4]);
                }
            }
            catch (Exception)
            {
                size = 0;
            }
            return size;
        }

        /// <summary>
        /// Downloads host/remotePath into memory. The bar goes from start up by the bytes received
        /// and the label tells how far it is. Returns false on an error or when ExitUpdate is set.
        /// </summary>
        public bool downloadFile(string host, string remotePath, string user, string pwd, ref Label lblMsg, ProgressBar progressBar, int start)
        {
            string name = remotePath.Substring(remotePath.LastIndexOf('/') + 1);
            MemoryStream data = new MemoryStream();
            byte[] buffer = new byte[4096];
            download = new byte[0];
            try
            {
                FtpWebRequest request = Request(host + "/" + remotePath, user, pwd, WebRequestMethods.Ftp.DownloadFile);
                using (WebResponse response = request.GetResponse())
                using (Stream stream = response.GetResponseStream())
                {
                    int count;
                    while ((count = stream.Read(buffer, 0, buffer.Length)) > 0)
                    {
                        data.Write(buffer, 0, count);
                        progressBar.Value = Math.Min(progressBar.Maximum, start + (int)data.Length);
                        lblMsg.Text = "Downloading " + name + " ... " + data.Length + " bytes";
                        Application.DoEvents();
                        if (ExitUpdate)
                        {
                            request.Abort();
                            return false;
                        }
                    }
                }
            }
            catch (Exception)
            {
                return false;
            }
            download = data.ToArray();
            return true;
        }

        /// <summary>
        /// Writes the last download as fileName into the folder of the information file.
        /// </summary>
        public bool Save_download_data(ref Label lblMsg, string fileName)
        {
            try
            {
                if (folder != "")
                    Directory.CreateDirectory(folder);
                File.WriteAllBytes(folder + fileName, download);
                lblMsg.Text = fileName + " saved";
                return true;
            }
            catch (Exception ex)
            {
                lblMsg.Text = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Version of the running program, four numbers "a.b.c.d".
        /// </summary>
        public string Component_Version()
        {
            return (Assembly.GetEntryAssembly() ?? Assembly.GetExecutingAssembly()).GetName().Version.ToString();
        }

        /// <summary>
        /// Writes what is installed to info.fileName ("key = value" lines), for the update
        /// installer to read; its folder also takes the downloads.
        /// </summary>
        public void WirteAppInformation(pcinfo info)
        {
            // Written with this system's separator: on Linux "C:\\Calverio_Update\\" is the
            // folder C:/Calverio_Update/ under the working folder.
            string fileName = info.fileName.Replace('\\', Path.DirectorySeparatorChar);
            folder = fileName.Substring(0, fileName.LastIndexOf(Path.DirectorySeparatorChar) + 1);
            if (folder != "")
                Directory.CreateDirectory(folder);
            File.WriteAllLines(fileName, new string[] {
                "Title = " + info.title,
                "Install = " + info.Install,
                "Project = " + info.Project,
                "Version = " + info.Version,
                "Path = " + info.Path });
        }

        /// <summary>
        /// Reads the server's information file host/infoPath, one list entry a line. Returns ""
        /// when it was read, otherwise why not.
        /// </summary>
        public string Information(string host, string user, string pwd, string infoPath, ref List<string> info)
        {
            try
            {
                info.AddRange(ReadLines(host + "/" + infoPath, user, pwd, WebRequestMethods.Ftp.DownloadFile));
                return "";
            }
            catch (Exception ex)
            {
                return ex.Message;
            }
        }
    }
}
