/*
 * Holds the data behind a load run and behind font parsing. Package takes a file path, reads the
 * whole file and splits it into a list of framed blocks: a header block with name and length,
 * 1024-byte data blocks, then an all-zero closing block. The background worker sends these blocks
 * in list order. _PAGE and _FONT hold what CalverioFontFromFile parses, with one _PAGE per section
 * of glyph bitmaps. ComSetting carries the serial parameters from the form to the worker.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Drawing;
using System.IO;
using System.IO.Ports;

namespace TalmeTix
{
	//
	// Class frmMain.
	//
	public partial class frmMain
	{
		#region Enumction for Connector.

		/// <summary>
		/// Chosen from the radio buttons when a load starts; the worker branches on it for every
		/// step.
		/// </summary>
		public enum Connector
		{
			RS232 = 0,
			USB = 1,
		};

		#endregion

		#region Structure for Boot Load Package.

		/// <summary>
		/// BootInfo is a field of this type, so Initialize and ConvertBootloadPackage change that
		/// field in place. Repeat is shared with the worker thread as its run and stop flag.
		/// </summary>
		private struct Package
		{
			public string FullName;
			public string FileName;
			public string SubName;
			public bool SetTime;
			public bool Repeat;

			public Connector Conn;
			public IntPtr FHandle;
			public List<byte[]> btyLoad;
			/// <summary>
			/// Returns the number of blocks built, which is header + ceil(length / 1024) data
			/// blocks + closing block. An empty file gives 0 and leaves the list empty, and the
			/// start handler treats that as an empty file.
			/// </summary>
			public int ConvertBootloadPackage()
			{
				FileStream fStream = new FileStream(this.FullName, FileMode.Open, FileAccess.Read);
				int nPackages = 0;

				if (this.btyLoad == null)
				{
					this.btyLoad = new System.Collections.Generic.List<byte[]>();
				}

				this.btyLoad.Clear();

				if (fStream.Length > 0)
				{
					byte[] binFile = new byte[fStream.Length];

					fStream.Seek(0, System.IO.SeekOrigin.Begin);
					fStream.Read(binFile, 0, (int)fStream.Length);
					FirstPackage(this.FileName, binFile.Length, ref this.btyLoad);
					BodyPackage(ref this.btyLoad, binFile);
					LastPackage(ref this.btyLoad);
					nPackages = this.btyLoad.Count;
				}

				fStream.Close();
				fStream.Dispose();
				fStream = null;

				return nPackages;
			}

			/// <summary>
			/// Fills only the names when the file is missing. SubName is the upper-cased text after
			/// the last dot, and it stays empty for names like ".bin" because a dot at index 0 is
			/// skipped.
			/// </summary>
			public void Initialize(string fname, bool settime, Connector conn, IntPtr FormHandle)
			{
				int n = -1;

				this.FullName = fname;
				this.FileName = "";
				this.SubName = "";
				this.FHandle = FormHandle;
				this.SetTime = settime;
				this.Repeat = false;
				this.Conn = conn;

				if (System.IO.File.Exists(fname) == true)
				{
					System.IO.FileInfo wk = new FileInfo(fname);

					this.FileName = wk.Name;

					n = wk.Name.LastIndexOf(".");

					if (n > 0)
					{
						this.SubName = wk.Name.Substring(n + 1, wk.Name.Length - n - 1).ToUpper();
					}

					this.ConvertBootloadPackage(); // Convert file to boot load packages.
				}
			}

			/// <summary>
			/// Builds block 0: the file name, a zero byte, then the decimal length as ASCII text.
			/// A name and length that do not fit 128 bytes switch the block to a 1024-byte payload.
			/// </summary>
			private void FirstPackage(string fname, int flen, ref List<byte[]> package)
			{
				YModemNET_Rev_3.Crc16Ccitt crcCtl = new YModemNET_Rev_3.Crc16Ccitt(YModemNET_Rev_3.Crc16Ccitt.InitialCrcValue.Zeros);
				byte[] byteName = System.Text.Encoding.ASCII.GetBytes(fname.Trim());
				byte[] byteLength = System.Text.Encoding.ASCII.GetBytes(flen.ToString().Trim());
				byte[] crcValue = new byte[2];
				byte[] first = new byte[1];

				// The name, one zero separator and the length digits must fit the 128-byte
				// payload. For example, a 20-character name and "2500" need 25 bytes, so the block
				// is 133 bytes.
				if ((byteName.Length + 1 + byteLength.Length) > 128)
				{
					first = new byte[1029]; // 1024 + 3 + 2.
				}
				else
				{
					first = new byte[133]; // 128 + 3 + 2.
				}

				// Type byte 1 marks a 128-byte payload and 2 marks 1024. Block number 0 and its
				// complement 255 follow.
				first[0] = (byte)((first.Length == 1029) ? 2 : 1);
				first[1] = 0;
				first[2] = 255;

				// Copy file name to preamble.
				System.Array.Copy(byteName, 0, first, 3, byteName.Length);
				// Copy file length to preamble.
				System.Array.Copy(byteLength, 0, first, 3 + byteName.Length + 1, byteLength.Length);
				// Compute and save Crc valuel
				crcValue = crcCtl.ComputeChecksumBytes(first, 3, first.Length - 5);
				// Copy Crc value to preamble.
				System.Array.Copy(crcValue, 0, first, first.Length - 2, crcValue.Length);

				// Add package.
				package.Add(first);

				crcCtl.Dispose();
				crcCtl = null;
			}

			private void BodyPackage(ref List<byte[]> package, byte[] data)
			{
				YModemNET_Rev_3.Crc16Ccitt crcCtl = new YModemNET_Rev_3.Crc16Ccitt(YModemNET_Rev_3.Crc16Ccitt.InitialCrcValue.Zeros);

				// Rounds up, so a 2500-byte file gives 2 full blocks plus one holding the last 452
				// bytes.
				int nPackets = data.Length / 1024;

				if ((data.Length % 1024) != 0)
				{
					nPackets++;
				}

				for (int n = 0; n < nPackets; n++)
				{
					byte[] crcValue = new byte[2];
					byte[] bodyBuf = new byte[1029]; // 1024 + 3 + 2.
					// Only the last block can be short. An exact multiple of 1024 gives 0 here,
					// which is turned back into a full block.
					int length = (n != (nPackets - 1)) ? 1024 : (data.Length % 1024);

					if (length == 0)
					{
						length = 1024;
					}

					for (int i = 0; i < bodyBuf.Length; i++)
					{
						bodyBuf[i] = 0;
					}

					bodyBuf[0] = 2;
					// Data blocks are numbered from 1, and the next byte is the complement. The
					// byte cast wraps, so block 256 carries number 0 and complement 255.
					bodyBuf[1] = (byte)(n + 1);
					bodyBuf[2] = (byte)(255 - bodyBuf[1]);

					System.Array.Copy(data, (1024 * n), bodyBuf, 3, length);
					crcValue = crcCtl.ComputeChecksumBytes(bodyBuf, 3, bodyBuf.Length - 5);
					System.Array.Copy(crcValue, 0, bodyBuf, bodyBuf.Length - 2, crcValue.Length);

					package.Add(bodyBuf);
				}

				crcCtl.Dispose();
				crcCtl = null;
			}

			/// <summary>
			/// The closing block has block number 0 and a zeroed payload, and no CRC is computed
			/// for it.
			/// </summary>
			private void LastPackage(ref List<byte[]> package)
			{
				// 128 + 3 + 2.
				byte[] last = new byte[133];

				last[0] = 1;
				last[1] = 0;
				last[2] = 255;

				package.Add(last);
			}
		}

		#endregion

		#region Structure for CALVERIO Font file.

		/// <summary>
		/// A section of one font: its coding and glyph count, the glyph cell size and bytes per
		/// glyph, and the unpacked glyph bitmaps indexed [x, y].
		/// </summary>
		public struct _PAGE
		{
			public ushort coding;
			public byte width;
			public byte height;
			public byte size;
			public ushort count;

			public byte[] language;
			public List<byte[,]> fonts;

			public void Initialize(byte nWidth, byte nHeight)
			{
				if (this.fonts == null)
				{
					this.fonts = new System.Collections.Generic.List<byte[,]>();
				}

				if (this.language == null)
				{
					this.language = new byte[2];
				}

				this.fonts.Clear();

				this.coding = 0;
				this.width = nWidth;
				this.height = nHeight;
				this.size = 12;
				this.count = 0;
			}

			/// <summary>
			/// Makes a deep copy. Initialize first clears this page's glyph list and allocates its
			/// language array, then each bitmap is copied cell by cell.
			/// </summary>
			public void Clone(_PAGE page)
			{
				this.Initialize(page.width, page.height);

				this.coding = page.coding;
				this.width = page.width;
				this.height = page.height;
				this.size = page.size;
				this.count = page.count;
				this.language[0] = page.language[0];
				this.language[1] = page.language[1];

				for (int i = 0; i < page.fonts.Count; i++)
				{
					byte[,] pattern = new byte[page.width, page.height];

					for (int x = 0; x < page.width; x++)
					{
						for (int y = 0; y < page.height; y++)
						{
							pattern[x, y] = page.fonts[i][x, y];
						}
					}

					this.fonts.Add(pattern);
				}
			}
		}

		/// <summary>
		/// Header fields of a font file plus its sections. mark, id and description are filled by
		/// CalverioFontFromFile.
		/// </summary>
		public struct _FONT
		{
			public string path;
			public string name;
			public string sub;

			public byte[] mark;
			public byte major;
			public byte minor;
			public byte[] id;
			public uint total;
			public byte multi;
			public string description;

			public List<_PAGE> pages;

			/// <summary>
			/// Splits the file name at its last dot. "Big5.zff" gives name "Big5" and sub "zff",
			/// with the case kept. The method then resets the version to 1.0 and clears the pages.
			/// </summary>
			public void Initialize(string fn)
			{
				System.IO.FileInfo file = new System.IO.FileInfo(fn);
				int p = -1;

				if (this.pages == null)
				{
					this.pages = new List<frmMain._PAGE>();
				}

				if (this.mark == null)
				{
					this.mark = new byte[10];
				}

				if (this.id == null)
				{
					this.id = new byte[2];
				}

				this.path = file.DirectoryName;

				this.name = file.Name;
				this.sub = "";

				p = this.name.LastIndexOf('.');

				if (p > 0)
				{
					this.sub = this.name.Substring(p + 1, this.name.Length - p - 1);
					this.name = this.name.Substring(0, p);
				}

				this.pages.Clear();
				this.major = 1;
				this.minor = 0;
				this.total = 0;
				this.multi = 0;
				this.description = "";
			}
		}

		#endregion

		#region Structure for Com Struct.

		/// <summary>
		/// SetComSetting stores the list index of the chosen port in PortNo, not a number taken
		/// from the port's name.
		/// </summary>
		public struct ComSetting
		{
			public int PortNo;
			public int Baudrate;
			public Parity Parity;
			public int DataBits;
			public StopBits StopBits;
		};

		#endregion
	}
}
