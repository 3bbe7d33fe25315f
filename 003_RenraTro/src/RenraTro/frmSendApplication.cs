/*
 * Turns a loaded ZAC.ZACFile into one 32,700-byte image and sends it over a serial port to a
 * device, from a fixed dialog. On Load the form lists the serial ports and restores the saved
 * port, baud rate and interface from the SETTINGS table in settings.dat. It then calls
 * MakePackage, which writes the file's values into two embedded resource arrays and hands them to
 * PackageRawdata to lay out the shared package buffer. Start Download records the port and baud
 * rate and runs bgwRemote. Its DoWork does a handshake and then sends package in 100-byte frames,
 * waiting for a 4-byte reply to each, while ProgressChanged and RunWorkerCompleted update the
 * controls. Changing any combo box writes the three settings back to the database.
 */
namespace RenraTro
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using Mono.Data.Sqlite;
    using System.IO.Ports;
    using System.Threading;
    using System.Windows.Forms;

    public partial class frmSendApplication : System.Windows.Forms.Form
    {
        private const byte REPEAT_MODE = 128;
        private const byte MOMENTARY_MODE = 64;
        private const byte modeTrigger = 0;
        private const byte modeAutoScan = 1;
        private const byte modeAlternate = 2;
        private const byte modeMomentary = 3;
        private const byte modeAutoTrig = 4;
        private const byte modeAutoTrigStand = 5;
        /// <summary>
        /// Supplies the values that MakePackage and PackageRawdata write. Only the constructor that
        /// takes a ZAC.ZACFile sets it, and Load calls MakePackage, so the form needs that
        /// constructor to have a file to package.
        /// </summary>
        private ZAC.ZACFile zacFile;
        /// <summary>
        /// settings.dat in the program folder is opened as a SQLite database holding the SETTINGS
        /// table.
        /// </summary>
        private string m_DevFile = (System.Windows.Forms.Application.StartupPath + @"\settings.dat");
        /// <summary>
        /// Stays true until Load has finished Initialize and MakePackage. Until then
        /// UpdateCommSettings returns at once, so the SelectedIndexChanged events raised while
        /// Initialize and ReadComSetting fill the combo boxes do not save anything before the saved
        /// values are loaded.
        /// </summary>
        private bool started = true;

        /// <summary>
        /// Shared by dbinit, ReadComSetting, UpdateCommSettings and dbRelease. Each settings method
        /// opens it through dbinit and ends with dbRelease, which sets it back to null.
        /// </summary>
        private SqliteConnection cnn;
        /// <summary>
        /// Holds the reader of the latest SELECT. ReadComSetting sets it to null when the query
        /// throws, so its null test covers a failed query as well as an empty table.
        /// </summary>
        private SqliteDataReader dbReader ;        

        /// <summary>
        /// The single serial port that PortOpen, PortClose, WritePort and both ReadPort overloads
        /// act on. PortOpen reconfigures this same instance and does not create a new one.
        /// </summary>
        public System.IO.Ports.SerialPort hComm = new System.IO.Ports.SerialPort();
        /// <summary>
        /// Set by PortOpen and PortClose and returned by PortStatus. WritePort and ReadPort test
        /// hComm.IsOpen directly instead.
        /// </summary>
        private bool IsOpen;
        /// <summary>
        /// Reply buffer for the worker. Each ReadPort call on an open port replaces it with a new
        /// array of the bytes received, which can be shorter than requested after a timeout, so
        /// DoWork checks its Length before comparing.
        /// </summary>
        private byte[] g_cReceBuf = new Byte[0];
        /// <summary>
        /// The image sent to the device, 32,700 bytes. PackageRawdata zeroes and refills it, places
        /// newSettings at byte 30000 and sets index 32699 to 0x5A. DoWork sends either all of it or
        /// only the first 30000 bytes; the shorter send leaves out the newSettings area and that
        /// final byte.
        /// </summary>
        private byte[] package = new Byte[32700];

        /// <summary>
        /// Cancel flag checked before each frame in DoWork. btnCancel_Click and FormClosing set it,
        /// and DoWork clears it when it starts, so a cancel from an earlier run does not stop the
        /// next one.
        /// </summary>
        private bool exitDownload;
        /// <summary>
        /// Rate used for the data phase, read from cbxBaudrate on each Start Download. The port
        /// itself is first opened at 9600 and only switched to this rate after the optional cradle
        /// step.
        /// </summary>
        private int BaudRate = 115200;
        /// <summary>
        /// When it is 1, DoWork first runs the cradle exchange, which probes each rate in
        /// BaudRateList. At 0 that step is skipped and nCurrent keeps its starting value of 0.
        /// </summary>
        private int useCradleIR = 0;
        /// <summary>
        /// Port name copied from cbxComport on the UI thread in btnSend_Click, so DoWork on the
        /// worker thread reads a string and does not touch the control.
        /// </summary>
        private string COM="";

        /// <summary>
        /// Builds the controls only; zacFile stays null.
        /// </summary>
        public frmSendApplication()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Keeps the file to package before the controls are built; Load later reads it through
        /// MakePackage.
        /// </summary>
        public frmSendApplication(ZAC.ZACFile zac)
        {
            zacFile = zac;
            InitializeComponent();
        }

        /// <summary>
        /// Closes the form straight away when no serial port exists, because ReadComSetting falls
        /// back to index 0 of the port list and that needs at least one entry. Show comes before
        /// the slower setup so the dialog is already visible while Initialize reads the database
        /// and MakePackage builds the image. started is cleared only after both, so combo box
        /// changes are saved from then on.
        /// </summary>
        private void frmSendApplication_Load(object sender, EventArgs e)
        {
            List<string> listSerialPortNames = new List<string>();
            GetSerialPortNames(ref listSerialPortNames);
            if (listSerialPortNames.Count <= 0)
            {
                MessageBox.Show("Did not detect any communications device!!", "System Message",
                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
                Close();
                return;
            }
            Show();
            Initialize();
            MakePackage();
            started = false;
            ReleaseFocus();
        }

        /// <summary>
        /// Sets exitDownload so a running transfer stops before its next frame, asks bgwRemote to
        /// cancel and closes the port. DoWork itself watches exitDownload, not CancellationPending.
        /// </summary>
        private void frmSendApplication_FormClosing(object sender, FormClosingEventArgs e)
        {
            exitDownload = true;
            if (bgwRemote.IsBusy)
                bgwRemote.CancelAsync();
            PortClose();
        }

        /// <summary>
        /// Refills the port list each time the box is clicked, so a port that appears after Load
        /// can be chosen without reopening the dialog.
        /// </summary>
        private void cbxComport_MouseDown(object sender, MouseEventArgs e)
        {
            ReflashCommInfo();
        }

        /// <summary>
        /// The designer attaches this handler to all three combo boxes. Each change saves all three
        /// values together, and while started is true UpdateCommSettings ignores the change.
        /// </summary>
        private void cbxComport_SelectedIndexChanged(object sender, EventArgs e)
        {
            UpdateCommSettings();
        }

        /// <summary>
        /// Opens the file with the SQLite provider; an exception while opening is caught here.
        /// </summary>
        private void dbinit(string fn)
        {
            try { 
            cnn = new SqliteConnection("data source=" + fn);
            cnn.Open();
            }
            catch { }
        }

        /// <summary>
        /// Closes the connection and sets cnn to null. ReadComSetting and UpdateCommSettings call
        /// it after their dbinit on each path they take, including the early return on a failed
        /// query.
        /// </summary>
        private void dbRelease()
        {
            cnn.Close();
            cnn = null;
        }

        /// <summary>
        /// Writes value into data from index offset up to, but not including, index length, so
        /// length acts as an end index. With offset 0, as every caller here passes, it fills the
        /// first length bytes: memset(ref a, 0, 0, 4) zeroes a[0] to a[3].
        /// </summary>
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            for (int i = offset; i < length; i++)
            {
                data[i] = value;
            }
        }

        /// <summary>
        /// Compares length bytes of source from source_offset with target from target_offset and
        /// returns false at the first difference. DoWork calls it with offset 0 to test replies: a
        /// reply whose first 4 bytes equal IR_ACK gives true, and bytes after those are not
        /// examined. Both arrays must hold at least offset plus length bytes, which DoWork ensures
        /// through its Length checks before each call.
        /// </summary>
        private bool memcmp(byte[] source, int source_offset, byte[] target, int target_offset, int length)
        {
            bool result = true;
            for (int i = 0; i < length; i++)
            {
                if (source[source_offset + i] != target[target_offset + i])
                    result = false;
                if (!result)
                    break;
            }
            return (result);
        }

        /// <summary>
        /// Applies the language settings, selects the first baud rate (115200) and the first
        /// interface, fills the port list, and then lets ReadComSetting replace these defaults with
        /// saved values. The port list is filled before ReadComSetting because that method picks
        /// the saved port by its text.
        /// </summary>
        private void Initialize()
        {
            frmMain.LanguageSetting(this);
            
            cbxBaudrate.SelectedIndex = 0;
            cbxDownload.SelectedIndex = 0;
            ReflashCommInfo();
            ReadComSetting();
        }

        /// <summary>
        /// Reads the bytes as the system's default ANSI code page, re-encodes them to UTF-8,
        /// decodes that, and cuts the text at the first NUL character. For example the bytes
        /// 'C','O','M','3',0,0 give "COM3".
        /// </summary>
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            string str = "";
            byte[] srcData = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, data);
            str = System.Text.Encoding.UTF8.GetString(srcData);
            int index = str.IndexOf("\0");
            if ((index >= 0) && (index < str.Length))
                str = str.Substring(0, index);
            return (str);
        }

        /// <summary>
        /// Reverse of ArrayToPrompting. It encodes the text as UTF-16, converts it to the default
        /// ANSI code page and replaces data with a new array of exactly that length, with no
        /// trailing NUL. UpdateCommSettings stores the result as the Content blob.
        /// </summary>
        private void PromptingToArray(string str, ref byte[] data)
        {
            byte[] srcData = System.Text.Encoding.Unicode.GetBytes(str);
            byte[] tmpData = System.Text.Encoding.Convert(System.Text.Encoding.Unicode, System.Text.Encoding.Default, srcData);
            data = new byte[tmpData.Length];
            memset(ref data, 0, 0, data.Length);
            Array.Copy(tmpData, 0, data, 0, tmpData.Length);
        }

        /// <summary>
        /// Rebuilds cbxComport from the current port names while trying to keep the port that was
        /// shown. The old text is saved first because clearing the items also clears it. When
        /// nothing was shown the first port is selected, and when no ports are found the list stays
        /// empty.
        /// </summary>
        private void ReflashCommInfo()
        {
            List<string> listComPort = new List<string>();
            string comport = cbxComport.Text;
            GetSerialPortNames(ref listComPort);

            cbxComport.Items.Clear();
            cbxComport.Text = "";
            for (int i = 0; i < listComPort.Count; i++)
            {
                cbxComport.Items.Add(listComPort[i]);
            }
            if (cbxComport.Items.Count > 0)
            {
                if (comport != "")
                {
                    cbxComport.Text = comport;
                }
                else
                {
                    cbxComport.SelectedIndex = 0;
                }
            }
        }

        /// <summary>
        /// Restores the three choices from the row named 'Send Application'. Its Content blob is
        /// text holding three values separated by the character 0x03: port name, baud rate text,
        /// then interface index. For example "COM3\x0357600\x030" selects COM3, 57600 and the first
        /// interface. A missing row, or one with fewer than three parts, selects index 0 in each
        /// box instead.
        /// </summary>
        private void ReadComSetting()
        {
            string str = "";
            string[] arr= new string[0];
            bool result = false;

            dbinit(m_DevFile);
            SqliteCommand cmd = new SqliteCommand();

            cmd.Connection = cnn;
            cmd.CommandType = System.Data.CommandType.Text;
            cmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Send Application';";
            // A settings file that cannot be opened or read leaves the defaults below.
            try { dbReader = cmd.ExecuteReader(); }
            catch { dbReader = null; }
            if (dbReader != null && dbReader.Read())
            {
                byte[] data = (byte[])dbReader["Content"];
                str = ArrayToPrompting(data, 0, data.Length);
                arr = str.Split('\x03');
                if (arr.Length >= 3)
                {
                    cbxComport.Text = arr[0];
                    cbxBaudrate.Text = arr[1];
                    // int.Parse throws on a third part that is not a number, and an index outside
                    // the interface list throws from SelectedIndex; neither exception is caught in
                    // this method.
                    cbxDownload.SelectedIndex = int.Parse(arr[2]);
                    result = true;
                }
            }
            if (!result)
            {
                cbxComport.SelectedIndex = 0;
                cbxBaudrate.SelectedIndex = 0;
                cbxDownload.SelectedIndex = 0;
            }
            cmd = null;
            dbRelease();
        }

        /// <summary>
        /// Saves the current port, baud rate and interface index in the same 0x03-separated form
        /// that ReadComSetting reads. For example COM1, 9600 and index 0 become
        /// "COM1\x039600\x030". It first checks whether the 'Send Application' row exists and then
        /// runs either INSERT or UPDATE, so repeated saves overwrite one row and do not add new
        /// ones.
        /// </summary>
        private void UpdateCommSettings()
        {
            if (started)
                return;

            byte[] data = new byte[0];
            bool exist = false;
            string str = "";

            str = cbxComport.Text + "\x03" + cbxBaudrate.Text + "\x03" + cbxDownload.SelectedIndex;
            PromptingToArray(str, ref data);

            dbinit(m_DevFile);
            SqliteCommand cmd = new SqliteCommand();

            cmd.Connection = cnn;
            cmd.CommandType = System.Data.CommandType.Text;
            cmd.CommandText = "SELECT * FROM SETTINGS WHERE Name = 'Send Application';";
            // A settings file that cannot be opened, read or written keeps nothing.
            try { dbReader = cmd.ExecuteReader(); }
            catch { dbRelease(); return; }
            // exist only records whether a matching row came back. The reader is closed here
            // because the write below runs on the same connection.
            if (dbReader.Read())
                exist = true;
            else
                exist = false;
            dbReader.Close();

            cmd = null;
            cmd = new SqliteCommand();
            cmd.Connection = cnn;
            cmd.CommandType = System.Data.CommandType.Text;
            if (!exist)
                cmd.CommandText = "INSERT INTO SETTINGS (Name, Content) VALUES ('Send Application',@btyContent);";
            else
                cmd.CommandText = "UPDATE SETTINGS SET Content = @btyContent WHERE Name = 'Send Application';";
            // This single value fills @btyContent in either statement.
            cmd.Parameters.Add("@btyContent", DbType.Binary).Value = data;
            try { cmd.ExecuteNonQuery(); }
            catch { }

            cmd = null;
            dbRelease();
        }

        /// <summary>
        /// Moves keyboard focus onto lblComport, away from the combo boxes and buttons.
        /// </summary>
        private void ReleaseFocus()
        {
            lblComport.Focus();
        }

        /// <summary>
        /// Called with false while a download runs: it disables the communication settings and
        /// shows Cancel Download. Called with true it reverses both. btnCancel sits on top of
        /// btnSend at nearly the same spot, so while it is visible it covers Start Download.
        /// </summary>
        private void ControlStatus(bool status)
        {
            gbxCommunication.Enabled = status;
            btnCancel.Visible = !status;
        }

        /// <summary>
        /// ORs in bit number bit, where 0 is the least significant bit. For example val 0x10 with
        /// bit 2 becomes 0x14.
        /// </summary>
        private void Set_Bit(ref byte val, byte bit)
        {
            val |= (byte)(1 << bit);
        }

        /// <summary>
        /// Clears bit number bit. For example 0x14 with bit 4 becomes 0x04.
        /// </summary>
        private void Clear_bit(ref byte val, byte bit)
        {
            val &= (byte)~(1 << bit);
        }

        /// <summary>
        /// Returns true when bit n of value is 1. For example value 0x04 with n 2 gives true.
        /// </summary>
        private bool Try_Bit(byte value, byte n)
        {
            return ((value & (1 << n)) == (1 << n));
        }

        /// <summary>
        /// Sets or clears bit nBit of rawdata[nByte] from a bool. MakePackage uses it to place each
        /// on/off option at its bit in the resource layouts.
        /// </summary>
        private void Change_Bit(ref byte[] rawdata, int nByte, byte nBit, bool status)
        {
            if (status)
                Set_Bit(ref rawdata[nByte], nBit);
            else
                Clear_bit(ref rawdata[nByte], nBit);
        }

        /// <summary>
        /// In this byte overload only exactly 1 sets the bit. 0 and any other value, such as 2,
        /// clear it.
        /// </summary>
        private void Change_Bit(ref byte[] rawdata, int nByte, byte nBit, byte status)
        {
            if (status == 1)
                Set_Bit(ref rawdata[nByte], nBit);
            else
                Clear_bit(ref rawdata[nByte], nBit);
        }

        /// <summary>
        /// Fills the caller's list with names from the Visual Basic Computer.Ports helper, creating
        /// the list if it is null and emptying it first. The names are then sorted as strings, so
        /// ["COM3", "COM10", "COM1"] becomes COM1, COM10, COM3, with COM10 ahead of COM2.
        /// </summary>
        public void GetSerialPortNames(ref List<string> PortNames)
        {
            if (PortNames == null)
                PortNames = new List<string>();
            PortNames.Clear();
            
            Microsoft.VisualBasic.Devices.Computer mComputer = new Microsoft.VisualBasic.Devices.Computer();
            foreach (string strPortName in mComputer.Ports.SerialPortNames)
            {
                PortNames.Add(strPortName);
            }
            PortNames.Sort();
        }

        /// <summary>
        /// Closes the port if it is open, applies the settings with no handshake and a one-byte
        /// receive threshold, then opens it. An exception while applying settings only clears
        /// IsOpen; the open is still attempted, and the return value reflects that attempt alone.
        /// DoWork opens at 9600 and later changes BaudRate, RtsEnable and DtrEnable on the open
        /// port.
        /// </summary>
        public bool PortOpen(string Port, int BaudRate, Parity Parity, int DataBits, StopBits StopBits, bool RtsEnable, bool DtrEnable) 
        {
            if (hComm.IsOpen)
                hComm.Close();
            
            try
            {
                hComm.PortName = Port;
                hComm.BaudRate = BaudRate;
                hComm.Parity = Parity;
                hComm.DataBits = DataBits;
                hComm.StopBits = StopBits;
                hComm.RtsEnable = RtsEnable;
                hComm.DtrEnable = DtrEnable;
                hComm.Handshake = System.IO.Ports.Handshake.None;
                hComm.ReceivedBytesThreshold = 1;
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
        /// Does nothing when the port is not open; otherwise it closes the port and clears IsOpen
        /// even if Close throws. Both DoWork's end and FormClosing call it, so the later call
        /// usually finds the port already closed.
        /// </summary>
        public void PortClose()
        {
            if (!hComm.IsOpen)
                return;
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

        public bool PortStatus
        {
            get
            {
                return (IsOpen);
            }
        }

        /// <summary>
        /// Returns false without writing when the port is closed. It discards unread input first,
        /// so the ReadPort that follows each write in DoWork only sees bytes that arrive
        /// afterwards. A write exception returns false; DoWork ignores the return value and judges
        /// each exchange by the reply it reads next.
        /// </summary>
        public bool WritePort(byte[] SendArray, int Offset, int Count) 
        {
            if (!hComm.IsOpen)
                return false;

            bool result = false;
            try
            {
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
        /// Polls the port one byte at a time until exactly Count bytes have arrived, or until
        /// recTimeOut milliseconds pass with no new byte. Each byte restarts the timer, and
        /// recTimeOut * 10000 converts milliseconds to 100-nanosecond DateTime ticks, so 300 ms
        /// becomes 3,000,000 ticks. On timeout RecvBty receives the bytes so far, possibly none.
        /// When the port is closed RecvBty is left as it was.
        /// </summary>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count)
        {
            if (!hComm.IsOpen)
                return;

            List<Byte> bufftemp = new List<Byte>();
            long starttimes = DateTime.Now.Ticks;
            int buffCount = Count;

            do
            {
                if (DateTime.Now.Ticks - starttimes > recTimeOut * 10000)
                {
                    break;
                } 
                else if (hComm.BytesToRead > 0)
                {
                    bufftemp.Add((byte)hComm.ReadByte());
                    starttimes = DateTime.Now.Ticks;
                }
            } while (bufftemp.Count != buffCount);
            RecvBty = bufftemp.ToArray();
        }

        /// <summary>
        /// With DataType false this waits for Count bytes, like the other overload. With DataType
        /// true Count is ignored and the first byte sets the length: reading stops after that value
        /// plus 2 bytes, so a first byte of 5 means 7 bytes in all. The same inter-byte timeout
        /// applies, and a closed port leaves RecvBty as it was.
        /// </summary>
        public void ReadPort(ref byte[] RecvBty, int recTimeOut, int Count, bool DataType)
        {
            if (!hComm.IsOpen)
                return;

            List<Byte> bufftemp = new List<Byte>();
            long starttimes = DateTime.Now.Ticks;
            int buffCount = DataType ? -1 : Count;

            do
            {
                if (DateTime.Now.Ticks - starttimes > recTimeOut * 10000)
                {
                    break;
                }
                else if (hComm.BytesToRead > 0)
                {
                    bufftemp.Add((byte)hComm.ReadByte());
                    if (DataType && (buffCount == -1))
                        buffCount = bufftemp[0] + 2;
                    starttimes = DateTime.Now.Ticks;
                }
            } while (bufftemp.Count < buffCount);
            RecvBty = bufftemp.ToArray();
        }

        private delegate void InvokeUpdateProgress(int Max, int Value);
        /// <summary>
        /// Sets the progress bar's maximum and value. When called from the worker thread it calls
        /// itself again on the UI thread through a blocking Invoke, because the bar belongs to that
        /// thread. DoWork uses it to set the maximum to the frame count before sending.
        /// </summary>
        private void UpdateProgress(int Max, int Value)
        {
            if (InvokeRequired)
            {
                InvokeUpdateProgress myInvoke = new InvokeUpdateProgress(UpdateProgress);
                object[] invokeObject = new object[2];
                invokeObject[0] = Max;
                invokeObject[1] = Value;
                Invoke(myInvoke, invokeObject);
                return;
            }
            tsbMain.Maximum = Max;
            tsbMain.Value = Value;
        }

        /// <summary>
        /// Copies length bytes of data into dest at start. Then, from the first byte equal to
        /// oldKey up to the end of that field, it writes newkey. For example the 5 bytes
        /// 'A','B',0,'C',0 with 0x00 replaced by 0x20 become 'A','B',0x20,0x20,0x20, so text after
        /// the first NUL is dropped. With oldKey and newkey both 0x00, as for form prompts, it only
        /// clears what follows the first NUL. Callers copy fewer bytes than the slot they then skip
        /// (16 of 21, 15 of 16, 20 of 21), so the rest of each slot keeps the zero left by memset.
        /// </summary>
        private void Text2Package(byte[] data, int offset, ref byte[] dest, int start, int length, byte oldKey, byte newkey)
        {
            Array.Copy(data, offset, dest, start, length);
            for (int i = start; i < start + length; i++)
            {
                if (dest[i] == oldKey)
                {
                    for (int j = i; j < start + length; j++)
                        dest[j] = newkey;
                    break;
                }
            }
        }

        /// <summary>
        /// Lays out package by moving a write position k through it while reading rawdata at fixed
        /// offsets, mixing straight copies with records rebuilt from zacFile. The sections come in
        /// this order: the 23 bytes at rawdata 12 to 34, a 350-byte record per menu, a 1215-byte
        /// record per form, three 122-byte lookup records, a short fixed run, the text table from
        /// 16115, a 205-byte block, more text tables, and the rest of rawdata from 25800.
        /// newSettings goes at 30000. Every offset is a constant, so each section must match the
        /// layout MakePackage wrote.
        /// </summary>
        private void PackageRawdata(byte [] rawdata, byte [] newSettings)
        {
            byte nCounts = 0;
            int k = 23, j = 0;
            int start_form = zacFile.startup.start_form;
            // Clears the whole buffer first, because later sections copy empty captions as nothing
            // and skip gap bytes, and those bytes must then read as zero.
            memset(ref package, 0, 0x00, package.Length);
            Array.Copy(rawdata, 12, package, 0, 23);
            // Each menu record rebuilt from zacFile takes 350 bytes, the same stride MakePackage
            // uses at rawdata 35. It holds 2 flag bytes, a 21-byte caption slot, ten 21-byte
            // prompt slots, esc, ten next bytes, three flags, the count of non-empty prompts, and
            // then 102 skipped bytes: 2 + 21 + 210 + 1 + 10 + 4 + 102 = 350. An empty caption,
            // whose first byte is 0, leaves its slot as zeros and not spaces.
            for (int i = 0; i < zacFile.menu.Length; i++)
            {
                package[k++] = zacFile.menu[i].font_size;
                package[k++] = zacFile.menu[i].caption_enable;
                if (zacFile.menu[i].caption[0] != 0x00)
                    Text2Package(zacFile.menu[i].caption, 0, ref package, k, 16, 0x00, 0x20);
                k += 21;
                j = 0;
                // j counts the prompts whose first byte is non-zero; three filled items out of ten
                // give 3. Empty prompts are still copied, and are then space-filled by
                // Text2Package.
                for (int x = 0; x < 10; x++)
                {
                    if (zacFile.menu[i].item[x].prompt[0] != 0x00)
                        j++;
                    Text2Package(zacFile.menu[i].item[x].prompt, 0, ref package, k, 16, 0x00, 0x20);
                    k += 21;
                }
                package[k++] = zacFile.menu[i].esc;
                for (int y = 0; y < 10; y++)
                    package[k++] = zacFile.menu[i].item[y].next;
                package[k++] = zacFile.menu[i].save_caption;
                package[k++] = zacFile.menu[i].save_selected_item;
                package[k++] = zacFile.menu[i].pass_down;
                package[k++] = (byte)j;
                k += 0x66;
            }
            // Each form record is 1215 bytes, matching rawdata's 3535 + i * 1215 layout. The
            // 37-byte header is copied as is, the eight prompts are rebuilt from zacFile into
            // 21-byte slots (168 bytes), and the 1010 bytes from record offset 205 onward are
            // copied: 37 + 168 + 1010 = 1215.
            int offset = 3535, delta = 1215;
            for (int i = 0; i < zacFile.form.Length; i++)
            {
                nCounts = 0;
                Array.Copy(rawdata, i * delta + offset, package, k, 0x25);
                k += 0x25;
                // nCounts becomes one more than the highest item index, scanning down from 7,
                // whose data_type is non-zero and outside 0x07 to 0x0D. For example types 1, 2, 3,
                // 0x08 followed by zeros give 3: item 3 is passed over for its type and item 2
                // counts. With no item that qualifies it stays 0.
                for (int y = 7; y >= 0; y--)
                {
                    byte a = zacFile.form[i].item[y].data_type;
                    if (a != 0x00)
                    {
                        if ((a < 0x07) || (a > 0x0D))
                        {
                            nCounts = (byte)(y + 1);
                            break;
                        }
                    }
                }
                for (int x = 0; x < zacFile.form[i].item.Length; x++)
                {
                    Text2Package(zacFile.form[i].item[x].prompt, 0, ref package, k, 16, 0x00, 0x00);
                    k += 21;
                }
                // k moves only 808 of the 1010 copied bytes, so nCounts overwrites the byte at
                // record offset 205 + 808 = 1013. The remaining 202 bytes, already copied, are
                // then skipped.
                Array.Copy(rawdata, i * delta + (offset + 0x25 + 168), package, k, 0x3F2);
                k += 808;
                package[k] = nCounts;
                k += 202;
            }
            // Copies the three 122-byte lookup records that MakePackage filled from 15685; they
            // end at 16051. Only three records are packaged, whatever the length of
            // zacFile.lookup.
            offset = 15685;
            delta = 122;
            {
                for (int i = 0; i < 3; i ++)
                {
                    Array.Copy(rawdata, i * delta + offset, package, k, 122);
                    k += 122;
                }
            }
            // Writes twenty 0x20 bytes, leaves one byte at zero, then writes the 43 consecutive
            // values 0x3D to 0x67.
            for (int i = 0; i < 20; i++)
            {
                package[k++] = 32;
            }
            k++;
            for (int i = 0; i < 43; i++)
            {
                package[k++] = (byte)(0x3D + i);
            }
            // The text table at rawdata 16115 is copied group by group, either 15 bytes into
            // 16-byte slots or 20 bytes into 21-byte slots, with j (source) and k (destination)
            // advancing together. The groups add up to 2404 bytes, so the table ends at 16115 +
            // 2404 = 18519, where the next copy starts. Changing any group's count or width shifts
            // every later field.
            j = 0;
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 8; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 8; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 8; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 6; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 6; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 5; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 6; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 8; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 5; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 5; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 5; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 2; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 6; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            for (int i = 0; i < 8; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 15, 0x00, 0x20);
                j += 16;
                k += 16;
            }
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 16115 + j, ref package, k, 20, 0x00, 0x20);
                j += 21;
                k += 21;
            }
            // delete records where the 205-byte block copied from rawdata 18519 begins. The writes
            // that follow patch single bytes inside the block at fixed distances from that start,
            // and k is then reset to delete + 205.
            int delete = k;
            Array.Copy(rawdata, 18519, package, k, 0xCD);
            package[k] = 1;
            // Block byte 0 is set to 1. Byte 56, which is rawdata 18575 where MakePackage stored
            // start_form, becomes 1 when start_form is 0 and 11 for any other value. Byte 60 gets
            // the upload interface plus one.
            k += 56;
            package[k] = (byte)((start_form == 0) ? 1 : 11);
            k += 4;
            package[k] = (byte)(zacFile.initial.Upload_Interface + 1);
            // Bytes 82 to 87 get download interface, baud rate, backlight, backlight idle, data
            // deletion and entry options. Each is stored as value plus one (baud index 0 becomes
            // 1), except Backlight_Idle, which is stored plus 48 so 0 to 9 become the ASCII digits
            // '0' to '9'. Byte 170 then gets modem speed plus one, and bytes 192 to 194 get key
            // click, good read and warning beep, each plus one.
            k += 22;
            package[k++] = (byte)(zacFile.initial.Download_Interface + 1);
            package[k++] = (byte)(zacFile.initial.Baudrate + 1);
            package[k++] = (byte)(zacFile.initial.Backlight + 1);
            package[k++] = (byte)(zacFile.initial.Backlight_Idle + 48);
            package[k++] = (byte)(zacFile.initial.Data_Deletion + 1);
            package[k++] = (byte)(zacFile.initial.Entry_Options + 1);
            k += 0x52;
            package[k++] = (byte)(zacFile.initial.Modem_Speed + 1);
            k += 21;
            package[k++] = (byte)(zacFile.initial.Key_Click + 1);
            package[k++] = (byte)(zacFile.initial.Good_Read + 1);
            package[k++] = (byte)(zacFile.initial.Warning_Beep + 1);
            
            // Continues after the 205-byte block. 118 bytes from 18724 are copied as is, then 96
            // text slots of 20 bytes in 21 run from 18842 to 18842 + 2016 = 20858, exactly where
            // the 4154-byte copy starts.
            k = delete;
            k += 0xCD;
            j = 0;
            Array.Copy(rawdata, 18724, package, k, 118);
            k += 118;
            j = 118;
            for (int i = 0; i < 96; i++)
            {
                Text2Package(rawdata, 18724 + j, ref package, k, 20, 0x00, 0x20);
                k += 21;
                j += 21;
            }
            // These 4154 bytes end at 25012, where the next text table starts.
            Array.Copy(rawdata, 20858, package, k, 4154);
            k += 4154;
            // From 25012 come 31 slots of 21 bytes (651), 10 raw bytes, 3 slots of 21 and 4 slots
            // of 16. Together they reach 25012 + 651 + 10 + 63 + 64 = 25800, the offset the final
            // copy starts from.
            j = 0;
            for (int i = 0; i < 31; i++)
            {
                Text2Package(rawdata, 25012 + j, ref package, k, 20, 0x00, 0x20);
                k += 21;
                j += 21;
            }
            Array.Copy(rawdata, 25012 + j, package, k, 10);
            k += 10;
            j += 10;
            for (int i = 0; i < 3; i++)
            {
                Text2Package(rawdata, 25012 + j, ref package, k, 20, 0x00, 0x20);
                k += 21;
                j += 21;
            }
            for (int i = 0; i < 4; i++)
            {
                Text2Package(rawdata, 25012 + j, ref package, k, 15, 0x00, 0x20);
                k += 16;
                j += 16;
            }
            // The rest of rawdata follows unchanged. newSettings is then written over package from
            // 30000, and the last byte is set to 0x5A after both copies, so that value holds even
            // if a copy reached the end.
            Array.Copy(rawdata, 25800, package, k, rawdata.Length - 25800);
            Array.Copy(newSettings, 0, package, 30000, newSettings.Length);
            package[package.Length - 1] = 0x5A;
        }

        /// <summary>
        /// Takes the two embedded byte resources, rawdata (agx) and newSettings, writes zacFile's
        /// values into them at fixed offsets, and passes both to PackageRawdata. newSettings is
        /// zeroed first, so only the fields written here are non-zero. rawdata keeps its resource
        /// contents wherever nothing is written, and some fields are ORed in, which adds bits
        /// without clearing bits the resource already had set.
        /// </summary>
        private void MakePackage()
        {
            byte[] newSettings = Properties.Resources.newSetting;
            byte[] rawdata = Properties.Resources.agx;
            int j = 0;
            uint i = 0, k = 0;
            byte x = 0;
            memset(ref newSettings, 0, 0x00, newSettings.Length);

            // Single startup bytes and the two delimiter bytes go to fixed rawdata offsets. The
            // copies below put each startup prompt string into a 16-byte or 21-byte slot. The
            // slots of one prompt group are mostly adjacent, such as 16115, 16131 and 16147, but
            // some entries go to separate areas such as 25736 or 18745.
            rawdata[18575] = zacFile.startup.start_form;
            rawdata[18642] = zacFile.startup.prompt_fontSize;
            rawdata[18576] = zacFile.startup.data_delimiter[0];
            rawdata[18577] = zacFile.startup.data_delimiter[1];
            rawdata[18832] = zacFile.startup.browse_fontSize;
            Array.Copy(zacFile.startup.prompt[0-0].data[0], 0, rawdata, 16115, 16);
            Array.Copy(zacFile.startup.prompt[0-0].data[1], 0, rawdata, 16131, 16);
            Array.Copy(zacFile.startup.prompt[0-0].data[2], 0, rawdata, 16147, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[0], 0, rawdata, 18328, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[1], 0, rawdata, 18344, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[2], 0, rawdata, 18360, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[3], 0, rawdata, 18376, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[4], 0, rawdata, 18392, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[5], 0, rawdata, 18408, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[6], 0, rawdata, 18424, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[7], 0, rawdata, 18440, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[8], 0, rawdata, 25736, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[9], 0, rawdata, 25752, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[10], 0, rawdata, 25768, 16);
            Array.Copy(zacFile.startup.prompt[1-0].data[11], 0, rawdata, 25784, 16);
            Array.Copy(zacFile.startup.prompt[2-0].data[0], 0, rawdata, 17686, 16);
            Array.Copy(zacFile.startup.prompt[2-0].data[1], 0, rawdata, 17702, 16);
            Array.Copy(zacFile.startup.prompt[2-0].data[2], 0, rawdata, 17718, 16);
            Array.Copy(zacFile.startup.prompt[2-0].data[3], 0, rawdata, 17734, 16);
            Array.Copy(zacFile.startup.prompt[2-0].data[4], 0, rawdata, 17750, 16);
            Array.Copy(zacFile.startup.prompt[3-0].data[0], 0, rawdata, 16179, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[1], 0, rawdata, 16200, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[2], 0, rawdata, 16221, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[3], 0, rawdata, 16242, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[4], 0, rawdata, 16263, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[5], 0, rawdata, 16284, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[6], 0, rawdata, 16305, 21);
            Array.Copy(zacFile.startup.prompt[3-0].data[7], 0, rawdata, 16326, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[0], 0, rawdata, 16672, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[1], 0, rawdata, 16693, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[2], 0, rawdata, 16714, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[3], 0, rawdata, 16735, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[4], 0, rawdata, 16756, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[5], 0, rawdata, 16777, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[6], 0, rawdata, 18745, 21);
            Array.Copy(zacFile.startup.prompt[4-0].data[7], 0, rawdata, 16798, 21);
            // This prompt entry, like the three entries of prompt[30] placed below at 271, 287 and
            // 303, goes into newSettings and not into rawdata.
            Array.Copy(zacFile.startup.prompt[4-0].data[8], 0, newSettings, 250, 21);
            Array.Copy(zacFile.startup.prompt[5-0].data[0], 0, rawdata, 16347, 16);
            Array.Copy(zacFile.startup.prompt[5-0].data[1], 0, rawdata, 16363, 16);
            Array.Copy(zacFile.startup.prompt[5-0].data[2], 0, rawdata, 16379, 16);
            Array.Copy(zacFile.startup.prompt[5-0].data[3], 0, rawdata, 16395, 16);
            Array.Copy(zacFile.startup.prompt[6-0].data[0], 0, rawdata, 16475, 16);
            Array.Copy(zacFile.startup.prompt[6-0].data[1], 0, rawdata, 16491, 16);
            Array.Copy(zacFile.startup.prompt[6-0].data[2], 0, rawdata, 16507, 16);
            Array.Copy(zacFile.startup.prompt[6-0].data[3], 0, rawdata, 16523, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[0], 0, rawdata, 16539, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[1], 0, rawdata, 16555, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[2], 0, rawdata, 16571, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[3], 0, rawdata, 16587, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[4], 0, rawdata, 16603, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[5], 0, rawdata, 16619, 16);
            Array.Copy(zacFile.startup.prompt[7-0].data[6], 0, rawdata, 16635, 16);
            Array.Copy(zacFile.startup.prompt[8-0].data[0], 0, rawdata, 16819, 21);
            Array.Copy(zacFile.startup.prompt[8-0].data[1], 0, rawdata, 16840, 21);
            Array.Copy(zacFile.startup.prompt[8-0].data[2], 0, rawdata, 16861, 21);
            Array.Copy(zacFile.startup.prompt[8-0].data[3], 0, rawdata, 16882, 21);
            Array.Copy(zacFile.startup.prompt[8-0].data[4], 0, rawdata, 16903, 21);
            Array.Copy(zacFile.startup.prompt[8-0].data[5], 0, rawdata, 16924, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[0], 0, rawdata, 16945, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[1], 0, rawdata, 16966, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[2], 0, rawdata, 16987, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[3], 0, rawdata, 17008, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[4], 0, rawdata, 17029, 21);
            Array.Copy(zacFile.startup.prompt[9-0].data[5], 0, rawdata, 17050, 21);
            Array.Copy(zacFile.startup.prompt[10-0].data[0], 0, rawdata, 17071, 21);
            Array.Copy(zacFile.startup.prompt[10-0].data[1], 0, rawdata, 17092, 21);
            Array.Copy(zacFile.startup.prompt[10-0].data[2], 0, rawdata, 17113, 21);
            Array.Copy(zacFile.startup.prompt[10-0].data[3], 0, rawdata, 17134, 21);
            Array.Copy(zacFile.startup.prompt[10-0].data[4], 0, rawdata, 17155, 21);
            Array.Copy(zacFile.startup.prompt[11-0].data[0], 0, rawdata, 17176, 21);
            Array.Copy(zacFile.startup.prompt[11-0].data[1], 0, rawdata, 17197, 21);
            Array.Copy(zacFile.startup.prompt[11-0].data[2], 0, rawdata, 17218, 21);
            Array.Copy(zacFile.startup.prompt[11-0].data[3], 0, rawdata, 17239, 21);
            Array.Copy(zacFile.startup.prompt[12-0].data[0], 0, rawdata, 17260, 21);
            Array.Copy(zacFile.startup.prompt[12-0].data[1], 0, rawdata, 17281, 21);
            Array.Copy(zacFile.startup.prompt[12-0].data[2], 0, rawdata, 17302, 21);
            Array.Copy(zacFile.startup.prompt[12-0].data[3], 0, rawdata, 17323, 21);
            Array.Copy(zacFile.startup.prompt[12-0].data[4], 0, rawdata, 18842, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[0], 0, rawdata, 17344, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[1], 0, rawdata, 17365, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[2], 0, rawdata, 17386, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[3], 0, rawdata, 17407, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[4], 0, rawdata, 17428, 21);
            Array.Copy(zacFile.startup.prompt[13-0].data[5], 0, rawdata, 17449, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[0], 0, rawdata, 17470, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[1], 0, rawdata, 17491, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[2], 0, rawdata, 17512, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[3], 0, rawdata, 17533, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[4], 0, rawdata, 17554, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[5], 0, rawdata, 17575, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[6], 0, rawdata, 17596, 21);
            Array.Copy(zacFile.startup.prompt[14-0].data[7], 0, rawdata, 17617, 21);
            Array.Copy(zacFile.startup.prompt[15-0].data[0], 0, rawdata, 25673, 21);
            Array.Copy(zacFile.startup.prompt[15-0].data[1], 0, rawdata, 25694, 21);
            Array.Copy(zacFile.startup.prompt[15-0].data[2], 0, rawdata, 25715, 21);
            Array.Copy(zacFile.startup.prompt[16-0].data[0], 0, rawdata, 17766, 21);
            Array.Copy(zacFile.startup.prompt[16-0].data[1], 0, rawdata, 17787, 21);
            Array.Copy(zacFile.startup.prompt[16-0].data[2], 0, rawdata, 17808, 21);
            Array.Copy(zacFile.startup.prompt[16-0].data[3], 0, rawdata, 17829, 21);
            Array.Copy(zacFile.startup.prompt[17-0].data[0], 0, rawdata, 16411, 16);
            Array.Copy(zacFile.startup.prompt[17-0].data[1], 0, rawdata, 16427, 16);
            Array.Copy(zacFile.startup.prompt[17-0].data[2], 0, rawdata, 16443, 16);
            Array.Copy(zacFile.startup.prompt[17-0].data[3], 0, rawdata, 16459, 16);
            Array.Copy(zacFile.startup.prompt[18-0].data[0], 0, rawdata, 17638, 16);
            Array.Copy(zacFile.startup.prompt[18-0].data[1], 0, rawdata, 17654, 16);
            Array.Copy(zacFile.startup.prompt[18-0].data[2], 0, rawdata, 17670, 16);
            Array.Copy(zacFile.startup.prompt[19-0].data[0], 0, rawdata, 17850, 16);
            Array.Copy(zacFile.startup.prompt[19-0].data[1], 0, rawdata, 17866, 16);
            Array.Copy(zacFile.startup.prompt[19-0].data[2], 0, rawdata, 17882, 16);
            Array.Copy(zacFile.startup.prompt[19-0].data[3], 0, rawdata, 17898, 16);
            Array.Copy(zacFile.startup.prompt[19-0].data[4], 0, rawdata, 17914, 16);
            Array.Copy(zacFile.startup.prompt[20-0].data[0], 0, rawdata, 17930, 16);
            Array.Copy(zacFile.startup.prompt[20-0].data[1], 0, rawdata, 17946, 16);
            Array.Copy(zacFile.startup.prompt[20-0].data[2], 0, rawdata, 17962, 16);
            Array.Copy(zacFile.startup.prompt[20-0].data[3], 0, rawdata, 17978, 16);
            Array.Copy(zacFile.startup.prompt[20-0].data[4], 0, rawdata, 17994, 16);
            Array.Copy(zacFile.startup.prompt[21-0].data[0], 0, rawdata, 18010, 16);
            Array.Copy(zacFile.startup.prompt[21-0].data[1], 0, rawdata, 18026, 16);
            Array.Copy(zacFile.startup.prompt[21-0].data[2], 0, rawdata, 18042, 16);
            Array.Copy(zacFile.startup.prompt[22-0].data[0], 0, rawdata, 18058, 16);
            Array.Copy(zacFile.startup.prompt[22-0].data[1], 0, rawdata, 18074, 16);
            Array.Copy(zacFile.startup.prompt[23-0].data[0], 0, rawdata, 18090, 16);
            Array.Copy(zacFile.startup.prompt[23-0].data[1], 0, rawdata, 18106, 16);
            Array.Copy(zacFile.startup.prompt[23-0].data[2], 0, rawdata, 18122, 16);
            Array.Copy(zacFile.startup.prompt[23-0].data[3], 0, rawdata, 18138, 16);
            Array.Copy(zacFile.startup.prompt[24-0].data[0], 0, rawdata, 18154, 16);
            Array.Copy(zacFile.startup.prompt[24-0].data[1], 0, rawdata, 18170, 16);
            Array.Copy(zacFile.startup.prompt[24-0].data[2], 0, rawdata, 18186, 16);
            Array.Copy(zacFile.startup.prompt[25-0].data[0], 0, rawdata, 25159, 21);
            Array.Copy(zacFile.startup.prompt[25-0].data[1], 0, rawdata, 25180, 21);
            Array.Copy(zacFile.startup.prompt[25-0].data[2], 0, rawdata, 25201, 21);
            Array.Copy(zacFile.startup.prompt[25-0].data[3], 0, rawdata, 25222, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[0], 0, rawdata, 18202, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[1], 0, rawdata, 18223, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[2], 0, rawdata, 18244, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[3], 0, rawdata, 18265, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[4], 0, rawdata, 18286, 21);
            Array.Copy(zacFile.startup.prompt[26-0].data[5], 0, rawdata, 18307, 21);
            Array.Copy(zacFile.startup.prompt[27-0].data[0], 0, rawdata, 25600, 21);
            Array.Copy(zacFile.startup.prompt[27-0].data[1], 0, rawdata, 25621, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[0], 0, rawdata, 18863, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[1], 0, rawdata, 18884, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[2], 0, rawdata, 18905, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[3], 0, rawdata, 18926, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[4], 0, rawdata, 18947, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[5], 0, rawdata, 18968, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[6], 0, rawdata, 18989, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[7], 0, rawdata, 19010, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[8], 0, rawdata, 19031, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[9], 0, rawdata, 19052, 21);
            Array.Copy(zacFile.startup.prompt[28-0].data[10], 0, rawdata, 19073, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[0], 0, rawdata, 18456, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[1], 0, rawdata, 18477, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[2], 0, rawdata, 18498, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[3], 0, rawdata, 18724, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[4], 0, rawdata, 18766, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[5], 0, rawdata, 18787, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[6], 0, rawdata, 18808, 21);
            Array.Copy(zacFile.startup.prompt[29-0].data[7], 0, rawdata, 16051, 21);
            for (var n = 0; n < 3; n++)
                Array.Copy(zacFile.startup.prompt[30].data[n], 0, newSettings, 271 + n * 16, 16);

            // Most of these zacFile.initial bytes, together with start_form and the key and beep
            // values, fall inside the 205-byte block that PackageRawdata copies from 18519 and
            // then patches. For example Backlight at 18603 is block byte 84. In package,
            // PackageRawdata's value-plus-one writes replace the bytes at those patched positions.
            rawdata [18605] = zacFile.initial.Data_Deletion;
            rawdata [18606] = zacFile.initial.Entry_Options;
            rawdata [18607] = zacFile.initial.Stay_LCD_ms;
            rawdata [18711] = zacFile.initial.Key_Click;
            rawdata [18603] = zacFile.initial.Backlight;
            rawdata [18604] = zacFile.initial.Backlight_Idle;
            rawdata [18713] = zacFile.initial.Warning_Beep;
            rawdata [18712] = zacFile.initial.Good_Read;
            rawdata [18579] = zacFile.initial.Upload_Interface;
            Array.Copy(zacFile.initial.Upload_DialNumber, 0, rawdata, 18580, 20);
            rawdata [18601] = zacFile.initial.Download_Interface;
            Array.Copy(zacFile.initial.Download_DialNumber, 0, rawdata, 18690, 20);
            rawdata [18602] = zacFile.initial.Baudrate;
            rawdata [18689] = zacFile.initial.Modem_Speed;
            newSettings[319] = zacFile.initial.Corsor_Mode;

            // Function keys fill consecutive bytes from 18632, one per entry of fn. The security
            // flags and the two passwords, 10 bytes at 18620 and 5 bytes at 18835, go to fixed
            // offsets after that.
            rawdata [18656] = zacFile.function_key.enable;
            for (var n = 0; n < zacFile.function_key.fn.Length; n++)
                rawdata [18632 + n] = zacFile.function_key.fn[n];
            Array.Copy (zacFile.security.Password10, 0, rawdata, 18620, 10);
            rawdata [18608] = zacFile.security.Settings;
            rawdata [18609] = zacFile.security.EditData;
            rawdata [18610] = zacFile.security.DeleteData;
            rawdata [18611] = zacFile.security.SetDateTime;
            rawdata [18612] = zacFile.security.LoadApplication;
            rawdata [18613] = zacFile.security.LoadLookupFile;
            rawdata [18714] = zacFile.security.KeyClick;
            rawdata [18715] = zacFile.security.BarcodeGoodRead;
            rawdata[18722] = zacFile.security.MobileLink;
            rawdata [18614] = zacFile.security.UploadPort;
            rawdata [18615] = zacFile.security.DownloadPort;
            rawdata [18616] = zacFile.security.Baudrate;
            rawdata [18617] = zacFile.security.Backlight;
            rawdata [18618] = zacFile.security.DataDeletion;
            rawdata [18619] = zacFile.security.EntryOptions;
            rawdata [18716] = zacFile.security.WarningBeep;
            rawdata [18834] = zacFile.security.AllowUploadAGX;
            Array.Copy (zacFile.security.Password5, 0, rawdata, 18835, 5);
            rawdata [18578] = zacFile.save_collect_data;
            // The data file entries lie inside the form records. 4570 is 3535 + 1035, and each
            // following entry is 1215 further on, so data_file[i] uses byte 1035 of form record i
            // for its enable flag and bytes 1036 to 1051 for its 16-byte filename.
            rawdata [4570] = zacFile.data_file [0].enable;
            rawdata [5785] = zacFile.data_file [1].enable;
            rawdata [7000] = zacFile.data_file [2].enable;
            rawdata [8215] = zacFile.data_file [3].enable;
            rawdata [9430] = zacFile.data_file [4].enable;
            rawdata [10645] = zacFile.data_file [5].enable;
            rawdata [11860] = zacFile.data_file [6].enable;
            rawdata [13075] = zacFile.data_file [7].enable;
            rawdata [14290] = zacFile.data_file [8].enable;
            rawdata [15505] = zacFile.data_file [9].enable;
            Array.Copy (zacFile.data_file [0].filename, 0, rawdata, 4571, 16);
            Array.Copy (zacFile.data_file [1].filename, 0, rawdata, 5786, 16);
            Array.Copy (zacFile.data_file [2].filename, 0, rawdata, 7001, 16);
            Array.Copy (zacFile.data_file [3].filename, 0, rawdata, 8216, 16);
            Array.Copy (zacFile.data_file [4].filename, 0, rawdata, 9431, 16);
            Array.Copy (zacFile.data_file [5].filename, 0, rawdata, 10646, 16);
            Array.Copy (zacFile.data_file [6].filename, 0, rawdata, 11861, 16);
            Array.Copy (zacFile.data_file [7].filename, 0, rawdata, 13076, 16);
            Array.Copy (zacFile.data_file [8].filename, 0, rawdata, 14291, 16);
            Array.Copy (zacFile.data_file [9].filename, 0, rawdata, 15506, 16);

            // tab maps Scan_Mode 0 to 5 onto the codes 1, 3, 4, 5, 6, 7; a Scan_Mode above 5
            // throws IndexOutOfRangeException. The code goes into the high nibble of rawdata[32]
            // and the low nibble is kept: Scan_Mode 2 gives 4, so a byte of 0x2A becomes 0x4A.
            byte[] tab = new Byte[6] { 1, 3, 4, 5, 6, 7 };
            x = tab[zacFile.barcode.Scan_Mode];
            rawdata [32] &= 0x0F;
            rawdata [32] |= (byte)(x << 4);
            // Read_Redundancy is shifted to bit 2 and ORed into rawdata[23]; a value of 3 adds
            // 0x0C.
            x = zacFile.barcode.Read_Redundancy; x <<= 2;
            rawdata [23] |= x;
            rawdata [33] = zacFile.barcode.TimeOut;
            rawdata [25810] = zacFile.barcode.Aiming_Duration;

            // Fifteen code ID pairs take two bytes each, from 18659 through 18688.
            rawdata [18658] = zacFile.symbology.CodeID_Enable;
            for (int n = 0; n < 15; n++)
            {
                rawdata [18659 + n * 2] = zacFile.symbology.codeid [n].ID [0];
                rawdata [18659 + n * 2 + 1] = zacFile.symbology.codeid [n].ID [1];
            }
            // From here each symbology option is a single bit in rawdata bytes 12 to 34, set by
            // one Change_Bit call per flag with its byte and bit given in the call. A few
            // multi-bit values are ORed in.
            Change_Bit (ref rawdata, 12, 7, zacFile.symbology.Code39.Enable);
            Change_Bit (ref rawdata, 17, 7, zacFile.symbology.Code39.STSP);
            Change_Bit (ref rawdata, 17, 6, zacFile.symbology.Code39.VCD);
            Change_Bit (ref rawdata, 17, 5, zacFile.symbology.Code39.TCD);
            Change_Bit (ref rawdata, 17, 4, zacFile.symbology.Code39.FullASCII);
            Change_Bit (ref rawdata, 12, 6, zacFile.symbology.Italian.Enable);
            Change_Bit (ref rawdata, 17, 3, zacFile.symbology.Italian.TCD);
            Change_Bit (ref rawdata, 12, 5, zacFile.symbology.French.Enable);
            Change_Bit (ref rawdata, 17, 2, zacFile.symbology.French.TCD);
            Change_Bit (ref rawdata, 12, 4, zacFile.symbology.Ind25.Enable);
            Change_Bit (ref rawdata, 18, 7, zacFile.symbology.Ind25.VCD);
            Change_Bit (ref rawdata, 18, 6, zacFile.symbology.Ind25.TCD);
            rawdata [18] |= zacFile.symbology.Ind25.STSP;
            Change_Bit (ref rawdata, 24, 7, zacFile.symbology.Ind25.Qualification);
            rawdata [24] |= zacFile.symbology.Ind25.Max;
            rawdata [25] = zacFile.symbology.Ind25.Min;
            Change_Bit (ref rawdata, 12, 3, zacFile.symbology.Inter25.Enable);
            Change_Bit (ref rawdata, 17, 1, zacFile.symbology.Inter25.VCD);
            Change_Bit (ref rawdata, 17, 0, zacFile.symbology.Inter25.TCD);
            // The shifted value is assigned back to zacFile.symbology.Inter25.STSP before it is
            // ORed into byte 18, so that field holds the shifted value after this method runs.
            // Matrix25.STSP below is shifted by 6 in the same way.
            zacFile.symbology.Inter25.STSP <<= 2;
            rawdata [18] |= zacFile.symbology.Inter25.STSP;
            Change_Bit (ref rawdata, 26, 7, zacFile.symbology.Inter25.Qualification);
            rawdata [26] |= zacFile.symbology.Inter25.Max;
            rawdata [27] = zacFile.symbology.Inter25.Min;
            Change_Bit (ref rawdata, 12, 2, zacFile.symbology.Matrix25.Enable);
            Change_Bit (ref rawdata, 18, 5, zacFile.symbology.Matrix25.VCD);
            Change_Bit (ref rawdata, 18, 4, zacFile.symbology.Matrix25.TCD);
            rawdata [19] |= (zacFile.symbology.Matrix25.STSP <<= 6);
            Change_Bit (ref rawdata, 28, 7, zacFile.symbology.Matrix25.Qualification);
            rawdata [28] |= zacFile.symbology.Matrix25.Max;
            rawdata [29] = zacFile.symbology.Matrix25.Min;
            // codabarTab maps Codabar.STSP 0 to 4 onto 0, 1, 3, 5, 7, placed from bit 3 of byte
            // 19. For example STSP 2 adds 3 << 3 = 0x18.
            byte[] codabarTab = new byte [5] { 0, 1, 3, 5, 7 };
            Change_Bit (ref rawdata, 12, 1, zacFile.symbology.Codabar.Enable);
            rawdata [19] |= (byte)(codabarTab [zacFile.symbology.Codabar.STSP] << 3);
            Change_Bit (ref rawdata, 14, 5, zacFile.symbology.Msi.Enable);
            // MSI's VCD is shifted to bit 6 and TCD to bit 4 of byte 21 and ORed in; VCD 1 adds
            // 0x40.
            rawdata [21] |= (byte)(zacFile.symbology.Msi.VCD << 6);
            rawdata [21] |= (byte)(zacFile.symbology.Msi.TCD << 4);
            Change_Bit (ref rawdata, 30, 7, zacFile.symbology.Msi.Qualification);
            rawdata [30] |= zacFile.symbology.Msi.Max;
            rawdata [31] |= zacFile.symbology.Msi.Min;
            Change_Bit (ref rawdata, 14, 4, zacFile.symbology.Plessey.Enable);
            Change_Bit (ref rawdata, 21, 2, zacFile.symbology.Plessey.ConvertUK);
            Change_Bit (ref rawdata, 21, 3, zacFile.symbology.Plessey.TCD);
            Change_Bit (ref rawdata, 12, 0, zacFile.symbology.Code93.Enable);
            Change_Bit (ref rawdata, 13, 6, zacFile.symbology.Upce.Enable);
            Change_Bit (ref rawdata, 13, 5, zacFile.symbology.Upce.Addon2);
            Change_Bit (ref rawdata, 13, 4, zacFile.symbology.Upce.Addon5);
            Change_Bit (ref rawdata, 21, 1, zacFile.symbology.Upce.Convert_UPCA);
            Change_Bit (ref rawdata, 22, 1, zacFile.symbology.Upce.System_Number);
            Change_Bit (ref rawdata, 22, 5, zacFile.symbology.Upce.TCD);
            Change_Bit (ref rawdata, 16, 6, zacFile.symbology.Upce.UPC_E1_Enable);
            Change_Bit (ref rawdata, 23, 1, zacFile.symbology.Upce.UPC_E1_Triple_Check);

            Change_Bit (ref rawdata, 13, 3, zacFile.symbology.Ean8.Enable);
            Change_Bit (ref rawdata, 13, 2, zacFile.symbology.Ean8.Addon2);
            Change_Bit (ref rawdata, 13, 1, zacFile.symbology.Ean8.Addon5);
            Change_Bit (ref rawdata, 23, 7, zacFile.symbology.Ean8.ConvertEAN13);
            Change_Bit (ref rawdata, 22, 3, zacFile.symbology.Ean8.TCD);
            Change_Bit (ref rawdata, 13, 0, zacFile.symbology.Ean13a.Enable);
            Change_Bit (ref rawdata, 14, 7, zacFile.symbology.Ean13a.Addon2);
            Change_Bit (ref rawdata, 14, 6, zacFile.symbology.Ean13a.Addon5);
            Change_Bit (ref rawdata, 22, 7, zacFile.symbology.Ean13a.ISBN);
            Change_Bit (ref rawdata, 22, 6, zacFile.symbology.Ean13a.ISSN);
            Change_Bit (ref rawdata, 22, 2, zacFile.symbology.Ean13a.TCD);
            Change_Bit (ref rawdata, 22, 0, zacFile.symbology.Ean13a.System_Number);
            Change_Bit (ref rawdata, 22, 4, zacFile.symbology.Ean13a.UPCA_TCD);
            Change_Bit (ref rawdata, 21, 0, zacFile.symbology.Ean13a.Convert_UPCA_E13);
            Change_Bit (ref rawdata, 23, 5, zacFile.symbology.Ean13a.GTIN);
            Change_Bit (ref rawdata, 14, 2, zacFile.symbology.Telepen.Enable);
            Change_Bit (ref rawdata, 14, 1, zacFile.symbology.Telepen.Orignal);
            Change_Bit (ref rawdata, 15, 6, zacFile.symbology.Gs1_Expand.Enable);
            Change_Bit (ref rawdata, 15, 5, zacFile.symbology.Gs1_Expand.CID);
            Change_Bit (ref rawdata, 15, 4, zacFile.symbology.Gs1_Expand.AID);
            Change_Bit (ref rawdata, 15, 3, zacFile.symbology.Gs1_Expand.TCD);
            Change_Bit (ref rawdata, 16, 7, zacFile.symbology.Gs1_Expand.ECID);
            Change_Bit (ref rawdata, 14, 0, zacFile.symbology.Gs1_Limit.Enable);
            Change_Bit (ref rawdata, 15, 2, zacFile.symbology.Gs1_Limit.CID);
            Change_Bit (ref rawdata, 15, 1, zacFile.symbology.Gs1_Limit.AID);
            Change_Bit (ref rawdata, 15, 0, zacFile.symbology.Gs1_Limit.TCD);
            Change_Bit (ref rawdata, 34, 7, zacFile.symbology.Code128.Enable);
            Change_Bit (ref rawdata, 34, 6, zacFile.symbology.Ean128.Enable);
            Change_Bit (ref rawdata, 34, 5, zacFile.symbology.Ean128.CID);
            // This flag goes to byte 18830, outside the 12 to 34 range the other symbology bits
            // use.
            Change_Bit (ref rawdata, 18830, 0, zacFile.symbology.Ean128.Separate);
            Change_Bit (ref rawdata, 34, 4, zacFile.symbology.Isbt128.Enable);
            Change_Bit (ref rawdata, 14, 3, zacFile.symbology.Coop25.Enable);
            Change_Bit (ref rawdata, 16, 1, zacFile.symbology.Coop25.VCD);
            Change_Bit (ref rawdata, 16, 0, zacFile.symbology.Coop25.TCD);
            Change_Bit (ref rawdata, 23, 4, zacFile.symbology.Negative_Barcode);

            //--------------new setting-------------
            j = 0;
            // The newSettings fields start here. j is 0 throughout this part, so each j + n
            // addresses newSettings[n] directly.
            newSettings[j + 110] = 1;
            newSettings[j + 320] = zacFile.barcode.CodeID_Enable;
            short enable_trigger = 0x00;
            short setup_trigger = 0x00;
            short trigger_filter = 0x00;
            short trigger_time = 0x00;
            // The trigger bytes at 180 and 187 to 189 come from the same tab code as the scan
            // mode, and each code tab can produce has a case. For example Scan_Mode 3 gives code
            // 5, so enable 0x80, setup 1, filter 0x04 and time 24.
            x = tab [zacFile.barcode.Scan_Mode];
            switch (x)
            {
                case 1:
                    enable_trigger = 0x00;
                    setup_trigger = 0x01;
                    trigger_filter = 0x04;
                    trigger_time = 20;
                    break;
                case 3:
                    enable_trigger = 0x00;
                    setup_trigger = 0x02;
                    trigger_filter = 0x04;
                    trigger_time = 24;
                    break;
                case 4:
                    enable_trigger = 0x00;
                    setup_trigger = 0x00;
                    trigger_filter = 0x44;
                    trigger_time = 24;
                    break;
                case 5:
                    enable_trigger = 0x80;
                    setup_trigger = 0x01;
                    trigger_filter = 0x04;
                    trigger_time = 24;
                    break;
                case 6:
                    enable_trigger = 0x00;
                    setup_trigger = 0x00;
                    trigger_filter = 0x04;
                    trigger_time = 24;
                    break;
                case 7:
                    enable_trigger = 0x00;
                    setup_trigger = 0x01;
                    trigger_filter = 0x04;
                    trigger_time = 0x00;
                    break;
            }
            newSettings[j + 180] = (byte)enable_trigger;
            newSettings[j + 187] = (byte)setup_trigger;
            newSettings[j + 188] = (byte)trigger_filter;
            newSettings[j + 189] = (byte)trigger_time;

            // Each codeid entry takes three bytes starting at 111: length, then two ID bytes.
            // Entry 2 therefore lands at 117 to 119.
            j += 111;
            for (int n = 0; n < zacFile.barcode.codeid.Length; n++)
            {
                newSettings[j++] = zacFile.barcode.codeid[n].length;
                newSettings[j++] = zacFile.barcode.codeid[n].ID[0];
                newSettings[j++] = zacFile.barcode.codeid[n].ID[1];
            }
            // Per-symbology flags and limits go into newSettings bytes 2 to 51. Most are
            // Change_Bit flags with Min and Max in the bytes that follow, as for Code 39 at 6 and
            // 7.
            j = 0;
            Change_Bit (ref newSettings, j + 2, 0, zacFile.barcode.ean.EAN13_Enable);
            Change_Bit (ref newSettings, j + 2, 1, zacFile.barcode.ean.EAN8_Enable);
            Change_Bit (ref newSettings, j + 2, 5, zacFile.barcode.ean.EAN13_SendCheckDigit);
            Change_Bit (ref newSettings, j + 2, 7, zacFile.barcode.ean.EAN8_SendCheckDigit);
            Change_Bit (ref newSettings, j + 3, 0, zacFile.barcode.upc.UPCA_Enable);
            Change_Bit (ref newSettings, j + 3, 1, zacFile.barcode.upc.UPCE_Enable);
            Change_Bit (ref newSettings, j + 3, 4, zacFile.barcode.upc.UPCA_LeadingZero);
            Change_Bit (ref newSettings, j + 3, 5, zacFile.barcode.upc.UPCA_SendCheckDigit);
            Change_Bit (ref newSettings, j + 3, 6, zacFile.barcode.upc.UPCE_LeadingZero);
            Change_Bit (ref newSettings, j + 3, 7, zacFile.barcode.upc.UPCE_SendCheckDigit);
            Change_Bit (ref newSettings, j + 4, 0, zacFile.barcode.ue.UPCE2A_Enable);
            Change_Bit (ref newSettings, j + 4, 1, zacFile.barcode.ue.UPCA2E13_Enable);
            Change_Bit (ref newSettings, j + 4, 2, zacFile.barcode.ue.ISBN_ISSNConversion);
            Change_Bit (ref newSettings, j + 2, 2, zacFile.barcode.ue.AddOn2);
            Change_Bit (ref newSettings, j + 2, 3, zacFile.barcode.ue.AddOn5);
            Change_Bit (ref newSettings, j + 5, 0, zacFile.barcode.code39.Enable);
            Change_Bit (ref newSettings, j + 5, 1, zacFile.barcode.code39.SendStartStopChar);
            Change_Bit (ref newSettings, j + 5, 2, zacFile.barcode.code39.CheckDigitVerification);
            Change_Bit (ref newSettings, j + 5, 3, zacFile.barcode.code39.SendCheckDigit);
            Change_Bit (ref newSettings, j + 5, 4, zacFile.barcode.code39.FullCode39_Enable);
            Change_Bit (ref newSettings, j + 5, 5, zacFile.barcode.code39.ITPRConversion);
            Change_Bit (ref newSettings, j + 5, 6, zacFile.barcode.code39.ITPR_TransmitAChar);
            Change_Bit (ref newSettings, j + 5, 7, zacFile.barcode.code39.ConcatenationEnable);
            newSettings[j + 6] = zacFile.barcode.code39.Min;
            newSettings[j + 7] = zacFile.barcode.code39.Max;
            Change_Bit (ref newSettings, j + 8, 0, zacFile.barcode.codabar.Enable);
            Change_Bit (ref newSettings, j + 8, 1, zacFile.barcode.codabar.SendStartStopChar);
            Change_Bit (ref newSettings, j + 8, 2, zacFile.barcode.codabar.SendCheckDigit);
            Change_Bit (ref newSettings, j + 8, 3, zacFile.barcode.codabar.CheckDigitVerification);
            // Codabar's STSP is ORed into the upper half of byte 8, above flag bits 0 to 3; STSP 2
            // adds 0x20.
            x = (byte)(zacFile.barcode.codabar.STSP << 4);
            newSettings[j + 8] |= x;
            newSettings[j + 9] = zacFile.barcode.codabar.Min;
            newSettings[j + 10] = zacFile.barcode.codabar.Max;
            Change_Bit (ref newSettings, j + 11, 0, zacFile.barcode.interleave25.Enable);
            Change_Bit (ref newSettings, j + 11, 6, zacFile.barcode.interleave25.SendCheckDigit);
            Change_Bit (ref newSettings, j + 11, 7, zacFile.barcode.interleave25.CheckDigitVerification);
            newSettings[j + 12] = zacFile.barcode.interleave25.Min;
            newSettings[j + 13] = zacFile.barcode.interleave25.Max;
            newSettings[j + 14] = zacFile.barcode.interleave25.Fix1;
            newSettings[j + 15] = zacFile.barcode.interleave25.Fix2;
            Change_Bit (ref newSettings, j + 16, 0, zacFile.barcode.code128.Enable);
            Change_Bit (ref newSettings, j + 16, 4, zacFile.barcode.code128.FNC2_Enable);
            Change_Bit (ref newSettings, j + 16, 6, zacFile.barcode.code128.CheckDigitEnable);
            Change_Bit (ref newSettings, j + 16, 7, zacFile.barcode.code128.SendCheckDigit);
            newSettings[j + 17] = zacFile.barcode.code128.Min;
            newSettings[j + 18] = zacFile.barcode.code128.Max;
            Change_Bit (ref newSettings, j + 19, 0, zacFile.barcode.code93.Enable);
            Change_Bit (ref newSettings, j + 19, 2, zacFile.barcode.code93.CheckDigitEnable);
            Change_Bit (ref newSettings, j + 19, 3, zacFile.barcode.code93.SendCheckDigit);
            newSettings[j + 20] = zacFile.barcode.code93.Min;
            newSettings[j + 21] = zacFile.barcode.code93.Max;
            Change_Bit (ref newSettings, j + 22, 0, zacFile.barcode.chinapost.Enable);
            newSettings[j + 23] = zacFile.barcode.chinapost.Min;
            newSettings[j + 24] = zacFile.barcode.chinapost.Max;
            newSettings[j + 25] = zacFile.barcode.msi.MSI_Flag;
            newSettings[j + 26] = zacFile.barcode.msi.Min;
            newSettings[j + 27] = zacFile.barcode.msi.Max;
            Change_Bit(ref newSettings, j + 29, 0, zacFile.barcode.standard25.ReadIATAEnable);
            Change_Bit (ref newSettings, j + 29, 1, zacFile.barcode.standard25.Enable);
            Change_Bit (ref newSettings, j + 29, 6, zacFile.barcode.standard25.SendCheckDigit);
            Change_Bit (ref newSettings, j + 29, 7, zacFile.barcode.standard25.CheckDigitVerification);
            newSettings[j + 30] = zacFile.barcode.standard25.Min;
            newSettings[j + 31] = zacFile.barcode.standard25.Max;
            Change_Bit (ref newSettings, j + 32, 0, zacFile.barcode.industry25.Enable);
            Change_Bit (ref newSettings, j + 32, 6, zacFile.barcode.industry25.SendCheckDigit);
            Change_Bit (ref newSettings, j + 32, 7, zacFile.barcode.industry25.CheckDigitVerification);
            newSettings[j + 33] = zacFile.barcode.industry25.Min;
            newSettings[j + 34] = zacFile.barcode.industry25.Max;
            Change_Bit (ref newSettings, j + 35, 0, zacFile.barcode.rss14.Enable);
            Change_Bit (ref newSettings, j + 35, 1, zacFile.barcode.rss14.Limited_Enable);
            Change_Bit (ref newSettings, j + 35, 2, zacFile.barcode.rss14.Expanded_Enable);
            newSettings[j + 37] = zacFile.barcode.rss14.RSS14E_Min;
            newSettings[j + 38] = zacFile.barcode.rss14.RSS14E_Max;
            Change_Bit (ref newSettings, j + 42, 0, zacFile.barcode.code11.Enable);
            Change_Bit (ref newSettings, j + 42, 1, zacFile.barcode.code11.SendCheckDigit);
            Change_Bit (ref newSettings, j + 42, 4, zacFile.barcode.code11.CheckDigitVerification);
            // Bit 2 and up of byte 42 carry OneTwoCheckDigit only when verification is on; a value
            // of 1 then adds 0x04, and otherwise nothing is added.
            if (!zacFile.barcode.code11.CheckDigitVerification)
                x = 0;
            else
                x = (byte)(zacFile.barcode.code11.OneTwoCheckDigit << 2); 
            newSettings[j + 42] |= x;
            newSettings[j + 43] = zacFile.barcode.code11.Min;
            newSettings[j + 44] = zacFile.barcode.code11.Max;
            Change_Bit (ref newSettings, j + 45, 0, zacFile.barcode.matrix25.Enable);
            Change_Bit (ref newSettings, j + 45, 6, zacFile.barcode.matrix25.SendCheckDigit);
            Change_Bit (ref newSettings, j + 45, 7, zacFile.barcode.matrix25.CheckDigitVerification);
            newSettings[j + 46] = zacFile.barcode.matrix25.Min;
            newSettings[j + 47] = zacFile.barcode.matrix25.Max;
            Change_Bit (ref newSettings, j + 48, 0, zacFile.barcode.telepen.Enable);
            Change_Bit (ref newSettings, j + 48, 1, zacFile.barcode.telepen.Mode);
            newSettings[j + 49] = zacFile.barcode.telepen.Min;
            newSettings[j + 50] = zacFile.barcode.telepen.Max;
            Change_Bit (ref newSettings, j + 51, 1, zacFile.barcode.ue.EAN8_To_EAN13);
            Change_Bit (ref newSettings, j + 51, 2, zacFile.barcode.ue.EAN13WithFirst0IDCode);
            Change_Bit (ref newSettings, j + 51, 3, zacFile.barcode.ue.EAN13First0CantTransmitted);
            // Two text entries, each a length byte followed by 10 bytes, at 200/201 and 212/213.
            newSettings[j + 200] = zacFile.barcode.text[0].length;
            Array.Copy(zacFile.barcode.text[0].text, 0, newSettings, j + 201, 10);
            newSettings[j + 212] = zacFile.barcode.text[1].length;
            Array.Copy(zacFile.barcode.text[1].text, 0, newSettings, j + 213, 10);

            // Each menu is a 350-byte record starting at rawdata 35, right after the 23 header
            // bytes 12 to 34. Flags sit at +0 and +1, the 21-byte caption at +2, ten 21-byte
            // prompts from +23, esc at +233, next targets at +234 to +243, and three flags at +244
            // to +246. Menu 2 therefore starts at 35 + 2 * 350 = 735.
            int offset = 35, delta = 350;
            for (i = 0; i < zacFile.menu.Length; i++)
            {
                j = (int)(offset + i * delta);
                rawdata[j] = zacFile.menu[i].font_size;
                rawdata[j + 1] = zacFile.menu[i].caption_enable;
                Array.Copy(zacFile.menu[i].caption, 0, rawdata, j + 2, 21);
                for (k = 0; k < 10; k++)
                {
                    Array.Copy(zacFile.menu[i].item[k].prompt, 0, rawdata, j + 23 + k * 21, 21);
                    rawdata[j + 234 + k] = zacFile.menu[i].item[k].next;
                }
                rawdata[j + 233] = zacFile.menu[i].esc;
                rawdata[j + 244] = zacFile.menu[i].save_caption;
                rawdata[j + 245] = zacFile.menu[i].save_selected_item;
                rawdata[j + 246] = zacFile.menu[i].pass_down;
            }
            // Each lookup record is 122 bytes starting at 15685. 16-bit values are split with
            // BitConverter, whose byte order follows the machine, low byte first on little-endian.
            // For example total_length 300 (0x012C) puts 0x2C at +0 and 0x01 at +120, and item
            // offsets are split the same way between +3..+10 and +112..+119.
            offset = 15685; delta = 122;
            byte[] bty = new Byte[0];
            for (k = 0; k < zacFile.lookup.Length; k++)
            {
                bty = new Byte[0];
                j = (int)(offset + k * delta);
                bty = BitConverter.GetBytes(zacFile.lookup[k].total_length);
                rawdata[j] = bty[0];
                rawdata[j + 120] = bty[1];
                rawdata[j + 1] = zacFile.lookup[k].number_of_field;
                rawdata[j + 2] = zacFile.lookup[k].key_field;
                for (int n = 0; n < 8; n++)
                {
                    bty = BitConverter.GetBytes(zacFile.lookup[k].item[n].offset);
                    rawdata[j + 3 + n] = bty[0];
                    rawdata[j + 112 + n] = bty[1];
                    rawdata[j + 11 + n] = zacFile.lookup[k].item[n].length;
                }
                rawdata[j + 19] = zacFile.lookup[k].delimiter;
                rawdata[j + 20] = zacFile.lookup[k].can_be_uploaded;
                rawdata[j + 21] = zacFile.lookup[k].input_no_match;
                rawdata[j + 22] = zacFile.lookup[k].record_wrong;
                rawdata[j + 23] = zacFile.lookup[k].only_read_data_once;
                rawdata[j + 121] = zacFile.lookup[k].trim_space;
               
            }
            // Each form record is 1215 bytes starting at 3535, so form 1 starts at 4750. Header
            // and stamp bytes sit at +0 to +20. Per-item arrays of eight bytes follow (variable at
            // +21, data_type at +29), then 21-byte prompts from +37, 10-byte init, prefix and
            // suffix values, 6-byte leading codes, cdv at +1015 and the four fn bytes at +1023.
            offset = 3535; delta = 1215;
            for (i = 0; i < zacFile.form.Length; i++)
            {
                j = (int)(offset + i * delta);
                rawdata[j] = zacFile.form[i].font_size;
                rawdata[j + 1] = zacFile.form[i].esc;
                rawdata[j + 2] = zacFile.form[i].next;
                rawdata[j + 19] = zacFile.form[i].record;
                rawdata[j + 20] = zacFile.form[i].lookup;
                rawdata[j + 3] = zacFile.form[i].stamp_index;
                for (k = 0; k < 4; k++)
                    rawdata[j + 1023 + k] = zacFile.form[i].fn[k];
                //stamp
                rawdata[j + 4] = zacFile.form[i].stamp.dt_separate_enable;
                // dt_separate sits at +1059, apart from the other stamp bytes at +4 to +17.
                rawdata[j + 1059] = zacFile.form[i].stamp.dt_separate;
                rawdata[j + 5] = zacFile.form[i].stamp.year_enable;
                rawdata[j + 6] = zacFile.form[i].stamp.year_format;
                rawdata[j + 7] = zacFile.form[i].stamp.month_enable;
                rawdata[j + 8] = zacFile.form[i].stamp.day_enable;
                rawdata[j + 9] = zacFile.form[i].stamp.date_separator_enable;
                rawdata[j + 10] = zacFile.form[i].stamp.date_separator;
                rawdata[j + 12] = zacFile.form[i].stamp.date_style;
                rawdata[j + 13] = zacFile.form[i].stamp.hour_enable;
                rawdata[j + 14] = zacFile.form[i].stamp.minute_enable;
                rawdata[j + 15] = zacFile.form[i].stamp.second_enable;
                rawdata[j + 16] = zacFile.form[i].stamp.time_separator_enable;
                rawdata[j + 17] = zacFile.form[i].stamp.time_separator;

                for (k = 0; k < 8; k++)
                {
                    rawdata[j + 21 + k] = zacFile.form[i].item[k].variable;
                    rawdata[j + 29 + k] = zacFile.form[i].item[k].data_type;
                    Array.Copy(zacFile.form[i].item[k].prompt, 0, rawdata, j + 37 + k * 21, 21);
                    rawdata[j + 205 + k] = zacFile.form[i].item[k].input_type;
                    rawdata[j + 213 + k] = zacFile.form[i].item[k].min;
                    rawdata[j + 221 + k] = zacFile.form[i].item[k].max;
                    rawdata[j + 229 + k] = zacFile.form[i].item[k].fix_data_enable;
                    rawdata[j + 237 + k] = zacFile.form[i].item[k].fix_data_length;
                    rawdata[j + 245 + k] = zacFile.form[i].item[k].aligns;
                    rawdata[j + 253 + k] = zacFile.form[i].item[k].init_value_enable;
                    Array.Copy(zacFile.form[i].item[k].init_value, 0, rawdata, j + 261 + k * 10, 10);
                    rawdata[j + 341 + k] = zacFile.form[i].item[k].add_prefix_enable;
                    Array.Copy(zacFile.form[i].item[k].add_prefix_code, 0, rawdata, j + 349 + k * 10, 10);
                    rawdata[j + 429 + k] = zacFile.form[i].item[k].add_suffix_enable;
                    Array.Copy(zacFile.form[i].item[k].add_suffix_code, 0, rawdata, j + 437 + k * 10, 10);
                    rawdata[j + 605 + k] = zacFile.form[i].item[k].input_mask;
                    rawdata[j + 517 + k] = zacFile.form[i].item[k].read_partial_barcode;
                    rawdata[j + 525 + k] = zacFile.form[i].item[k].start_position;
                    rawdata[j + 533 + k] = zacFile.form[i].item[k].max_length;
                    rawdata[j + 541 + k] = zacFile.form[i].item[k].check_leading_enable;
                    Array.Copy(zacFile.form[i].item[k].check_leading_code, 0, rawdata, j + 549 + k * 6, 6);
                    rawdata[j + 1015 + k] = zacFile.form[i].item[k].cdv;
                    rawdata[j + 597 + k] = zacFile.form[i].item[k].auto_enter;
                }
            }

            // Runs last, once rawdata and newSettings hold every value written above, because
            // PackageRawdata copies from both.
            PackageRawdata(rawdata, newSettings);
        }

        /// <summary>
        /// Records the port and the selected baud rate text (for example "57600") on the UI thread,
        /// clears the message and the bar, switches the controls to download mode and starts the
        /// worker.
        /// </summary>
        private void btnSend_Click(object sender, EventArgs e)
        {
            ReleaseFocus();
            tsbMain.Value = 0;
            COM = cbxComport.Text;
            BaudRate = int.Parse(cbxBaudrate.Text);
            lblMsg.Text = "";
            ControlStatus(false);
            bgwRemote.RunWorkerAsync();
        }

        /// <summary>
        /// Only sets the flag. The worker notices it before sending the next frame, so a frame
        /// already in progress finishes first, and the flag is not checked during the handshake.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            exitDownload = true;
        }

        /// <summary>
        /// Runs on the worker thread. It opens the port at 9600, optionally runs the cradle
        /// exchange, switches to BaudRate with RTS and DTR on, sends cmdVersion and checks a 5-byte
        /// reply, sends one of two start commands and waits for a 4-byte acknowledgement, then
        /// sends package in frames. nCurrent tracks progress: 0 means continue, -1 cancelled, -2 an
        /// unexpected reply, -3 no reply. Each failure is reported through ReportProgress with a
        /// message and skips the later stages.
        /// </summary>
        private void bgwRemote_DoWork(object sender, DoWorkEventArgs e)
        {
            byte[] cmdVersion = new Byte[8] {0x56, 0x45, 0x52, 0x53, 0x49, 0x4F, 0x4E, 0x0D};
            byte[] cmdCipher = new Byte[7] {0x43, 0x49, 0x50, 0x48, 0x45, 0x52, 0x0D};
            byte[] newApp = new Byte[7] { 0x5A, 0x45, 0x42, 0x45, 0x58, 0x2E, 0x80};
            int[] BaudRateList = new int[5] { 115200,57600,38400,19200,9600 };
            byte[] cmdIrCradle= new byte[4] { 0x0F, 0x07, 0x33, 0x51 };
            byte[] IR_ACK = new byte[4] { 0x41, 0x43, 0x4B, 0x0D };
            byte[] IR_NAK = new byte[4] { 0x4E, 0x41, 0x4B, 0x0D };
            byte[] IR_RESPONSE1 = new byte[5] { 0x56, 0x5A, 0x39, 0x4B, 0x0D };
            byte[] IR_RESPONSE2 = new byte[5] { 0x56, 0x31, 0x30, 0x36, 0x0D };

            // Holds every frame, built before sending starts, so a resend after NAK reuses the
            // same bytes.
            List<byte[]> cmdPackage = new List<byte[]>();

            bool useCypher = true;
            int BufLen = 30000;
            int FI_num = 23;
            int nCurrent=0;
            int nDone=0;
            int nTotal=0;

            exitDownload = false;
            if (PortOpen(COM, 9600, Parity.None, 8, StopBits.One, false, false))
            {
                if (useCradleIR == 1) // Use Cradle IR Setting
                {
                    // Byte 2 of cmdIrCradle follows the chosen BaudRate; any rate not listed, such
                    // as 9600, takes the default value.
                    switch (BaudRate)
                    {
                        case 115200: cmdIrCradle[2] = 0x36; break;
                        case 57600: cmdIrCradle[2] = 0x35; break;
                        case 38400: cmdIrCradle[2] = 0x34; break;
                        case 19200: cmdIrCradle[2] = 0x33; break;
                        default: cmdIrCradle[2] = 0x32; break;
                    }
                    
                    // Starts at -3 and probes each rate in BaudRateList from 115200 down, sending
                    // only the first command byte and waiting 300 ms for one byte. An echo equal
                    // to that byte sends the other three bytes and sets 0. Any other byte stops
                    // with -2, and no reply at any rate leaves -3.
                    nCurrent = -3;
                    for (int i = 0; i < BaudRateList.Length; i++)
                    {
                        hComm.BaudRate = BaudRateList[i];
                        WritePort(cmdIrCradle, 0, 1);
                        ReadPort(ref g_cReceBuf, 300, 1, false);
                        if (g_cReceBuf.Length > 0)
                        {
                            if (g_cReceBuf[0] == 0x0F)
                            {
                                nCurrent = 0;
                                WritePort(cmdIrCradle, 1, 3);
                                System.Threading.Thread.Sleep(5);
                                break;
                            }
                            else
                            {
                                bgwRemote.ReportProgress(nCurrent = -2, "Received data with errors[0] !!");
                                break;
                            }
                        }
                    }
                    if (nCurrent == -3)
                        bgwRemote.ReportProgress(nCurrent, "The device has not responsed!!");
                }
                
                if (nCurrent ==0)
                {
                    // The data phase runs at the selected BaudRate with RTS and DTR raised. The
                    // version reply sets the mode: a match with IR_RESPONSE1 keeps useCypher true,
                    // a match with IR_RESPONSE2 turns it off, anything else is an error, and fewer
                    // than 5 bytes within 500 ms counts as no reply.
                    hComm.BaudRate = BaudRate;
                    hComm.RtsEnable = true;
                    hComm.DtrEnable = true;
                    System.Threading.Thread.Sleep(5);
                    bgwRemote.ReportProgress(nCurrent, "Ready to start send application!!");
                    WritePort(cmdVersion, 0, cmdVersion.Length);
                    ReadPort(ref g_cReceBuf, 500, 5, false);
                    if (g_cReceBuf.Length >= 5)
                    {
                        if (!memcmp(IR_RESPONSE1, 0, g_cReceBuf, 0, 5))
                        {
                            if (memcmp(IR_RESPONSE2, 0, g_cReceBuf, 0, 5))
                                useCypher = false;
                            else
                                bgwRemote.ReportProgress(nCurrent = -2, "Send application error !!");
                        }
                    }
                    else
                        bgwRemote.ReportProgress(nCurrent = -3, "The device has not responsed!!");

                    if (nCurrent == 0)
                    {
                        // The start command depends on useCypher: newApp when true, cmdCipher when
                        // false. Either one must be answered with IR_ACK within 500 ms.
                        if (useCypher)
                            WritePort(newApp, 0, newApp.Length);
                        else
                            WritePort(cmdCipher, 0, cmdCipher.Length);
                        ReadPort(ref g_cReceBuf, 500, 4, false);
                        if (g_cReceBuf.Length >= 4)
                        {
                            if (!memcmp(IR_ACK, 0, g_cReceBuf, 0, 4))
                                bgwRemote.ReportProgress(nCurrent = -2, "Send application error !!");
                        }
                        else
                            bgwRemote.ReportProgress(nCurrent = -3, "The device has not responsed!!");
                    }
                }

                if (nCurrent == 0)
                {
                   // Frames carry 100 data bytes, so 32,700 bytes give 327 frames and 30000 give
                   // 300. r adds one frame for a remainder, and both of these lengths divide
                   // evenly.
                   nTotal = 0; nDone = 0; FI_num = 0; nCurrent = 0;
                   int delta = 100;
                   cmdPackage.Clear();
                   BufLen = useCypher ? package.Length : 30000;
                   int n = BufLen / delta;
                   int r = (BufLen % delta == 0) ? 0 : 1;
                   nTotal = n + r;
                   //..Create command package
                   for (int i = 0; i < nTotal; i++)
                   {
                       // Each 103-byte frame holds 100 package bytes, then their 16-bit sum with
                       // the high byte first, then a sequence byte. The sum wraps at 65536: 100
                       // bytes of 0xFF add up to 25500 = 0x639C, sent as 0x63, 0x9C. tempData[1]
                       // is the high byte on a little-endian machine.
                       byte[] package2 = new Byte[delta + 3];
                       byte[] tempData = new Byte[2];
                       ushort checksum = 0;
                       Array.Copy(package, nDone, package2, 0, delta);
                       for (int j = 0; j < delta; j++)
                           checksum += package2[j];
                       tempData = BitConverter.GetBytes(checksum);
                       package2[delta] = tempData[1];
                       package2[delta + 1] = tempData[0];
                       package2[delta + 2] = (byte)FI_num;
                       nDone += delta;
                       FI_num++;
                       cmdPackage.Add(package2);
                       // The sequence byte counts from 0 to 255 and then restarts, so frame 256 is
                       // numbered 0 again.
                       if (FI_num > 255)
                           FI_num = 0x00;
                   }
                   UpdateProgress(nTotal, 0);
                   // Each frame waits for a 4-byte reply, allowing up to 3000 ms between bytes.
                   // IR_ACK moves the bar and continues to the next frame. IR_NAK steps k back so
                   // the loop's k++ sends the same frame again. Anything else, or no reply, ends
                   // the transfer with -3. Cancel is checked only at the start of each pass.
                   for (int k = 0; k < cmdPackage.Count; k++)
                   {
                       if (exitDownload)
                       {
                           nCurrent = -1;
                           break;
                       }
                       WritePort(cmdPackage[k], 0, cmdPackage[k].Length);
                       ReadPort(ref g_cReceBuf, 3000, 4, false);
                       if (g_cReceBuf.Length >= 4)
                       {
                           if (memcmp(IR_ACK, 0, g_cReceBuf, 0, 4))
                           {
                               bgwRemote.ReportProgress(k + 1, "Send package " + (k+1).ToString() + "/" + cmdPackage.Count.ToString());
                               continue;
                           }
                           else if (memcmp(IR_NAK, 0, g_cReceBuf, 0, 4))
                           {
                               k--;
                               continue;
                           }
                           else
                           {
                               bgwRemote.ReportProgress(nCurrent = -3, "Received data with error - " + (k + 1).ToString() + " !!");
                               break;
                           }
                       }
                       else
                       {
                           bgwRemote.ReportProgress(nCurrent = -3, "The device has not responsed - " + (k + 1).ToString() + " !!");
                           break;
                       }
                   }
                }

                // A cancel reports its own message even when a failure came first; the completion
                // message requires nCurrent to still be 0.
                if (exitDownload)
                    bgwRemote.ReportProgress(0, "Exit send application!!");
                else if (nCurrent == 0)
                    bgwRemote.ReportProgress(0, "Send application completed !!");
            }
            else
            {
                // Reports -1 with a message. ProgressChanged moves the bar only for positive
                // values, so only the label changes.
                bgwRemote.ReportProgress(-1, "Port open failed !!");
            }
            // Closes the port on each path through DoWork that returns normally, failures
            // included.
            PortClose();
        }

        /// <summary>
        /// Runs on the UI thread. The bar moves only for values from 1 to its Maximum, which are
        /// the frame numbers after UpdateProgress set the range; 0 and the negative status codes
        /// only change lblMsg. Each ReportProgress call in DoWork passes a message, which
        /// UserState.ToString requires.
        /// </summary>
        private void bgwRemote_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            string str = e.UserState.ToString();
            if ((e.ProgressPercentage > 0) && (e.ProgressPercentage <= tsbMain.Maximum))
                tsbMain.Value = e.ProgressPercentage;
            lblMsg.Text = str;
        }

        /// <summary>
        /// Re-enables the settings box and hides Cancel whatever the outcome; the outcome itself
        /// has already been shown through lblMsg.
        /// </summary>
        private void bgwRemote_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            ControlStatus(true);
            ReleaseFocus();
        }
    }
}
