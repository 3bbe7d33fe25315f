using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Threading;

namespace YModemNET_Rev_3
{
	/// <summary>
	/// Finds HID devices through the OS's hidraw class folders: each entry holds device/uevent
	/// with "HID_ID=bus:vendor:product" (hex) and uevent with "DEVNAME=" (relative to /dev). The
	/// folders come from the HidrawFolders setting (';' between folders).
	/// </summary>
	internal static class Hidraw
	{
		public const int REPORT_SIZE = 64;

		public static string Find(uint vid, uint pid)
		{
			string folders = ConfigurationManager.AppSettings["HidrawFolders"] ?? "/sys/class/hidraw";

			foreach (string folder in folders.Split(new char[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
			{
				if (Directory.Exists(folder) == false)
				{
					continue;
				}

				foreach (string entry in Directory.GetDirectories(folder))
				{
					string id = Value(Path.Combine(entry, "device/uevent"), "HID_ID");
					string[] part = (id == null) ? new string[0] : id.Split(':');

					if ((part.Length == 3) && (Convert.ToUInt32(part[1], 16) == vid) && (Convert.ToUInt32(part[2], 16) == pid))
					{
						return Path.Combine("/dev", Value(Path.Combine(entry, "uevent"), "DEVNAME") ?? Path.GetFileName(entry));
					}
				}
			}

			return null;
		}

		private static string Value(string file, string key)
		{
			try
			{
				foreach (string line in File.ReadAllLines(file))
				{
					if (line.StartsWith(key + "=") == true)
					{
						return line.Substring(key.Length + 1).Trim();
					}
				}
			}
			catch (IOException)
			{
			}

			return null;
		}
	}

	/// <summary>
	/// The bootloader exchange over a hidraw node. Each report is 64 bytes: a length byte and up
	/// to 63 data bytes (written behind report ID 0). A reader thread queues the received bytes.
	/// </summary>
	public class HidPort : YModem
	{
		private Queue<byte> queue = new Queue<byte>();
		private FileStream reader;
		private FileStream writer;
		private bool connected = false;

		public void ClearQueue()
		{
			lock (queue)
			{
				queue.Clear();
			}
		}

		/// <summary>
		/// 0 on success, 1 when no matching device is present, 2 when its node can't be opened.
		/// </summary>
		public int Connect(IntPtr hwnd, uint vid, uint pid)
		{
			string node = Hidraw.Find(vid, pid);

			if (node == null)
			{
				return 1;
			}

			try
			{
				reader = new FileStream(node, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1);
				writer = new FileStream(node, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1);
			}
			catch (Exception)
			{
				DisConnect();
				return 2;
			}

			connected = true;

			Thread thread = new Thread(ReadReports);
			thread.IsBackground = true;
			thread.Start(reader);

			return 0;
		}

		public void DisConnect()
		{
			connected = false;

			if (reader != null)
			{
				reader.Close();
				reader = null;
			}

			if (writer != null)
			{
				writer.Close();
				writer = null;
			}
		}

		public override void Dispose()
		{
			DisConnect();
		}

		private void ReadReports(object stream)
		{
			FileStream input = (FileStream)stream;
			byte[] report = new byte[Hidraw.REPORT_SIZE];
			int fill = 0;

			try
			{
				while (connected == true)
				{
					int n = input.Read(report, fill, report.Length - fill);

					if (n <= 0)
					{
						Thread.Sleep(10);
						continue;
					}

					fill += n;

					if (fill == report.Length)
					{
						lock (queue)
						{
							for (int i = 0; (i < report[0]) && (i < report.Length - 1); i++)
							{
								queue.Enqueue(report[i + 1]);
							}

							Monitor.PulseAll(queue);
						}

						fill = 0;
					}
				}
			}
			catch (Exception)
			{
			}
		}

		protected override void Write(byte[] data)
		{
			for (int offset = 0; offset < data.Length; offset += Hidraw.REPORT_SIZE - 1)
			{
				byte[] report = new byte[Hidraw.REPORT_SIZE + 1];
				int n = Math.Min(Hidraw.REPORT_SIZE - 1, data.Length - offset);

				report[1] = (byte)n;
				Array.Copy(data, offset, report, 2, n);
				writer.Write(report, 0, report.Length);
				writer.Flush();
			}
		}

		protected override int ReadByte(int ms)
		{
			DateTime end = DateTime.Now.AddMilliseconds(ms);

			lock (queue)
			{
				while (queue.Count == 0)
				{
					int left = (int)(end - DateTime.Now).TotalMilliseconds;

					if ((left <= 0) || (Monitor.Wait(queue, left) == false))
					{
						return -1;
					}
				}

				return queue.Dequeue();
			}
		}

		protected override void Discard()
		{
			ClearQueue();
		}
	}
}
