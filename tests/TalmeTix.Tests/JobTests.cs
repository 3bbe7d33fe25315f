using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using TalmeTix;
using Xunit;

namespace TalmeTix.Tests
{
	[Collection("UI")]
	public class JobTests
	{
		private static readonly string AppDir = Application.StartupPath;

		public JobTests()
		{
			// xUnit builds a new instance for each test, so every test starts without Comm.Set and
			// without the language folder.
			DeviceFixture.ClearAppFiles();
		}

		private static string NewFile(string name, int length)
		{
			byte[] data = new byte[length];
			// Seeding Random with the length gives the same content for the same length. The
			// delete clears an earlier copy, so AssertReceived checks this run.
			new Random(length).NextBytes(data);
			string path = Path.Combine(DeviceFixture.Work, name);
			File.WriteAllBytes(path, data);
			File.Delete(Path.Combine(DeviceFixture.Received, name));
			return path;
		}

		private static frmMain StartOnPort()
		{
			frmMain f = Ui.Start();
			ComboBox port = Ui.C<ComboBox>(f, "cbxComport");
			// Choosing the port also writes Comm.Set, as the settings test shows.
			port.SelectedIndex = port.Items.IndexOf(DeviceFixture.Port);
			return f;
		}

		/// <summary>Presses Start on path and waits for the run to end; returns the last status text.</summary>
		private static string Upload(frmMain f, string path)
		{
			Ui.C<TextBox>(f, "txtBootLoadFile").Text = path;
			// Answer covers the click, so any message box Start opens is answered with OK.
			Ui.Answer(() => Ui.C<Button>(f, "btnStartBootLoad").PerformClick());
			// Start is enabled again only after the run ends, so the status text read next is the
			// final one. The wait is capped at 20 seconds.
			Assert.True(Ui.Pump(() => Ui.C<Button>(f, "btnStartBootLoad").Enabled, 20000));
			return Ui.C<Label>(f, "lblMsg").Text;
		}

		private static void AssertReceived(string path)
		{
			Assert.Equal(File.ReadAllBytes(path), File.ReadAllBytes(Path.Combine(DeviceFixture.Received, Path.GetFileName(path))));
		}

		[Fact]
		public void StartUp_makes_language_files_lists_ports_and_starts_the_usb_watcher()
		{
			frmMain f = Ui.Start();
			// The BOM and line ends are trimmed because the file may be written with either.
			Assert.Equal("0", File.ReadAllText(Path.Combine(AppDir, "language", "LANG.SET")).Trim('\uFEFF', '\r', '\n'));
			string[] lines = File.ReadAllLines(Path.Combine(AppDir, "language", "Default.LNG"));
			Assert.Contains("Start Boot Load = Start Boot Load", lines);
			Assert.Contains("Start Auto Upload = Start Auto Upload", lines);
			Assert.Contains(DeviceFixture.Port, Ui.C<ComboBox>(f, "cbxComport").Items.Cast<string>());
			Assert.True((bool)Ui.Get(f, "IsWatcherOpen"));
			Ui.Close(f);
		}

		[Fact]
		public void Clock_shows_the_time()
		{
			frmMain f = Ui.Start();
			// The status clock is polled for up to 3 seconds, because the date shows only after
			// the clock updates.
			Assert.True(Ui.Pump(() => Ui.C<ToolStripStatusLabel>(f, "tssClock").Text.StartsWith(DateTime.Now.ToString("yyyy/MM/dd")), 3000));
			Ui.Close(f);
		}

		[Fact]
		public void Serial_settings_are_saved_on_change_and_restored()
		{
			frmMain f = StartOnPort();
			ComboBox baud = Ui.C<ComboBox>(f, "cbxBaudrate"), parity = Ui.C<ComboBox>(f, "cbxParity");
			baud.SelectedIndex = baud.Items.IndexOf("38400");
			parity.SelectedIndex = parity.Items.IndexOf("Even");
			// The first five lines are port, baud rate, parity, data bits and stop bits; 8 and 1
			// were not changed, so they keep their default values.
			Assert.Equal(new[] { DeviceFixture.Port, "38400", "Even", "8", "1" }, File.ReadAllLines(Path.Combine(AppDir, "Comm.Set")).Select(l => l.Trim('\uFEFF')).ToArray());
			Ui.Close(f);

			f = Ui.Start();
			Assert.Equal(DeviceFixture.Port, Ui.C<ComboBox>(f, "cbxComport").Text);
			Assert.Equal("38400", Ui.C<ComboBox>(f, "cbxBaudrate").Text);
			Assert.Equal("Even", Ui.C<ComboBox>(f, "cbxParity").Text);
			// The static m_ComSetting is checked as well, so a restored value that reached only
			// the combo box would fail.
			Assert.Equal(38400, frmMain.m_ComSetting.Baudrate);
			Ui.Close(f);
		}

