/*
 * Shows a small borderless progress window while a Bluetooth serial device is paired and its
 * virtual COM port is found. On load it starts a worker thread. Mode 1 runs Connect, which
 * re-pairs the device at deviceMAC with devicePIN, and mode 0 runs Master, which waits for a
 * device to come into range and pairs it with a fixed PIN. Both paths enable the serial port
 * service and poll WMI through searchComport for the port. They store the outcome in deviceCom,
 * deviceComplete and BT_Dongle, fill the progress bar and close the form through Exit. Worker code
 * reaches the controls only through displayProgress and Exit, which marshal to the UI thread.
 */
using System;
using System.Windows.Forms;
using CalverioNCIDS;
using System.Management;
using System.Collections.Generic;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading;
using System.Linq;
using InTheHand.Net;
using InTheHand.Net.Bluetooth;
using InTheHand.Net.Sockets;

namespace RenraTro
{
    public partial class frmBTMessage : Form
    {
        /// <summary>
        /// The coordinates go into the static X and Y, which the Load handler applies; because they
        /// are static, every instance shares them.
        /// </summary>
        public frmBTMessage(int LocationX, int LocationY)
        {
            InitializeComponent();

            X = LocationX;
            Y = LocationY;
        }

        public string deviceMAC = "";
        public string devicePIN = "";
        public string deviceCom = "";
        private SerialPort BT_Ports = new SerialPort();

        /// <summary>
        /// MAC and PIN are read by Connect and BT_mode by Load, so they must be set before the form
        /// is shown.
        /// </summary>
        public string MAC { get { return deviceMAC; } set { deviceMAC = value; } }

        public string PIN { get { return devicePIN; } set { devicePIN = value; } }

        public string COM { get { return deviceCom; } set { deviceCom = value; } }

        public bool isComplete { get { return deviceComplete; } set { deviceComplete = value; } }

        public string BT_Device_Name { get { return BTDN; } set { BTDN = value; } }

        public SerialPort BT_comport { get { return BT_Ports; } set { BT_Ports = value; } }
        
        public bool Dongle { get { return BT_Dongle; } set { BT_Dongle = value; } }
        
        /// <summary>
        /// LocationX and LocationY move the form directly, but Load later moves it to the static X
        /// and Y.
        /// </summary>
        public int LocationX { get { return this.Left; } set { this.Left = value; } }
        
        public int LocationY { get { return this.Top; } set { this.Top = value; } }
        
        public int BT_mode { get { return BT_Mode; } set { BT_Mode = value; } }

        /// <summary>
        /// Added to the progress bar at each step. Connect adds it up to five times, 80 in all,
        /// which stays within the bar's default Maximum of 100 before the final fill.
        /// </summary>
        public int Percentage = 16;
        /// <summary>
        /// 1 selects Connect and 0 selects Master; Load creates a thread only for these two values.
        /// </summary>
        public int BT_Mode = -1;
        
        public static int X;
        public static int Y;
        private Thread btThread;
        private BluetoothDeviceInfo binfo;
        private BluetoothWin32Events MyBTWin32Events;
        public string BTDN;
        public bool deviceComplete;
        public bool BT_Dongle;

        private void frmBTMessage_Load(object sender, EventArgs e)
        {
            this.Left = X; 
            this.Top = Y; 

            if(BT_Mode == 1)
                btThread = new Thread(Connect);
            else if(BT_Mode == 0)
                btThread = new Thread(Master);
            btThread.Start();            
        }
        private delegate void viewmessage(string message, int value);
        private delegate void CloseBT();

