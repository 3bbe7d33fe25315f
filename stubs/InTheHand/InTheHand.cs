// Stand-in for the Bluetooth stack (radio, pairing, device services, in-range events) that
// frmBTMessage uses through InTheHand.Net; this platform has no Bluetooth stack. Only the members
// frmBTMessage calls. The radio and the devices are what the file "bluetooth.txt" beside the
// program tells (read at each call; no file = no radio):
//   radio
//   device <address> <pin> <name>
// Pairing, removal and service states are kept for the process; InRange is raised once for each
// listed device when a handler subscribes.
using System;
using System.Collections.Generic;
using System.IO;
using System.Threading;

namespace InTheHand.Net
{
    public class BluetoothAddress
    {
        private readonly ulong value;

        private BluetoothAddress(ulong value)
        {
            this.value = value;
        }

        /// <summary>Accepts 12 hex digits, with or without ':' or '-' between the bytes.</summary>
        public static BluetoothAddress Parse(string text)
        {
            string hex = text.Replace(":", "").Replace("-", "");
            if (hex.Length != 12)
                throw new FormatException("Bluetooth address must be 12 hex digits: " + text);
            return new BluetoothAddress(Convert.ToUInt64(hex, 16));
        }

        public override string ToString()
        {
            return value.ToString("X12");
        }

        public override bool Equals(object obj)
        {
            return obj is BluetoothAddress && ((BluetoothAddress)obj).value == value;
        }

        public override int GetHashCode()
        {
            return value.GetHashCode();
        }
    }
}

namespace InTheHand.Net.Bluetooth
{
    using InTheHand.Net.Sockets;

    public static class BluetoothService
    {
        public static readonly Guid SerialPort = new Guid("00001101-0000-1000-8000-00805F9B34FB");
    }

    public class BluetoothRadio
    {
        public static bool IsSupported
        {
            get { return PrimaryRadio != null; }
        }

        public static BluetoothRadio PrimaryRadio
        {
            get
            {
                foreach (string[] line in Stack.Lines())
                    if (line[0] == "radio")
                        return new BluetoothRadio();
                return null;
            }
        }
    }

    /// <summary>The stack's state: the told devices, and what was done to them.</summary>
    internal static class Stack
    {
        internal static readonly Dictionary<string, string> Paired = new Dictionary<string, string>();
        internal static readonly Dictionary<string, List<Guid>> Services = new Dictionary<string, List<Guid>>();
        /// <summary>Addresses whose SerialPort service was turned on, in the order first turned on.</summary>
        internal static readonly List<string> SerialPorts = new List<string>();

        internal static IEnumerable<string[]> Lines()
        {
            string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bluetooth.txt");
            if (!File.Exists(file))
                yield break;
            foreach (string line in File.ReadAllLines(file))
            {
                string[] parts = line.Trim().Split(new char[] { ' ', '\t' }, 4, StringSplitOptions.RemoveEmptyEntries);
                if (parts.Length > 0)
                    yield return parts;
            }
        }

        /// <summary>The device line { "device", address, pin, name } of a told device, or null.</summary>
        internal static string[] Device(BluetoothAddress address)
        {
            foreach (string[] line in Lines())
                if (line[0] == "device" && line.Length > 2 && BluetoothAddress.Parse(line[1]).Equals(address))
                    return line;
            return null;
        }
    }

    public static class BluetoothSecurity
    {
        /// <summary>Forgets the pairing; false when the device was not paired.</summary>
        public static bool RemoveDevice(BluetoothAddress device)
        {
            lock (Stack.Paired)
                return Stack.Paired.Remove(device.ToString());
        }

        /// <summary>Pairs when there is a radio and the device is in range and its PIN matches.</summary>
        public static bool PairRequest(BluetoothAddress device, string pin)
        {
            string[] line = Stack.Device(device);
            if (BluetoothRadio.PrimaryRadio == null || line == null || line[2] != pin)
                return false;
            lock (Stack.Paired)
                Stack.Paired[device.ToString()] = pin;
            return true;
        }
    }

    public class BluetoothWin32RadioInRangeEventArgs : EventArgs
    {
        public BluetoothWin32RadioInRangeEventArgs(BluetoothDeviceInfo device)
        {
            Device = device;
        }

        public BluetoothDeviceInfo Device { get; private set; }
    }

    public class BluetoothWin32Events
    {
        private static BluetoothWin32Events instance;
        private EventHandler<BluetoothWin32RadioInRangeEventArgs> inRange;

        public static BluetoothWin32Events GetInstance()
        {
            if (instance == null)
                instance = new BluetoothWin32Events();
            return instance;
        }

        /// <summary>A new handler hears, on a worker thread, of each device in range.</summary>
        public event EventHandler<BluetoothWin32RadioInRangeEventArgs> InRange
        {
            add
            {
                inRange += value;
                ThreadPool.QueueUserWorkItem(delegate
                {
                    foreach (string[] line in Stack.Lines())
                        if (line[0] == "device" && line.Length > 2)
                            value(this, new BluetoothWin32RadioInRangeEventArgs(new BluetoothDeviceInfo(BluetoothAddress.Parse(line[1]))));
                });
            }
            remove { inRange -= value; }
        }
    }
}

namespace InTheHand.Net.Sockets
{
    using InTheHand.Net.Bluetooth;

    public class BluetoothDeviceInfo
    {
        public BluetoothDeviceInfo(BluetoothAddress address)
        {
            DeviceAddress = address;
        }

        public BluetoothAddress DeviceAddress { get; private set; }

        /// <summary>The told name; an unknown device shows its address, as Windows does.</summary>
        public string DeviceName
        {
            get
            {
                string[] line = Stack.Device(DeviceAddress);
                return (line != null && line.Length > 3) ? line[3] : DeviceAddress.ToString();
            }
        }

        /// <summary>Turns a service on or off on a paired device; throws for an unpaired one.</summary>
        public void SetServiceState(Guid service, bool state)
        {
            string key = DeviceAddress.ToString();
            lock (Stack.Paired)
            {
                if (!Stack.Paired.ContainsKey(key))
                    throw new InvalidOperationException("Device not paired: " + key);
                if (!Stack.Services.ContainsKey(key))
                    Stack.Services[key] = new List<Guid>();
                Stack.Services[key].Remove(service);
                if (state)
                    Stack.Services[key].Add(service);
                if (state && service == BluetoothService.SerialPort && !Stack.SerialPorts.Contains(key))
                    Stack.SerialPorts.Add(key);
            }
        }
    }
}
