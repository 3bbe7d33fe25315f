// Stand-in for WMI (System.Management), which this platform lacks and Mono does not implement:
// only the members frmBTMessage calls to find a paired device's COM port, i.e. a query of the
// class Win32_SerialPort and each port's DeviceID and PNPDeviceID. On Windows, turning on the
// SerialPort service of a paired device makes the Bluetooth stack create a COM port; here the
// ports are those of the Bluetooth stand-in (InTheHand.cs), worked out when Get() runs: one for
// each paired device whose SerialPort service is on. They are numbered COM3, COM4, ... in the
// order their service was first turned on (a number stays with its device for the process).
// DeviceID is the COM name; PNPDeviceID holds the address as BluetoothAddress.ToString() gives it.
using System;
using System.Collections.Generic;
using InTheHand.Net.Bluetooth;

namespace System.Management
{
    public class ObjectQuery
    {
    }

    public class SelectQuery : ObjectQuery
    {
        /// <summary>Only a class name is understood, not a WQL statement.</summary>
        public SelectQuery(string className)
        {
            ClassName = className;
        }

        public string ClassName { get; private set; }
    }

    public class ManagementObjectSearcher
    {
        private readonly ObjectQuery query;

        public ManagementObjectSearcher(ObjectQuery query)
        {
            this.query = query;
        }

        /// <summary>The instances of the queried class; only Win32_SerialPort is known.</summary>
        public ManagementObjectCollection Get()
        {
            SelectQuery select = query as SelectQuery;
            if (select == null || select.ClassName != "Win32_SerialPort")
                throw new NotSupportedException("Only Win32_SerialPort is stood in for.");
            List<ManagementObject> ports = new List<ManagementObject>();
            lock (Stack.Paired)
            {
                for (int i = 0; i < Stack.SerialPorts.Count; i++)
                {
                    string key = Stack.SerialPorts[i];
                    List<Guid> services;
                    if (Stack.Paired.ContainsKey(key) && Stack.Services.TryGetValue(key, out services) && services.Contains(BluetoothService.SerialPort))
                        ports.Add(new ManagementObject("COM" + (3 + i), "BTHENUM\\{" + BluetoothService.SerialPort.ToString().ToUpper() + "}\\" + key));
                }
            }
            return new ManagementObjectCollection(ports);
        }
    }

    public class ManagementObjectCollection : IEnumerable<ManagementObject>
    {
        private readonly List<ManagementObject> objects;

        internal ManagementObjectCollection(List<ManagementObject> objects)
        {
            this.objects = objects;
        }

        public IEnumerator<ManagementObject> GetEnumerator()
        {
            return objects.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class ManagementObject
    {
        private readonly string deviceID;
        private readonly string pnpDeviceID;

        internal ManagementObject(string deviceID, string pnpDeviceID)
        {
            this.deviceID = deviceID;
            this.pnpDeviceID = pnpDeviceID;
        }

        /// <summary>Only "DeviceID" and "PNPDeviceID" are known.</summary>
        public object GetPropertyValue(string propertyName)
        {
            if (propertyName == "DeviceID")
                return deviceID;
            if (propertyName == "PNPDeviceID")
                return pnpDeviceID;
            throw new NotSupportedException("Property not stood in for: " + propertyName);
        }
    }
}