		[Fact]
		public void Port_list_is_refreshed_on_click()
		{
			frmMain f = Ui.Start();
			ComboBox port = Ui.C<ComboBox>(f, "cbxComport");
			port.Items.Clear();
			// The list is cleared first, so the port can only come back from the MouseDown
			// handler's refresh.
			Ui.Call(f, "cbxComport_MouseDown", port, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0));
			Assert.Contains(DeviceFixture.Port, port.Items.Cast<string>());
			Ui.Close(f);
		}

		[Fact]
		public void Browse_puts_the_chosen_file_on_top_of_the_saved_history()
		{
			string a = NewFile("a.bin", 10), b = NewFile("b.hex", 10);
			frmMain f = StartOnPort();
			Ui.Answer(() => Ui.C<Button>(f, "btnBrowse").PerformClick(), fileName: a);
			Ui.Answer(() => Ui.C<Button>(f, "btnBrowse").PerformClick(), fileName: b);
			Assert.Equal(b, Ui.C<TextBox>(f, "txtBootLoadFile").Text);
			// The history starts after the five serial lines, newest first.
			Assert.Equal(new[] { b, a }, File.ReadAllLines(Path.Combine(AppDir, "Comm.Set")).Skip(5).ToArray());
			// Paths added while the list is hidden keep one entry selected, so Delete removes one.
			Ui.C<Button>(f, "btnHistoricalPath").PerformClick();
			Ui.Answer(() => Ui.C<ToolStripMenuItem>(f, "tsmDelete").PerformClick(), "Yes");
			Assert.Single(File.ReadAllLines(Path.Combine(AppDir, "Comm.Set")).Skip(5));
			Ui.Close(f);
		}

		[Fact]
		public void Drag_drop_keeps_ten_paths_newest_first_and_moves_a_known_path_up()
		{
			frmMain f = StartOnPort();
			// Eleven paths go over the limit of ten, so h0, the oldest, drops out.
			string[] files = Enumerable.Range(0, 11).Select(i => NewFile("h" + i + ".bin", 10)).ToArray();
			Action<string> drop = p => Ui.Call(f, "txtBootLoadFile_DragDrop", null, new DragEventArgs(new DataObject(DataFormats.FileDrop, new[] { p }), 0, 0, 0, DragDropEffects.All, DragDropEffects.All));

			foreach (string p in files)
			{
				drop(p);
			}

			// This file is never created; dropping it leaves the history as it was.
			drop(Path.Combine(DeviceFixture.Work, "ignored.txt"));
			drop(files[5]);
			// After eleven drops the list is h10 down to h1. The known h5 moves to the top and the
			// rest keep their order without it.
			string[] expected = new[] { files[5], files[10], files[9], files[8], files[7], files[6], files[4], files[3], files[2], files[1] };
			Assert.Equal(expected, File.ReadAllLines(Path.Combine(AppDir, "Comm.Set")).Skip(5).ToArray());
			ListView lvw = Ui.C<ListView>(f, "lvwHistoricalPath");
			Assert.Equal(expected, lvw.Items.Cast<ListViewItem>().Select(i => i.SubItems[2].Text).ToArray());
			Assert.Equal(Enumerable.Range(1, 10).Select(i => i.ToString()), lvw.Items.Cast<ListViewItem>().Select(i => i.Text));
			Assert.Equal(files[5], Ui.C<TextBox>(f, "txtBootLoadFile").Text);
			Ui.Close(f);
		}

