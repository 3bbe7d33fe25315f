using System;
using System.Threading;

namespace YModemNET_Rev_3
{
	/// <summary>
	/// Reports a matching HID device present at start, then each arrival and removal, from a
	/// thread that looks at the hidraw folders twice a second.
	/// </summary>
	public class HidWatcher : IDisposable
	{
		public delegate void HID_DeviceEntryEventHandler(UInt32 VendorID, UInt32 ProductID, bool Entry);

		public event HID_DeviceEntryEventHandler HID_DeviceEntry;

		private bool running = false;

		public bool StartWatcher(uint vid, uint pid)
		{
			bool present = (Hidraw.Find(vid, pid) != null);

			if (present == true)
			{
				Raise(vid, pid, true);
			}

			running = true;

			Thread thread = new Thread(delegate()
			{
				while (running == true)
				{
					Thread.Sleep(500);

					bool now = (Hidraw.Find(vid, pid) != null);

					if ((running == true) && (now != present))
					{
						present = now;
						Raise(vid, pid, now);
					}
				}
			});

			thread.IsBackground = true;
			thread.Start();

			return true;
		}

		public void StopWatcher()
		{
			running = false;
		}

		public void Dispose()
		{
			StopWatcher();
		}

		private void Raise(uint vid, uint pid, bool entry)
		{
			try
			{
				if (HID_DeviceEntry != null)
				{
					HID_DeviceEntry(vid, pid, entry);
				}
			}
			catch (Exception)
			{
				// The form may be gone by the time a late change is reported.
			}
		}
	}
}
