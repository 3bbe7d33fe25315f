/*
 * Reads an application image from a device over a serial port and saves it as a .ZAC file in a
 * chosen folder. The form loads its last port, baud rate, interface, folder and file name from a
 * SQLite settings table, and writes them back whenever one of those controls changes. Start Upload
 * checks the output path, captures the port, baud rate and password, and then runs bgwRemote. Its
 * DoWork thread performs an optional baud probe, a version check, an upload command and a password
 * check, then collects fixed-size packets until an end reply arrives. Progress and errors reach
 * the UI through ReportProgress, and the completion handler joins the packets and hands them to
 * zac for saving.
 */
#region Using Directives
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.IO.Ports;
using System.Text;
using Mono.Data.Sqlite;
using System.Windows.Forms;
using System.Drawing;
#endregion

namespace RenraTro
{
    public partial class frmUploadZAC : Form
    { 
        #region Local variable
        /// <summary>
        /// The settings database is a SQLite file stored next to the executable.
        /// </summary>
        private string m_DevFile = Application.StartupPath + "\\settings.dat";
        /// <summary>
        /// Opened by dbinit and closed and cleared by dbRelease; each settings read or write opens
        /// and releases its own connection, so it is null between them.
        /// </summary>
        SqliteConnection cnn;
        SqliteDataReader dbReader;
        /// <summary>
        /// Writes the joined packet data to the output file once an upload succeeds.
        /// </summary>
        ZAC zac = new ZAC();

        /// <summary>
        /// Stays true until Load finishes, so the SelectedIndexChanged and TextChanged events
        /// raised while Initialize fills the controls do not write those values back to the
        /// settings table.
        /// </summary>
        bool started = true;
        /// <summary>
        /// DoWork opens this port, drives the whole exchange through it and closes it at the end.
        /// </summary>
        public SerialPort hComm = new SerialPort();
        private bool IsOpen = false;
        /// <summary>
        /// Reply buffer replaced by each ReadPort call that runs; its length tells the caller how
        /// many bytes arrived before the timeout.
        /// </summary>
        byte[] g_cReceBuf = new Byte[0];

        // 完整攜檔
        List<byte[]> agx = new List<byte[]>();

        // 啟動上傳程序
        bool upload_result = false;
        /// <summary>
        /// Six bytes sent after the upload command: up to five encoded password characters, zero
        /// padding, and 0x0D in the last slot, so "123" gives 31 32 33 00 00 0D.
        /// </summary>
        byte[] Password = new Byte[6];
        /// <summary>
        /// Set by Cancel or by closing the form and polled by the packet loop in DoWork; DoWork
        /// clears it at the start of each run.
        /// </summary>
        private bool exitDownload = false;

        // 通訊參數
        int BaudRate = 115200;
        string COM = "";
        /// <summary>
        /// When 1, DoWork runs a baud-rate probe before the version command; at 0 it goes straight
        /// to the version command.
        /// </summary>
        int useCradleIR = 0;
        #endregion

        #region Local subroutine
        // Set value of Array
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            // Fills indexes from offset up to, but not including, length, so length acts as an end
            // index; the callers here pass offset 0 and the full array length.
            for (int cn = offset; cn < length; cn++)
            {
                data[cn] = value;
            }
        }

        // Compare two Array are equal
        private bool memcmp(byte[] source, int source_offset, byte[] target, int target_offset, int length)
        {
            // Returns true only when all length byte pairs match, stopping at the first mismatch;
            // both arrays must hold offset plus length bytes, which DoWork ensures by checking the
            // reply length first.
            bool result = true;

            for (int cn = 0; cn < length; cn++)
            {
                if (source[source_offset + cn] != target[target_offset + cn]) result = false;
                if (result == false) break;
            }
            return result;
        }

        // open database file
        private void dbinit(string fn)
        {
            // Each call creates a new connection object for the file at fn; dbRelease must follow
            // to close it.
            try
            {
                // Errors while opening are swallowed, so a bad or missing settings file first
                // shows up as an exception from the command that follows, which the callers catch.
                cnn = new SqliteConnection("data source=" + fn);
                cnn.Open();
            }
            catch
            {
            }
        }