		[Fact]
		public void History_shows_picks_on_double_click_and_deletes_by_key_and_menu()
		{
			string[] files = Enumerable.Range(0, 4).Select(i => NewFile("d" + i + ".bin", 10)).ToArray();
			// The history is seeded directly in Comm.Set, so the form loads four paths at start.
			File.WriteAllLines(Path.Combine(AppDir, "Comm.Set"), new[] { DeviceFixture.Port, "9600", "None", "8", "1" }.Concat(files));
			frmMain f = Ui.Start();
			ListView lvw = Ui.C<ListView>(f, "lvwHistoricalPath");
			Ui.C<Button>(f, "btnHistoricalPath").PerformClick();
			Assert.True(lvw.Visible);

			lvw.SelectedItems.Clear();
			lvw.Items[2].Selected = true;
			// Picking moves files[2] to the top, so the list becomes d2, d0, d1, d3. Delete on
			// item 1 then removes d0, the menu removes d2, and the No answer keeps the rest.
			Ui.Call(f, "lvwHistoricalPath_DoubleClick", lvw, EventArgs.Empty);
			Assert.Equal(files[2], Ui.C<TextBox>(f, "txtBootLoadFile").Text);
			Assert.False(lvw.Visible);

			lvw.SelectedItems.Clear();
			lvw.Items[1].Selected = true;
			Assert.Contains("Are you sure to delete this historical path ?", Ui.Answer(() => Ui.Call(f, "lvwHistoricalPath_KeyUp", lvw, new KeyEventArgs(Keys.Delete)), "Yes"));
			lvw.SelectedItems.Clear();
			lvw.Items[0].Selected = true;
			Ui.Answer(() => Ui.C<ToolStripMenuItem>(f, "tsmDelete").PerformClick(), "Yes");
			Ui.Answer(() => Ui.C<ToolStripMenuItem>(f, "tsmDelete").PerformClick(), "No");

			Assert.Equal(new[] { files[1], files[3] }, File.ReadAllLines(Path.Combine(AppDir, "Comm.Set")).Skip(5).ToArray());
			// The numbers shown are renumbered from 1 after each delete.
			Assert.Equal(new[] { "1", "2" }, lvw.Items.Cast<ListViewItem>().Select(i => i.Text).ToArray());
			Ui.Close(f);
		}

		[Fact]
		public void Language_switch_relabels_the_form_and_is_remembered()
		{
			Directory.CreateDirectory(Path.Combine(AppDir, "language"));
			File.WriteAllLines(Path.Combine(AppDir, "language", "A.lng"), new[] { "Start Boot Load = Start A" });
			// Only B's entries are checked; keys missing from a file are not part of this test.
			File.WriteAllLines(Path.Combine(AppDir, "language", "B.lng"), new[] { "Start Boot Load = Start B", "Comport Settings = Port B", "Delete = x" });
			frmMain f = Ui.Start();
			ComboBox lang = Ui.C<ComboBox>(f, "cbxLanguage");
			lang.SelectedIndex = lang.Items.IndexOf("B");
			Assert.Equal("Start B", Ui.C<Button>(f, "btnStartBootLoad").Text);
			Assert.Equal("Port B", Ui.C<GroupBox>(f, "gbxComport").Text);
			// LANG.SET stores the selected index, not the language name.
			Assert.Equal(lang.SelectedIndex.ToString(), File.ReadAllText(Path.Combine(AppDir, "language", "LANG.SET")).Trim('\uFEFF', '\r', '\n'));
			Ui.Close(f);
		}

		[Fact]
		public void Upload_over_rs232_delivers_the_file()
		{
			string path = NewFile("fw.bin", 3000);
			frmMain f = StartOnPort();
			Assert.Equal("Bootload File Has Finished!!", Upload(f, path));
			AssertReceived(path);
			Ui.Close(f);
		}

		[Fact]
		public void Set_clock_option_sets_the_device_clock()
		{
			string path = NewFile("clock.bin", 100);
			File.Delete(Path.Combine(DeviceFixture.Received, "clock.txt"));
			frmMain f = StartOnPort();
			Ui.C<CheckBox>(f, "chkSetClock").Checked = true;
			Assert.Equal("Bootload File Has Finished!!", Upload(f, path));
			Assert.StartsWith(DateTime.Now.ToString("yyyyMMdd"), File.ReadAllText(Path.Combine(DeviceFixture.Received, "clock.txt")));
			Ui.Close(f);
		}