        /// <summary>
        /// Runs on btThread. Removing the existing pairing first forces a new pairing with
        /// devicePIN even when the device was paired before. Any exception in the sequence is
        /// swallowed and leaves deviceComplete and BT_Dongle unchanged, and the bar is still filled
        /// and the form closed.
        /// </summary>
        public void Connect()
        {
            CloseBT delg = new CloseBT(Exit);
            List<string> COM = new List<string>();
            Guid serialUUID = BluetoothService.SerialPort;
            
            // Without a Bluetooth radio, BT_Dongle is cleared and the form closes at once;
            // deviceComplete is left unchanged.
            if(!BluetoothRadio.IsSupported)
            {
                MessageBox.Show("No Bluetooth Available... did you forget the dongle ?\r\n\r\n沒有偵測到藍牙功能... 是否有開啟電腦的藍牙功能 ?",
                                "System Message",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning);
                BT_Dongle = false;
                delg();
                return;
            }

            try
            {
                displayProgress("Remove device ....", Percentage);
                BluetoothSecurity.RemoveDevice(BluetoothAddress.Parse(deviceMAC));
                displayProgress("Setting device ....", Percentage);
                BluetoothSecurity.PairRequest(BluetoothAddress.Parse(deviceMAC), devicePIN);

                binfo = new BluetoothDeviceInfo(BluetoothAddress.Parse(deviceMAC));
                BTDN = binfo.DeviceName.ToString();

                displayProgress("Device  connect ....", Percentage);
                binfo.SetServiceState(serialUUID, true);

                displayProgress("Search comport....", Percentage);
                COM = searchComport(deviceMAC, 30000);
                // Only the first matching port is kept. Four earlier steps added 16 each, so this
                // step brings the bar from 64 to 80.
                if (COM.Count() >= 1)
                {
                    deviceCom = COM[0];
                    deviceComplete = true;
                    BT_Dongle = true;
                    displayProgress("Connect CompPrt.... [" + deviceCom + " ]", Percentage);
                }
                else
                {
                    deviceComplete = false;
                    MessageBox.Show("search fail !!", "System message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    BT_Dongle = false;
                }
            }
            catch
            {
                
            }

            // Adds whatever is left so the bar reaches its Maximum: after a found port at 80 this
            // adds 20, and after a failed search at 64 it adds 36.
            displayProgress("", pbrCompare.Maximum - pbrCompare.Value);
            
            delg();
        }

        /// <summary>
        /// Only subscribes and returns, so btThread ends at once and the pairing runs later in
        /// MyBTWin32Events_InRange. Without a primary radio nothing is subscribed.
        /// </summary>
        public void Master()
        {
            if (BluetoothRadio.PrimaryRadio != null)
            {
                MyBTWin32Events = BluetoothWin32Events.GetInstance();
                MyBTWin32Events.InRange += MyBTWin32Events_InRange;
            }
        }

        /// <summary>
        /// The first call re-posts itself to the UI thread with BeginInvoke and returns. The rest
        /// of the handler, including the port search of up to 30 seconds, therefore runs on the UI
        /// thread.
        /// </summary>
        private void MyBTWin32Events_InRange(object sender, BluetoothWin32RadioInRangeEventArgs e)
        {
            CloseBT delg = new CloseBT(Exit);
            if (this.InvokeRequired)
            {
                this.BeginInvoke(new EventHandler<BluetoothWin32RadioInRangeEventArgs>(MyBTWin32Events_InRange),
                        new object[] { sender, e }
                );
                return;
            }

            List<string> COM = new List<string>();
            string pin = "12345678";          //default pin value

            Guid serialUUID = BluetoothService.SerialPort;

            // Pairs the device that just came into range with the fixed PIN in pin; deviceMAC and
            // devicePIN are not used in this mode.
            BluetoothSecurity.PairRequest(BluetoothAddress.Parse(e.Device.DeviceAddress.ToString()), pin);

            BluetoothDeviceInfo binfo = new BluetoothDeviceInfo(BluetoothAddress.Parse(e.Device.DeviceAddress.ToString()));
            binfo.SetServiceState(serialUUID, true);

            displayProgress("Search comport....", Percentage);
            COM = searchComport(e.Device.DeviceAddress.ToString(), 30000);
            if (COM.Count() >= 1)
            {
                deviceCom = COM[0];
                deviceComplete = true;
                BT_Dongle = true;
            }
            else
            {
                deviceComplete = false;
                MessageBox.Show("search fail !!", "System message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                BT_Dongle = false;
            }

            // Unsubscribing before the form closes stops later in-range devices from starting
            // another pairing.
            MyBTWin32Events.InRange -= MyBTWin32Events_InRange;
            displayProgress("", pbrCompare.Maximum - pbrCompare.Value);
            pbrCompare.Maximum = 0;
            delg();
        }

        /// <summary>
        /// Searches the comport.
        /// </summary>
        /// <param name="Mac">new mac value</param>
        /// <param name="recTimeOut">recv timeout</param>
        /// <returns></returns>
        public List<String> searchComport(string Mac, int recTimeOut)
        {

            // Polls the WMI Win32_SerialPort class until a port whose PNPDeviceID contains Mac in
            // upper case appears or recTimeOut milliseconds pass. Each pass collects the DeviceID
            // of every match, the first pass with any match returns them, and a timeout returns an
            // empty list.
            List<string> list = new List<string>();
            list.Clear();

            Stopwatch t1 = new Stopwatch();
            Stopwatch t2 = new Stopwatch();

            t1.Reset();
            t1.Start();

            SelectQuery search = new SelectQuery("Win32_SerialPort");
            ManagementObjectSearcher searcher = new ManagementObjectSearcher(search);

            t2.Reset();
            t2.Start();

            // The query is rerun with no pause between passes until a match appears or the time
            // runs out; with recTimeOut 30000 the loop stops after 30 seconds.
            while (t1.ElapsedMilliseconds < recTimeOut)
            {

                foreach (ManagementObject share in searcher.Get())
                {
                    object valuePath = share.GetPropertyValue("DeviceID");
                    object valueName = share.GetPropertyValue("PNPDeviceID");
                    // Matching is a plain substring test, so the upper-cased Mac text must appear
                    // verbatim inside PNPDeviceID.
                    if (valueName.ToString().IndexOf(Mac.ToUpper()) > -1)
                    {
                        list.Add(valuePath.ToString());
                    }
                }

                if (list.Count > 0)
                {
                    return list;
                }

            }

            t1.Stop();
            t2.Stop();

            return list;
        }

        /// <summary>
        /// From the worker thread, Invoke runs the update on the UI thread and waits for it. Value
        /// is added to the bar, not assigned, so a total above Maximum makes the ProgressBar throw
        /// ArgumentOutOfRangeException.
        /// </summary>
        public void displayProgress(string message, int Value)
        {
            if (this.InvokeRequired)
            {
                this.Invoke(new viewmessage(this.displayProgress), new object[] { message, Value });
                return;
            }

            lblMessage.Text = message;
            pbrCompare.Value += Value;
        }

        /// <summary>
        /// Marshals to the UI thread, aborts btThread and closes the form; it is the last step of
        /// both Connect and the in-range handler.
        /// </summary>
        public void Exit()
        {
            if (this.InvokeRequired)
            {
                this.Invoke(new CloseBT(this.Exit));
                return;
            }
            btThread.Abort();
            this.Close();
        }
    }
}