        // close database file
        private void dbRelease()
        {
            // Close connection
            cnn.Close();
            cnn = null;
        }

        // Uncoded Byte[] to string
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            // Converts the array from the system default encoding to UTF-8 and decodes it, then
            // cuts the text at the first NUL so trailing zero padding is dropped.
            byte[] srcData = Encoding.Convert(Encoding.Default, Encoding.UTF8, data);
            string str = Encoding.UTF8.GetString(srcData);
            int index = str.IndexOf("\0");
            if (index >= 0) str = str.Substring(0, index);
            return str;
        }

        // Uncoding String to Byte[]
        private void PromptingToArray(string str, ref byte[] data, bool reset)
        {
            // Encodes str in the system default encoding. With reset true, data becomes an array
            // of exactly that size; with reset false, the existing array is zeroed and the bytes
            // go to its start, so it must be at least as long as the encoded text or Array.Copy
            // throws.
            byte[] srcData = Encoding.Unicode.GetBytes(str);
            byte[] tmpData = Encoding.Convert(Encoding.Unicode, Encoding.Default, srcData);
            if (reset) data = new byte[tmpData.Length];
            memset(ref data, 0, 0, data.Length);
            Array.Copy(tmpData, 0, data, 0, tmpData.Length);
        }

        // initialize
        private void Initialize()
        {
            // The baud rate and interface boxes get a first selection and the port list is filled,
            // then ReadComSetting overrides them from the saved row; started is still true here,
            // so none of these changes is saved back.
            frmMain.LanguageSetting(this);

            cbxBaudrate.SelectedIndex = 0;
            cbxDownload.SelectedIndex = 0;
            ReflashCommInfo();
            ReadComSetting();
        }

        // Release Focus
        private void ReleaseFocus()
        {
            // Moves focus to a label so that no input control keeps it.
            lblComport.Focus();
        }

        // Process comm info
        private void ReflashCommInfo()
        {
            // Rebuilds the port list, keeping the previous text when it was non-empty and
            // otherwise selecting the first port; with no ports the box is left empty.
            List<string> ComList = new List<string>();
            string com = cbxComport.Text;

            // Get Port list
            GetSerialPortNames(ref ComList);
            cbxComport.Items.Clear();
            cbxComport.Text = "";
            for (int cn = 0; cn < ComList.Count; cn++) cbxComport.Items.Add(ComList[cn]);
            if (cbxComport.Items.Count > 0)
            {
                if (com != "") cbxComport.Text = com;
                else cbxComport.SelectedIndex = 0;
            }
        }

        // Read comm setting
        private void ReadComSetting()
        {
            // Restores the row named 'Upload ZAC', whose Content holds five fields joined by 0x03:
            // port, baud rate, interface index, directory and file name, e.g. "COM3", "115200",
            // "0", a folder path and "UploadZAC". A missing row, an unreadable file or fewer than
            // five fields falls back to the first entries and the default file name.
            SqliteCommand dbCommand;
            string[] strs = new string[0];
            bool dbFlag = false;

            // open database file
            dbinit(m_DevFile);
            dbCommand = new SqliteCommand();
            dbCommand.Connection = cnn;
            dbCommand.CommandType = CommandType.Text;
            dbCommand.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Upload ZAC';";
            // A settings file that cannot be opened or read leaves the defaults below.
            try { dbReader = dbCommand.ExecuteReader(); }
            catch { dbReader = null; }
            if (dbReader != null && dbReader.Read())
            {
                byte[] com = (byte[])dbReader["Content"];
                string str = ArrayToPrompting(com, 0, com.Length);
                strs = str.Split(new string[] { "\x03" }, StringSplitOptions.None);
                if (strs.Length >= 5)
                {
                    cbxComport.Text = strs[0];
                    cbxBaudrate.Text = strs[1];
                    // The interface field must parse as an integer and be a valid index into
                    // cbxDownload's items.
                    cbxDownload.SelectedIndex = int.Parse(strs[2]);
                    txtFile_Directory.Text = strs[3];
                    txtFile_FileName.Text = strs[4];
                    if (txtFile_FileName.Text.Trim() == "") txtFile_FileName.Text = "UploadZAC";
                    dbFlag = true;
                }
            }
            if (dbFlag == false)
            {
                // Index 0 exists because Load only calls Initialize after finding at least one
                // port.
                cbxComport.SelectedIndex = 0;
                cbxBaudrate.SelectedIndex = 0;
                cbxDownload.SelectedIndex = 0;
                txtFile_Directory.Text = "";
                txtFile_FileName.Text = "UploadZAC";
            }
            dbCommand = null;

            dbRelease();
        }

        // Save comm setting
        private void UpdateCommSettings()
        {
            // Skipped while started is true. Otherwise it encodes the five fields in the order
            // ReadComSetting expects, checks whether the row exists, and issues an INSERT or an
            // UPDATE with the bytes bound as a binary parameter.
            if (started) return;

            SqliteCommand dbCommand;
            byte[] value = new byte[0];
            bool dbFlag = false;

            string str = cbxComport.Text + "\x03" + cbxBaudrate.Text + "\x03" + cbxDownload.SelectedIndex.ToString() + "\x03" + txtFile_Directory.Text + "\x03" + txtFile_FileName.Text;
            PromptingToArray(str, ref value, true);

            // open database file
            dbinit(m_DevFile);
            dbCommand = new SqliteCommand();
            dbCommand.Connection = cnn;
            dbCommand.CommandType = CommandType.Text;
            dbCommand.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Upload ZAC';";
            // A settings file that cannot be opened, read or written keeps nothing.
            try { dbReader = dbCommand.ExecuteReader(); }
            catch { dbRelease(); return; }
            // The reader is closed before the write command runs on the same connection.
            dbFlag = dbReader.Read();
            dbReader.Close();
            dbCommand = null;

            dbCommand = new SqliteCommand();
            dbCommand.Connection = cnn;
            dbCommand.CommandType = CommandType.Text;
            if (dbFlag == false) dbCommand.CommandText = "INSERT INTO SETTINGS (Name, Content) VALUES ('Upload ZAC',@btyContent);";
            else dbCommand.CommandText = "UPDATE SETTINGS SET Content = @btyContent WHERE Name = 'Upload ZAC';";
            dbCommand.Parameters.Add("@btyContent", DbType.Binary).Value = value;
            try { dbCommand.ExecuteNonQuery(); }
            catch { }
            dbCommand = null;

            dbRelease();
        }

        /// <summary>
        /// Called with false when an upload starts and with true when it ends, so during a run
        /// Browse is hidden, the communication group is disabled and Cancel is shown.
        /// </summary>
        private void ControlStatus(bool status)
        {
            btnFile_Directory.Visible = status;
            gbxCommunication.Enabled = status;
            btnCancel.Visible = !status;
        }
        #endregion

        #region PC Port open/close
        /// <summary>
        /// Get all of comport name
        /// </summary>
        public void GetSerialPortNames (ref List <string> PortNames)
        {
            if (PortNames == null) PortNames = new List<string>();
            PortNames.Clear();

            Microsoft.VisualBasic.Devices.Computer cn = new Microsoft.VisualBasic.Devices.Computer();
            foreach (string str in cn.Ports.SerialPortNames) PortNames.Add(str);
            // Sorts the names as plain strings, so "COM10" comes before "COM2".
            PortNames.Sort();
        }

        /// <summary>
        /// 啟動 COMM Port 來收發資料
        /// </summary>
        /// <param name="Port">PROT 名稱</param>
        /// <param name="BaudRate">傳輸速度</param>
        /// <param name="Parity">同位元</param>
        /// <param name="DataBits">資料位元數</param>
        /// <param name="StopBits">停止位元數</param>
        /// <param name="RtsEnable">是否要啟用 Request to send</param>
        /// <param name="DtrEnable">是否要啟用 Data transmission ready</param>
        /// <returns>成功與否旗標</returns>
        public bool PortOpen(string Port, int BaudRate, Parity Parity, int DataBits, StopBits StopBits, bool RtsEnable, bool DtrEnable)
        {
            // Any open port is closed first so the new settings can apply. Errors while setting
            // properties are absorbed and the open is still tried, and the return value is true
            // only when Open succeeded.
            if (hComm.IsOpen == true) hComm.Close();
            List<string> PortNames = new List<string>();
            try
            {
                hComm.PortName = Port;                          // COM port
                hComm.BaudRate = BaudRate;                      // 資料傳輸速度
                hComm.Parity = Parity;                          // 同位檢查
                hComm.DataBits = DataBits;                      // 資料位元數
                hComm.StopBits = StopBits;                      // 停止位元數
                hComm.RtsEnable = RtsEnable;                    // Request to send (RTS) 訊號是否致能
                hComm.DtrEnable = DtrEnable;                    // Data transmission ready (DTR) 訊號是否致能
                hComm.Handshake = Handshake.None;               // 流量控制設定
                hComm.ReceivedBytesThreshold = 1;               // 當接收到的資料達到幾 byte 時，資料接收事件被觸發[預設為 1]
            }
            catch
            {
                IsOpen = false;
            }
            try
            {
                hComm.Open();
                IsOpen = true;
                System.Threading.Thread.Sleep(1);
            }
            catch
            {
                IsOpen = false;
            }

            return (IsOpen);
        }

        /// <summary>
        /// Close COM port
        /// </summary>
        public void PortClose()
        {
            if (hComm.IsOpen == false) return;  // COM is closed, no need to close it  
            try
            {
                hComm.Close();
                IsOpen = false;
            }
            catch
            {
                IsOpen = false;
            }
        }

        /// <summary>
        /// Return port status
        /// false - Uninitialized
        /// true  - Initialized
        /// </summary>
        public bool PortStatus
        {
            get { return IsOpen; }
        }

        /// <summary>
        /// 傳送資料
        /// </summary>
        /// <param name="SendArray">傳送的資料 byte []</param>
        /// <param name="Offset">要傳送資料陣列中的起始位置</param>
        /// <param name="Count">要傳送資料位元組數</param>
        /// <returns>成功與否旗標</returns>
        public bool WritePort(byte[] SendArray, int Offset, int Count)
        {
            if (hComm.IsOpen == false) return (false);

            bool result = false;
            try
            {
                // Pending input is discarded before writing, so the next ReadPort sees only bytes
                // that arrive after this command.
                hComm.DiscardInBuffer();
                hComm.Write(SendArray, Offset, Count);
                result = true;
            }
            catch
            {
                result = false;
            }
            return (result);
        }

        /// <summary>
        /// 接收已知資料長度的資料
        /// </summary>
        /// <param name="RecvBty">接收資料回傳陣列 byte []</param>
        /// <param name="recTimeOut">接收資料逾時起算時間 (ms)</param>
        /// <param name="Count">應接收資料的長度</param>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count)
        {
            if (hComm.IsOpen == false) return;  // COM is closed, no need to read it
            
            // Reads byte by byte until Count bytes arrive or recTimeOut ms pass with no new byte.
            // On timeout RecvBty holds whatever arrived, possibly nothing.
            List<byte> Bty = new List<byte>();
            long starttimes;
            int rdLength;
               
            starttimes = DateTime.Now.Ticks;
            rdLength = Count;
            do
            {
                // One millisecond is 10,000 ticks, so 500 ms allows 5,000,000 ticks. starttimes is
                // reset after each byte, so this limits the gap between bytes and not the total
                // time.
                if ((DateTime.Now.Ticks - starttimes) > (recTimeOut * 10000)) break;
                if (hComm.BytesToRead > 0)
                {
                    Bty.Add((byte)hComm.ReadByte());
                    starttimes = DateTime.Now.Ticks;
                }
            } while (Bty.Count != rdLength);
            RecvBty = Bty.ToArray();
        }

        // NLA1000 can uncertain number of data length
        // DataType = true  Data uncertain length
        //          = false Fixed length of data
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count, bool DataType)
        {
            if (hComm.IsOpen == false) return;  // COM is closed, no need to read it
            
            List<byte> Bty = new List<byte>();
            long starttimes;
            int rdLength;

            starttimes = DateTime.Now.Ticks;
            // With DataType true, the first received byte sets the expected total to that value
            // plus 2, so a first byte of 10 means 12 bytes in all; with false it waits for Count
            // bytes as the other overload does.
            rdLength = (DataType == true) ? -1 : Count;
            do
            {
                if ((DateTime.Now.Ticks - starttimes) > (recTimeOut * 10000)) break;
                if (hComm.BytesToRead > 0)
                {
                    Bty.Add((byte)hComm.ReadByte());
                    if ((DataType == true) && (rdLength == -1))
                        rdLength = Bty[0] + 2;
                    starttimes = DateTime.Now.Ticks;
                }
            } while (Bty.Count < rdLength);
            RecvBty = Bty.ToArray();
        }

        /// <summary>
        /// 接收不固定長度資料
        /// </summary>
        /// <param name="RecvBty">接收資料回傳陣列 byte []</param>
        /// <param name="recTimeOut">接收資料逾時起算時間 (ms)</param>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut)
        {
            if (hComm.IsOpen == false) return;  // COM is closed, no need to read it

            List<byte> Bty = new List<byte>();
            long starttimes;
            bool received;

            // Waits up to recTimeOut ms for the first byte, then keeps draining until 5 ms (50,000
            // ticks) pass with nothing new, so a reply ends at its first gap of that length.
            starttimes = DateTime.Now.Ticks;
            received = false;
            do
            {
                if ((received == false) && ((DateTime.Now.Ticks - starttimes) > (recTimeOut * 10000))) break;
                {
                    if ((received == true) && ((DateTime.Now.Ticks - starttimes) > 50000)) break;   // timeout 5 msec
                }

                if (hComm.BytesToRead > 0)
                {
                    if (received == false) received = true;
                    //copy receive data to receive buffer
                    while (hComm.BytesToRead > 0)
                    {
                        Bty.Add((byte)hComm.ReadByte());
                    }
                    starttimes = DateTime.Now.Ticks;
                }
            } while (true);
            RecvBty = Bty.ToArray();
        }
        #endregion

        #region AGX upload command
        private byte[] AgxTranPackage(int index)
        {
            // Builds the reply for packet index, e.g. index 4 gives "AGXTRAN#4" followed by a
            // carriage return, encoded through PromptingToArray.
            string str = "AGXTRAN#" + index.ToString() + "\r";
            byte[] cmd = new byte[0];
            PromptingToArray(str, ref cmd, true);
            return cmd;
        }
        #endregion

        #region Form Initial / ReleaseSystem
        public frmUploadZAC()
        {
			//
			// The InitializeComponent() call is required for Windows Forms designer support.
			//
			InitializeComponent();
		}
        
        /// <summary>
        /// Closes at once when no serial port exists; otherwise it loads the settings and then
        /// clears started, so later control changes are saved.
        /// </summary>
        private void frmUploadAGX_Load(object sender, EventArgs e)
        {
            List<string> PortNames = new List<string>();
            
            GetSerialPortNames(ref PortNames);
            if (PortNames.Count <= 0)
            {
                MessageBox.Show("Did not detect any communications device!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                Close();
                return;
            }

            Initialize();

            started = false;
            Show();
			txtPassword.Focus();
        }
        
        private void frmUploadZAC_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Signals the packet loop to stop and waits 300 ms before the form goes, giving DoWork
            // a chance to see the flag.
            exitDownload = true;
            System.Threading.Thread.Sleep(300);
        }
        #endregion

        #region Communication Setting
        private void cbxComport_MouseDown(object sender, MouseEventArgs e)
        {
            // Refreshes the port list each time the box is pressed, so ports attached since the
            // last refresh appear.
            ReflashCommInfo();
        }

        private void cbxComport_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Shared by the port, baud rate and interface boxes; each selection change rewrites
            // the saved row.
            UpdateCommSettings();
        }
        #endregion

        #region Output File Specification
        private void btnFile_Directory_Click(object sender, EventArgs e)
        {
            FolderBrowserDialog folder = new FolderBrowserDialog();

            ReleaseFocus();
            // A cancelled dialog keeps the previous directory and saves nothing.
            if (folder.ShowDialog() != DialogResult.Cancel)
            {
                txtFile_Directory.Text = folder.SelectedPath;
                UpdateCommSettings();
            }
            folder.Dispose();
            folder = null;
        }

        // Check output file is avaliable or not
        private string CheckOutputFile()
        {
            // Returns an empty string when the directory is non-blank and exists and the file name
            // is non-blank; otherwise it returns the message for the first check that failed.
            string result = "";
            
            if (txtFile_Directory.Text.Trim() == "") result = "Output file path can't be empty!!";
            else
            {
                if (Directory.Exists(txtFile_Directory.Text) == false) result = "Invalid Directory!!";
                else
                {
                    if (txtFile_FileName.Text.Trim() == "") result = "Output file path can't be empty!!";
                }
            }
            return result;
        }

        private void txtFile_FileName_TextChanged(object sender, EventArgs e)
        {
            UpdateCommSettings();
        }
        #endregion

        #region Start Upload
        private void btnSend_Click(object sender, EventArgs e)
        {
            string str = CheckOutputFile();

            ReleaseFocus();
            if (str != "") 
            {
                MessageBox.Show(str, "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // DoWork overwrites this at the end of its run.
            upload_result = true;

            // Port, baud rate and password are copied into fields on the UI thread before
            // RunWorkerAsync, because DoWork reads these fields rather than the controls.
            COM = cbxComport.Text;
            BaudRate = int.Parse(cbxBaudrate.Text);
            memset(ref Password, 0, 0, Password.Length);
            PromptingToArray(txtPassword.Text, ref Password, false);
            Password[5] = 0x0D;
            
            lblMsg.Text = "";
            ControlStatus(false);
            tsbMain.Style = ProgressBarStyle.Marquee;
            tsbMain.MarqueeAnimationSpeed = 70;
            bgwRemote.RunWorkerAsync();
        }

        private void bgwRemote_DoWork(object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            // Command String
            byte[] chmsg = new byte[] { 0x41, 0x53, 0x4B, 0x50, 0x41, 0x53, 0x53, 0x57, 0x4F, 0x52, 0x44, 0x0D };
            byte[] verCmd = new byte[] { 0x56, 0x45, 0x52, 0x53, 0x49, 0x4F, 0x4E, 0x0D };
            byte[] vergmsg = new byte[] { 0x56, 0x65, 0x72, 0x41, 0x43, 0x4B, 0x0D };
            byte[] cmd = new byte[] { 0x41, 0x47, 0x58, 0x55, 0x50, 0x23, 0x0D };

            // Port set Baud rate
            int[] pset = new int[] { 115200, 57600, 38400, 19200, 9600 };

            // Password & messages
            byte[] psw = new byte[] { 0x76, 0x38, 0x30, 0x30, 0x30, 0x0D };
            byte[] pswA = new byte[] { 0x56, 0x31, 0x30, 0x36, 0x0D }; //V106
            byte[] pswC = new byte[] { 0x56, 0x5A, 0x39, 0x4B, 0x0D }; //VZ9K
            byte[] pswD = new byte[] { 0x4F, 0x56, 0x45, 0x52, 0x0D }; //OVER
            byte[] ACK = new byte[] { 0x0F, 0x07, 0x33, 0x51 };

            // Each failure sets sta to a negative code and reports its message: -2 for an
            // unexpected reply and -3 for no response or a failed port. -1 marks a cancel in the
            // packet loop and is reported as -3 afterwards. Each stage runs only while sta is
            // still 0.
            int sta = 0;
            int ps;
            byte[] bty;
                        
            // Initial
            agx.Clear();

            exitDownload = false;
            // Open port
            // 2015-01-12 for convenient connection, will open for 9600 baudrate.
            if (PortOpen(COM, 9600, Parity.None, 8, StopBits.One, false, false) == true)
            {
                // The port was opened at 9600; the selected rate is applied once the optional
                // probe leaves sta at 0.
                if (useCradleIR == 1)
                {
                    // ACK[2] is chosen from the selected baud rate, and any rate not listed uses
                    // the 9600 value.
                    switch (BaudRate)
                    {
                        default: ACK[2] = 0x32; break; // 9600
                        case 19200: ACK[2] = 0x33; break;
                        case 38400: ACK[2] = 0x34; break;
                        case 57600: ACK[2] = 0x35; break;
                        case 115200: ACK[2] = 0x36; break;
                    }
                    sta = -3;
                    // Tries each rate in pset, sending only ACK[0] and waiting 300 ms for one
                    // byte. A 0x0F reply sends the remaining three ACK bytes and ends the probe,
                    // any other byte stops it with sta -2, and silence at all five rates leaves
                    // sta at -3.
                    for (int cn = 0; cn < pset.Length; cn++)
                    {
                        hComm.BaudRate = pset[cn];
                        WritePort(ACK, 0, 1);
                        ReadPort(ref g_cReceBuf, 300, 1, false);
                      
                        if (g_cReceBuf.Length > 0)
                        {
                            if (g_cReceBuf[0] == 0x0F)
                            {
                                sta = 0;
                                WritePort(ACK, 1, 3);
                                System.Threading.Thread.Sleep(5);
                                break;
                            }
                            bgwRemote.ReportProgress(sta = -2, "Received data with errors[0] !!"); // When port baudrate set error maybe receive some data
                            break;
                        }
                    }
                    if (sta == -3) bgwRemote.ReportProgress(sta, "The device has not responsed!!");
                }

                if (sta == 0)
                {
                    // In normal mode no need to change baudrate
                    hComm.BaudRate = BaudRate;
                    hComm.RtsEnable = true;
                    hComm.DtrEnable = true;
                    System.Threading.Thread.Sleep(5);

                    // Start upload
                    bgwRemote.ReportProgress(sta, "Ready to start upload application!!");

                    // Write version command
                    WritePort(verCmd, 0, verCmd.Length);
                    // Read version reply
                    ReadPort(ref g_cReceBuf, 500, 5, false);
                    // The version reply needs five bytes and must begin with either pswA or pswC.
                    if (g_cReceBuf.Length >= 5)
                    {
                        if ((memcmp(pswC, 0, g_cReceBuf, 0, pswC.Length) == false) && (memcmp(pswA, 0, g_cReceBuf, 0, pswA.Length) == false))
                        {
                            bgwRemote.ReportProgress(sta = -2, "upload application error !!");
                        }   
                    }
                    else bgwRemote.ReportProgress(sta = -3, "The device has not responsed!!");

                    if (sta == 0)
                    {
                        // Write upload command
                        WritePort(cmd, 0, cmd.Length);
                        ReadPort(ref g_cReceBuf, 1000, 12, false);

                        // The upload command must be answered with twelve bytes starting with
                        // chmsg before the password is sent.
                        if (g_cReceBuf.Length >= 12)
                        {
                            if (memcmp(chmsg, 0, g_cReceBuf, 0, chmsg.Length) == true)
                            {
                                // After a 100 ms pause the six-byte Password goes out, and the
                                // reply, read until a 5 ms gap, must begin with the six bytes of
                                // psw.
                                System.Threading.Thread.Sleep(100);

                                WritePort(Password, 0, Password.Length);

                                ReadPort(ref g_cReceBuf, 3000);

                                if (g_cReceBuf.Length >= 6)
                                {
                                    if (memcmp(psw, 0, g_cReceBuf, 0, psw.Length) == false)
                                    {
                                        bgwRemote.ReportProgress(sta = -2, "Password verification failed!!");
                                    }
                                }
                                else  bgwRemote.ReportProgress(sta = -2, "Password verification failed!!");
                            }
                            else bgwRemote.ReportProgress(sta = -2, "Upload application error !!");
                        }
                        else bgwRemote.ReportProgress(sta = -3, "The device has not responsed!!");
                    }
                }

                if (sta == 0)
                {
                    // vergmsg is sent once. After that, each 103-byte reply is copied into agx and
                    // answered with AgxTranPackage for its zero-based index, so the first packet
                    // is acknowledged with index 0 and reported as package 1. A five-byte reply
                    // equal to pswD ends the loop with sta 0, and any other reply ends it with sta
                    // -3.
                    ps = 0;
                    WritePort(vergmsg, 0, vergmsg.Length);
                    do
                    {
                        if (exitDownload) { sta = -1; break; }

                        ReadPort(ref g_cReceBuf, 3000);
                        if (g_cReceBuf.Length == 103)
                        {
                            bty = new byte[g_cReceBuf.Length];
                            Array.Copy(g_cReceBuf, 0, bty, 0, bty.Length);
                            agx.Add(bty);
                            // The package number is passed as the progress value; ProgressChanged
                            // moves the bar only while that value lies within the bar's maximum.
                            bgwRemote.ReportProgress((ps + 1), "Upload package " + (ps + 1).ToString());

                            bty = new byte[0];
                            bty = AgxTranPackage(ps);
                            WritePort(bty, 0, bty.Length);
                            ps++;
                        }
                        else
                        {
                            if ((g_cReceBuf.Length == 5) && (memcmp(pswD, 0, g_cReceBuf, 0, pswD.Length) == true)) break;
                            bgwRemote.ReportProgress(sta = -3, "upload application error !!");
                        }
                    } while (sta == 0);
                }

                // Update Statue
                if (exitDownload == true) bgwRemote.ReportProgress(sta = -3, "Exit upload application!!");
                else if (sta == 0) bgwRemote.ReportProgress(0, "Upload application completed !!");
            }
            else
            {
                bgwRemote.ReportProgress(sta = -3, "Port open failed !!");
            }
            upload_result = (sta == 0);

            // Close port
            PortClose();
        }

        private void bgwRemote_ProgressChanged(object sender, System.ComponentModel.ProgressChangedEventArgs e)
        {
            // Runs on the UI thread. A non-negative progress value colours the message blue and a
            // negative sta colours it red, so the error codes also pick the colour.
            string str = e.UserState.ToString();

            if ((e.ProgressPercentage > 0) && (e.ProgressPercentage <= tsbMain.Maximum)) tsbMain.Value = e.ProgressPercentage;
            if (e.ProgressPercentage >= 0) lblMsg.ForeColor = Color.Blue;
            else lblMsg.ForeColor = Color.Red;
            lblMsg.Text = str;
        }

        private void bgwRemote_RunWorkerCompleted(object sender, System.ComponentModel.RunWorkerCompletedEventArgs e)
        {
            bool exportRawData = false;

            // stop Assigned Process
            tsbMain.Style = ProgressBarStyle.Blocks;
            tsbMain.MarqueeAnimationSpeed = 0;
            tsbMain.Value = 0;

            ControlStatus(true);
            ReleaseFocus();

            // Nothing is saved after a failure or a cancel, because upload_result mirrors sta == 0
            // from the worker. A worker that threw, e.g. on a dropped line, never set it.
            if (e.Error != null)
            {
                lblMsg.ForeColor = Color.Red;
                lblMsg.Text = "upload application error !!";
                return;
            }
            if (upload_result == false) return;

            // At least 300 packets must have arrived; with fewer, the shortfall is reported and
            // nothing is written.
            if (agx.Count < 300)
            {
                lblMsg.ForeColor = Color.Red;
                lblMsg.Text = "Insufficient number of packets received!";
                return;
            }

            //Copy Bytes
            byte[] bData = new byte[agx.Count * 100];
            memset(ref bData, 0, 0, bData.Length);
            for (int cn = 0; cn < agx.Count; cn++) Array.Copy(agx[cn], 0, bData, cn * 100, 100);
            
            if (!exportRawData)
            {
                // The path is built from the directory and file name boxes plus the .ZAC
                // extension, so a file name of "UploadZAC" gives UploadZAC.ZAC inside that
                // directory.
                zac.SaveUploadPackage_ToFile(txtFile_Directory.Text + "\\" + txtFile_FileName.Text + ".ZAC", bData);
            }
            else
            {
                // FileMode.CreateNew throws if 1.dat already exists next to the executable.
                FileStream fs = new FileStream(Application.StartupPath + "\\" + "1.dat", FileMode.CreateNew);
                fs.Write(bData, 0, bData.Length);
                fs.Close();
                fs = null;
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Only sets the flag. The worker sees it at the next pass of the packet loop, after
            // the current read of up to 3 s returns.
            exitDownload = true;
        }
        #endregion
        
        #region Password Form
        private void chkPassword_CheckedChanged(object sender, EventArgs e)
        {
            ReleaseFocus();
            // A PasswordChar of '\0' shows the typed characters, while checked masks them with
            // '*'.
            txtPassword.PasswordChar = (chkPassword.Checked) ? '*' : '\0';
        }
        #endregion
    }
}