		[Fact]
		public void Font_file_is_checked_then_uploaded_and_a_bad_one_is_refused()
		{
			string good = Path.Combine(DeviceFixture.Work, "good.zff"), bad = Path.Combine(DeviceFixture.Work, "bad.zff");
			File.WriteAllBytes(good, RuleTests.Font());
			// The bad font differs only in its end marker, and it is refused by a message box
			// before any transfer starts.
			File.WriteAllBytes(bad, RuleTests.Font(end: "FONT END  "));
			frmMain f = StartOnPort();
			Assert.Equal("Bootload File Has Finished!!", Upload(f, good));
			AssertReceived(good);

			// A read-only font file (immutable, so not writable even for root) is read and sent too.
			Process.Start("chattr", "+i " + good).WaitForExit();

			try
			{
				File.Delete(Path.Combine(DeviceFixture.Received, "good.zff"));
				Assert.Equal("Bootload File Has Finished!!", Upload(f, good));
				AssertReceived(good);
			}
			finally
			{
				// The flag is removed in finally; otherwise the fixture could not delete the work
				// folder.
				Process.Start("chattr", "-i " + good).WaitForExit();
			}

			Ui.C<TextBox>(f, "txtBootLoadFile").Text = bad;
			Assert.Equal(new[] { "The font file formats are wrong !!" }, Ui.Answer(() => Ui.C<Button>(f, "btnStartBootLoad").PerformClick()));
			Ui.Close(f);
		}

		[Fact]
		public void Stop_ends_an_upload()
		{
			string path = NewFile("big.bin", 1024 * 1024);
			frmMain f = StartOnPort();
			Label msg = Ui.C<Label>(f, "lblMsg");
			System.Windows.Forms.Timer stopper = new System.Windows.Forms.Timer();
			stopper.Interval = 20;
			stopper.Tick += delegate
			{
				// The 23 characters of "Sending File Packets - " are skipped to read the packet
				// count. Stop is pressed once 20 packets have been sent.
				if (msg.Text.StartsWith("Sending File Packets - ") && int.Parse(msg.Text.Substring(23).Split('/')[0]) >= 20)
				{
					stopper.Stop();
					Ui.C<Button>(f, "btnStopBootLoad").PerformClick();
				}
			};
			stopper.Start();
			Assert.Equal("Exit Bootload!!", Upload(f, path));
			// A stopped upload leaves no received file, and Stop is disabled again afterwards.
			Assert.False(File.Exists(Path.Combine(DeviceFixture.Received, "big.bin")));
			Assert.False(Ui.C<Button>(f, "btnStopBootLoad").Enabled);
			Ui.Close(f);
		}

		[Fact]
		public void Upload_over_usb_delivers_the_file()
		{
			Process hid = DeviceFixture.StartDevice("--hid " + DeviceFixture.HidFolder);

			try
			{
				string path = NewFile("usb.hex", 2100);
				frmMain f = Ui.Start();
				RadioButton usb = Ui.C<RadioButton>(f, "rdoUSB");
				Assert.True(usb.Enabled);
				usb.Checked = true;
				Assert.Equal("Bootload File Has Finished!!", Upload(f, path));
				AssertReceived(path);
				Ui.Close(f);
			}
			finally
			{
				DeviceFixture.StopDevice(hid);
			}
		}

		[Fact]
		public void Usb_arrival_and_removal_switch_the_transport()
		{
			frmMain f = Ui.Start();
			RadioButton usb = Ui.C<RadioButton>(f, "rdoUSB");
			Assert.False(usb.Enabled);
			Process hid = DeviceFixture.StartDevice("--hid " + DeviceFixture.HidFolder);
			Assert.True(Ui.Pump(() => usb.Enabled, 3000));
			usb.Checked = true;
			DeviceFixture.StopDevice(hid);
			Assert.True(Ui.Pump(() => !usb.Enabled, 3000));
			// Removing the USB device switches the form back to RS-232.
			Assert.True(Ui.C<RadioButton>(f, "rdoRs232").Checked);
			Ui.Close(f);
		}
	}
}
