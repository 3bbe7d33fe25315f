/*
 * Sends a text lookup table to a serial device and keeps the form's port settings in a local
 * SQLite file. When the form loads, it lists the serial ports and restores the stored settings.
 * Each later change of port or file is written back to a single SETTINGS row. Pressing Send turns
 * every line of the chosen file into a checksummed packet ending in 0x0D and adds an "OVER\r" end
 * marker. A BackgroundWorker then handshakes and sends the packets one by one, waiting for a reply
 * after each, and reports progress and messages back to the UI thread. The Cancel button and form
 * closing both set the exitDownload flag, which the worker checks between steps.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.IO.Ports;
using System.Text;
using System.Windows.Forms;
using System.IO;
using Mono.Data.Sqlite;

namespace RenraTro
{
    public partial class frmSendLookup : Form
    {
        /// <summary>
        /// SQLite database beside the executable; it holds a SETTINGS table with Name and Content
        /// columns, and this form reads and writes only the row named 'Send Lookup'.
        /// </summary>
        private string m_DevFile = Application.StartupPath + "\\settings.dat";
        /// <summary>
        /// Stays true until Load has finished filling the controls, so the change events raised
        /// while stored values are applied do not write those same values straight back.
        /// </summary>
        private bool started = true;
        /// <summary>
        /// The one port shared by all the port helpers and by the worker thread; every Write and
        /// Read in the transfer goes through it.
        /// </summary>
        public SerialPort hComm = new SerialPort();
        /// <summary>
        /// Reused buffer for every reply; each ReadPort call replaces it with a new array holding
        /// only the bytes actually received.
        /// </summary>
        private byte[] g_cReceBuf = new byte[] { };
        /// <summary>
        /// Packets built by btnSend_Click, in send order, with the "OVER\r" marker always last; the
        /// worker only reads it.
        /// </summary>
        private List<byte[]> lookUpTable = new List<byte[]>();
        /// <summary>
        /// BaudRate and COM are copied from the combo boxes on the UI thread before the worker
        /// starts, so the worker reads these fields and never the controls.
        /// </summary>
        int BaudRate = 115200;
        string COM = "";
        private SqliteConnection cnn;
        private SqliteDataReader dbReader;
        /// <summary>
        /// Mirrors whether the last PortOpen succeeded; PortClose sets it back to false.
        /// </summary>
        private bool IsOpen;

        public frmSendLookup()
        {
            InitializeComponent();
        }

        /// <summary>
        /// With no serial ports at all, the form warns and closes before any settings are read.
        /// Otherwise it fills the controls and only then clears started, so saving begins with the
        /// user's first real change.
        /// </summary>
        private void frmSendLookup_Load(object sender, EventArgs e)
        {
            List<string> ports = new List<string>();
            GetSerialPortNames(ref ports);

            if (ports.Count <= 0)
            {
                MessageBox.Show("Did not detect any communications device!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                this.Close();
                return;
            }
            this.Initialize();
            started = false;
            this.Show();
            this.ReleaseFocus();
        }

        /// <summary>
        /// The worker polls exitDownload, not CancellationPending, so setting the flag is what
        /// stops the transfer loops at their next check; the port is then closed from this thread.
        /// </summary>
        private void frmSendLookup_FormClosing(object sender, FormClosingEventArgs e)
        {
            this.exitDownload = true;
            if (this.bgwRemote.IsBusy)
                bgwRemote.CancelAsync();
            this.PortClose();
        }

        /// <summary>
        /// The dialog opens on the current file when one is set. Only an accepted choice replaces
        /// the path and is saved; cancelling leaves both unchanged.
        /// </summary>
        private void btnFile_Directory_Click(object sender, EventArgs e)
        {
            OpenFileDialog FD = new OpenFileDialog();
            this.ReleaseFocus();
            if (this.txtFile_Directory.Text != "")
                FD.FileName = txtFile_Directory.Text;
            FD.Filter = "Data File(*.txt)|*.txt|All File(*.*)|*.*";
            FD.Multiselect = false;
            if (FD.ShowDialog() != DialogResult.Cancel)
            {
                this.txtFile_Directory.Text = FD.FileName;
                this.UpdateCommSettings();
            }
            FD.Dispose();  FD = null;
        }
        private void cbxComport_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.UpdateCommSettings();
        }

        /// <summary>
        /// The port list is rebuilt each time the box is clicked, so devices plugged in after the
        /// form opened show up before the list drops down.
        /// </summary>
        private void cbxComport_MouseDown(object sender, MouseEventArgs e)
        {
            this.ReflashCommInfo();
        }

        #region "database function"
        /// <summary>
        /// Open errors are swallowed here; a failure then shows up when a command runs, inside the
        /// callers' try blocks.
        /// </summary>
        private void dbinit(string fn)
        {
            try
            {
                this.cnn = new SqliteConnection("data source=" + fn);
                this.cnn.Open();
            }
            catch { }
        }

        private void dbRelease()
        {
            this.cnn.Close();
            this.cnn = null;
        }
        #endregion

        /// <summary>
        /// Fills data from index offset up to, but not including, index length; every caller passes
        /// offset 0, so length works as the count.
        /// </summary>
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            for (int i = offset; i < length; i++)
                data[i] = value;
        }

        /// <summary>
        /// Compares length bytes starting at each offset and stops at the first difference. Both
        /// arrays must hold at least offset + length bytes, because a shorter reply would throw.
        /// </summary>
        private bool memcmp(byte[] source, int source_offset, byte[] target, int target_offset, int length)
        {
            bool result = true;
            for (int i = 0; i < length; i++)
            {
                if (source[source_offset + i] != target[target_offset + i])
                    result = false;
                if (result == false)
                    break;
            }
            return result;
        }

        /// <summary>
        /// Re-encodes the whole array from the system default code page to UTF-8, decodes it, and
        /// cuts the text at the first NUL character, if there is one.
        /// </summary>
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            Byte[] buff = Encoding.Convert(Encoding.Default, Encoding.UTF8, data);
            string useStr = Encoding.UTF8.GetString(buff);

            int first_zero = useStr.IndexOf('\0');
            if (first_zero >= 0)
                useStr = useStr.Substring(0, first_zero);
            return useStr;
        }

        /// <summary>
        /// Turns the string into bytes in the system default code page and reallocates data to that
        /// exact length, which is the inverse of ArrayToPrompting.
        /// </summary>
        private void PromptingToArray(string str, ref byte[] data)
        {
            Byte[] buff = Encoding.Unicode.GetBytes(str);
            Byte[] buff2 = Encoding.Convert(Encoding.Unicode, Encoding.Default, buff);
            data = new byte[buff2.Length];
            //clear
            this.memset(ref data, 0, 0, data.Length);

            //strcpy
            Array.Copy(buff2, 0, data, 0, buff2.Length);
        }

        /// <summary>
        /// Order matters: the language is set first, then default choices, then the fresh port
        /// list, and last the stored settings, which override the defaults.
        /// </summary>
        private void Initialize()
        {
            frmMain.LanguageSetting(this);
            this.cbxBaudrate.SelectedIndex = 0;
            this.cbxDownload.SelectedIndex = 0;
            this.ReflashCommInfo();
            this.ReadComSetting();
        }

        /// <summary>
        /// Re-enumerates the ports and tries to keep the port that was already chosen; when nothing
        /// was chosen and ports exist, the first port is selected.
        /// </summary>
        private void ReflashCommInfo()
        {
            List<string> ports = new List<string>();
            string useCom = this.cbxComport.Text;
            this.GetSerialPortNames(ref ports);
            this.cbxComport.Items.Clear();
            this.cbxComport.Text = "";
            for (int i = 0; i < ports.Count; i++)
                this.cbxComport.Items.Add(ports[i]);
            if (this.cbxComport.Items.Count > 0)
            {
                if (useCom != "")
                    this.cbxComport.Text = useCom;
                else
                    this.cbxComport.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// The stored record is four fields split by U+0003: port text, baud text, interface index
        /// and file path, for example "COM3", "115200", "0", path. A missing row or a record with
        /// fewer than four fields leaves every control on its first item and the path empty.
        /// </summary>
        private void ReadComSetting()
        {
            SqliteCommand cmd;
            string[] fields = new string[] { };
            bool found = false;
            string record = "";
            this.dbinit(this.m_DevFile);
            cmd = new SqliteCommand();
            cmd.Connection = this.cnn;

            cmd.CommandType = CommandType.Text;
            cmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Send Lookup';";
            // A settings file that cannot be opened or read leaves the defaults below.
            try { this.dbReader = cmd.ExecuteReader(); }
            catch { this.dbReader = null; }
            if (this.dbReader != null && this.dbReader.Read() == true)
            {
                byte[] content = (byte[])this.dbReader["Content"];
                record = this.ArrayToPrompting(content, 0, content.Length);
                fields = record.Split(new string[] { "\u0003" }, StringSplitOptions.None);
                if (fields.Length >= 4)
                {
                    this.cbxComport.Text = fields[0];
                    this.cbxBaudrate.Text = fields[1];
                    this.cbxDownload.SelectedIndex = int.Parse(fields[2]);
                    this.txtFile_Directory.Text = fields[3];
                    found = true;
                }
            }
            if (found == false)
            {
                this.cbxComport.SelectedIndex = 0;
                this.cbxBaudrate.SelectedIndex = 0;
                this.cbxDownload.SelectedIndex = 0;
                this.txtFile_Directory.Text = "";
            }
            cmd = null;
            this.dbRelease();
        }

        /// <summary>
        /// Builds the same four-field U+0003 record that ReadComSetting parses. It first looks up
        /// the 'Send Lookup' row to choose between an INSERT and an UPDATE, so the table holds at
        /// most one such row. The record goes in as a binary parameter. If the lookup fails,
        /// nothing is written, and errors during the write are ignored.
        /// </summary>
        private void UpdateCommSettings()
        {
            if (this.started == true)
                return;
            SqliteCommand cmd;
            byte[] content = new byte[] { };
            bool found = false;
            string record = "";
            record = this.cbxComport.Text + "\u0003" + this.cbxBaudrate.Text + "\u0003" + this.cbxDownload.SelectedIndex.ToString() + "\u0003" + this.txtFile_Directory.Text.Trim();
            PromptingToArray(record, ref content);
            this.dbinit(this.m_DevFile);
            cmd = new SqliteCommand();
            cmd.Connection = this.cnn;

            cmd.CommandType = CommandType.Text;
            cmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Send Lookup';";
            // A settings file that cannot be opened, read or written keeps nothing.
            try { this.dbReader = cmd.ExecuteReader(); }
            catch { this.dbRelease(); return; }
            found = this.dbReader.Read();
            this.dbReader.Close();
            cmd = null;
            cmd = new SqliteCommand();
            cmd.Connection = this.cnn;
            cmd.CommandType = CommandType.Text;
            if (found == false)
                cmd.CommandText = "INSERT INTO SETTINGS (Name, Content) VALUES ('Send Lookup',@btyContent);";
            else
                cmd.CommandText = "UPDATE SETTINGS SET Content = @btyContent WHERE Name = 'Send Lookup';";
            cmd.Parameters.Add("@btyContent", DbType.Binary).Value = content;
            try { cmd.ExecuteNonQuery(); }
            catch { }
            cmd = null;
            this.dbRelease();
        }

        private void ReleaseFocus()
        {
            lblFile_Directory.Focus();
        }

        /// <summary>
        /// false is the sending state: Browse is hidden, the port settings are disabled and Cancel,
        /// which sits over Send in the panel, is shown. true restores the idle layout.
        /// </summary>
        private void ControlStatus(bool status)
        {
            btnFile_Directory.Visible = status;
            gbxCommunication.Enabled = status;
            this.btnCancel.Visible = !status;
        }

        /// <summary>
        /// data must already be at least as long as the ASCII bytes of str. It is cleared first, so
        /// any bytes past the text stay zero; callers use that tail for the checksum and
        /// terminator.
        /// </summary>
        private void StrToByteArray(string str, ref byte[] data)
        {
            ASCIIEncoding encoding = new ASCIIEncoding();
            byte[] buff = encoding.GetBytes(str);

            //clear
            this.memset(ref data, 0, 0, data.Length);

            //strcpy
            Array.Copy(buff, 0, data, 0, buff.Length);
        }

        #region "MyColdPlusFunctions";

        /// <summary>
        /// List&lt;string&gt;.Sort uses plain string order, so "COM10" comes before "COM2".
        /// </summary>
        public void GetSerialPortNames(ref List<string> PortNames)
        {
            if (PortNames == null) PortNames = new List<string>();
            PortNames.Clear();
            Microsoft.VisualBasic.Devices.Computer compu = new Microsoft.VisualBasic.Devices.Computer();
            foreach (string Port in compu.Ports.SerialPortNames) PortNames.Add(Port);
            PortNames.Sort();
        }

        /// <summary>
        /// An open port is closed first so that the new settings take effect. The result and IsOpen
        /// are true only when Open itself succeeds; a bad setting value makes Open fail.
        /// </summary>
        public bool PortOpen(string Port, int BaudRate, Parity Parity, int DataBits, StopBits StopBits, bool RtsEnable, bool DtrEnable)
        {
            if (this.hComm.IsOpen == true)
                this.hComm.Close();
            try
            {
                this.hComm.PortName = Port;
                this.hComm.BaudRate = BaudRate;
                this.hComm.Parity = Parity;
                this.hComm.DataBits = DataBits;
                this.hComm.StopBits = StopBits;
                this.hComm.RtsEnable = RtsEnable;
                this.hComm.DtrEnable = DtrEnable;
                //Hand shaking protocol setting. 
                //None is set at this time. 
                this.hComm.Handshake = Handshake.None;
                //Specifies a method of returning the received data in the DataReceived event handler.                 
                //The DataReceived event occurs when threshold value of the byte data received to the receiving buffer is set.  
                //1 is set at this time.
                this.hComm.ReceivedBytesThreshold = 1;

            }
            catch
            {
                this.IsOpen = false;
            }
            try
            {
                this.hComm.Open();
                this.IsOpen = true;
                System.Threading.Thread.Sleep(1);//1ms
            }
            catch
            {
                this.IsOpen = false;
            }
            return this.IsOpen;
        }

        /// <summary>
        /// Does nothing when the port is already closed, so calling it after a failed open, or
        /// twice, is harmless.
        /// </summary>
        public void PortClose()
        {
            if (this.hComm.IsOpen == false)
                return;
            try
            {
                this.hComm.Close();
                this.IsOpen = false;
            }
            catch
            {
                this.IsOpen = false;
            }
        }

        public bool PortStatus
        {
            get { return this.IsOpen; }
        }

        /// <summary>
        /// Pending input is thrown away before writing, so the ReadPort call that follows sees only
        /// the reply to this write and not stale bytes.
        /// </summary>
        public bool WritePort(byte[] SendArray, int Offset, int Count)
        {
            if (this.hComm.IsOpen == false)
                return false;
            bool result = false;
            try
            {
                this.hComm.DiscardInBuffer();
                this.hComm.Write(SendArray, Offset, Count);
                result = true;
            }
            catch
            {
                result = false;
            }
            return result;
        }

        /// <summary>
        /// Collects bytes until Count arrive or the line stays idle for longer than the timeout.
        /// The timer restarts after each byte, so it measures the gap between bytes, not the total
        /// time.
        /// </summary>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count)
        {
            if (this.hComm.IsOpen == false)
                return;
            List<byte> recBty = new List<byte>();
            long Ts = DateTime.Now.Ticks;
            int max = Count;
            do
            {
                // A tick is 100 ns, so recTimeOut * 10000 ticks is recTimeOut milliseconds; for
                // example, 500 gives 5,000,000 ticks, which is half a second.
                if ((DateTime.Now.Ticks - Ts) > (recTimeOut * 10000))
                {
                    break;
                }

                if (this.hComm.BytesToRead > 0)
                {
                    recBty.Add((byte)this.hComm.ReadByte());
                    Ts = DateTime.Now.Ticks;
                }
            } while (recBty.Count != max);
            RecvBty = recBty.ToArray();
        }

        /// <summary>
        /// With DataType false this works like the overload above, reading until Count bytes or the
        /// timeout. With DataType true, the first byte gives the length: the total read is that
        /// value plus 2, so a first byte of 5 means 7 bytes in all.
        /// </summary>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count, bool DataType)
        {
            if (this.hComm.IsOpen == false)
                return;
            List<byte> recBty = new List<byte>();
            long Ts = DateTime.Now.Ticks;
            int max = (DataType) ? -1 : Count;
            do
            {
                if ((DateTime.Now.Ticks - Ts) > (recTimeOut * 10000))
                {
                    break;
                }
                if (this.hComm.BytesToRead > 0)
                {
                    recBty.Add((byte)this.hComm.ReadByte());
                    if (DataType == true && max == -1)
                        max = recBty[0] + 2;
                    Ts = DateTime.Now.Ticks;
                }
            } while (recBty.Count < max);
            RecvBty = recBty.ToArray();
        }
        #endregion

        /// <summary>
        /// Returns an empty string when the path is non-empty and the file exists; otherwise it
        /// returns the warning to show.
        /// </summary>
        private string CheckOutputFile(string fn)
        {
            string result = "";
            if (fn == "")
                result = "Output file path can't be empty!!";
            else
            {
                FileInfo ifile = new FileInfo(fn);
                if (File.Exists(fn) == false)
                    result = "This file not be found!!";
            }
            return result;
        }


        #region "start send lookup table"
        /// <summary>
        /// Builds the whole packet list before the worker starts, so the worker only reads
        /// lookUpTable.
        /// </summary>
        private void btnSend_Click(object sender, EventArgs e)
        {
            string warning = this.CheckOutputFile(this.txtFile_Directory.Text.Trim());
            string filePath = this.txtFile_Directory.Text.Trim();
            this.ReleaseFocus();
            if(warning != "")
            {
                MessageBox.Show(warning, "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            // The file is read as UTF-8, one packet per line, and line breaks are not part of the
            // packet.
            StreamReader sr = new StreamReader(filePath, Encoding.UTF8);
            String line;
            this.lookUpTable.Clear();
            line = sr.ReadLine();
            while (line != null)
            {
                // Each packet holds the line's bytes, then the checksum's high byte, its low byte
                // and a 0x0D terminator.
                byte[] tempByte = new byte[line.Length + 3];
                short checkSum = 0;
                byte[] lineCheckSum = new byte[] {};
                this.StrToByteArray(line, ref tempByte);
                // The checksum is the 16-bit sum of the line bytes and wraps past 65535. For
                // example, "AB" gives 0x41 + 0x42 = 0x0083.
                for (int i = 0; i < tempByte.Length - 3; i++)
                    checkSum = (checkSum += tempByte[i]);
                lineCheckSum = BitConverter.GetBytes(checkSum);
                // BitConverter gives little-endian bytes here, so index 1 is the high byte. Any
                // checksum byte equal to 0x0D becomes 0x0E, so 0x0D appears only as the
                // terminator. For "AB", the packet is 41 42 00 83 0D.
                tempByte[tempByte.Length - 3] = (lineCheckSum[1] != 0x0D) ? lineCheckSum[1] : (byte)0x0E;
                tempByte[tempByte.Length - 2] = (lineCheckSum[0] != 0x0D) ? lineCheckSum[0] : (byte)0x0E;
                tempByte[tempByte.Length - 1] = 0x0D;

                this.lookUpTable.Add(tempByte);
                line = sr.ReadLine();
            }
            sr.Close();
            sr.Dispose(); sr = null;

            // Five bytes fit exactly the five characters of "OVER\r".
            byte[] endMarker = new byte[5];
            this.StrToByteArray("OVER\r", ref endMarker);
            this.lookUpTable.Add(endMarker);
            this.tsbMain.Value = 0;
            // The maximum counts only the data lines; for example, 3 lines give 4 packets and a
            // Maximum of 3.
            this.tsbMain.Maximum = this.lookUpTable.Count - 1;
            COM = this.cbxComport.Text;
            BaudRate = int.Parse(this.cbxBaudrate.Text);
            this.lblMsg.Text = "";
            this.ControlStatus(false);
            this.bgwRemote.RunWorkerAsync();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.exitDownload = true;
        }

        #region "bgwRemote"
        /// <summary>
        /// The byte sequences the worker writes and compares replies against; cradleIR_Cmd index 2
        /// is overwritten for each transfer to match the chosen baud rate.
        /// </summary>
        byte[] req_initialize = new byte[] { 0x43, 0x49, 0x50, 0x48, 0x45, 0x52, 0x0D };
        int[] baudRateArr = new int[5] { 115200, 57600, 38400, 19200, 9600 };
        byte[] cmdStart = new byte[] { 0x46, 0x55, 0x46, 0x46, 0x0D };
        byte[] cradleIR_Cmd = new byte[] { 0x0F, 0x07, 0x33, 0x51 };
        private bool exitDownload = false;
        byte[] ack = new byte[] { 0x41, 0x43, 0x4B, 0x0D };
        byte[] nak = new byte[] { 0x4E, 0x41, 0x4B, 0x0D };
        /// <summary>
        /// Only the value 1 turns on the adapter step at the start of DoWork.
        /// </summary>
        private int useCradleIR = 0;

        /// <summary>
        /// activeStep records the outcome: 0 means running fine, -1 means cancelled, -2 means a bad
        /// reply or a handshake timeout, and -3 means no response or memory full. Each stage runs
        /// only while it is still 0. The port always opens at 9600 first and is switched to the
        /// chosen rate before the handshake.
        /// </summary>
        private void bgwRemote_DoWork(object sender, DoWorkEventArgs e)
        {
            int activeStep = 0;
            this.exitDownload = false;
            int taskCnt;
            if (PortOpen(COM, 9600, Parity.None, 8, StopBits.One, false, false))
            {
                //This step used by CaskeIR adapter
                if (this.useCradleIR == 1)
                {
                    // The target rate sets byte 2 of the adapter command; any rate not listed
                    // takes the default value.
                    int baudRate = this.BaudRate;
                    switch (baudRate)
                    {
                        case 115200:
                            this.cradleIR_Cmd[2] = 0x36;
                            break;
                        case 57600:
                            this.cradleIR_Cmd[2] = 0x35;
                            break;
                        case 38400:
                            this.cradleIR_Cmd[2] = 0x34;
                            break;
                        case 19200:
                            this.cradleIR_Cmd[2] = 0x33;
                            break;
                        default:
                            this.cradleIR_Cmd[2] = 0x32;
                            break;
                    }
                    activeStep = -3;
                    // Tries every rate in baudRateArr, sending only the command's first byte and
                    // waiting 300 ms for one reply byte. The first reply of any kind ends the
                    // search: a matching 0x0F sends the other three bytes, and anything else is an
                    // error. If no rate answers, activeStep stays -3.
                    for (int i = 0; i < this.baudRateArr.Length; i++)
                    {
                        this.hComm.BaudRate = this.baudRateArr[i];
                        this.WritePort(this.cradleIR_Cmd, 0, 1);
                        this.ReadPort(ref this.g_cReceBuf, 300, 1, false);
                        if (this.g_cReceBuf.Length > 0)
                        {
                            if (this.g_cReceBuf[0] == 0x0F)
                            {
                                activeStep = 0;
                                this.WritePort(this.cradleIR_Cmd, 1, 3);
                                System.Threading.Thread.Sleep(5);
                            }
                            else
                                this.bgwRemote.ReportProgress(activeStep = -2, "Received data with errors[0] !!");
                            break;
                        }
                    }
                    if (activeStep == -3)
                        this.bgwRemote.ReportProgress(activeStep, "The device has not responsed!!");
                }
                if (activeStep == 0)
                {
                    this.hComm.BaudRate = this.BaudRate;
                    this.hComm.RtsEnable = true;
                    this.hComm.DtrEnable = true;
                    System.Threading.Thread.Sleep(5);
                    taskCnt = 0;
                    this.bgwRemote.ReportProgress(activeStep, "Ready to start send lookup table!!");
                    while (true)
                    {
                        if (this.exitDownload)
                        {
                            activeStep = -1;
                            break;
                        }
                        // Repeats the initialize request until ack arrives. A reply of 4 bytes
                        // that is not ack is an error. Each short or empty reply adds to taskCnt,
                        // and after 30 such tries, about 15 seconds at 500 ms each, the loop
                        // reports a timeout and stops.
                        this.WritePort(this.req_initialize, 0, this.req_initialize.Length);
                        this.ReadPort(ref this.g_cReceBuf, 500, 4, false);
                        if (this.g_cReceBuf.Length >= 4)
                        {
                            if (this.memcmp(this.ack, 0, this.g_cReceBuf, 0, this.ack.Length) == true)
                                break;
                            this.bgwRemote.ReportProgress(activeStep = -2, "Send lookup table errors !!");
                        }
                        else
                            taskCnt++;
                        if (activeStep < 0)
                            break;
                        if (taskCnt >= 30)
                            this.bgwRemote.ReportProgress(activeStep = -2, "Time out to send lookup table!!");
                    }
                }
                // Sends each packet and waits up to 3 s for a 4-byte reply. An ack reports
                // progress; a nak decrements currentIndex so the same packet is sent again, with
                // no retry limit. A cmdStart reply means memory full, and any other or missing
                // reply means no response; both end the loop.
                if (activeStep == 0 && this.lookUpTable.Count > 0)
                {
                    for (int currentIndex = 0; currentIndex < this.lookUpTable.Count; currentIndex++)
                    {
                        if (this.exitDownload)
                        {
                            activeStep = -1;
                            break;
                        }
                        this.WritePort(this.lookUpTable[currentIndex], 0, this.lookUpTable[currentIndex].Length);
                        this.ReadPort(ref this.g_cReceBuf, 3000, 4, false);
                        if (this.g_cReceBuf.Length >= 4)
                        {
                            if (this.g_cReceBuf.Length == 4 && this.memcmp(this.ack, 0, this.g_cReceBuf, 0, this.ack.Length) == true)
                                this.bgwRemote.ReportProgress(currentIndex + 1, "Send package " + (currentIndex + 1).ToString() + "/" + (this.lookUpTable.Count - 1).ToString());
                            else if (this.g_cReceBuf.Length == 4 && this.memcmp(this.nak, 0, this.g_cReceBuf, 0, this.nak.Length) == true)
                                currentIndex--;
                            else if (this.g_cReceBuf.Length == 4 && this.memcmp(this.cmdStart, 0, this.g_cReceBuf, 0, this.cmdStart.Length - 1) == true)
                                this.bgwRemote.ReportProgress(activeStep = -3, "Memory Full Rec- " + (currentIndex + 1).ToString() + " !!");
                            else if (this.g_cReceBuf.Length == 5 && this.memcmp(this.cmdStart, 0, this.g_cReceBuf, 0, this.cmdStart.Length) == true)
                                this.bgwRemote.ReportProgress(activeStep = -3, "Memory Full Rec- " + (currentIndex + 1).ToString() + " !!");
                            else
                                this.bgwRemote.ReportProgress(activeStep = -3, "The device has not responsed - " + (currentIndex + 1).ToString() + " !!");
                        }
                        else
                            this.bgwRemote.ReportProgress(activeStep = -3, "The device has not responsed - " + (currentIndex + 1).ToString() + " !!");
                        if (activeStep != 0)
                            break;
                    }
                }
                // A cancel is reported even when it comes after an error; the completed message
                // appears only when every packet, including the end marker, was acknowledged.
                if (this.exitDownload)
                    this.bgwRemote.ReportProgress(0, "Exit send lookup table!!");
                else if (activeStep == 0)
                    this.bgwRemote.ReportProgress(0, "Send lookup table completed !!");
            }
            this.PortClose();
        }

        /// <summary>
        /// Only values from 1 to Maximum move the bar, so 0 and the negative error codes change
        /// just the message. The end marker's ack, at Maximum + 1, leaves the bar full.
        /// </summary>
        private void bgwRemote_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            string fStr = e.UserState.ToString();
            if (e.ProgressPercentage > 0 && e.ProgressPercentage <= this.tsbMain.Maximum)
                this.tsbMain.Value = e.ProgressPercentage;
            this.lblMsg.Text = fStr;
        }

        /// <summary>
        /// Restores the idle controls whatever the outcome; the result itself has already been
        /// shown through the progress messages.
        /// </summary>
        private void bgwRemote_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            this.ControlStatus(true);
            this.ReleaseFocus();
        }
        #endregion
        #endregion
    }
}
