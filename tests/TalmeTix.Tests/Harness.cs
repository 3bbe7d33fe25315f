using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using TalmeTix;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace TalmeTix.Tests
{
	/// <summary>
	/// Starts the device stand-in on /dev/ttyS71 (socat pty pair) for the whole run and clears the
	/// files the program keeps beside its executable (here: beside the test host).
	/// </summary>
	public class DeviceFixture : IDisposable
	{
		public const string Port = "/dev/ttyS71";
		public static readonly string Work = "/tmp/TalmeTixTests";
		public static readonly string Received = Path.Combine(Work, "received");
		public static readonly string HidFolder = Path.Combine(Work, "hidraw"); // the tests' App.config points here
		private readonly Process serial;

		public DeviceFixture()
		{
			// Files received in an earlier run are removed, so AssertReceived only compares files
			// sent in this run.
			if (Directory.Exists(Work))
			{
				Directory.Delete(Work, true);
			}

			Directory.CreateDirectory(Received);
			ClearAppFiles();
			serial = StartDevice("--serial " + Port);
		}

		public static Process StartDevice(string args)
		{
			// The search climbs from the test host folder through its parents until it finds a
			// folder that contains stubs.
			string dir = AppDomain.CurrentDomain.BaseDirectory;

			while (!Directory.Exists(Path.Combine(dir, "stubs")))
			{
				dir = Path.GetDirectoryName(dir);
			}

			ProcessStartInfo psi = new ProcessStartInfo("python3", Path.Combine(dir, "stubs/TalmeTixDevice/talmetix_device.py") + " " + args + " --out " + Received);
			psi.UseShellExecute = false;
			psi.RedirectStandardOutput = true;
			Process p = Process.Start(psi);
			Task<string> ready = p.StandardOutput.ReadLineAsync();
			Assert.True(ready.Wait(10000) && ready.Result == "ready", "device stand-in did not start");
			return p;
		}

		public static void StopDevice(Process p)
		{
			Process.Start("kill", p.Id.ToString()).WaitForExit();
			p.WaitForExit(5000);
		}

		public static void ClearAppFiles()
		{
			// File.Delete does nothing when Comm.Set is missing, so this also works on a clean
			// folder.
			File.Delete(Path.Combine(Application.StartupPath, "Comm.Set"));

			if (Directory.Exists(Path.Combine(Application.StartupPath, "language")))
			{
				Directory.Delete(Path.Combine(Application.StartupPath, "language"), true);
			}
		}

		public void Dispose()
		{
			StopDevice(serial);
			ClearAppFiles();
		}
	}

	/// <summary>
	/// xUnit creates one DeviceFixture for every class marked with [Collection("UI")] and disposes
	/// it after the last one.
	/// </summary>
	[CollectionDefinition("UI")]
	public class UiCollection : ICollectionFixture<DeviceFixture>
	{
	}

	/// <summary>
	/// Drives frmMain as the program does: private members by reflection, message boxes and the
	/// file dialog answered from a WinForms timer.
	/// </summary>
	public static class Ui
	{
		public static object Get(object o, string name)
		{
			// The field is looked up on the runtime type, so private controls of frmMain can be
			// reached by name.
			return o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(o);
		}

		public static T C<T>(frmMain f, string name)
		{
			return (T)Get(f, name);
		}

		public static object Call(object o, string name, params object[] args)
		{
			return o.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(o, args);
		}

		public static frmMain Start()
		{
			frmMain f = new frmMain();
			f.Show();
			// Pumping for 100 ms lets Load and Shown handlers run before the test reads the form.
			Pump(() => false, 100);
			return f;
		}

		public static void Close(frmMain f)
		{
			f.Close();
			f.Dispose();
			Pump(() => false, 100);
		}

		/// <summary>
		/// Returns true as soon as until holds, or false after ms milliseconds. DoEvents is needed
		/// because the tests run on the thread that owns the forms.
		/// </summary>
		public static bool Pump(Func<bool> until, int ms)
		{
			DateTime end = DateTime.Now.AddMilliseconds(ms);

			while (!until())
			{
				if (DateTime.Now > end)
				{
					return false;
				}

				Application.DoEvents();
				Thread.Sleep(10);
			}

			return true;
		}

		/// <summary>
		/// Runs act; message boxes get button answer clicked, a file dialog gets fileName opened.
		/// Returns the message box texts seen.
		/// </summary>
		public static List<string> Answer(Action act, string answer = "OK", string fileName = null)
		{
			List<string> texts = new List<string>();
			// A WinForms timer ticks on the UI thread, including inside the message loop a modal
			// box runs, so it can answer dialogs that act opens.
			System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
			t.Interval = 50;
			t.Tick += delegate
			{
				// ToArray takes a snapshot, because clicking a button closes a form and changes
				// OpenForms during the loop.
				foreach (Form f in Application.OpenForms.Cast<Form>().ToArray())
				{
					// These dialog classes are matched by type name and read through a private
					// field, because they are not public types.
					if (f.GetType().Name == "MessageBoxForm")
					{
						texts.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(f));
						Click(f, answer);
					}
					else if (f.GetType().Name == "DialogForm")
					{
						// The only plain ComboBox in DropDown style is taken as the file name box.
						// A null fileName clicks Cancel instead.
						All(f).OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = fileName;
						Click(f, fileName == null ? "Cancel" : "Open");
					}
				}
			};
			t.Start();

			try
			{
				act();
			}
			finally
			{
				// The timer is stopped in finally, so it cannot answer dialogs opened after act
				// returns, even when act throws.
				t.Stop();
				t.Dispose();
			}

			return texts;
		}

		private static void Click(Form f, string text)
		{
			// The & marking an access key is removed, so "&Yes" matches "Yes". A form without a
			// matching button is closed.
			Button b = All(f).OfType<Button>().FirstOrDefault(x => x.Text.Replace("&", "") == text);

			if (b != null)
			{
				b.PerformClick();
			}
			else
			{
				f.Close();
			}
		}

		/// <summary>
		/// Depth first, with each control before its children, so controls nested in panels and
		/// groups are found too.
		/// </summary>
		private static IEnumerable<Control> All(Control c)
		{
			foreach (Control x in c.Controls)
			{
				yield return x;

				foreach (Control y in All(x))
				{
					yield return y;
				}
			}
		}
	}
}
