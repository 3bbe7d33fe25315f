using System;
using System.IO.Ports;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace TalmeTix
{
	partial class frmMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// 必需的设计器变量。
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// 清理所有正在使用的资源。
		/// </summary>
		/// <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}

			base.Dispose(disposing);
		}

		#region Windows 窗体设计器生成的代码

		/// <summary>
		/// 设计器支持所需的方法 - 不要
		/// 使用代码编辑器修改此方法的内容。
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.panTitle = new System.Windows.Forms.Panel();
            this.lblCompany = new System.Windows.Forms.Label();
            this.pcxLogo = new System.Windows.Forms.PictureBox();
            this.lblTitle = new System.Windows.Forms.Label();
            this.sspMain = new System.Windows.Forms.StatusStrip();
            this.tssClock = new System.Windows.Forms.ToolStripStatusLabel();
            this.tsbMain = new System.Windows.Forms.ToolStripProgressBar();
            this.tmrClock = new System.Windows.Forms.Timer(this.components);
            this.imgMain = new System.Windows.Forms.ImageList(this.components);
            this.panMain = new System.Windows.Forms.Panel();
            this.btnHistoricalPath = new System.Windows.Forms.Button();
            this.lblMsg = new System.Windows.Forms.Label();
            this.panMode = new System.Windows.Forms.Panel();
            this.rdoUSB = new System.Windows.Forms.RadioButton();
            this.rdoRs232 = new System.Windows.Forms.RadioButton();
            this.btnStopBootLoad = new System.Windows.Forms.Button();
            this.btnStartBootLoad = new System.Windows.Forms.Button();
            this.gbxComport = new System.Windows.Forms.GroupBox();
            this.cbxStopBits = new System.Windows.Forms.ComboBox();
            this.lblStopBits = new System.Windows.Forms.Label();
            this.cbxDataBits = new System.Windows.Forms.ComboBox();
            this.lblDataBits = new System.Windows.Forms.Label();
            this.cbxParity = new System.Windows.Forms.ComboBox();
            this.lblParity = new System.Windows.Forms.Label();
            this.cbxBaudrate = new System.Windows.Forms.ComboBox();
            this.lblBaudrate = new System.Windows.Forms.Label();
            this.cbxComport = new System.Windows.Forms.ComboBox();
            this.lblComport = new System.Windows.Forms.Label();
            this.chkSetClock = new System.Windows.Forms.CheckBox();
            this.panFirmwareFile = new System.Windows.Forms.Panel();
            this.cbxLanguage = new System.Windows.Forms.ComboBox();
            this.lblLanguage = new System.Windows.Forms.Label();
            this.btnBrowse = new System.Windows.Forms.Button();
            this.lblFirmwareFile = new System.Windows.Forms.Label();
            this.txtBootLoadFile = new System.Windows.Forms.TextBox();
            this.lvwHistoricalPath = new System.Windows.Forms.ListView();
            this.cohHis_No = new System.Windows.Forms.ColumnHeader();
            this.cohHis_Name = new System.Windows.Forms.ColumnHeader();
            this.cohHis_Path = new System.Windows.Forms.ColumnHeader();
            this.cmsMain = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.tsmDelete = new System.Windows.Forms.ToolStripMenuItem();
            this.bgwMain = new System.ComponentModel.BackgroundWorker();
            this.panTitle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLogo)).BeginInit();
            this.sspMain.SuspendLayout();
            this.panMain.SuspendLayout();
            this.panMode.SuspendLayout();
            this.gbxComport.SuspendLayout();
            this.panFirmwareFile.SuspendLayout();
            this.cmsMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // panTitle
            // 
            this.panTitle.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panTitle.BackgroundImage")));
            this.panTitle.Controls.Add(this.lblCompany);
            this.panTitle.Controls.Add(this.pcxLogo);
            this.panTitle.Controls.Add(this.lblTitle);
            this.panTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.panTitle.Location = new System.Drawing.Point(0, 0);
            this.panTitle.Name = "panTitle";
            this.panTitle.Size = new System.Drawing.Size(662, 54);
            this.panTitle.TabIndex = 146;
            // 
            // lblCompany
            // 
            this.lblCompany.BackColor = System.Drawing.Color.Transparent;
            this.lblCompany.Font = new System.Drawing.Font("Trebuchet MS", 11.25F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCompany.ForeColor = System.Drawing.Color.White;
            this.lblCompany.Location = new System.Drawing.Point(165, 29);
            this.lblCompany.Name = "lblCompany";
            this.lblCompany.Size = new System.Drawing.Size(489, 22);
            this.lblCompany.TabIndex = 35;
            this.lblCompany.Tag = "Company";
            this.lblCompany.Text = "Company";
            this.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // pcxLogo
            // 
            this.pcxLogo.Image = global::TalmeTix.Properties.Resources.codabar;
            this.pcxLogo.Location = new System.Drawing.Point(10, 6);
            this.pcxLogo.Name = "pcxLogo";
            this.pcxLogo.Size = new System.Drawing.Size(150, 39);
            this.pcxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pcxLogo.TabIndex = 36;
            this.pcxLogo.TabStop = false;
            // 
            // lblTitle
            // 
            this.lblTitle.BackColor = System.Drawing.Color.Transparent;
            this.lblTitle.Font = new System.Drawing.Font("Trebuchet MS", 18F, System.Drawing.FontStyle.Bold | System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitle.ForeColor = System.Drawing.Color.White;
            this.lblTitle.ImageAlign = System.Drawing.ContentAlignment.BottomLeft;
            this.lblTitle.Location = new System.Drawing.Point(164, 0);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(495, 31);
            this.lblTitle.TabIndex = 0;
            this.lblTitle.Tag = "Boot Load Utility Rev 3.0.5.1";
            this.lblTitle.Text = "Boot Load Utility Rev 3.0.5.1";
            this.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft;
            // 
            // sspMain
            // 
            this.sspMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tssClock,
            this.tsbMain});
            this.sspMain.Location = new System.Drawing.Point(0, 287);
            this.sspMain.Name = "sspMain";
            this.sspMain.Size = new System.Drawing.Size(662, 24);
            this.sspMain.TabIndex = 147;
            this.sspMain.Text = "StatusStrip1";
            // 
            // tssClock
            // 
            this.tssClock.AutoSize = false;
            this.tssClock.Font = new System.Drawing.Font("Courier New", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tssClock.ForeColor = System.Drawing.Color.Black;
            this.tssClock.Image = ((System.Drawing.Image)(resources.GetObject("tssClock.Image")));
            this.tssClock.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.tssClock.Name = "tssClock";
            this.tssClock.Size = new System.Drawing.Size(195, 19);
            // 
            // tsbMain
            // 
            this.tsbMain.Name = "tsbMain";
            this.tsbMain.Size = new System.Drawing.Size(435, 18);
            // 
            // tmrClock
            // 
            this.tmrClock.Interval = 300;
            this.tmrClock.Tick += new System.EventHandler(this.tmrClock_Tick);
            // 
            // imgMain
            // 
            this.imgMain.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imgMain.ImageStream")));
            this.imgMain.TransparentColor = System.Drawing.Color.Transparent;
            this.imgMain.Images.SetKeyName(0, "document.ico");
            this.imgMain.Images.SetKeyName(1, "Icon%2033.ico");
            this.imgMain.Images.SetKeyName(2, "50.ico");
            this.imgMain.Images.SetKeyName(3, "Document.ico");
            this.imgMain.Images.SetKeyName(4, "large_delete.ico");
            // 
            // panMain
            // 
            this.panMain.Controls.Add(this.btnHistoricalPath);
            this.panMain.Controls.Add(this.lblMsg);
            this.panMain.Controls.Add(this.panMode);
            this.panMain.Controls.Add(this.btnStopBootLoad);
            this.panMain.Controls.Add(this.btnStartBootLoad);
            this.panMain.Controls.Add(this.gbxComport);
            this.panMain.Controls.Add(this.chkSetClock);
            this.panMain.Controls.Add(this.panFirmwareFile);
            this.panMain.Controls.Add(this.lvwHistoricalPath);
            this.panMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panMain.Location = new System.Drawing.Point(0, 54);
            this.panMain.Name = "panMain";
            this.panMain.Size = new System.Drawing.Size(662, 233);
            this.panMain.TabIndex = 148;
            // 
            // btnHistoricalPath
            // 
            this.btnHistoricalPath.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnHistoricalPath.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnHistoricalPath.ImageIndex = 3;
            this.btnHistoricalPath.ImageList = this.imgMain;
            this.btnHistoricalPath.Location = new System.Drawing.Point(527, 7);
            this.btnHistoricalPath.Name = "btnHistoricalPath";
            this.btnHistoricalPath.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.btnHistoricalPath.Size = new System.Drawing.Size(129, 27);
            this.btnHistoricalPath.TabIndex = 151;
            this.btnHistoricalPath.Tag = "Historical Files";
            this.btnHistoricalPath.Text = "Historical Files";
            this.btnHistoricalPath.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnHistoricalPath.UseVisualStyleBackColor = true;
            this.btnHistoricalPath.Click += new System.EventHandler(this.btnHistoricalPath_Click);
            // 
            // lblMsg
            // 
            this.lblMsg.BackColor = System.Drawing.SystemColors.Control;
            this.lblMsg.ForeColor = System.Drawing.Color.Blue;
            this.lblMsg.Location = new System.Drawing.Point(209, 170);
            this.lblMsg.Name = "lblMsg";
            this.lblMsg.Size = new System.Drawing.Size(445, 23);
            this.lblMsg.TabIndex = 150;
            // 
            // panMode
            // 
            this.panMode.Controls.Add(this.rdoUSB);
            this.panMode.Controls.Add(this.rdoRs232);
            this.panMode.Location = new System.Drawing.Point(8, 7);
            this.panMode.Name = "panMode";
            this.panMode.Size = new System.Drawing.Size(194, 25);
            this.panMode.TabIndex = 149;
            // 
            // rdoUSB
            // 
            this.rdoUSB.AutoSize = true;
            this.rdoUSB.Enabled = false;
            this.rdoUSB.Location = new System.Drawing.Point(102, 2);
            this.rdoUSB.Name = "rdoUSB";
            this.rdoUSB.Size = new System.Drawing.Size(82, 20);
            this.rdoUSB.TabIndex = 141;
            this.rdoUSB.Text = "USB-HID";
            this.rdoUSB.UseVisualStyleBackColor = true;
            // 
            // rdoRs232
            // 
            this.rdoRs232.AutoSize = true;
            this.rdoRs232.Checked = true;
            this.rdoRs232.Location = new System.Drawing.Point(3, 2);
            this.rdoRs232.Name = "rdoRs232";
            this.rdoRs232.Size = new System.Drawing.Size(94, 20);
            this.rdoRs232.TabIndex = 140;
            this.rdoRs232.TabStop = true;
            this.rdoRs232.Text = "Serial Port";
            this.rdoRs232.UseVisualStyleBackColor = true;
            this.rdoRs232.CheckedChanged += new System.EventHandler(this.rdoRs232_CheckedChanged);
            // 
            // btnStopBootLoad
            // 
            this.btnStopBootLoad.Enabled = false;
            this.btnStopBootLoad.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnStopBootLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnStopBootLoad.ImageIndex = 2;
            this.btnStopBootLoad.ImageList = this.imgMain;
            this.btnStopBootLoad.Location = new System.Drawing.Point(519, 198);
            this.btnStopBootLoad.Name = "btnStopBootLoad";
            this.btnStopBootLoad.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.btnStopBootLoad.Size = new System.Drawing.Size(137, 27);
            this.btnStopBootLoad.TabIndex = 148;
            this.btnStopBootLoad.Tag = "Stop Boot Load";
            this.btnStopBootLoad.Text = "Stop Boot Load";
            this.btnStopBootLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnStopBootLoad.UseVisualStyleBackColor = true;
            this.btnStopBootLoad.Click += new System.EventHandler(this.btnStopBootLoad_Click);
            // 
            // btnStartBootLoad
            // 
            this.btnStartBootLoad.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnStartBootLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnStartBootLoad.ImageIndex = 1;
            this.btnStartBootLoad.ImageList = this.imgMain;
            this.btnStartBootLoad.Location = new System.Drawing.Point(377, 198);
            this.btnStartBootLoad.Name = "btnStartBootLoad";
            this.btnStartBootLoad.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.btnStartBootLoad.Size = new System.Drawing.Size(140, 27);
            this.btnStartBootLoad.TabIndex = 147;
            this.btnStartBootLoad.Tag = "Start Boot Load";
            this.btnStartBootLoad.Text = "Start Boot Load";
            this.btnStartBootLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnStartBootLoad.UseVisualStyleBackColor = true;
            this.btnStartBootLoad.Click += new System.EventHandler(this.btnStartBootLoad_Click);
            // 
            // gbxComport
            // 
            this.gbxComport.BackColor = System.Drawing.Color.Transparent;
            this.gbxComport.Controls.Add(this.cbxStopBits);
            this.gbxComport.Controls.Add(this.lblStopBits);
            this.gbxComport.Controls.Add(this.cbxDataBits);
            this.gbxComport.Controls.Add(this.lblDataBits);
            this.gbxComport.Controls.Add(this.cbxParity);
            this.gbxComport.Controls.Add(this.lblParity);
            this.gbxComport.Controls.Add(this.cbxBaudrate);
            this.gbxComport.Controls.Add(this.lblBaudrate);
            this.gbxComport.Controls.Add(this.cbxComport);
            this.gbxComport.Controls.Add(this.lblComport);
            this.gbxComport.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.gbxComport.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.gbxComport.ForeColor = System.Drawing.Color.Black;
            this.gbxComport.Location = new System.Drawing.Point(8, 37);
            this.gbxComport.Name = "gbxComport";
            this.gbxComport.Size = new System.Drawing.Size(193, 187);
            this.gbxComport.TabIndex = 142;
            this.gbxComport.TabStop = false;
            this.gbxComport.Tag = "Comport Settings";
            this.gbxComport.Text = "Comport Settings";
            // 
            // cbxStopBits
            // 
            this.cbxStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStopBits.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxStopBits.FormattingEnabled = true;
            this.cbxStopBits.Items.AddRange(new object[] {
            "1",
            "2"});
            this.cbxStopBits.Location = new System.Drawing.Point(95, 146);
            this.cbxStopBits.Name = "cbxStopBits";
            this.cbxStopBits.Size = new System.Drawing.Size(52, 24);
            this.cbxStopBits.TabIndex = 56;
            this.cbxStopBits.SelectedIndexChanged += new System.EventHandler(this.cbxSaveComport_SelectedIndexChanged);
            // 
            // lblStopBits
            // 
            this.lblStopBits.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStopBits.ForeColor = System.Drawing.Color.Black;
            this.lblStopBits.Location = new System.Drawing.Point(14, 150);
            this.lblStopBits.Name = "lblStopBits";
            this.lblStopBits.Size = new System.Drawing.Size(77, 16);
            this.lblStopBits.TabIndex = 55;
            this.lblStopBits.Tag = "StopBits";
            this.lblStopBits.Text = "StopBits";
            // 
            // cbxDataBits
            // 
            this.cbxDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxDataBits.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxDataBits.FormattingEnabled = true;
            this.cbxDataBits.Items.AddRange(new object[] {
            "7",
            "8"});
            this.cbxDataBits.Location = new System.Drawing.Point(95, 116);
            this.cbxDataBits.Name = "cbxDataBits";
            this.cbxDataBits.Size = new System.Drawing.Size(52, 24);
            this.cbxDataBits.TabIndex = 54;
            this.cbxDataBits.SelectedIndexChanged += new System.EventHandler(this.cbxSaveComport_SelectedIndexChanged);
            // 
            // lblDataBits
            // 
            this.lblDataBits.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblDataBits.ForeColor = System.Drawing.Color.Black;
            this.lblDataBits.Location = new System.Drawing.Point(14, 120);
            this.lblDataBits.Name = "lblDataBits";
            this.lblDataBits.Size = new System.Drawing.Size(77, 16);
            this.lblDataBits.TabIndex = 53;
            this.lblDataBits.Tag = "DataBits";
            this.lblDataBits.Text = "DataBits";
            // 
            // cbxParity
            // 
            this.cbxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxParity.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxParity.FormattingEnabled = true;
            this.cbxParity.Items.AddRange(new object[] {
            "Even",
            "Mark",
            "None",
            "Odd",
            "Space"});
            this.cbxParity.Location = new System.Drawing.Point(95, 86);
            this.cbxParity.Name = "cbxParity";
            this.cbxParity.Size = new System.Drawing.Size(76, 24);
            this.cbxParity.TabIndex = 52;
            this.cbxParity.SelectedIndexChanged += new System.EventHandler(this.cbxSaveComport_SelectedIndexChanged);
            // 
            // lblParity
            // 
            this.lblParity.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblParity.ForeColor = System.Drawing.Color.Black;
            this.lblParity.Location = new System.Drawing.Point(14, 91);
            this.lblParity.Name = "lblParity";
            this.lblParity.Size = new System.Drawing.Size(77, 16);
            this.lblParity.TabIndex = 51;
            this.lblParity.Tag = "Parity";
            this.lblParity.Text = "Parity";
            // 
            // cbxBaudrate
            // 
            this.cbxBaudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxBaudrate.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxBaudrate.FormattingEnabled = true;
            this.cbxBaudrate.Items.AddRange(new object[] {
            "2400",
            "4800",
            "9600",
            "19200",
            "38400",
            "57600",
            "115200"});
            this.cbxBaudrate.Location = new System.Drawing.Point(95, 56);
            this.cbxBaudrate.Name = "cbxBaudrate";
            this.cbxBaudrate.Size = new System.Drawing.Size(81, 24);
            this.cbxBaudrate.TabIndex = 50;
            this.cbxBaudrate.SelectedIndexChanged += new System.EventHandler(this.cbxSaveComport_SelectedIndexChanged);
            // 
            // lblBaudrate
            // 
            this.lblBaudrate.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBaudrate.ForeColor = System.Drawing.Color.Black;
            this.lblBaudrate.Location = new System.Drawing.Point(14, 61);
            this.lblBaudrate.Name = "lblBaudrate";
            this.lblBaudrate.Size = new System.Drawing.Size(77, 16);
            this.lblBaudrate.TabIndex = 49;
            this.lblBaudrate.Tag = "Baudrate";
            this.lblBaudrate.Text = "Baudrate";
            // 
            // cbxComport
            // 
            this.cbxComport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxComport.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbxComport.FormattingEnabled = true;
            this.cbxComport.Location = new System.Drawing.Point(95, 26);
            this.cbxComport.Name = "cbxComport";
            this.cbxComport.Size = new System.Drawing.Size(80, 24);
            this.cbxComport.TabIndex = 48;
            this.cbxComport.SelectedIndexChanged += new System.EventHandler(this.cbxSaveComport_SelectedIndexChanged);
            this.cbxComport.MouseDown += new System.Windows.Forms.MouseEventHandler(this.cbxComport_MouseDown);
            // 
            // lblComport
            // 
            this.lblComport.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblComport.ForeColor = System.Drawing.Color.Black;
            this.lblComport.Location = new System.Drawing.Point(14, 31);
            this.lblComport.Name = "lblComport";
            this.lblComport.Size = new System.Drawing.Size(77, 16);
            this.lblComport.TabIndex = 48;
            this.lblComport.Tag = "COM";
            this.lblComport.Text = "COM";
            // 
            // chkSetClock
            // 
            this.chkSetClock.AutoSize = true;
            this.chkSetClock.Location = new System.Drawing.Point(210, 12);
            this.chkSetClock.Name = "chkSetClock";
            this.chkSetClock.Size = new System.Drawing.Size(237, 20);
            this.chkSetClock.TabIndex = 146;
            this.chkSetClock.Tag = "Use PC time to set device time.";
            this.chkSetClock.Text = "Use PC time to set device time.";
            this.chkSetClock.UseVisualStyleBackColor = true;
            this.chkSetClock.CheckedChanged += new System.EventHandler(this.chkSetClock_CheckedChanged);
            // 
            // panFirmwareFile
            // 
            this.panFirmwareFile.Controls.Add(this.cbxLanguage);
            this.panFirmwareFile.Controls.Add(this.lblLanguage);
            this.panFirmwareFile.Controls.Add(this.btnBrowse);
            this.panFirmwareFile.Controls.Add(this.lblFirmwareFile);
            this.panFirmwareFile.Controls.Add(this.txtBootLoadFile);
            this.panFirmwareFile.Location = new System.Drawing.Point(208, 38);
            this.panFirmwareFile.Name = "panFirmwareFile";
            this.panFirmwareFile.Size = new System.Drawing.Size(447, 127);
            this.panFirmwareFile.TabIndex = 152;
            // 
            // cbxLanguage
            // 
            this.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLanguage.FormattingEnabled = true;
            this.cbxLanguage.Location = new System.Drawing.Point(317, 3);
            this.cbxLanguage.Name = "cbxLanguage";
            this.cbxLanguage.Size = new System.Drawing.Size(127, 24);
            this.cbxLanguage.TabIndex = 163;
            this.cbxLanguage.SelectedIndexChanged += new System.EventHandler(this.cbxLanguage_SelectedIndexChanged);
            // 
            // lblLanguage
            // 
            this.lblLanguage.Font = new System.Drawing.Font("Verdana", 9.75F);
            this.lblLanguage.ForeColor = System.Drawing.Color.Black;
            this.lblLanguage.Location = new System.Drawing.Point(163, 3);
            this.lblLanguage.Name = "lblLanguage";
            this.lblLanguage.Size = new System.Drawing.Size(151, 22);
            this.lblLanguage.TabIndex = 162;
            this.lblLanguage.Tag = "Language";
            this.lblLanguage.Text = "Language";
            this.lblLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // btnBrowse
            // 
            this.btnBrowse.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnBrowse.ImageIndex = 0;
            this.btnBrowse.ImageList = this.imgMain;
            this.btnBrowse.Location = new System.Drawing.Point(352, 97);
            this.btnBrowse.Name = "btnBrowse";
            this.btnBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.btnBrowse.Size = new System.Drawing.Size(92, 27);
            this.btnBrowse.TabIndex = 148;
            this.btnBrowse.Tag = "Load File";
            this.btnBrowse.Text = "Load File";
            this.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnBrowse.UseVisualStyleBackColor = true;
            this.btnBrowse.Click += new System.EventHandler(this.btnBrowse_Click);
            // 
            // lblFirmwareFile
            // 
            this.lblFirmwareFile.AutoSize = true;
            this.lblFirmwareFile.Location = new System.Drawing.Point(2, 8);
            this.lblFirmwareFile.Name = "lblFirmwareFile";
            this.lblFirmwareFile.Size = new System.Drawing.Size(94, 16);
            this.lblFirmwareFile.TabIndex = 147;
            this.lblFirmwareFile.Tag = "Firmware File";
            this.lblFirmwareFile.Text = "Firmware File";
            // 
            // txtBootLoadFile
            // 
            this.txtBootLoadFile.AllowDrop = true;
            this.txtBootLoadFile.BackColor = System.Drawing.Color.White;
            this.txtBootLoadFile.Location = new System.Drawing.Point(2, 31);
            this.txtBootLoadFile.Multiline = true;
            this.txtBootLoadFile.Name = "txtBootLoadFile";
            this.txtBootLoadFile.ReadOnly = true;
            this.txtBootLoadFile.Size = new System.Drawing.Size(442, 63);
            this.txtBootLoadFile.TabIndex = 146;
            this.txtBootLoadFile.DragDrop += new System.Windows.Forms.DragEventHandler(this.txtBootLoadFile_DragDrop);
            this.txtBootLoadFile.DragEnter += new System.Windows.Forms.DragEventHandler(this.txtBootLoadFile_DragEnter);
            // 
            // lvwHistoricalPath
            // 
            this.lvwHistoricalPath.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohHis_No,
            this.cohHis_Name,
            this.cohHis_Path});
            this.lvwHistoricalPath.ContextMenuStrip = this.cmsMain;
            this.lvwHistoricalPath.FullRowSelect = true;
            this.lvwHistoricalPath.GridLines = true;
            this.lvwHistoricalPath.HideSelection = false;
            this.lvwHistoricalPath.Location = new System.Drawing.Point(208, 39);
            this.lvwHistoricalPath.Name = "lvwHistoricalPath";
            this.lvwHistoricalPath.Size = new System.Drawing.Size(447, 124);
            this.lvwHistoricalPath.TabIndex = 153;
            this.lvwHistoricalPath.UseCompatibleStateImageBehavior = false;
            this.lvwHistoricalPath.View = System.Windows.Forms.View.Details;
            this.lvwHistoricalPath.Visible = false;
            this.lvwHistoricalPath.DoubleClick += new System.EventHandler(this.lvwHistoricalPath_DoubleClick);
            this.lvwHistoricalPath.KeyUp += new System.Windows.Forms.KeyEventHandler(this.lvwHistoricalPath_KeyUp);
            // 
            // cohHis_No
            // 
            this.cohHis_No.Text = "No.";
            this.cohHis_No.Width = 40;
            // 
            // cohHis_Name
            // 
            this.cohHis_Name.Text = "Firmware File Name";
            this.cohHis_Name.Width = 250;
            // 
            // cohHis_Path
            // 
            this.cohHis_Path.Text = "Full Path";
            this.cohHis_Path.Width = 1000;
            // 
            // cmsMain
            // 
            this.cmsMain.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cmsMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmDelete});
            this.cmsMain.Name = "cmsMain";
            this.cmsMain.Size = new System.Drawing.Size(119, 26);
            // 
            // tsmDelete
            // 
            this.tsmDelete.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tsmDelete.Image = ((System.Drawing.Image)(resources.GetObject("tsmDelete.Image")));
            this.tsmDelete.Name = "tsmDelete";
            this.tsmDelete.Size = new System.Drawing.Size(118, 22);
            this.tsmDelete.Text = "Delete";
            this.tsmDelete.Click += new System.EventHandler(this.tsmDelete_Click);
            // 
            // bgwMain
            // 
            this.bgwMain.WorkerReportsProgress = true;
            this.bgwMain.WorkerSupportsCancellation = true;
            this.bgwMain.DoWork += new System.ComponentModel.DoWorkEventHandler(this.bgwMain_DoWork);
            this.bgwMain.RunWorkerCompleted += new System.ComponentModel.RunWorkerCompletedEventHandler(this.bgwMain_RunWorkerCompleted);
            this.bgwMain.ProgressChanged += new System.ComponentModel.ProgressChangedEventHandler(this.bgwMain_ProgressChanged);
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(662, 311);
            this.Controls.Add(this.panMain);
            this.Controls.Add(this.sspMain);
            this.Controls.Add(this.panTitle);
            this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "Boot Load Utility Rev 3.0.5.1";
            this.Text = "Boot Load Utility Rev 3.0.5.1";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMain_FormClosing);
            this.panTitle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pcxLogo)).EndInit();
            this.sspMain.ResumeLayout(false);
            this.sspMain.PerformLayout();
            this.panMain.ResumeLayout(false);
            this.panMain.PerformLayout();
            this.panMode.ResumeLayout(false);
            this.panMode.PerformLayout();
            this.gbxComport.ResumeLayout(false);
            this.panFirmwareFile.ResumeLayout(false);
            this.panFirmwareFile.PerformLayout();
            this.cmsMain.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
		}

		#endregion

		internal System.Windows.Forms.Panel panTitle;
		internal System.Windows.Forms.Label lblCompany;
		internal System.Windows.Forms.PictureBox pcxLogo;
		internal System.Windows.Forms.Label lblTitle;
		internal System.Windows.Forms.StatusStrip sspMain;
		internal System.Windows.Forms.ToolStripStatusLabel tssClock;
		internal System.Windows.Forms.ToolStripProgressBar tsbMain;
		internal System.Windows.Forms.Timer tmrClock;
		internal System.Windows.Forms.ImageList imgMain;
		private System.Windows.Forms.Panel panMain;
		internal Button btnHistoricalPath;
		private Label lblMsg;
		private Panel panMode;
		private RadioButton rdoUSB;
		private RadioButton rdoRs232;
		internal Button btnStopBootLoad;
		internal Button btnStartBootLoad;
		private GroupBox gbxComport;
		private ComboBox cbxStopBits;
		private Label lblStopBits;
		private ComboBox cbxDataBits;
		private Label lblDataBits;
		private ComboBox cbxParity;
		private Label lblParity;
		private ComboBox cbxBaudrate;
		private Label lblBaudrate;
		private ComboBox cbxComport;
		private Label lblComport;
		private CheckBox chkSetClock;
		private Panel panFirmwareFile;
		internal Button btnBrowse;
		private Label lblFirmwareFile;
		private TextBox txtBootLoadFile;
		private ListView lvwHistoricalPath;
		private ColumnHeader cohHis_No;
		private ColumnHeader cohHis_Name;
		private ColumnHeader cohHis_Path;
		private ContextMenuStrip cmsMain;
		private ToolStripMenuItem tsmDelete;
		private System.ComponentModel.BackgroundWorker bgwMain;
        private ComboBox cbxLanguage;
        private Label lblLanguage;
    }
}
