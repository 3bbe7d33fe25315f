using System;
using System.Collections.Generic;
using System.IO.Ports;

namespace YModemNET_Rev_3
{
	/// <summary>
	/// The bootloader exchange over a serial port.
	/// </summary>
	public class SerialPort : YModem
	{
		private System.IO.Ports.SerialPort port = new System.IO.Ports.SerialPort();

		/// <summary>
		/// Port names in the order the port combo box lists them.
		/// </summary>
		public void GetSerialPortNames(ref List<string> ports)
		{
			List<string> names = new List<string>(System.IO.Ports.SerialPort.GetPortNames());

			names.Sort(StringComparer.Ordinal);
			ports.Clear();
			ports.AddRange(names);
		}

		/// <summary>
		/// portNo is the index in the list GetSerialPortNames gives.
		/// </summary>
		public void SerialPortSetting(int portNo, int baud, Parity parity, int dataBits, StopBits stopBits)
		{
			List<string> ports = new List<string>();

			GetSerialPortNames(ref ports);

			if ((portNo >= 0) && (portNo < ports.Count))
			{
				port.PortName = ports[portNo];
			}

			port.BaudRate = baud;
			port.Parity = parity;
			port.DataBits = dataBits;
			port.StopBits = stopBits;
		}

		public bool PortOpen()
		{
			try
			{
				port.Open();
				port.DiscardInBuffer();
			}
			catch
			{
				return false;
			}

			return true;
		}

		public void PortClose()
		{
			if (port.IsOpen == true)
			{
				port.Close();
			}
		}

		public override void Dispose()
		{
			PortClose();
			port.Dispose();
		}

		/// <summary>
		/// Font files: 'F' asks the device to take a font, answered with ACK.
		/// </summary>
		public bool GetFontFormatRecognition(int ms)
		{
			Discard();
			Write(new byte[] { (byte)'F' });

			return WaitFor(ACK, ms);
		}

		protected override void Write(byte[] data)
		{
			port.Write(data, 0, data.Length);
		}

		protected override int ReadByte(int ms)
		{
			port.ReadTimeout = ms;

			try
			{
				return port.ReadByte();
			}
			catch (TimeoutException)
			{
				return -1;
			}
		}

		protected override void Discard()
		{
			port.DiscardInBuffer();
		}
	}
}
