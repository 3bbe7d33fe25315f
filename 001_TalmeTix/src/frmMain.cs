/*
 * Main window of a tool that loads firmware or font files onto a device over a serial port or USB
 * HID. At startup a helper thread builds the language files while the UI thread pumps messages.
 * Saved serial settings and up to ten recent files are then loaded from Comm.Set. Starting a load
 * builds BootInfo's blocks, runs bgwMain, and keeps the UI thread in a DoEvents loop until
 * BootInfo.Repeat is cleared. The worker, the Stop button and closing the form can each clear that
 * flag. A HID watcher enables the USB option only while a device is attached, and it is stopped
 * during each load.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Threading;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Management;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using TalmeTix.Properties;

namespace TalmeTix
{
	public partial class frmMain : Form
	{
		#region Enumction for BootLoad Status.

		/// <summary>
		/// The worker passes these codes as ProgressPercentage. ProgressChanged moves the bar only
		/// for values from 0 to Maximum, so the negative codes change only the message text.
		/// </summary>
		internal const int BL_NORMAL = 0;
		internal const int BL_REPEAT = 1;
		internal const int BL_TIMEOUT = -1;
		internal const int BL_EXIT = -2;
		internal const int BL_ERROR = -3;
		internal const int BL_INVALID_PATH = -4;
		internal const int BL_EMPTY_FILE = -5;
		internal const int BL_PORT_FAILED = -6;

		#endregion

		#region Variable for MultiThread.

		/// <summary>
		/// Runs InspectDataBase. exitThread becomes true when it finishes, and that releases the
		/// wait loop in Initialize.
		/// </summary>
		private Thread dbThread;
		private bool exitThread = false;

		#endregion

		#region Variable for USB Port.

		private YModemNET_Rev_3.HidWatcher Watcher;
		/// <summary>
		/// Guards StopWatcher, so a watcher that failed to start is not stopped.
		/// </summary>
		private bool IsWatcherOpen = false;
		private YModemNET_Rev_3.HidPort HidPort;

		#endregion

		#region Variable for Comport.

		/// <summary>
		/// Created by the worker for each serial run and released by ReleaseConnector.
		/// </summary>
		private YModemNET_Rev_3.SerialPort Comm;
		/// <summary>
		/// Static. SetComSetting writes it on the UI thread, and the worker reads it when it opens
		/// the port.
		/// </summary>
		public static ComSetting m_ComSetting = new ComSetting();

		#endregion

		#region Variable for Language Setting.

		private string AppPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetModules()[0].FullyQualifiedName);
		/// <summary>
		/// Folder holding LANG.SET, Default.LNG and the translation files.
		/// </summary>
		private string m_lang = Application.StartupPath + "\\language";
		private int langSet;
		public static List<string> langArray = new System.Collections.Generic.List<string>();
		/// <summary>
		/// Pairs of original and displayed text for every control string and message.
		/// CreateLangFile seeds it and each language selection updates it.
		/// </summary>
		public static List<Language._LangInfo> lang = new System.Collections.Generic.List<Language._LangInfo>();
		/// <summary>
		/// findList compares against this value, so it must be set before each FindIndex call that
		/// uses predicate.
		/// </summary>
		private static string matchStr = "";
		private Predicate<Language._LangInfo> predicate = new Predicate<Language._LangInfo>(findList);

		#endregion

		#region Variable for GUI.

		/// <summary>
		/// Recent file paths, in the same order as the rows of lvwHistoricalPath. Every edit
		/// changes both at the same index.
		/// </summary>
		private List<string> Historical = new System.Collections.Generic.List<string>();
		/// <summary>
		/// Stays true until Initialize ends. It keeps the combo box handlers from saving Comm.Set
		/// or LANG.SET while startup sets their values.
		/// </summary>
		private bool Initial = true;
		private Package BootInfo = new Package();

		private string m_taskPath = Application.StartupPath;
		private string[] filename = new string[] { "\\Comm.info", "\\backup.info" };
		/// <summary>
		/// CreateLangFile writes these into Default.LNG next to the control texts, so a translation
		/// file can replace them too.
		/// </summary>
		private string[] MessageTexts = new string[] { "Start Auto Upload", 
					"Stop Auto Upload", 
					"Try get device message !!",
					"Communication succeed !!", 
					"Communication failed !!", 
					"Start Uploading !!", 
					"Upload Completed !!", 
					"Upload Failed !!", 
					"Clear data Completed !!",
					"Receive not completed !!",
					"The DB index setting error !!",
					"File path can't be set empty !!",
					"Syetem Message", 
					"Write file path does not exist, Please confirm again..Thank you.",
					"USB detector failed to start !! "};

		#endregion

		//
		// Class Constructer.
		//
		public frmMain()
		{
			InitializeComponent();
		}

		#region Event Handler.

		private void frmMain_Load(object sender, EventArgs e)
		{
			// Another running process with this name closes this window right away.
			if (PrevInstance() == true)
			{
				this.Close();
				this.Dispose();
				return;
			}

			// A Logo.jpg next to the executable replaces the built-in logo, and a Logo.bmp is used
			// only when no jpg exists.
			if (System.IO.File.Exists(Application.StartupPath + "\\Logo.jpg") == true)
			{
				pcxLogo.Image = Image.FromFile(Application.StartupPath + "\\Logo.jpg");
			}
			else if (System.IO.File.Exists(Application.StartupPath + "\\Logo.bmp") == true)
			{
				pcxLogo.Image = Image.FromFile(Application.StartupPath + "\\Logo.bmp");
			}

			Initialize();

			this.Show();
			this.ReleaseFocus();
		}

		private void frmMain_FormClosing(object sender, FormClosingEventArgs e)
		{
			// Clearing Repeat ends both the start handler's wait loop and the worker's next flag
			// check. The 100 ms pause comes before the USB watcher is torn down.
			BootInfo.Repeat = false;
			Thread.Sleep(100);
			StopWatcher();
		}

		private void cbxSaveComport_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Startup sets each combo box, which raises this event, and saving there would
			// overwrite Comm.Set before it was read.
			if (this.Initial == true)
			{
				return;
			}

			WriteComSetting();
			SetComSetting();
		}

		/// <summary>
		/// Rebuilds the port list each time the drop-down is pressed. The previous port stays
		/// selected if it is still present, and otherwise the first port is chosen. With no ports
		/// found the list is left unchanged.
		/// </summary>
		private void cbxComport_MouseDown(object sender, MouseEventArgs e)
		{
			YModemNET_Rev_3.SerialPort wk_Comm = new YModemNET_Rev_3.SerialPort();
			List<string> wk_Ports = new System.Collections.Generic.List<string>();
			bool wk_Flag = false;
			string saveComport = "";

			wk_Comm.GetSerialPortNames(ref wk_Ports);

			if (wk_Ports.Count > 0)
			{
				saveComport = cbxComport.Text;
				cbxComport.Items.Clear();

				for (int i = 0; i < wk_Ports.Count; i++)
				{
					cbxComport.Items.Add(wk_Ports[i].Trim());
				}

				for (int i = 0; i < wk_Ports.Count; i++)
				{
					if (wk_Ports[i] == saveComport)
					{
						wk_Flag = true;
						break;
					}
				}

				if (wk_Flag == false)
				{
					cbxComport.Text = wk_Ports[0].Trim();
				}
				else
				{
					cbxComport.Text = saveComport;
				}
			}

			wk_Comm.Dispose();
			wk_Comm = null;
		}

		private void tmrClock_Tick(object sender, EventArgs e)
		{
			// Runs every 300 ms, so the seconds shown lag by at most that much.
			this.tssClock.Text = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss");
		}
		private void rdoRs232_CheckedChanged(object sender, EventArgs e)
		{
			this.ReleaseFocus();
			// Serial settings are editable only while the serial connector is chosen.
			gbxComport.Enabled = rdoRs232.Checked;
		}

		#endregion

		#region Event Hander for Files.

		private void btnHistoricalPath_Click(object sender, EventArgs e)
		{
			this.ReleaseFocus();
			// The history list lies over the file panel (Initialize brings it to the front), so
			// toggling it swaps the two views.
			lvwHistoricalPath.Visible = !lvwHistoricalPath.Visible;

			if (lvwHistoricalPath.Visible == true)
			{
				lvwHistoricalPath.Focus();
			}
		}

		private void lvwHistoricalPath_DoubleClick(object sender, EventArgs e)
		{
			if (lvwHistoricalPath.SelectedItems.Count > 0)
			{
				txtBootLoadFile.Text = lvwHistoricalPath.SelectedItems[0].SubItems[2].Text;
				// The selection is still valid after Historical is edited, because the list view
				// row is removed only afterwards. Both collections therefore lose the same index.
				this.Historical.RemoveAt(lvwHistoricalPath.SelectedItems[0].Index);
				this.Historical.Insert(0, txtBootLoadFile.Text);
				this.lvwHistoricalPath.Items.RemoveAt(lvwHistoricalPath.SelectedItems[0].Index);

				ListViewItem lvi = this.lvwHistoricalPath.Items.Insert(0, "1");

				lvi.SubItems.Add(GetFileName(txtBootLoadFile.Text));
				lvi.SubItems.Add(txtBootLoadFile.Text);

				// Renumbers the rows 1..n after the move, then saves the new order and hides the
				// list.
				for (int i = 0; i < this.Historical.Count; i++)
				{
					this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
				}

				this.WriteComSetting();
				this.lvwHistoricalPath.Items[0].Selected = true;
				this.lvwHistoricalPath.Visible = false;
			}
		}

		private void lvwHistoricalPath_KeyUp(object sender, KeyEventArgs e)
		{
			if (lvwHistoricalPath.SelectedItems.Count <= 0)
			{
				return;
			}

			// Delete asks for confirmation, removes the row at the same index from both
			// collections, renumbers, and selects the row that moved into its place or the new
			// last row.
			if (e.KeyCode == Keys.Delete)
			{
				if (MessageBox.Show("Are you sure to delete this historical path ?", "Syatem Message", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) == DialogResult.Yes)
				{
					int index = lvwHistoricalPath.SelectedItems[0].Index;

					this.Historical.RemoveAt(index);
					this.lvwHistoricalPath.Items.RemoveAt(index);

					for (int i = 0; i < this.Historical.Count; i++)
					{
						this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
					}

					if (this.lvwHistoricalPath.Items.Count > 0)
					{
						if (index < this.lvwHistoricalPath.Items.Count)
						{
							this.lvwHistoricalPath.Items[index].Selected = true;
						}
						else
						{
							this.lvwHistoricalPath.Items[this.lvwHistoricalPath.Items.Count - 1].Selected = true;
						}
					}

					this.WriteComSetting();
				}
			}
		}

		/// <summary>
		/// Preselects the dialog filter from the current file's extension; FilterIndex is 1-based
		/// in the order of the Filter string. A picked path goes to the top of the history, either
		/// newly inserted or moved there if already present.
		/// </summary>
		private void btnBrowse_Click(object sender, EventArgs e)
		{
			OpenFileDialog fd = new System.Windows.Forms.OpenFileDialog();
			System.IO.FileInfo wk;
			short idx = -1;
			string suf = "";
			int p = -1;

			this.ReleaseFocus();

			fd.FileName = this.txtBootLoadFile.Text;
			fd.Filter = "Binary File(*.bin)|*.bin|Hex File(*.hex)|*.hex|CALVERIO Font(*.zff)|*.zff|All File(*.*)|*.*";

			if (System.IO.File.Exists(this.txtBootLoadFile.Text) == true)
			{
				wk = new System.IO.FileInfo(this.txtBootLoadFile.Text);

				p = wk.Name.LastIndexOf('.');

				if (p >= 0)
				{
					suf = wk.Name.Substring(p + 1, wk.Name.Length - p - 1).ToUpper();

					switch (suf)
					{
						case "BIN":
							fd.FilterIndex = 1;
							break;

						case "HEX":
							fd.FilterIndex = 2;
							break;

						case "ZFF":
							fd.FilterIndex = 3;
							break;

						default:
							break;
					}
				}
			}

			fd.Multiselect = false;

			if (fd.ShowDialog() != DialogResult.Cancel)
			{
				this.txtBootLoadFile.Text = fd.FileName;

				for (short i = 0; i < this.Historical.Count; i++)
				{
					if (this.Historical[i] == this.txtBootLoadFile.Text)
					{
						idx = i;
						break;
					}
				}

				if (idx == -1)
				{
					this.Historical.Insert(0, this.txtBootLoadFile.Text);

					// The number given here is temporary; the renumbering loop below sets every
					// row to its position.
					ListViewItem lvi = this.lvwHistoricalPath.Items.Insert(0, (this.lvwHistoricalPath.Items.Count + 1).ToString());

					lvi.SubItems.Add(GetFileName(this.txtBootLoadFile.Text));
					lvi.SubItems.Add(this.txtBootLoadFile.Text);

					// Keeps at most ten entries by dropping the oldest, which has been pushed to
					// index 10.
					if (this.Historical.Count > 10)
					{
						this.Historical.RemoveAt(10);
						this.lvwHistoricalPath.Items.RemoveAt(10);
					}

					for (int i = 0; i < this.Historical.Count; i++)
					{
						this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
					}

					// The list is hidden here, so its items are asked whether one is selected.
					if (!lvwHistoricalPath.Items.Cast<ListViewItem>().Any(item => item.Selected))
					{
						lvwHistoricalPath.Items[0].Selected = true;
					}

					this.WriteComSetting();
				}
				else
				{
					string tmp = this.Historical[idx];
					this.Historical.RemoveAt(idx);
					this.Historical.Insert(0, tmp);
					this.lvwHistoricalPath.Items.RemoveAt(idx);

					ListViewItem lvi = this.lvwHistoricalPath.Items.Insert(0, "1");

					lvi.SubItems.Add(GetFileName(tmp));
					lvi.SubItems.Add(tmp);

					for (int i = 0; i < this.Historical.Count; i++)
					{
						this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
					}

					this.WriteComSetting();
				}
			}

			fd.Dispose();
			fd = null;
		}

		private void tsmDelete_Click(object sender, EventArgs e)
		{
			if (lvwHistoricalPath.SelectedItems.Count <= 0)
			{
				return;
			}

			if (MessageBox.Show("Are you sure to delete this historical path ?", "Syatem Message", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) == DialogResult.Yes)
			{
				int index = lvwHistoricalPath.SelectedItems[0].Index;

				// Walks from the end, so removing a row does not shift the rows still to be
				// checked. index holds the first selected row and picks what is selected
				// afterwards.
				for (int i = lvwHistoricalPath.Items.Count - 1; i >= 0; i--)
				{
					if (lvwHistoricalPath.Items[i].Selected == true)
					{
						this.Historical.RemoveAt(i);
						this.lvwHistoricalPath.Items.RemoveAt(i);
					}
				}

				if (this.lvwHistoricalPath.Items.Count > 0)
				{
					for (int i = 0; i < this.Historical.Count; i++)
					{
						this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
					}

					if (index < this.lvwHistoricalPath.Items.Count)
					{
						this.lvwHistoricalPath.Items[index].Selected = true;
					}
					else
					{
						this.lvwHistoricalPath.Items[this.lvwHistoricalPath.Items.Count - 1].Selected = true;
					}
				}

				this.WriteComSetting();
			}
		}

		private void txtBootLoadFile_DragEnter(object sender, DragEventArgs e)
		{
			// Only file drops are accepted. The extension is checked later, in DragDrop.
			if (e.Data.GetDataPresent(DataFormats.FileDrop))
			{
				e.Effect = DragDropEffects.All;
			}
			else
			{
				e.Effect = DragDropEffects.None;
			}
		}

		private void txtBootLoadFile_DragDrop(object sender, DragEventArgs e)
		{
			// Only the first dropped file is used, and it must have a .bin, .hex or .zff extension
			// in any case. It is then filed into the history the same way as a file picked with
			// Load File.
			string[] FileList = (String[])e.Data.GetData(DataFormats.FileDrop, false);

			if (FileList.Length <= 0)
			{
				return;
			}

			if (System.IO.File.Exists(FileList[0]) == true)
			{
				System.IO.FileInfo wk = new System.IO.FileInfo(FileList[0]);
				short idx = -1;
				string suf = "";
				int p = -1;

				p = FileList[0].LastIndexOf('.');

				if (p > 0)
				{
					suf = FileList[0].Substring(p + 1, FileList[0].Length - p - 1).ToLower();

					if ((suf == "bin") || (suf == "hex") || (suf == "zff"))
					{
						this.txtBootLoadFile.Text = FileList[0];

						for (short i = 0; i < this.Historical.Count; i++)
						{
							if (this.Historical[i] == this.txtBootLoadFile.Text)
							{
								idx = i;
								break;
							}
						}

						if (idx == -1)
						{
							this.Historical.Insert(0, this.txtBootLoadFile.Text);

							ListViewItem lvi = this.lvwHistoricalPath.Items.Insert(0, (this.lvwHistoricalPath.Items.Count + 1).ToString());

							lvi.SubItems.Add(GetFileName(this.txtBootLoadFile.Text));
							lvi.SubItems.Add(this.txtBootLoadFile.Text);

							if (this.Historical.Count > 10)
							{
								this.Historical.RemoveAt(10);
								this.lvwHistoricalPath.Items.RemoveAt(10);
							}

							for (int i = 0; i < this.Historical.Count; i++)
							{
								this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
							}

							if (!lvwHistoricalPath.Items.Cast<ListViewItem>().Any(item => item.Selected))
							{
								lvwHistoricalPath.Items[0].Selected = true;
							}

							this.WriteComSetting();
						}
						else
						{
							string tmp = this.Historical[idx];
							this.Historical.RemoveAt(idx);
							this.Historical.Insert(0, tmp);
							this.lvwHistoricalPath.Items.RemoveAt(idx);

							ListViewItem lvi = this.lvwHistoricalPath.Items.Insert(0, "1");

							lvi.SubItems.Add(GetFileName(tmp));
							lvi.SubItems.Add(tmp);

							for (int i = 0; i < this.Historical.Count; i++)
							{
								this.lvwHistoricalPath.Items[i].Text = (i + 1).ToString();
							}

							this.WriteComSetting();
						}
					}
				}
			}
		}

		private void chkSetClock_CheckedChanged(object sender, EventArgs e)
		{
			this.ReleaseFocus();
		}
		#endregion

		#region Private Method.

		//
		// Check if Application has another instance running.
		//
		private bool PrevInstance()
		{
			Process[] wk;

			wk = Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName);

			// The list includes this process, so only a count above one means another instance.
			if (wk.Length <= 1)
			{
				return false;
			}
			else
			{
				return true;
			}
		}

		//
		// Initialize the GUI and Global Variables.
		//
		private void Initialize()
		{
			YModemNET_Rev_3.SerialPort wk_port = new YModemNET_Rev_3.SerialPort();
			List<string> wk_Ports = new System.Collections.Generic.List<string>();

			// The helper thread calls ShowProgress, which uses Invoke and blocks until the UI
			// thread runs it. The DoEvents loop keeps messages flowing so that call can complete.
			// The language list below depends on the files the thread writes.
			dbThread = new System.Threading.Thread(InspectDataBase);
			dbThread.Start();

			do
			{
				Application.DoEvents();
			} while (exitThread == false);

			GetAllLangFile();
			langSet = GetLangIndex();

			// A saved index beyond the available languages, for example after a .LNG file is
			// removed, falls back to the first entry.
			if (langSet >= cbxLanguage.Items.Count)
			{
				langSet = 0;
			}

			cbxLanguage.SelectedIndex = langSet;

			this.lvwHistoricalPath.BringToFront();

			// Defaults by list position: 9600 baud, parity None, 8 data bits, 1 stop bit.
			// ReadComSetting then replaces them with the saved values.
			cbxBaudrate.SelectedIndex = 2;
			cbxParity.SelectedIndex = 2;
			cbxDataBits.SelectedIndex = 1;
			cbxStopBits.SelectedIndex = 0;

			wk_port.GetSerialPortNames(ref wk_Ports);

			for (int i = 0; i < wk_Ports.Count; i++)
			{
				cbxComport.Items.Add(wk_Ports[i]);
			}

			if (cbxComport.Items.Count > 0)
			{
				cbxComport.SelectedIndex = 0;
			}

			ReadComSetting();
			SetComSetting();
			StartWatcher();

			tmrClock.Enabled = true;

			wk_port.Dispose();
			wk_port = null;
			// Cleared last, so the selection events raised above never write files.
			Initial = false;
		}

		//
		// Sets Com Setting for Serial Port.
		//
		private void SetComSetting()
		{
			System.IO.Ports.Parity parity = Parity.None;
			System.IO.Ports.StopBits stopbits;

			// The cases follow the order of the parity list: Even, Mark, None, Odd, Space.
			switch (cbxParity.SelectedIndex)
			{
				case 0:
					parity = Parity.Even;
					break;

				case 1:
					parity = Parity.Mark;
					break;

				case 2:
					parity = Parity.None;
					break;

				case 3:
					parity = Parity.Odd;
					break;

				case 4:
					parity = Parity.Space;
					break;
			}

			stopbits = StopBits.One;

			switch (cbxStopBits.SelectedIndex)
			{
				case 0:
					stopbits = StopBits.One;
					break;

				case 1:
					stopbits = StopBits.Two;
					break;
			}

			// Uses the list index of the port, and the baud rate and data bits are parsed from the
			// combo box texts.
			m_ComSetting.PortNo = cbxComport.SelectedIndex;
			m_ComSetting.Baudrate = int.Parse(cbxBaudrate.Text);
			m_ComSetting.Parity = parity;
			m_ComSetting.DataBits = int.Parse(cbxDataBits.Text);
			m_ComSetting.StopBits = stopbits;
		}

		//
		// Read File Name of historial upload.
		//
		private void ReadComSetting()
		{
			// Comm.Set holds one value per line: port name, baud rate, parity, data bits and stop
			// bits, followed by history paths with the newest first. A file with fewer than five
			// lines clears the history and keeps the defaults.
			if (System.IO.File.Exists(Application.StartupPath + "\\Comm.Set") == true)
			{
				System.IO.StreamReader cRead = new System.IO.StreamReader(Application.StartupPath + "\\Comm.Set", System.Text.Encoding.UTF8);
				string cTemp = "";
				List<string> Req = new System.Collections.Generic.List<string>();

				cTemp = cRead.ReadLine();

				while (cTemp != null)
				{
					Req.Add(cTemp);
					cTemp = cRead.ReadLine();
				}

				cRead.Close();
				cRead.Dispose();
				cRead = null;

				this.Historical.Clear();
				this.lvwHistoricalPath.Items.Clear();

				if (Req.Count >= 5)
				{
					int n;

					// A saved port that is no longer present leaves the current selection
					// unchanged.
					for (int i = 0; i < cbxComport.Items.Count; i++)
					{
						if (Req[0] == cbxComport.Items[i].ToString())
						{
							cbxComport.SelectedIndex = i;
							break;
						}
					}

					n = int.Parse(Req[1]);

					switch (n)
					{
						case 2400:
						case 4800:
						case 9600:
						case 19200:
						case 38400:
						case 57600:
						case 115200:
							cbxBaudrate.Text = n.ToString();
							break;

						default:
							// An unknown baud rate falls back to list index 6, which is 115200.
							cbxBaudrate.SelectedIndex = 6;
							break;
					}

					cbxParity.Text = Req[2];

					n = int.Parse(Req[3]);

					if ((n == 7) || (n == 8))
					{
						cbxDataBits.Text = n.ToString();
					}

					n = int.Parse(Req[4]);

					if ((n == 1) || (n == 2))
					{
						cbxStopBits.Text = n.ToString();
					}

					if (Req.Count >= 6)
					{
						for (int i = 5; i < Req.Count; i++)
						{
							ListViewItem lvi = this.lvwHistoricalPath.Items.Add((i - 4).ToString());

							lvi.SubItems.Add(GetFileName(Req[i]));
							lvi.SubItems.Add(Req[i]);
							this.Historical.Add(Req[i]);
						}

						if (this.Historical.Count > 0)
						{
							this.txtBootLoadFile.Text = this.Historical[0];
							this.lvwHistoricalPath.Items[0].Selected = true;
						}
					}

					SetComSetting();
				}

				Req = null;
			}
		}

		//
		// Write current settings to file.
		//
		private void WriteComSetting()
		{
			// Nothing is written while no serial port is listed, and that applies to history
			// changes as well.
			if (this.cbxComport.Items.Count <= 0)
			{
				return;
			}

			System.IO.StreamWriter cWrite = new System.IO.StreamWriter(Application.StartupPath + "\\Comm.Set", false, System.Text.Encoding.UTF8);

			cWrite.WriteLine(cbxComport.Text.Trim());
			cWrite.WriteLine(cbxBaudrate.Text.Trim());
			cWrite.WriteLine(cbxParity.Text.Trim());
			cWrite.WriteLine(cbxDataBits.Text.Trim());
			cWrite.WriteLine(cbxStopBits.Text.Trim());

			for (int i = 0; i < this.Historical.Count; i++)
			{
				cWrite.WriteLine(this.Historical[i].Trim());
			}

			cWrite.Close();
			cWrite.Dispose();
			cWrite = null;
		}

		private string GetFileName(string path)
		{
			return new System.IO.FileInfo(path).Name;
		}

		//
		// Close and deallocate any USB and Serial Ports object.
		//
		private void ReleaseConnector()
		{
			// Both connectors are closed and set to null, so the next run creates fresh objects.
			if (Comm != null)
			{
				Comm.PortClose();
				Comm.Dispose();
				Comm = null;
			}

			if (HidPort != null)
			{
				HidPort.DisConnect();
				HidPort.Dispose();
				HidPort = null;
			}
		}

		private void ReleaseFocus()
		{
			lblComport.Focus();
		}

		/// <summary>
		/// length is used as an end index, not a count. memset(ref b, 0, 2, 4) clears b[2] and
		/// b[3].
		/// </summary>
		private void memset(ref byte[] data, byte value, int offset, int length)
		{
			for (int i = offset; i < length; i++)
			{
				data[i] = value;
			}
		}

		/// <summary>
		/// Unpacks glyph bytes bit by bit, lowest bit first, into outArray[x, y]. Orientation 0
		/// reads ceil(height/8) bytes per column, and any other value reads ceil(width/8) bytes per
		/// row. For example, width 12 uses 2 bytes per row: byte 0 fills x 0..7 and the low 4 bits
		/// of byte 1 fill x 8..11, while its upper bits are dropped. Writing outside outArray is
		/// caught and returns false.
		/// </summary>
		private bool ToBinaryArray(byte[] inArray, ref byte[,] outArray, byte Orientation, byte height, byte width)
		{
			int W, H;

			W = 0;
			H = 0;

			try
			{
				if (Orientation == 0) // Portrait.
				{
					W = (height / 8) + ((height % 8) == 0 ? 0 : 1);

					for (int index = 0; index < (inArray.Length / W); index++)
					{
						for (int j = 0; j < W; j++)
						{
							int src = inArray[index * W + j];

							for (int k = 0; k < 8; k++)
							{
								if (((j * 8) + k) < height)
								{
									outArray[index, (j * 8) + k] = (byte)(src % 2);
									src /= 2;
								}
							}
						}
					}
				}
				else
				{
					H = (width / 8) + ((width % 8) == 0 ? 0 : 1);

					for (int index = 0; index < (inArray.Length / H); index++)
					{
						for (int j = 0; j < H; j++)
						{
							int src = inArray[index * H + j];

							for (int k = 0; k < 8; k++)
							{
								if (((j * 8) + k) < width)
								{
									outArray[(j * 8) + k, index] = (byte)(src % 2);
									src /= 2;
								}
							}
						}
					}
				}
			}
			catch
			{
				return false;
			}

			return true;
		}

		private string ByteArrayToString(byte[] bt, int offset, int length)
		{
			return new ASCIIEncoding().GetString(bt, offset, length);
		}

		#endregion

		#region Public USB Event Hanlder.

		/// <summary>
		/// Watcher callbacks arrive here. Off the UI thread, HID_DeviceEntry invokes this method
		/// again on the UI thread, where InvokeRequired is false and the controls are updated.
		/// </summary>
		public void HID_DeviceEntryEvent(UInt32 VendorID, UInt32 ProductID, bool Entry)
		{
			HID_DeviceEntry(VendorID, ProductID, Entry);
		}

		//
		// Public call back function for USB detection.
		//
		private delegate void HID_DeviceEntryEventHandler(UInt32 VendorID, UInt32 ProductID, bool Entry);

		private void HID_DeviceEntry(UInt32 VendorID, UInt32 ProductID, bool Entry)
		{
			if (this.InvokeRequired == true)
			{
				HID_DeviceEntryEventHandler hid_Entry = new HID_DeviceEntryEventHandler(HID_DeviceEntryEvent);
				Object[] arg = { VendorID, ProductID, Entry };

				this.Invoke(hid_Entry, arg);
				return;
			}

			this.rdoUSB.Enabled = Entry;

			// When the device is removed, the selection falls back to the serial port, and that
			// also re-enables the serial settings.
			if (Entry == false)
			{
				this.rdoRs232.Checked = true;
				this.rdoUSB.Checked = false;
			}
		}

		//
		// Start your USB detector.
		//
		private void StartWatcher()
		{
			Watcher = new YModemNET_Rev_3.HidWatcher();
			Watcher.HID_DeviceEntry += new YModemNET_Rev_3.HidWatcher.HID_DeviceEntryEventHandler(HID_DeviceEntryEvent);

			// These are the same IDs the worker passes to HidPort.Connect. This method also runs
			// after every load, so a new watcher is created each time.
			if (Watcher.StartWatcher(0xffff, 0x12) == false)
			{
				MessageBox.Show("USB detector failed to start !! ", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
			else
			{
				IsWatcherOpen = true;
			}
		}

		//
		// Stop your USB detector.
		//
		private void StopWatcher()
		{
			if (IsWatcherOpen == true)
			{
				Watcher.StopWatcher();
				Watcher.Dispose();
				Watcher = null;
				IsWatcherOpen = false;
			}
		}

		#endregion

		#region CALVERIO Font file.

		/// <summary>
		/// Expected layout: a 10-byte mark, version bytes, a 2-byte section count, a 4-byte total,
		/// a 2-byte id, a multi-byte flag and a 33-byte description, which together end at offset
		/// 54. After them come 6 bytes per section (coding, count, language) and 8 bytes per
		/// section (width, height, bytes per glyph, then 5 more). The glyph data follows, and the
		/// file ends with the "  FONT END" mark. Any exception while reading gives false.
		/// </summary>
		public bool CalverioFontFromFile(string fn, ref _FONT font)
		{
			System.IO.FileStream srcFile = new System.IO.FileStream(fn, System.IO.FileMode.Open, System.IO.FileAccess.Read);
			List<ushort> codings = new System.Collections.Generic.List<ushort>();
			List<byte[]> languages = new System.Collections.Generic.List<byte[]>();
			List<ushort> counts = new System.Collections.Generic.List<ushort>();
			byte[] buffer = new byte[10];
			bool retval = true;
			string comparer = "";
			ushort section = 0;
			uint totalsize = 0;

			font.Initialize(fn);

			try
			{
				srcFile.Seek(0, System.IO.SeekOrigin.Begin);
				srcFile.Read(font.mark, 0, 10); // Mark "CALVERIO", NUL padded to 10 bytes.

				comparer = ByteArrayToString(font.mark, 0, font.mark.Length);
				comparer = comparer.Replace("\0", "");

				if (comparer != "CALVERIO")
				{
					srcFile.Close();
					srcFile = null;

					return false;
				}

				font.major = (byte)srcFile.ReadByte(); // Major version.
				font.minor = (byte)srcFile.ReadByte(); // Minor version.

				memset(ref buffer, 0, 0, buffer.Length);
				srcFile.Read(buffer, 0, 2); // Sector or pages of file.
				section = System.BitConverter.ToUInt16(buffer, 0);

				// Only counts below 0xff are accepted.
				if (section >= 0xff)
				{
					srcFile.Close();
					srcFile = null;

					return false;
				}

				buffer = new byte[4];
				memset(ref buffer, 0, 0, buffer.Length);
				srcFile.Read(buffer, 0, 4); // 4 bytes total size(unsigned long) - not including character data.
				font.total = System.BitConverter.ToUInt32(buffer, 0);

				// Locale ID (2 Bytes, user defined).
				srcFile.Read(font.id, 0, 2);

				// Multi byte flag(1 byte).
				font.multi = (byte)srcFile.ReadByte();

				// Description (32 Bytes, user defined).
				buffer = new byte[33];
				srcFile.Read(buffer, 0, 33);
				font.description = ByteArrayToString(buffer, 0, buffer.Length);
				font.description = font.description.Replace("\0", "");

				// Check the font end.
				buffer = new byte[10];
				srcFile.Seek(srcFile.Length - 10, System.IO.SeekOrigin.Begin);
				srcFile.Read(buffer, 0, 10); // Mark "  FONT END".
				comparer = ByteArrayToString(buffer, 0, buffer.Length);
				comparer = comparer.Replace("\0", "");

				if (comparer != "  FONT END")
				{
					srcFile.Close();
					srcFile = null;

					return false;
				}

				// Read from position 0x36(54).

				srcFile.Seek(54, System.IO.SeekOrigin.Begin);

				// MAP area(6xSection) and Sector information and packages.

				for (ushort i = 0; i < section; i++)
				{
					byte[] headcode = new byte[2];
					byte[] headcount = new byte[2];
					byte[] headlanguage = new byte[2];

					srcFile.Read(headcode, 0, 2);
					srcFile.Read(headcount, 0, 2);
					srcFile.Read(headlanguage, 0, 2);

					codings.Add((System.BitConverter.ToUInt16(headcode, 0)));
					counts.Add(System.BitConverter.ToUInt16(headcount, 0));
					languages.Add(headlanguage);
				}

				srcFile.Seek((section * 6) + 54, System.IO.SeekOrigin.Begin);
				buffer = new byte[4];

				for (int i = 0; i < section; i++)
				{
					_PAGE page = new _PAGE();
					byte h, w;

					w = (byte)srcFile.ReadByte();
					h = (byte)srcFile.ReadByte();
					page.Initialize(w, h);
					page.size = (byte)srcFile.ReadByte();

					buffer[0] = (byte)srcFile.ReadByte();

					page.coding = codings[i];
					page.count = counts[i];

					buffer = new byte[4];
					srcFile.Read(buffer, 0, 4);
					font.pages.Add(page);
				}

				// The header, map and section records plus the end mark and glyph data must equal
				// the file length minus 2. For example, one section of 100 glyphs at 24 bytes
				// gives 54 + 6 + 8 + 10 + 2400 = 2478, so the file must be 2480 bytes.
				totalsize = (uint)((section * 6) + (section * 8) + 54 + 10);

				for (int i = 0; i < font.pages.Count; i++)
				{
					totalsize += (uint)(font.pages[i].size * font.pages[i].count);
				}

				if ((totalsize + 2) != srcFile.Length)
				{
					srcFile.Close();
					srcFile = null;

					return false;
				}

				// Glyph data is read from 14 × section + 46, which is offset 60 for one section.
				srcFile.Seek((section * 6) + (section * 8) + 46, System.IO.SeekOrigin.Begin);

				for (int i = 0; i < font.pages.Count; i++)
				{
					for (int x = 0; x < counts[i]; x++)
					{
						byte[,] pattern = new byte[font.pages[i].width, font.pages[i].height];
						byte[] bin = new byte[font.pages[i].size];

						for (int k = 0; k < font.pages[i].width; k++)
						{
							for (int j = 0; j < font.pages[i].height; j++)
							{
								pattern[k, j] = 0;
							}
						}

						srcFile.Read(bin, 0, bin.Length);

						// Glyphs are unpacked row by row (orientation 1) into a width × height
						// bitmap.
						if (ToBinaryArray(bin, ref pattern, 1, font.pages[i].height, font.pages[i].width) == false)
						{
							srcFile.Close();
							srcFile = null;

							return false;
						}

						font.pages[i].fonts.Add(pattern);
					}
				}
			}
			catch
			{
				retval = false;
			}

			srcFile.Close();
			srcFile = null;

			return retval;
		}

		/// <summary>
		/// Returns an empty string when the file parses, and a warning text otherwise.
		/// </summary>
		private string CheckFontFile(string fn)
		{
			_FONT font = new _FONT();
			string warning = "";

			if (CalverioFontFromFile(fn, ref font) == false)
			{
				warning = "The font file formats are wrong !!";
			}

			return warning;
		}

		#endregion

		private void btnStartBootLoad_Click(object sender, EventArgs e)
		{
			string warning = "";

			this.ReleaseFocus();

			// With the history list open, its selected entry becomes the file to load. With no
			// selection the Load File dialog opens, and cancelling it aborts the start.
			if (lvwHistoricalPath.Visible == true)
			{
				if (lvwHistoricalPath.SelectedItems.Count > 0)
				{
					lvwHistoricalPath.Visible = false;
					txtBootLoadFile.Text = lvwHistoricalPath.SelectedItems[0].SubItems[2].Text;
				}
				else
				{
					lvwHistoricalPath.Visible = false;
					MessageBox.Show("Please select bootload files !!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
					this.txtBootLoadFile.Text = "";
					btnBrowse_Click(sender, e);

					if (txtBootLoadFile.Text == "")
					{
						return;
					}
				}
			}

			if (txtBootLoadFile.Text.Trim() == "")
			{
				MessageBox.Show("Please select bootload files !!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				btnBrowse_Click(sender, e);

				if (txtBootLoadFile.Text == "")
				{
					return;
				}
			}

			if (System.IO.File.Exists(txtBootLoadFile.Text.Trim()) == false)
			{
				MessageBox.Show("File does not exist !!", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return;
			}

			// Builds all blocks here on the UI thread, before the worker starts. The worker only
			// sends the list it finds in BootInfo.
			BootInfo.Initialize(txtBootLoadFile.Text.Trim(), chkSetClock.Checked, rdoRs232.Checked ? Connector.RS232 : Connector.USB, this.Handle);

			if (BootInfo.SubName == "ZFF")
			{
				warning = CheckFontFile(txtBootLoadFile.Text.Trim());

				if (warning != "")
				{
					MessageBox.Show(warning, "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning);
					return;
				}
			}

			if (BootInfo.btyLoad.Count > 0)
			{
				this.tsbMain.Value = 0;
				// The worker reports i + 2 for block i, so values above Maximum are ignored. With
				// 5 blocks it reports 2 to 6, and 6 is skipped. The final 0 report resets the bar.
				this.tsbMain.Maximum = BootInfo.btyLoad.Count;
				panFirmwareFile.Enabled = false;
				btnHistoricalPath.Enabled = false;
				btnStartBootLoad.Enabled = false;
				btnStopBootLoad.Enabled = true;
				gbxComport.Enabled = false;
				chkSetClock.Enabled = false;
				btnBrowse.Enabled = false;

				// The watcher stays off for the whole run, and RunWorkerCompleted starts a new
				// one.
				StopWatcher();
				BootInfo.Repeat = true;
				bgwMain.RunWorkerAsync();

				// Keeps the UI responsive, so progress updates and Stop clicks are handled while
				// the worker runs. The loop ends when the worker, Stop or closing the form clears
				// Repeat.
				do
				{
					Thread.Sleep(1);
					Application.DoEvents();
				} while (BootInfo.Repeat == true);

				BootInfo.Repeat = false;
			}
			else
			{
				lblMsg.Text = "Empty File Information!!";
			}
		}

		private void btnStopBootLoad_Click(object sender, EventArgs e)
		{
			this.ReleaseFocus();
			// Only clears the flag. The worker notices it at its next check, between blocks or
			// while waiting for the echo.
			BootInfo.Repeat = false;
		}

		#region Background Worker for Downloading Package.

		/// <summary>
		/// Runs the load in order: check the path, open the chosen connector, wait for the device's
		/// reply, set the clock if asked, send the command byte, and for fonts over serial wait for
		/// recognition. It then sends every block in order. Any failure or a cleared Repeat reports
		/// a negative code and ends the run.
		/// </summary>
		private void bgwMain_DoWork(object sender, DoWorkEventArgs e)
		{
			long m_timeout = 0;
			int ret = -1;

			// Check File.
			if ((BootInfo.FullName == "") || (System.IO.File.Exists(BootInfo.FullName) == false))
			{
				BootInfo.Repeat = false;
				bgwMain.ReportProgress(BL_INVALID_PATH, "Invalid File Path!!");
				return;
			}

			// Drops any connector left from an earlier run before opening a new one.
			ReleaseConnector();

			if (BootInfo.Conn == Connector.USB)
			{
				if (HidPort == null)
				{
					HidPort = new YModemNET_Rev_3.HidPort();
				}

				HidPort.ClearQueue();
				ret = HidPort.Connect(BootInfo.FHandle, 0xffff, 0x12);

				if (ret != 0)
				{
					BootInfo.Repeat = false;
					bgwMain.ReportProgress(BL_PORT_FAILED, "Port Open Failed[" + ret.ToString() + "] !!");
					return;
				}
			}
			else
			{
				if (Comm == null)
				{
					Comm = new YModemNET_Rev_3.SerialPort();
				}

				Comm.SerialPortSetting(m_ComSetting.PortNo, m_ComSetting.Baudrate, m_ComSetting.Parity, m_ComSetting.DataBits, m_ComSetting.StopBits);

				if (Comm.PortOpen() == false)
				{
					BootInfo.Repeat = false;
					bgwMain.ReportProgress(BL_PORT_FAILED, "Port Open Failed!!");
					return;
				}
			}

			bgwMain.ReportProgress(BL_NORMAL, "Wait for ECHO!!");
			m_timeout = DateTime.Now.Ticks;

			while (true)
			{
				// Ticks count 100 ns, so 50,000,000 ticks gives up after 5 seconds of failed 300
				// ms attempts.
				if ((BootInfo.Repeat == false) || ((DateTime.Now.Ticks - m_timeout) >= 50000000))
				{
					BootInfo.Repeat = false;
					bgwMain.ReportProgress(BL_EXIT, "Exit Bootload!!");
					return;
				}

				if (BootInfo.Conn == Connector.USB)
				{
					if (HidPort.SayHello(300) == false)
					{
						continue;
					}
					else
					{
						bgwMain.ReportProgress(BL_NORMAL, "");
						break;
					}
				}
				else
				{
					if (Comm.SayHello(300) == true)
					{
						bgwMain.ReportProgress(BL_NORMAL, "");
						break;
					}
				}
			}

			// Set Clock
			if (BootInfo.SetTime == true)
			{
				bgwMain.ReportProgress(BL_NORMAL, "Set Clock!!");

				if (BootInfo.Conn == Connector.USB)
				{
					if (HidPort.SendTimePackage() == false)
					{
						BootInfo.Repeat = false;
						bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
						return;
					}
				}
				else
				{
					// The serial path does not check the result, while the USB path stops on
					// failure.
					Comm.SendTimePackage();
				}

				// After the time package is sent, the worker waits 500 ms before the update
				// command.
				Thread.Sleep(500);
			}

			if (BootInfo.Repeat == false)
			{
				bgwMain.ReportProgress(BL_EXIT, "Exit Bootload!!");
				return;
			}

			// Send Update Command & Send ACK OK.
			bgwMain.ReportProgress(BL_NORMAL, "Start Bootload!!");

			if (BootInfo.Conn == Connector.USB)
			{
				byte[] cmd = { 89 }; // Y.

				if (HidPort.SendCommand(cmd, 4) == false)
				{
					BootInfo.Repeat = false;
					bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
					return;
				}
			}
			else
			{
				byte[] cmd = { 89 }; // Y.

				if (Comm.SendCommand(cmd, 4) == false)
				{
					BootInfo.Repeat = false;
					bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
					return;
				}
			}

			if (BootInfo.Repeat == false)
			{
				bgwMain.ReportProgress(BL_EXIT, "Exit Bootload!!");
				return;
			}

			// Ready to write the bootload streams.
			switch (BootInfo.SubName)
			{
				case "ZFF":
					bgwMain.ReportProgress(BL_NORMAL, "Non firmware file support.");

					// The recognition check is made only on the serial port; over USB a font file
					// goes straight to block sending.
					if ((BootInfo.Conn == Connector.RS232) && (Comm.GetFontFormatRecognition(500) == false))
					{
						BootInfo.Repeat = false;
						bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
						return;
					}
					break;
			}

			for (int i = 0; i < BootInfo.btyLoad.Count; i++)
			{
				string outMsg;
				bool fCheck;

				outMsg = "Sending File Packets - " + (i + 1).ToString() + "/" + BootInfo.btyLoad.Count.ToString();
				fCheck = true;

				// The flag is set only for the header block and the last data block; every other
				// data block and the closing block pass false.
				if ((i == 0) || (i == (BootInfo.btyLoad.Count - 2)))
				{
					fCheck = true;
				}
				else
				{
					fCheck = false;
				}

				bgwMain.ReportProgress(i + 2, outMsg);

				if (BootInfo.Conn == Connector.USB)
				{
					if (HidPort.SendPackage(BootInfo.btyLoad[i], fCheck, i) == false)
					{
						BootInfo.Repeat = false;
						bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
						return;
					}
				}
				else
				{
					if (Comm.SendPackage(BootInfo.btyLoad[i], fCheck, i) == false)
					{
						BootInfo.Repeat = false;
						bgwMain.ReportProgress(BL_ERROR, "Receive Error!!");
						return;
					}
				}

				if (BootInfo.Repeat == false)
				{
					bgwMain.ReportProgress(BL_EXIT, "Exit Bootload!!");
					return;
				}
			}

			// Clearing Repeat lets the start handler's wait loop end.
			BootInfo.Repeat = false;
			bgwMain.ReportProgress(BL_NORMAL, "Bootload File Has Finished!!");

			ReleaseConnector();
		}

		private void bgwMain_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			// Runs on the UI thread. Every report updates the message, and only values inside the
			// bar's range move the bar.
			lblMsg.Text = e.UserState.ToString();

			if ((e.ProgressPercentage >= 0) && (e.ProgressPercentage <= tsbMain.Maximum))
			{
				tsbMain.Value = e.ProgressPercentage;
			}
		}

		private void bgwMain_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
			// Runs after every worker exit, including failures. It restores the controls,
			// re-enables the serial settings only when serial is chosen, and restarts the USB
			// watcher.
			ReleaseConnector();
			panFirmwareFile.Enabled = true;
			btnHistoricalPath.Enabled = true;
			btnStartBootLoad.Enabled = true;
			btnStopBootLoad.Enabled = false;

			if (rdoRs232.Checked == true)
			{
				gbxComport.Enabled = true;
			}

			chkSetClock.Enabled = true;
			btnBrowse.Enabled = true;
			StartWatcher();
		}

		#endregion

		#region Private Language Method.

		//
		// Check if the language folder and its files exist.
		// If not, we create them.
		//
		private void InspectDataBase()
		{
			// Runs on dbThread. It makes sure the language folder and LANG.SET exist, then
			// rewrites Default.LNG and seeds lang. exitThread is set last, because Initialize
			// reads the language files as soon as it sees the flag.
			if (Directory.Exists(m_lang) == false)
			{
				Directory.CreateDirectory(m_lang);
			}

			CompactLanguage();
			CreateLangFile();
			ShowProgress(10, 0);
			exitThread = true;
		}

		/// <summary>
		/// Collects control texts from a separate frmMain instance into langArray, writes each one
		/// as "text = text" to Default.LNG, and seeds lang with identity pairs. The built-in
		/// messages in MessageTexts follow, so translation files can override them too.
		/// </summary>
		private void CreateLangFile()
		{
			System.IO.StreamWriter wFile = new System.IO.StreamWriter(m_lang + "\\Default.LNG", false, System.Text.Encoding.UTF8);

			Language wk_Lang = new Language();

			// A second form instance gives the control texts. Its constructor only builds
			// controls, so no Load handler or thread runs for it.
			Form wk_Form = new frmMain();

			ShowProgress(7, 0);
			wk_Lang.LoadControlString(wk_Form, ref langArray);
			wk_Form.Dispose();
			wk_Form = null;
			wk_Lang = null;

			ShowProgress(7, 7);

			for (int i = 0; i < langArray.Count; i++)
			{
				wFile.WriteLine(langArray[i] + " = " + langArray[i]);

				Language._LangInfo wk = new Language._LangInfo();
				wk.OriText = langArray[i];
				wk.ChangeText = langArray[i];
				lang.Add(wk);
			}

			for (int i = 0; i < this.MessageTexts.Length; i++)
			{
				wFile.WriteLine(this.MessageTexts[i] + " = " + this.MessageTexts[i]);

				Language._LangInfo wk = new Language._LangInfo();
				wk.OriText = this.MessageTexts[i];
				wk.ChangeText = this.MessageTexts[i];
				lang.Add(wk);
			}

			wFile.Close();
			wFile = null;
		}

		private void CompactLanguage()
		{
			string filename = m_lang + "\\LANG.SET";

			// Writes index 0 only when the file is missing. GetLangIndex opens it without checking
			// that it exists.
			if (File.Exists(filename) == false)
			{
				System.IO.StreamWriter wFile = new System.IO.StreamWriter(filename, false, System.Text.Encoding.UTF8);

				wFile.WriteLine("0");
				wFile.Close();
				wFile = null;
			}
		}

		#region Progress Bar Call back Method.

		private delegate void InvokeShowProgress(int Max, int Value);

		private void ShowProgress(int Max, int Value)
		{
			// Calls from dbThread are forwarded to the UI thread with Invoke, so that thread must
			// be pumping messages.
			if (this.InvokeRequired == true)
			{
				InvokeShowProgress del = new InvokeShowProgress(ShowProgress);
				Object[] arg = { Max, Value };
				this.Invoke(del, arg);
				return;
			}

			if (Max <= 0)
			{
				return;
			}

			// The bar's range changes only when Max differs, and a Max of 0 or less is ignored.
			if (tsbMain.Maximum != Max)
			{
				tsbMain.Value = 1;
				tsbMain.Maximum = Max;
			}

			tsbMain.Value = Value;
		}

		#endregion

		private static bool findList(Language._LangInfo item)
		{
			return item.OriText == matchStr;
		}

		private void GetAllLangFile()
		{
			// Lists the .LNG files except Default.LNG, in any case, and shows each without its
			// extension, so "Chinese.LNG" appears as "Chinese". "Default" is shown only when no
			// other file exists.
			string[] wFile = Directory.GetFiles(m_lang);
			string fname;

			cbxLanguage.Items.Clear();

			foreach (string search in wFile)
			{
				System.IO.FileInfo p = new System.IO.FileInfo(search);

				fname = p.Name.Trim();

				if (fname.Length > 4)
				{
					if ((fname.ToUpper().Substring(fname.Length - 4, 4) == ".LNG") && (fname.Substring(0, fname.Length - 4).ToUpper() != "DEFAULT") == true)
					{
						cbxLanguage.Items.Add(fname.Substring(0, fname.Length - 4));
					}
				}

				p = null;
			}

			if (cbxLanguage.Items.Count <= 0)
			{
				cbxLanguage.Items.Add("Default");
			}
		}

		private bool IsNumeric(object Expression)
		{
			double retNum;

			// Accepts any numeric style with invariant culture, so the result only says the text
			// parses as a double.
			return Double.TryParse(Convert.ToString(Expression), System.Globalization.NumberStyles.Any,
					System.Globalization.NumberFormatInfo.InvariantInfo, out retNum);
		}

		/// <summary>
		/// Reads the first line of LANG.SET. An empty, non-numeric or negative value gives 0.
		/// </summary>
		private int GetLangIndex()
		{
			string lPath = "";
			int nIndex = -1;

			System.IO.StreamReader wLang = new System.IO.StreamReader(m_lang + "\\LANG.SET", System.Text.Encoding.UTF8);

			lPath = wLang.ReadLine();

			if ((lPath != null) && (IsNumeric(lPath) == true))
			{
				nIndex = int.Parse(lPath);
			}

			wLang.Close();
			wLang = null;

			if (nIndex >= 0)
			{
				return nIndex;
			}

			return 0;
		}

		private void SetLangIndex(int index)
		{
			System.IO.StreamWriter wLang = new System.IO.StreamWriter(m_lang + "\\LANG.SET", false, System.Text.Encoding.UTF8);

			wLang.WriteLine(index.ToString().Trim());
			wLang.Close();
			wLang = null;
		}

		private void cbxLanguage_SelectedIndexChanged(object sender, EventArgs e)
		{
			// Reads "original = translation" lines, and only lines with exactly one '=' are used.
			// An original text must already be in lang, from Default.LNG or MessageTexts, so
			// unknown keys are skipped. Entries absent from this file keep the text set by an
			// earlier selection.
			if (File.Exists(m_lang + "\\" + cbxLanguage.Text + ".lng") == true)
			{
				System.IO.StreamReader wLang = new System.IO.StreamReader(m_lang + "\\" + cbxLanguage.Text + ".lng", System.Text.Encoding.UTF8);
				string strFile = "";

				strFile = wLang.ReadLine();

				while (strFile != null)
				{
					string[] tmp = strFile.Split(new string[] { "=" }, StringSplitOptions.None);

					if (tmp.Length == 2)
					{
						int nFind = 0;
						matchStr = tmp[0].Trim();

						nFind = frmMain.lang.FindIndex(predicate);

						if (nFind >= 0)
						{
							if (frmMain.lang[nFind].ChangeText != tmp[1].Trim())
							{
								Language._LangInfo subLang = new Language._LangInfo();
								subLang.OriText = tmp[0].Trim();
								subLang.ChangeText = tmp[1].Trim();

								frmMain.lang.RemoveAt(nFind);
								frmMain.lang.Insert(nFind, subLang);
							}
						}
					}

					strFile = wLang.ReadLine();
				}

				wLang.Close();
				wLang = null;

				// During startup the index came from LANG.SET, so it is written back only for
				// later user choices.
				if (Initial == false)
				{
					SetLangIndex(cbxLanguage.SelectedIndex);
				}

				// The form stays disabled while SetControlString changes every control's text from
				// lang.
				this.Enabled = false;
				Language wk = new Language();
				wk.SetControlString(this, ref frmMain.lang);
				wk = null;
				this.Enabled = true;
			}
		}

		#endregion
	}
}
