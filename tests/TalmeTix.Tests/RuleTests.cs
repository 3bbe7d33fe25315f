/*
 * Tests for the bootloader and font tools. They build YModem blocks from temp files through
 * frmMain's private Package type, check the CRC-16 placement, parse synthetic font files, play the
 * per-block exchange against a scripted receiver, and run the upload form end to end. The form
 * tests share DeviceFixture's work folder, port and received folder. Non-public members are
 * reached by name through reflection, so renaming them breaks these tests.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using TalmeTix;
using Xunit;

namespace TalmeTix.Tests
{
	[Collection("UI")]
	public class RuleTests
	{
		/// <summary>A one-section font file: 2 glyphs of 8x8 pixels, 8 bytes each.</summary>
		public static byte[] Font(string mark = "CALVERIO", string end = "  FONT END", int extra = 0)
		{
			// The layout is 10 mark bytes, 4 version bytes and 40 zero bytes, which end at 54.
			// Then come a 6-byte map, 8 size bytes, 16 glyph bytes, 2 zero bytes and the 10-byte
			// end mark, so the default file is 96 bytes.
			List<byte> b = new List<byte>();
			byte[] m = new byte[10];
			// The mark is zero-padded to 10 bytes, so "CALVERIO F" fills the field completely.
			Encoding.ASCII.GetBytes(mark).CopyTo(m, 0);
			b.AddRange(m);
			b.AddRange(new byte[] { 1, 0, 1, 0 });           // major, minor, 1 section
			b.AddRange(new byte[4 + 2 + 1 + 33]);           // total, id, multi, description: ends at 54
			b.AddRange(new byte[] { 0x20, 0, 2, 0, 0, 0 }); // map: coding, 2 glyphs, language
			b.AddRange(new byte[] { 8, 8, 8, 0, 0, 0, 0, 0 }); // width, height, size
			// Two 8-byte glyphs make 16 bytes. Any extra bytes push the file past the size its
			// header implies.
			b.AddRange(Enumerable.Repeat((byte)0x81, 16 + extra));
			b.AddRange(new byte[2]);
			b.AddRange(Encoding.ASCII.GetBytes(end));
			return b.ToArray();
		}

		/// <summary>
		/// Writes the data to a temp file and has a Package initialise from it over RS232 with a
		/// zero handle. It deletes the file and returns Package's btyLoad block list.
		/// </summary>
		private static List<byte[]> Blocks(string name, byte[] data)
		{
			string path = Path.Combine(Path.GetTempPath(), name);
			File.WriteAllBytes(path, data);
			Type type = typeof(frmMain).GetNestedType("Package", BindingFlags.NonPublic);
			object pkg = Activator.CreateInstance(type);
			type.GetMethod("Initialize").Invoke(pkg, new object[] { path, false, frmMain.Connector.RS232, IntPtr.Zero });
			File.Delete(path);
			return (List<byte[]>)type.GetField("btyLoad").GetValue(pkg);
		}

		private static byte[] Crc(byte[] block)
		{
			// The CRC covers everything between the 3-byte header and the 2 trailing CRC bytes,
			// for example 128 bytes of a 133-byte block.
			return new YModemNET_Rev_3.Crc16Ccitt(YModemNET_Rev_3.Crc16Ccitt.InitialCrcValue.Zeros).ComputeChecksumBytes(block, 3, block.Length - 5);
		}

		[Fact]
		public void Crc_is_ccitt_with_zero_start_high_byte_first()
		{
			byte[] data = Encoding.ASCII.GetBytes("xx123456789");
			// "123456789" is the standard check input, and 0x31C3 is its CCITT value with a zero
			// start. The "xx" prefix with offset 2 confirms the offset is honoured.
			Assert.Equal(new byte[] { 0x31, 0xC3 }, new YModemNET_Rev_3.Crc16Ccitt(YModemNET_Rev_3.Crc16Ccitt.InitialCrcValue.Zeros).ComputeChecksumBytes(data, 2, 9));
		}

		[Fact]
		public void Blocks_are_header_data_padded_last_and_closing()
		{
			// 2500 bytes need a header block and three 1024-byte data blocks (1024, 1024 and 452
			// used), plus a closing block, for 5 in all.
			byte[] data = new byte[2500];
			new Random(1).NextBytes(data);
			List<byte[]> blocks = Blocks("fw.bin", data);

			Assert.Equal(5, blocks.Count);
			Assert.Equal(133, blocks[0].Length);
			// Header blocks start with 1, block number 0 and its complement 255. The 128-byte
			// payload makes 133 bytes in all.
			Assert.Equal(new byte[] { 1, 0, 255 }, blocks[0].Take(3));
			// The payload is the file name, a NUL, the decimal length and a NUL.
			Assert.Equal("fw.bin\02500\0", Encoding.ASCII.GetString(blocks[0], 3, 12));
			Assert.Equal(Crc(blocks[0]), blocks[0].Skip(131));

			for (int i = 1; i <= 3; i++)
			{
				// Data blocks start with 2, then the block number and 255 minus it.
				Assert.Equal(new byte[] { 2, (byte)i, (byte)(255 - i) }, blocks[i].Take(3));
				Assert.Equal(Crc(blocks[i]), blocks[i].Skip(1027));
			}

			// 2500 - 2048 leaves 452 bytes for the last block, and the rest of its 1024 is zero.
			Assert.Equal(data.Skip(2048), blocks[3].Skip(3).Take(452));
			Assert.All(blocks[3].Skip(3 + 452).Take(1024 - 452), b => Assert.Equal(0, b));
			// The header bytes are masked out, so this checks that the closing block's payload and
			// CRC are all zero.
			Assert.Equal(new byte[133], blocks[4].Select((b, i) => i < 3 ? (byte)0 : b));
			Assert.Equal(new byte[] { 1, 0, 255 }, blocks[4].Take(3));
			Assert.Empty(Blocks("empty.bin", new byte[0]));

			// A 125-byte name leaves no room in 128 bytes for the length text, so block 0 takes 1024.
			string longName = new string('n', 121) + ".bin";
			blocks = Blocks(longName, data);
			Assert.Equal(1029, blocks[0].Length);
			Assert.Equal(new byte[] { 2, 0, 255 }, blocks[0].Take(3));
			Assert.Equal(longName + "\02500\0", Encoding.ASCII.GetString(blocks[0], 3, 131));
			Assert.Equal(Crc(blocks[0]), blocks[0].Skip(1027));
		}

		[Fact]
		public void Block_numbers_wrap_after_255()
		{
			// 257 KiB gives data blocks 1 to 257. Block numbers are taken mod 256, so block 256
			// carries 0 and 257 carries 1.
			List<byte[]> blocks = Blocks("big.bin", new byte[257 * 1024]);
			Assert.Equal(new byte[] { 2, 255, 0 }, blocks[255].Take(3));
			Assert.Equal(new byte[] { 2, 0, 255 }, blocks[256].Take(3));
			Assert.Equal(new byte[] { 2, 1, 254 }, blocks[257].Take(3));
		}

		/// <summary>
		/// The cases are: a valid file, a mark that fills all 10 bytes, an end mark with its spaces
		/// moved, and one surplus glyph byte.
		/// </summary>
		[Theory]
		[InlineData("CALVERIO", "  FONT END", 0, true)]
		[InlineData("CALVERIO F", "  FONT END", 0, false)]
		[InlineData("CALVERIO", "FONT END  ", 0, false)]
		[InlineData("CALVERIO", "  FONT END", 1, false)]
		public void Font_file_needs_mark_end_mark_and_exact_size(string mark, string end, int extra, bool ok)
		{
			string path = Path.Combine(Path.GetTempPath(), "t.zff");
			File.WriteAllBytes(path, Font(mark, end, extra));
			frmMain._FONT font = new frmMain._FONT();
			Assert.Equal(ok, new frmMain().CalverioFontFromFile(path, ref font));

			if (ok)
			{
				Assert.Equal(8, font.pages[0].width);
				Assert.Equal(2, font.pages[0].fonts.Count);

				frmMain._PAGE copy = new frmMain._PAGE();
				copy.Clone(font.pages[0]);
				Assert.Equal(2, copy.count);
			}
		}

		/// <summary>YModem's exchange, played against a scripted receiver.</summary>
		private class Script : YModemNET_Rev_3.YModem
		{
			/// <summary>
			/// ReadByte takes one queued answer per call. An empty queue returns -1, as a timeout
			/// would.
			/// </summary>
			public Queue<int> Answers = new Queue<int>();
			public List<byte[]> Sent = new List<byte[]>();
			protected override void Write(byte[] data) { Sent.Add(data); }
			protected override int ReadByte(int ms) { return Answers.Count > 0 ? Answers.Dequeue() : -1; }
			protected override void Discard() { }
			public override void Dispose() { }
		}

		[Fact]
		public void SendPackage_resends_on_nak_and_does_the_header_and_end_exchanges()
		{
			byte[] block = { 2, 1, 254 };
			Script s = new Script();
			// Answers are NAK, ACK, then 'C'. The NAK makes the block go twice, so two writes are
			// recorded.
			foreach (int a in new[] { 0x15, 0x06, 0x43 }) s.Answers.Enqueue(a);
			Assert.True(s.SendPackage(block, true, 0));
			Assert.Equal(2, s.Sent.Count);

			s = new Script();
			// After the block's ACK, the first EOT (4) is NAKed and resent, then ACKed, and 'C'
			// ends the exchange.
			foreach (int a in new[] { 0x06, 0x15, 0x06, 0x43 }) s.Answers.Enqueue(a);
			Assert.True(s.SendPackage(block, true, 3));
			Assert.Equal(new[] { block, new byte[] { 4 }, new byte[] { 4 } }, s.Sent);

			s = new Script();
			// A CAN answer fails the send, and so does a receiver that never answers.
			s.Answers.Enqueue(0x18);
			Assert.False(s.SendPackage(block, false, 1));
			Assert.False(new Script().SendPackage(block, false, 1));
		}

		[Fact]
		public void Empty_file_is_refused_and_a_later_start_still_uploads()
		{
			string empty = Path.Combine(DeviceFixture.Work, "empty.bin"), fw = Path.Combine(DeviceFixture.Work, "after.bin");
			File.WriteAllBytes(empty, new byte[0]);
			File.WriteAllBytes(fw, new byte[] { 1, 2, 3 });
			File.Delete(Path.Combine(DeviceFixture.Received, "after.bin"));
			frmMain f = Ui.Start();
			ComboBox port = Ui.C<ComboBox>(f, "cbxComport");
			port.SelectedIndex = port.Items.IndexOf(DeviceFixture.Port);
			Ui.C<TextBox>(f, "txtBootLoadFile").Text = empty;
			Ui.C<Button>(f, "btnStartBootLoad").PerformClick();
			// The empty file is refused before any transfer starts. The same form then uploads a
			// real file.
			Assert.Equal("Empty File Information!!", Ui.C<Label>(f, "lblMsg").Text);

			Ui.C<TextBox>(f, "txtBootLoadFile").Text = fw;
			Ui.C<Button>(f, "btnStartBootLoad").PerformClick();
			Assert.True(Ui.Pump(() => Ui.C<Button>(f, "btnStartBootLoad").Enabled, 10000));
			Assert.Equal("Bootload File Has Finished!!", Ui.C<Label>(f, "lblMsg").Text);
			Ui.Close(f);
		}

		[Fact]
		public void Failed_port_open_and_invalid_path_end_the_run()
		{
			string fw = Path.Combine(DeviceFixture.Work, "nodevice.bin");
			File.WriteAllBytes(fw, new byte[] { 1 });
			frmMain f = Ui.Start();
			Ui.C<RadioButton>(f, "rdoUSB").Checked = true; // no USB device is present
			bool rescued = false;
			// If the click blocks for 15 seconds, the guard presses stop so the test can end. Any
			// rescue then fails the assert.
			System.Windows.Forms.Timer guard = new System.Windows.Forms.Timer();
			guard.Interval = 15000;
			guard.Tick += delegate { rescued = true; guard.Stop(); Ui.Call(f, "btnStopBootLoad_Click", null, EventArgs.Empty); };
			guard.Start();
			Ui.C<TextBox>(f, "txtBootLoadFile").Text = fw;
			Ui.C<Button>(f, "btnStartBootLoad").PerformClick();
			guard.Stop();
			Assert.False(rescued);
			Assert.True(Ui.Pump(() => Ui.C<Button>(f, "btnStartBootLoad").Enabled, 5000));
			Assert.Equal("Port Open Failed[1] !!", Ui.C<Label>(f, "lblMsg").Text);
			Assert.False(Ui.C<Button>(f, "btnStopBootLoad").Enabled);

			// The boxed value is changed and then stored back. This keeps the change whether
			// BootInfo is a struct or a class.
			FieldInfo boot = typeof(frmMain).GetField("BootInfo", BindingFlags.Instance | BindingFlags.NonPublic);
			object info = boot.GetValue(f);
			info.GetType().GetField("FullName").SetValue(info, "");
			info.GetType().GetField("Repeat").SetValue(info, true);
			boot.SetValue(f, info);
			// Running the worker directly with an empty name must clear Repeat and report the bad
			// path.
			Ui.C<BackgroundWorker>(f, "bgwMain").RunWorkerAsync();
			Assert.True(Ui.Pump(() => !(bool)info.GetType().GetField("Repeat").GetValue(boot.GetValue(f)), 5000));
			Assert.True(Ui.Pump(() => Ui.C<Label>(f, "lblMsg").Text == "Invalid File Path!!", 5000));
			Ui.Close(f);
		}
	}
}
