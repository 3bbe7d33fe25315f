/*
 * Downloads records from a device over a serial port and saves them to a text file, keeping the
 * dialog's options in a SQLite settings file. On load the form lists the serial ports, applies the
 * stored settings, and from then on every option change is saved again as one delimited blob.
 * Start Upload checks the output path and copies the port and baud rate into fields; then a
 * BackgroundWorker opens the port, runs a handshake and receives records one at a time,
 * acknowledging each one, until the device sends its end marker, which it answers with the current
 * time. When the worker finishes, the UI thread writes the collected records using the chosen
 * encoding and line endings. recvData and exitDownload are shared between the UI thread and the
 * worker.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Data;
using Mono.Data.Sqlite;
using System.Text;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Diagnostics;
using System.Threading;

namespace RenraTro
{
    public partial class frmDataTransfer : Form
    {
                
        /// <summary>
        /// Connection opened by dbinit and closed by dbRelease; each settings read or write opens
        /// and releases it within one call.
        /// </summary>
        private SqliteConnection cnn;
        private SqliteDataReader dbReader;
        /// <summary>
        /// SQLite database holding a SETTINGS table; this form reads and writes the row named 'Data
        /// Trandfer'.
        /// </summary>
        private string m_DevFile = Application.StartupPath + "\\settings.dat";
        /// <summary>
        /// Set by PortOpen and PortClose and exposed through PortStatus.
        /// </summary>
        private bool IsOpen;
        /// <summary>
        /// Stays true until Initialize has run, so the change events fired while controls are
        /// filled do not write settings back before the stored ones are loaded.
        /// </summary>
        private bool started = true;
        
        public SerialPort hComm = new SerialPort();
        /// <summary>
        /// Receive buffer; each ReadPort call replaces it with a new array sized to the bytes
        /// actually read.
        /// </summary>
        private byte[] g_cReceBuf = new byte[] {};
        /// <summary>
        /// Records collected by the worker thread; the UI thread reads them only in
        /// RunWorkerCompleted, after the worker has stopped.
        /// </summary>
        private List<byte[]> recvData = new List<byte[]>();
        
        /// <summary>
        /// Stop flag polled by both receive loops in bgwRemote_DoWork; set by Cancel and by closing
        /// the form.
        /// </summary>
        private bool exitDownload = false;
        /// <summary>
        /// When 1, DoWork first probes the device with a baud-rate command before the transfer;
        /// otherwise iReturn starts at 0 and the probe is skipped.
        /// </summary>
        private int useCradleIR = 0;
        /// <summary>
        /// Copied from cbxBaudrate on the UI thread in btnSend_Click, so the worker never has to
        /// read the control.
        /// </summary>
        private int BaudRate = 115200;        
        private string COM = "";
        
        
        #region Common Function
        
        public frmDataTransfer()
        {
            // The InitializeComponent() call is required for Windows Forms designer support.
            InitializeComponent();
        }
        
        /// <summary>
        /// With no serial port present the form closes at once; Initialize is not run and started
        /// stays true.
        /// </summary>
        private void frmDataTransfer_Load(object sender, EventArgs e)
        {
            List<string> strings = new List<string>();
            
            GetSerialPortNames(ref strings);
            if (strings.Count <= 0) {
                MessageBox.Show("Did not detect any communications device!!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                this.Close();
                return;
            }
            
            this.Initialize();
            // Clearing this only after Initialize means later control changes call
            // UpdateCommSettings and are saved.
            started = false;
            
            this.Show();
            ReleaseFocus();
        }
        
        /// <summary>
        /// Sets the stop flag and asks the worker to cancel; the loops in DoWork watch
        /// exitDownload, so the transfer ends at the next pass of its loop.
        /// </summary>
        private void frmDataTransfer_FormClosing(object sender, FormClosingEventArgs e)
        {
            this.exitDownload = true;
            if (this.bgwRemote.IsBusy) {
                this.bgwRemote.CancelAsync();
            }
            
            // Closes the port here as well as at the end of DoWork, so closing the form while a
            // transfer runs releases the port.
            this.PortClose();
        }
                
        private void chkSettings_CheckedChanged(object sender, EventArgs e)
        {
            this.UpdateCommSettings();
        }
        
        private void cbxSettings_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.UpdateCommSettings();
        }
        
        private void cbxFile_Encoding_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.UpdateCommSettings();
        }
        
        private void btnFile_Directory_Click(object sender, EventArgs e)
        {
            SaveFileDialog sfdxFile = new SaveFileDialog();
            
            ReleaseFocus();
            
            sfdxFile.Filter = "Data File(*.txt)|*.txt|All File(*.*)|*.*";
            // Any result other than Cancel takes the chosen path and saves it right away.
            if (sfdxFile.ShowDialog() != DialogResult.Cancel) {
                this.txtFile_Directory.Text = sfdxFile.FileName;
                this.UpdateCommSettings();
            }
            
            sfdxFile.Dispose();
            sfdxFile = null;
        }
        
        /// <summary>
        /// The port list is rebuilt on every click, so devices plugged in after load appear in the
        /// list.
        /// </summary>
        private void cbxComport_MouseDown(object sender, MouseEventArgs e)
        {
            this.ReflashCommInfo();
        }
        
        private void btnConvert_Click(object sender, EventArgs e)
        {
            frmDataConvert dsgConvert = new frmDataConvert();
            
            dsgConvert.ShowDialog();
            dsgConvert.Dispose();
            dsgConvert = null;
        }
        
        /// <summary>
        /// A failed open is swallowed and cnn may be left unopened; the command that follows then
        /// fails inside its own try block.
        /// </summary>
        private void dbinit(string fn)
        {
            try{
                cnn = new SqliteConnection("data source=" + fn);
                cnn.Open();
            }catch{
            }
        }
        
        /// <summary>
        /// Must follow dbinit; it sets cnn to null so the next call starts a new connection.
        /// </summary>
        private void dbRelease()
        {
            cnn.Close();
            cnn = null;
        }
        
        // Change array to prompting
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            byte[] temp = new byte[] {};
            string str = "";
            int i = -1;
                        
            // Turns bytes in the system default code page into text by converting them to UTF-8
            // and decoding, then cuts at the first NUL; for example, bytes for "COM3" followed by
            // zeros give "COM3".
            temp = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, data);
            str = System.Text.Encoding.UTF8.GetString(temp);
            
            i = str.IndexOf("\0");
            if (i >= 0) {
                str = str.Substring(0, i);
            }
            
            return str;
        }
        
        // Change prompting to array.
        private void PromptingToArray(string str, ref byte[] data)
        {
            // convert to unicode
            byte[] uzData = Encoding.Unicode.GetBytes(str);
            // convert to ANSI
            byte[] dzData = Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.Default, uzData);
            
            // The result holds exactly the default-code-page bytes of str, which is the form in
            // which UpdateCommSettings stores the settings blob.
            data = new byte[dzData.Length];
            memset(ref data, 0, 0, data.Length);
            Array.Copy(dzData, 0, data, 0, dzData.Length);
        }
            
        // Initialize the system.
        private void Initialize()
        {            
            // Language Reset
            frmMain.LanguageSetting(this);
            
            // Set the initialization status.
            cbxFile_SaveMode.SelectedIndex = 0;
            // These index assignments fire the change handlers, but started is still true so
            // nothing is written yet.
            cbxFile_Encoding.SelectedIndex = 0;
            cbxBaudrate.SelectedIndex = 0;
            cbxDownload.SelectedIndex = 0;
            // The port list must be filled before ReadComSetting, so that the stored port name or
            // index 0 can be selected.
            this.ReflashCommInfo();
            ReadComSetting();
        }
        
        // 初始化数组
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            // Fills from offset up to index length-1; every caller in this class passes offset 0
            // and the whole array length.
            for (int i=offset; i < length; i++) {
                data[i] = value;
            }
        }
        
        /// <summary>
        /// Returns true only when length bytes of source from source_offset equal those of target
        /// from target_offset, stopping at the first mismatch. Both arrays must hold offset+length
        /// bytes, which is why DoWork checks the buffer length before each comparison.
        /// </summary>
        private bool memcmp(byte[] source, int source_offset, byte[] target, int target_offset, int length)
        {
            bool result = true;
            
            for (int i = 0; i < length; i++) {
                if (source[source_offset + i] != target[target_offset + i]) {
                    result = false;
                }
                
                if (!result) {
                    break;
                }
            }
            
            return result;
        }
        
        /// <summary>
        /// Moves focus to a label so that no button or combo box stays highlighted.
        /// </summary>
        private void ReleaseFocus()
        {
            this.lblFile_Directory.Focus();
        }
        
        // 刷新COM接口信息
        private void ReflashCommInfo()
        {
            List<string> portNames = new List<string>();
            // The current port is saved before the list is cleared so that it can be chosen again
            // after the refresh.
            string portName = cbxComport.Text;
            
            GetSerialPortNames(ref portNames);
            
            cbxComport.Items.Clear();
            cbxComport.Text = "";
            
            for (int i = 0; i < portNames.Count; i++) {
                cbxComport.Items.Add(portNames[i]);
            }

            // With ports present, the old name is restored if there was one, otherwise the first
            // port is selected; with none, the box stays empty.
            if (cbxComport.Items.Count > 0) {
                if (portName != "") {
                    cbxComport.Text = portName;
                }else{
                    cbxComport.SelectedIndex = 0;
                }
            }
        }
        
        // Initialize the general communication setting
        private void ReadComSetting()
        {
            SqliteCommand dbCmd;
            string[] sValues = new string[] {};
            bool IsSetting = false;
            string sResult = "";
            
            dbinit(m_DevFile);
            
            dbCmd = new SqliteCommand();
            dbCmd.Connection = cnn;
            dbCmd.CommandType = CommandType.Text;
            // The row holds a single binary Content value: nine fields joined by the U+0003
            // character.
            dbCmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Data Trandfer';";
            // A settings file that cannot be opened or read leaves the defaults below.
            try { dbReader = dbCmd.ExecuteReader(); }
            catch { dbReader = null; }
            
            // Any failure to read leaves dbReader null, and the defaults below are applied.
            if (dbReader != null && dbReader.Read()) {
                byte[] dbBinary = new byte[] {};
                
                dbBinary = (byte[])dbReader["Content"];
                sResult = ArrayToPrompting(dbBinary, 0, dbBinary.Length);
                sValues = sResult.Split(new string[] {"\u0003"}, StringSplitOptions.None);
                
                // Fields in order: port, baud, interface index, file path, save mode, CR flag, LF
                // flag, view flag, and the encoding index as an optional ninth field. A blob with
                // fewer than eight fields counts as no settings.
                if (sValues.Length >= 8) {
                    cbxComport.Text = sValues[0];
                    cbxBaudrate.Text = sValues[1];
                    cbxDownload.SelectedIndex = int.Parse(sValues[2]);
                    txtFile_Directory.Text = sValues[3];
                    cbxFile_SaveMode.SelectedIndex = int.Parse(sValues[4]);
                    chkFile_Return.Checked = (sValues[5] == "1");
                    chkFile_LineFeed.Checked = (sValues[6] == "1");
                    chkFile_ViewData.Checked = (sValues[7] == "1");
                    // A blob with exactly eight fields keeps the encoding index chosen in
                    // Initialize, which is 0 (ANSI).
                    if (sValues.Length > 8) {
                        cbxFile_Encoding.SelectedIndex = int.Parse(sValues[8]);
                    }
                    
                    IsSetting = true;
                }
            }
            
            // Defaults: first port and 115200, first interface, empty path, Overwrite, ANSI, and
            // all three check boxes on.
            if (IsSetting == false) {
                cbxComport.SelectedIndex = 0;
                cbxBaudrate.SelectedIndex = 0;
                cbxDownload.SelectedIndex = 0;
                txtFile_Directory.Text = "";
                cbxFile_SaveMode.SelectedIndex = 0;
                cbxFile_Encoding.SelectedIndex = 0;
                chkFile_Return.Checked = true;
                chkFile_LineFeed.Checked = true;
                chkFile_ViewData.Checked = true;
            }
            
            dbCmd = null;
            dbRelease();
        }
        
        // 更新通讯参数
        private void UpdateCommSettings()
        {
            // Skipped while the form is still loading; see the started field.
            if (started) {
                return;
            }
                        
            SqliteCommand dbCmd;
            byte[] btySetting = new byte[] {};
            bool IsSetting = false;
            string sResult = "";
            
            // Builds the same nine-field layout that ReadComSetting parses. For example, "COM3",
            // 115200, interface 0, path C:\a.txt, Overwrite, CR and LF on, view off, ANSI gives
            // COM3␃115200␃0␃C:\a.txt␃0␃1␃1␃0␃0 with ␃ standing for U+0003.
            sResult = cbxComport.Text + "\u0003"
                + cbxBaudrate.Text + "\u0003"
                + cbxDownload.SelectedIndex + "\u0003"
                + txtFile_Directory.Text.Trim() + "\u0003"
                + cbxFile_SaveMode.SelectedIndex + "\u0003"
                + (chkFile_Return.Checked? 1:0) + "\u0003"
                + (chkFile_LineFeed.Checked? 1:0) + "\u0003"
                + (chkFile_ViewData.Checked? 1:0) + "\u0003"
                + cbxFile_Encoding.SelectedIndex;
            
            PromptingToArray(sResult, ref btySetting);
            
            dbinit(m_DevFile);
            
            dbCmd = new SqliteCommand();
            dbCmd.Connection = cnn;
            dbCmd.CommandType = CommandType.Text;
            dbCmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Data Trandfer';";
            // A settings file that cannot be opened, read or written keeps nothing.
            try { dbReader = dbCmd.ExecuteReader(); }
            catch { dbRelease(); return; }
            
            // Whether the row already exists decides between INSERT and UPDATE, so the table keeps
            // a single row with this name.
            IsSetting = dbReader.Read();
            dbReader.Close();
            
            dbCmd = null;
            dbCmd = new SqliteCommand();
            dbCmd.Connection = cnn;
            dbCmd.CommandType = CommandType.Text;
            
            if (!IsSetting) {
                dbCmd.CommandText = "INSERT INTO SETTINGS (Name, Content) VALUES ('Data Trandfer',@btyContent);";
            }else{
                dbCmd.CommandText = "UPDATE SETTINGS SET Content = @btyContent WHERE Name = 'Data Trandfer';";
            }
            
            // The blob is passed as a binary parameter, so a path containing quotes does not
            // affect the SQL text.
            dbCmd.Parameters.Add("@btyContent", DbType.Binary).Value = btySetting;
            try { dbCmd.ExecuteNonQuery(); }
            catch { }
            dbCmd = null;
            dbRelease();
        }

        // Control status
        private void ControlStatus(bool status)
        {
            // Locks all settings while a transfer runs and shows Cancel; called with true again
            // when the worker completes.
            gbxFile.Enabled = status;
            gbxCommunication.Enabled = status;
            
            btnCancel.Visible = !status;
        }
        
        // 把字符串转换为byte数组
        private void StrToByteArray(string str, ref byte[] data)
        {
            // The target must be preallocated at least as long as str; it is zeroed first, so
            // unused trailing bytes stay 0. DoWork's time string is 4+14+1 = 19 characters,
            // exactly the size of uWriteTime.
            ASCIIEncoding asciiEncoding = new ASCIIEncoding();
            byte[] bv_Data = asciiEncoding.GetBytes(str);
                        
            memset(ref data, 0, 0, data.Length);
            Array.Copy(bv_Data, 0, data, 0, bv_Data.Length);
        }

        // 把byte数组转换为字符串
        private string ByteArrayToString(byte[] data, int offset, int length)
        {
            // Takes length bytes starting at offset, turns each NUL into a space so embedded zeros
            // do not cut the text short, then decodes them from the system default code page
            // through UTF-8.
            byte[] bvTemp = new byte[length];
            byte[] bvUtf8 = new byte[] {};
            string sResult = "";
            int iIndex = -1;
                        
            System.Array.Copy(data, offset, bvTemp, 0, length);
            for (int i=0; i < length; i++) {
                if (bvTemp[i] == 0x00) {
                    bvTemp[i] = 0x20;
                }
            }
                        
            bvUtf8 = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, bvTemp);
            sResult = System.Text.Encoding.UTF8.GetString(bvUtf8);
            iIndex = sResult.IndexOf("\0");
            if (iIndex >= 0) {
                sResult = sResult.Substring(0, iIndex);
            }
            
            return sResult;
        }
        
        /// <summary>获取当前系统可用的串口列表</summary>
        public void GetSerialPortNames(ref List<string> PortNames)
        {
            if (PortNames == null) {
                PortNames = new List<string>();
            }
            PortNames.Clear();

            // Port names come from the Visual Basic Computer.Ports helper.
            Microsoft.VisualBasic.Devices.Computer computer = new Microsoft.VisualBasic.Devices.Computer();

            foreach (string portName in computer.Ports.SerialPortNames) {
                PortNames.Add(portName);
            }

            // Plain string sort, so "COM10" comes before "COM2".
            PortNames.Sort();
        }
        
   	/// <summary>
   	/// Open COM port
   	/// </summary>
   	/// <param name="Port">Port Name</param>
   	/// <param name="BaudRate">Baudrate</param>
   	/// <param name="Parity">Parity</param>
    /// <param name="DataBits">Data Bits</param>
    /// <param name="StopBits">Stop Bits</param>
    /// <param name="RtsEnable">RTS Enable</param>
    /// <param name="DtrEnable">DTR Enable</param>
    /// <returns>Open Status</returns>
    public bool PortOpen(string Port, int BaudRate, Parity Parity, int DataBits, StopBits StopBits, bool RtsEnable, bool DtrEnable)
    {
    	// Reopening with new parameters needs the port to be closed first.
    	if (hComm.IsOpen) {
            hComm.Close();
        }
        
        // An error while setting the parameters marks the port as not open, but Open is still
        // attempted, and its outcome decides the value returned.
        try {
            hComm.PortName = Port;
            hComm.BaudRate = BaudRate;
            hComm.Parity = Parity;
            hComm.DataBits = DataBits;
            hComm.StopBits = StopBits;
            hComm.RtsEnable = RtsEnable;
            hComm.DtrEnable = DtrEnable;
            hComm.Handshake = Handshake.None;
            hComm.ReceivedBytesThreshold = 1;
        }catch{
            IsOpen = false;
        }
        
        try {
            hComm.Open();
            IsOpen = true;
            
            Thread.Sleep(1);
        }catch{
            IsOpen = false;
        }
        
        return IsOpen;
    }

    /// <summary>
    /// Close COM port
    /// </summary>
    public void PortClose()
    {
    	// Closing a port that is already closed does nothing; either way IsOpen ends up false.
    	if (!hComm.IsOpen) {
            return;
        }
        
        try{
            hComm.Close();
            IsOpen = false;
        }catch{
            IsOpen = false;
        }
    }

   /// <summary>
   /// Port status
   /// </summary>
   public bool PortStatus
   {
   	get{
   	    return IsOpen;
   	}
   }

   /// <summary>
   /// Write data to COM port
   /// </summary>
   public bool WritePort(byte[] SendArray, int Offset, int Count)
   {
   	if (!hComm.IsOpen) {
   	    return false;
   	}
   	
    bool blResult = false;
    
    try {
        // Unread input is discarded before each write, so the ReadPort that follows sees only
        // bytes that arrived after this command.
        hComm.DiscardInBuffer();
        hComm.Write(SendArray, Offset, Count);
        blResult = true;
    }catch{
        blResult = false;
    }
    
    return blResult;
    }
   
   /// <summary>
   /// Read Port
   /// </summary>
   /// <param name="RecvBty">Received data</param>
   /// <param name="recTimeOut">Receive timeout</param>
   /// <param name="Count">Received count</param>
   public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count)
   {
   	if (!hComm.IsOpen) {
   	    return;
   	}

    List<byte> temp = new List<byte>();
    long startTimer, timeOutTimer;
    int readCount;
    
    // The timeout is in milliseconds and is compared in ticks (10,000 per millisecond), so 300
    // means 3,000,000 ticks.
    startTimer = DateTime.Now.Ticks;
    readCount = Count;
    do {
        timeOutTimer = DateTime.Now.Ticks;
        if (timeOutTimer - startTimer > recTimeOut * 10000) {
            break;
        }
        
        if (hComm.BytesToRead > 0) {
            temp.Add((byte) hComm.ReadByte());
            // The timer restarts after every byte, so recTimeOut is the longest silence allowed
            // between bytes, not a limit on the whole read. The loop ends after exactly Count
            // bytes or after that silence.
            startTimer = DateTime.Now.Ticks;
        }
    } while (temp.Count != readCount);

   	RecvBty = temp.ToArray();
   }

   /// <summary>
   /// Read data from COM port.
   /// </summary>
   /// <param name="RecvBty">Received data buffer.</param>
   /// <param name="recTimeOut">Receive timeout.</param>
   /// <param name="Count">Received count.</param>
   /// <param name="DataType">Data type, True: Data include Length information.</param>
   public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count, bool DataType)
   {
   	if (!hComm.IsOpen) {
   	    return;
   	}

    List<byte> temp = new List<byte>();
    long startTimer, timeOutTimer;
    int readCount;
    
    startTimer = DateTime.Now.Ticks;
    // With DataType false this reads until Count bytes arrive or the line stays silent for
    // recTimeOut. DoWork passes Count 10000 with a 500 ms timeout, so in practice it ends on the
    // first 500 ms gap.
    readCount = (DataType)? -1 : Count;
    do {
        timeOutTimer = DateTime.Now.Ticks;
        if (timeOutTimer - startTimer > recTimeOut * 10000) {
            break;
        }
        
        if (hComm.BytesToRead > 0) {
            temp.Add((byte) hComm.ReadByte());
            // With DataType true the first byte sets the total: a first byte of 5 means 7 bytes
            // are read.
            if (DataType && readCount == -1) {
                // First byte holds the length, plus 2 more bytes
                readCount = temp[0] + 2;
            }
            startTimer = DateTime.Now.Ticks;
        }
    } while (temp.Count < readCount);

   	RecvBty = temp.ToArray();
   }

   /// <summary>
   /// Read data from COM port
   /// </summary>
   /// <param name="RecvBty">Read buffer</param>
   /// <param name="recTimeOut">Timeout</param>
   public void ReadPort(ref byte[] RecvBty, int recTimeOut)
   {
   	if (!hComm.IsOpen) {
   	    return;
   	}

    // Reads a whole burst of unknown length: waits up to recTimeOut ms for the first byte, then
    // keeps reading until 5 ms pass with no new byte.
    List<byte> temp = new List<byte>();
    long startTimer, timeOutTimer;
    bool firstData = false;
    
    startTimer = DateTime.Now.Ticks;
    firstData = false;
    
    while (true) {
        if (!firstData) {
            timeOutTimer = DateTime.Now.Ticks;
            if ((timeOutTimer - startTimer) > (recTimeOut * 10000)) {
                break;
            }
        }else{
            timeOutTimer = DateTime.Now.Ticks;
            // 50000 ticks is 5 ms, the quiet gap that ends a burst once data has started.
            if ((timeOutTimer - startTimer) > 50000) {
                break;
            }
        }
        
        if (hComm.BytesToRead > 0) {
            if (!firstData) {
                firstData = true;
            }
            
            // Drains everything already buffered before checking the timer again.
            while (hComm.BytesToRead > 0) {
                temp.Add((byte) hComm.ReadByte());
            }
            
            startTimer = DateTime.Now.Ticks;
        }
    }

   	RecvBty = temp.ToArray();
   }
   
   /// <summary>
   /// Check file name
   /// </summary>
   private string CheckOutputFile(string fn)
   {
   	// Returns an empty string when the path is usable, otherwise the message to show; only the
   	// folder must exist, not the file.
   	string result = "";
   	
   	if (fn == "") {
   	    result = "Output file path can't be empty!!";
   	}else{
   	    FileInfo finfo = new FileInfo(fn);
   	    if (!finfo.Directory.Exists) {
   	        result = "This file path is not valid!!";
   	    }
   	    
   	    finfo = null;
   	}
   	
   	return result;
   }

   #endregion
   
   #region Event
   
   private void btnSend_Click(object sender, EventArgs e)
   {
        string warning;
        
        warning = CheckOutputFile(txtFile_Directory.Text.Trim());
        ReleaseFocus();
        
        if (warning != "") {
            MessageBox.Show(warning, "System Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            return;
        }
        
        // Port and baud are copied here because the worker thread reads only these fields;
        // cbxBaudrate holds only numeric items, so the parse succeeds.
        COM = cbxComport.Text;
        BaudRate = int.Parse(cbxBaudrate.Text);
        
        // Clears the records of a previous run; RunWorkerCompleted writes whatever this list
        // holds.
        recvData.Clear();
        lblMsg.Text = "";
        
        ControlStatus(false);
        tsbMain.Style = ProgressBarStyle.Marquee;
        tsbMain.MarqueeAnimationSpeed = 70;
        // The worker's progress messages and its completion handler run back on the UI thread; the
        // completion handler re-enables the controls.
        bgwRemote.RunWorkerAsync();
   }
   
    private void btnCancel_Click(object sender, EventArgs e)
    {
        ReleaseFocus();
        // Only sets the flag; the worker stops at the next pass of its loop, and any records
        // already received are still written to the file.
        this.exitDownload = true;
    }
    
    #endregion
    
    #region Data Download
    
    /* Data download */
    private void bgwRemote_DoWork(object sender, DoWorkEventArgs e)
    {
        // Command bytes: byte 0 is the probe byte, bytes 1 to 3 are sent once the probe is
        // answered, and bytes 4 to 8 request the start of the transfer. Byte 2 is replaced below
        // according to the baud rate.
        byte[] brmtCmd_IR = new byte[] {0x0F, 0x07, 0x33, 0x51, 0x52, 0x45, 0x41, 0x44, 0x0D};
        int[] iBaudrate = new int[] {115200, 57600, 38400, 19200, 9600};
        byte[] bUploadOk = new byte[] {0x4F, 0x56, 0x45, 0x52, 0x0D};
        byte[] bOkActive = new byte[] {0x41, 0x43, 0x4B, 0x0D};
        byte[] uWriteTime = new byte[19];
        int iReturn = 0;
        int didx = 0; 
        
        // Cleared at the start, so a cancel from an earlier run does not stop this one.
        exitDownload = false;
        // Check hardware interface
        if (this.PortOpen(COM, 9600, Parity.None, 8, StopBits.One, false, false))
        {
            // The port is always opened at 9600 first; the selected rate is applied later, once
            // iReturn is 0.
            if (useCradleIR == 1)
            {
                // Set initial baudrate
                switch(BaudRate)
                {
                    // Maps the selected rate to byte 2 of the command; for example, 57600 gives
                    // 0x35, and any rate not listed gives 0x32.
                    case 115200:
                        brmtCmd_IR[2] =0x36;
                        break;
                    case 57600:
                        brmtCmd_IR[2] =0x35;
                        break;
                    case 38400:
                        brmtCmd_IR[2] =0x34;
                        break;
                    case 19200:
                        brmtCmd_IR[2] =0x33;
                        break;
                    default:
                        brmtCmd_IR[2] =0x32;    //9600
                        break;
                }
                
                // Tries each rate in turn, sending only the first command byte and waiting 300 ms
                // for one byte in reply. A reply of 0x0F accepts the device and sends command
                // bytes 1 to 3; any other reply reports error -2; silence through all five rates
                // leaves -3.
                iReturn = -3;
                for (int i=0; i < iBaudrate.Length; i++) {
                    BaudRate = iBaudrate[i];
                    WritePort(brmtCmd_IR, 0, 1);
                    ReadPort(ref g_cReceBuf, 300, 1, false);
                    
                    if (g_cReceBuf.Length > 0) {
                        if (g_cReceBuf[0] == 0x0F) {
                            iReturn = 0;
                            WritePort(brmtCmd_IR, 1, 3);
                            Thread.Sleep(5);
                        }else{
                            this.bgwRemote.ReportProgress(iReturn = -2, "Received data with errors[0] !!");
                        }
                        
                        break;
                    }
                }
                
                if (iReturn == -3) {
                    this.bgwRemote.ReportProgress(iReturn, "The device has not responsed!!");
                }
            }
            
            // iReturn values: 0 means continue, -1 means cancelled, -2 means a data error or
            // timeout, -3 means no reply to the probe.
            if (iReturn == 0) {
                hComm.BaudRate = BaudRate;
                hComm.RtsEnable = true;
                hComm.DtrEnable = true;
                Thread.Sleep(5);
                
                // didx counts replies shorter than four bytes during the start request.
                didx = 0;
                this.bgwRemote.ReportProgress(iReturn, "Ready to start receive data!!");
                while (true) {
                    if (exitDownload) {
                        iReturn = -1;
                        break;
                    }
                    
                    // Sends the 5-byte start request from offset 4 and waits for a reply that ends
                    // after 500 ms of silence.
                    WritePort(brmtCmd_IR, 4, 5);
                    ReadPort(ref g_cReceBuf, 500, 10000, false);
                    // A valid reply begins with the four bOkActive bytes; any bytes after them are
                    // already the first record, and the reply is acknowledged with bOkActive.
                    if (g_cReceBuf.Length >= 4) {
                        if (memcmp(bOkActive, 0, g_cReceBuf, 0, bOkActive.Length)) {
                            // A 10-byte reply, for example, leaves a 6-byte record after the
                            // 4-byte prefix is removed.
                            byte[] uValidBuf = new byte[g_cReceBuf.Length - bOkActive.Length];
                            Array.Copy(g_cReceBuf, 4, uValidBuf, 0, uValidBuf.Length);
                            
                            recvData.Add(uValidBuf);
                            WritePort(bOkActive, 0, bOkActive.Length);
                            break;
                        }else{
                            this.bgwRemote.ReportProgress(iReturn = -2, "Received data with errors !!");
                        }
                    }else{
                        didx++;
                    }
                    
                    if (iReturn < 0) {
                        break;
                    }
                    
                    // After 30 short replies the error code is set, and the check against iReturn
                    // ends the loop on its next pass.
                    if (didx >= 30) {
                        this.bgwRemote.ReportProgress(iReturn = -2, "Time out to receive data!!");
                    }
                }
            }
            
            // didx now counts records received, starting at 1 for the progress messages.
            if (iReturn == 0) {
                didx = 1;
                                                
                do {
                    if (exitDownload) {
                        iReturn = -1;
                        break;
                    }
                    
                    // Each record is one burst read with a 100 ms wait for the first byte; a reply
                    // of two bytes or fewer, including no reply at all, ends the loop with error
                    // -2.
                    ReadPort(ref g_cReceBuf, 100);
                    // The device ends the transfer with exactly the five bUploadOk bytes; the &&
                    // checks the length first, so memcmp never reads past the buffer.
                    if (g_cReceBuf.Length == 5 && memcmp(bUploadOk, 0, g_cReceBuf, 0, bUploadOk.Length)) {
                        // Answers the end marker with "Time" plus the local time as yyyyMMddHHmmss
                        // and a CR, 19 bytes in total.
                        StrToByteArray("Time" + DateTime.Now.ToString("yyyyMMddHHmmss") + "\r", ref uWriteTime);
                        WritePort(uWriteTime, 0, uWriteTime.Length);
                        break;
                    }else if (g_cReceBuf.Length > 2) {
                        this.bgwRemote.ReportProgress(didx, "Receive " + didx.ToString() + " records");
                        // Each new buffer is kept as it is, since the next ReadPort replaces
                        // g_cReceBuf with a new array rather than overwriting this one.
                        recvData.Add(g_cReceBuf);
                        
                        Thread.Sleep(5);
                        WritePort(bOkActive, 0, bOkActive.Length);
                        didx++;
                    }else{
                        this.bgwRemote.ReportProgress(iReturn = -2, "Received data error!!");
                    }
                }while(iReturn >= 0);
            }
            
            // Cancel takes priority in the final message; error paths have already reported their
            // own text.
            if (exitDownload) {
                this.bgwRemote.ReportProgress(0, "Exit receive data!!");
            }else{
                if (iReturn == 0 ) {
                    this.bgwRemote.ReportProgress(0, "Receive data completed !!");
                }
            }
        }else{
            this.bgwRemote.ReportProgress(0, "Port open failed !!");
        }
        
        // Closed on every path out of the worker, including a failed handshake or a cancel.
        this.PortClose();
    }
    
    private void bgwRemote_ProgressChanged(object sender, ProgressChangedEventArgs e)
    {
        // Only the message is shown; the percentage carries iReturn or the record count and is not
        // displayed.
        string sState = e.UserState.ToString();
        lblMsg.Text = sState;
    }
    
    private void bgwRemote_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
    {
        // Index 0 to 5 follow the order of cbxFile_Encoding's items; ASCII is used only if no item
        // is selected.
        Encoding ecode = Encoding.ASCII;    // Default setting
        
        tsbMain.MarqueeAnimationSpeed = 0;
        tsbMain.Style = ProgressBarStyle.Blocks;
        tsbMain.Value = 0;
                
        switch (cbxFile_Encoding.SelectedIndex) {
            case 0:         // ANSI
                ecode = Encoding.Default;
                break;
            case 1:         // Unicode Big Endian
                ecode = Encoding.BigEndianUnicode;
                break;
            case 2:         // Unicode
                ecode = Encoding.Unicode;
                break;
            case 3:         // UTF7
                ecode = Encoding.UTF7;
                break;
            case 4:         // UTF8
                ecode = Encoding.UTF8;
                break;
            case 5:         // UTF32
                ecode = Encoding.UTF32;
                break;
        }
        
        if (recvData.Count > 0) {
            // Save-mode index 0 (Overwrite) creates the file anew; index 1 appends to it.
            StreamWriter stmWriter = new StreamWriter(txtFile_Directory.Text, (cbxFile_SaveMode.SelectedIndex==0)? false:true, ecode);
            string sEndChars = "";
            
            // Line ending added to each record: CR, LF, both or none, according to the two check
            // boxes.
            if (chkFile_Return.Checked) {
                sEndChars = sEndChars + "\r";
            }
            if (chkFile_LineFeed.Checked) {
                sEndChars = sEndChars + "\n";
            }
            
            for (int i=0; i < recvData.Count; i++) {
                // Each record loses its first byte and its last three: a 10-byte record writes
                // bytes 1 to 6. Records of four bytes or fewer are skipped.
                if (recvData[i].Length > 4) {
                    string sValue = ByteArrayToString(recvData[i], 1, recvData[i].Length - 4) + sEndChars;
                    stmWriter.Write(sValue);
                }
            }
            
            stmWriter.Close();
            stmWriter = null;
            
            // Whether the file is offered for viewing or a completion message is shown, both
            // happen only when at least one record was received.
            if (chkFile_ViewData.Checked) {
                if (MessageBox.Show("Do you want to view received data ?", "Systen Message",
                                     MessageBoxButtons.YesNo, MessageBoxIcon.Information) == DialogResult.Yes) {
                    Process prcSystem = new Process();
                    
                    prcSystem.StartInfo.FileName = "Notepad.exe";
                    // The path is wrapped in quotes, with any quotes inside it removed, so Notepad
                    // receives a path with spaces as one argument.
                    prcSystem.StartInfo.Arguments = "\"" + txtFile_Directory.Text.Replace("\"", "") + "\"";
                    prcSystem.Start();
                }
            }else{
                MessageBox.Show("Load data completed!!", "Systen Message", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }
        
        // Runs whether the transfer succeeded, failed or was cancelled, so the settings are always
        // unlocked again.
        ControlStatus(true);
        ReleaseFocus();
    }
    
    #endregion
    }
}
