namespace RenraTro
{
    partial class frmMain
    {
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.TreeNode treeNode1 = new System.Windows.Forms.TreeNode("Startup");
            System.Windows.Forms.TreeNode treeNode2 = new System.Windows.Forms.TreeNode("Barcode");
            System.Windows.Forms.TreeNode treeNode3 = new System.Windows.Forms.TreeNode("Settings", new System.Windows.Forms.TreeNode[] {
            treeNode2});
            System.Windows.Forms.TreeNode treeNode4 = new System.Windows.Forms.TreeNode("Menu 1");
            System.Windows.Forms.TreeNode treeNode5 = new System.Windows.Forms.TreeNode("Menu 2");
            System.Windows.Forms.TreeNode treeNode6 = new System.Windows.Forms.TreeNode("Menu 3");
            System.Windows.Forms.TreeNode treeNode7 = new System.Windows.Forms.TreeNode("Menu 4");
            System.Windows.Forms.TreeNode treeNode8 = new System.Windows.Forms.TreeNode("Menu 5");
            System.Windows.Forms.TreeNode treeNode9 = new System.Windows.Forms.TreeNode("Menu 6");
            System.Windows.Forms.TreeNode treeNode10 = new System.Windows.Forms.TreeNode("Menu 7");
            System.Windows.Forms.TreeNode treeNode11 = new System.Windows.Forms.TreeNode("Menu 8");
            System.Windows.Forms.TreeNode treeNode12 = new System.Windows.Forms.TreeNode("Menu 9");
            System.Windows.Forms.TreeNode treeNode13 = new System.Windows.Forms.TreeNode("Menu 10");
            System.Windows.Forms.TreeNode treeNode14 = new System.Windows.Forms.TreeNode("Menu", new System.Windows.Forms.TreeNode[] {
            treeNode4,
            treeNode5,
            treeNode6,
            treeNode7,
            treeNode8,
            treeNode9,
            treeNode10,
            treeNode11,
            treeNode12,
            treeNode13});
            System.Windows.Forms.TreeNode treeNode15 = new System.Windows.Forms.TreeNode("Lookup 1");
            System.Windows.Forms.TreeNode treeNode16 = new System.Windows.Forms.TreeNode("Lookup 2");
            System.Windows.Forms.TreeNode treeNode17 = new System.Windows.Forms.TreeNode("Lookup 3");
            System.Windows.Forms.TreeNode treeNode18 = new System.Windows.Forms.TreeNode("Lookup", new System.Windows.Forms.TreeNode[] {
            treeNode15,
            treeNode16,
            treeNode17});
            System.Windows.Forms.TreeNode treeNode19 = new System.Windows.Forms.TreeNode("Form 1");
            System.Windows.Forms.TreeNode treeNode20 = new System.Windows.Forms.TreeNode("Form 2");
            System.Windows.Forms.TreeNode treeNode21 = new System.Windows.Forms.TreeNode("Form 3");
            System.Windows.Forms.TreeNode treeNode22 = new System.Windows.Forms.TreeNode("Form 4");
            System.Windows.Forms.TreeNode treeNode23 = new System.Windows.Forms.TreeNode("Form 5");
            System.Windows.Forms.TreeNode treeNode24 = new System.Windows.Forms.TreeNode("Form 6");
            System.Windows.Forms.TreeNode treeNode25 = new System.Windows.Forms.TreeNode("Form 7");
            System.Windows.Forms.TreeNode treeNode26 = new System.Windows.Forms.TreeNode("Form 8");
            System.Windows.Forms.TreeNode treeNode27 = new System.Windows.Forms.TreeNode("Form 9");
            System.Windows.Forms.TreeNode treeNode28 = new System.Windows.Forms.TreeNode("Form 10");
            System.Windows.Forms.TreeNode treeNode29 = new System.Windows.Forms.TreeNode("Form", new System.Windows.Forms.TreeNode[] {
            treeNode19,
            treeNode20,
            treeNode21,
            treeNode22,
            treeNode23,
            treeNode24,
            treeNode25,
            treeNode26,
            treeNode27,
            treeNode28});
            System.Windows.Forms.TreeNode treeNode30 = new System.Windows.Forms.TreeNode("Application", new System.Windows.Forms.TreeNode[] {
            treeNode1,
            treeNode3,
            treeNode14,
            treeNode18,
            treeNode29});
            System.Windows.Forms.TreeNode treeNode31 = new System.Windows.Forms.TreeNode("Main Menu");
            System.Windows.Forms.TreeNode treeNode32 = new System.Windows.Forms.TreeNode("Miscellaneous");
            System.Windows.Forms.TreeNode treeNode33 = new System.Windows.Forms.TreeNode("Upload");
            System.Windows.Forms.TreeNode treeNode34 = new System.Windows.Forms.TreeNode("Utilities");
            System.Windows.Forms.TreeNode treeNode35 = new System.Windows.Forms.TreeNode("Program Settings");
            System.Windows.Forms.TreeNode treeNode36 = new System.Windows.Forms.TreeNode("Delete Data");
            System.Windows.Forms.TreeNode treeNode37 = new System.Windows.Forms.TreeNode("Memory / Power");
            System.Windows.Forms.TreeNode treeNode38 = new System.Windows.Forms.TreeNode("Load Lookup File");
            System.Windows.Forms.TreeNode treeNode39 = new System.Windows.Forms.TreeNode("Upload Port");
            System.Windows.Forms.TreeNode treeNode40 = new System.Windows.Forms.TreeNode("Download Port");
            System.Windows.Forms.TreeNode treeNode41 = new System.Windows.Forms.TreeNode("Baud Rate");
            System.Windows.Forms.TreeNode treeNode42 = new System.Windows.Forms.TreeNode("Backlight");
            System.Windows.Forms.TreeNode treeNode43 = new System.Windows.Forms.TreeNode("Data Deletion");
            System.Windows.Forms.TreeNode treeNode44 = new System.Windows.Forms.TreeNode("Entry Option");
            System.Windows.Forms.TreeNode treeNode45 = new System.Windows.Forms.TreeNode("View Settings");
            System.Windows.Forms.TreeNode treeNode46 = new System.Windows.Forms.TreeNode("Mobile Settings");
            System.Windows.Forms.TreeNode treeNode47 = new System.Windows.Forms.TreeNode("Modem");
            System.Windows.Forms.TreeNode treeNode48 = new System.Windows.Forms.TreeNode("Confirm");
            System.Windows.Forms.TreeNode treeNode49 = new System.Windows.Forms.TreeNode("System Fault");
            System.Windows.Forms.TreeNode treeNode50 = new System.Windows.Forms.TreeNode("Save Record");
            System.Windows.Forms.TreeNode treeNode51 = new System.Windows.Forms.TreeNode("Delete Record");
            System.Windows.Forms.TreeNode treeNode52 = new System.Windows.Forms.TreeNode("Auto Delete Data");
            System.Windows.Forms.TreeNode treeNode53 = new System.Windows.Forms.TreeNode("Set Password");
            System.Windows.Forms.TreeNode treeNode54 = new System.Windows.Forms.TreeNode("Connection");
            System.Windows.Forms.TreeNode treeNode55 = new System.Windows.Forms.TreeNode("Modem Connection");
            System.Windows.Forms.TreeNode treeNode56 = new System.Windows.Forms.TreeNode("Phone Number Error Message");
            System.Windows.Forms.TreeNode treeNode57 = new System.Windows.Forms.TreeNode("Data Error Message");
            System.Windows.Forms.TreeNode treeNode58 = new System.Windows.Forms.TreeNode("Data Matched Message");
            System.Windows.Forms.TreeNode treeNode59 = new System.Windows.Forms.TreeNode("Download Lookup Error Message");
            System.Windows.Forms.TreeNode treeNode60 = new System.Windows.Forms.TreeNode("Others");
            System.Windows.Forms.TreeNode treeNode61 = new System.Windows.Forms.TreeNode("Cursor Mode");
            System.Windows.Forms.TreeNode treeNode62 = new System.Windows.Forms.TreeNode("Prompts", new System.Windows.Forms.TreeNode[] {
            treeNode31,
            treeNode32,
            treeNode33,
            treeNode34,
            treeNode35,
            treeNode36,
            treeNode37,
            treeNode38,
            treeNode39,
            treeNode40,
            treeNode41,
            treeNode42,
            treeNode43,
            treeNode44,
            treeNode45,
            treeNode46,
            treeNode47,
            treeNode48,
            treeNode49,
            treeNode50,
            treeNode51,
            treeNode52,
            treeNode53,
            treeNode54,
            treeNode55,
            treeNode56,
            treeNode57,
            treeNode58,
            treeNode59,
            treeNode60,
            treeNode61});
            System.Windows.Forms.ListViewItem listViewItem1 = new System.Windows.Forms.ListViewItem(new string[] {
            "1",
            "EAN-8 / EAN-13"}, -1);
            System.Windows.Forms.ListViewItem listViewItem2 = new System.Windows.Forms.ListViewItem(new string[] {
            "2",
            "UPC-A / UPC-E"}, -1);
            System.Windows.Forms.ListViewItem listViewItem3 = new System.Windows.Forms.ListViewItem(new string[] {
            "3",
            "UPC / EAN Conversion"}, -1);
            System.Windows.Forms.ListViewItem listViewItem4 = new System.Windows.Forms.ListViewItem(new string[] {
            "4",
            "Code 39"}, -1);
            System.Windows.Forms.ListViewItem listViewItem5 = new System.Windows.Forms.ListViewItem(new string[] {
            "5",
            "Codabar"}, -1);
            System.Windows.Forms.ListViewItem listViewItem6 = new System.Windows.Forms.ListViewItem(new string[] {
            "6",
            "Interleaved 2 of 5"}, -1);
            System.Windows.Forms.ListViewItem listViewItem7 = new System.Windows.Forms.ListViewItem(new string[] {
            "7",
            "Code 128"}, -1);
            System.Windows.Forms.ListViewItem listViewItem8 = new System.Windows.Forms.ListViewItem(new string[] {
            "8",
            "Code 93"}, -1);
            System.Windows.Forms.ListViewItem listViewItem9 = new System.Windows.Forms.ListViewItem(new string[] {
            "9",
            "China Postage"}, -1);
            System.Windows.Forms.ListViewItem listViewItem10 = new System.Windows.Forms.ListViewItem(new string[] {
            "10",
            "MSI"}, -1);
            System.Windows.Forms.ListViewItem listViewItem11 = new System.Windows.Forms.ListViewItem(new string[] {
            "11",
            "Standard 2 of 5"}, -1);
            System.Windows.Forms.ListViewItem listViewItem12 = new System.Windows.Forms.ListViewItem(new string[] {
            "12",
            "Industrial 2 of 5"}, -1);
            System.Windows.Forms.ListViewItem listViewItem13 = new System.Windows.Forms.ListViewItem(new string[] {
            "13",
            "GS1 DataBar (RSS)"}, -1);
            System.Windows.Forms.ListViewItem listViewItem14 = new System.Windows.Forms.ListViewItem(new string[] {
            "14",
            "Code 11"}, -1);
            System.Windows.Forms.ListViewItem listViewItem15 = new System.Windows.Forms.ListViewItem(new string[] {
            "15",
            "Matrix 2 of 5"}, -1);
            System.Windows.Forms.ListViewItem listViewItem16 = new System.Windows.Forms.ListViewItem(new string[] {
            "16",
            "Telepen"}, -1);
            System.Windows.Forms.ListViewItem listViewItem17 = new System.Windows.Forms.ListViewItem(new string[] {
            "17",
            "Preamble / Postamble"}, -1);
            System.Windows.Forms.ListViewItem listViewItem18 = new System.Windows.Forms.ListViewItem(new string[] {
            "1",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem19 = new System.Windows.Forms.ListViewItem(new string[] {
            "2",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem20 = new System.Windows.Forms.ListViewItem(new string[] {
            "3",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem21 = new System.Windows.Forms.ListViewItem(new string[] {
            "4",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem22 = new System.Windows.Forms.ListViewItem(new string[] {
            "5",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem23 = new System.Windows.Forms.ListViewItem(new string[] {
            "6",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem24 = new System.Windows.Forms.ListViewItem(new string[] {
            "7",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            System.Windows.Forms.ListViewItem listViewItem25 = new System.Windows.Forms.ListViewItem(new string[] {
            "8",
            "Nil",
            "",
            "Both",
            "0",
            "80",
            "Nil",
            ""}, -1);
            this.panMain = new System.Windows.Forms.Panel();
            this.tvwMain = new System.Windows.Forms.TreeView();
            this.panBack_Application = new System.Windows.Forms.Panel();
            this.panApplication = new System.Windows.Forms.Panel();
            this.lblApplication = new System.Windows.Forms.Label();
            this.lblCompany = new System.Windows.Forms.Label();
            this.lblAddress = new System.Windows.Forms.Label();
            this.lklMail = new System.Windows.Forms.LinkLabel();
            this.lklWebSite = new System.Windows.Forms.LinkLabel();
            this.btnGoto_StartUp = new System.Windows.Forms.Button();
            this.panStartup = new System.Windows.Forms.Panel();
            this.tbcStartup = new System.Windows.Forms.TabControl();
            this.tabStartUp = new System.Windows.Forms.TabPage();
            this.gbxNavigation = new System.Windows.Forms.GroupBox();
            this.lblStartUp_Navigation = new System.Windows.Forms.Label();
            this.rdoStartUp_Form1 = new System.Windows.Forms.RadioButton();
            this.rdoStartUp_Menu1 = new System.Windows.Forms.RadioButton();
            this.gbxStartUp_Delimeter = new System.Windows.Forms.GroupBox();
            this.lblStartup_Delimeter = new System.Windows.Forms.Label();
            this.cbxStartup_Delimeter = new System.Windows.Forms.ComboBox();
            this.cbxField_Delimiter_1 = new System.Windows.Forms.ComboBox();
            this.cbxField_Delimiter_2 = new System.Windows.Forms.ComboBox();
            this.tvwPrompt = new System.Windows.Forms.TreeView();
            this.lblStartup_UserPrompt = new System.Windows.Forms.Label();
            this.lvwPrompt = new System.Windows.Forms.ListView();
            this.cohPrompt_Default = new System.Windows.Forms.ColumnHeader();
            this.cohPrompt_User = new System.Windows.Forms.ColumnHeader();
            this.btnStartUp_ResetPrompts = new System.Windows.Forms.Button();
            this.btnStartUp_ImportPrompts = new System.Windows.Forms.Button();
            this.panSettings = new System.Windows.Forms.Panel();
            this.tbcSetting = new System.Windows.Forms.TabControl();
            this.tabInitial = new System.Windows.Forms.TabPage();
            this.panInitial = new System.Windows.Forms.Panel();
            this.gbxInit_Keypad = new System.Windows.Forms.GroupBox();
            this.lblInit_KeyClick = new System.Windows.Forms.Label();
            this.cbxInit_KeyClick = new System.Windows.Forms.ComboBox();
            this.lblInit_Backlight = new System.Windows.Forms.Label();
            this.cbxInit_Backlight = new System.Windows.Forms.ComboBox();
            this.lblInit_Backlight_ms = new System.Windows.Forms.Label();
            this.cbxInit_Backlight_ms = new System.Windows.Forms.ComboBox();
            this.lblInit_Backlight_ms1 = new System.Windows.Forms.Label();
            this.lblInit_CursorMode = new System.Windows.Forms.Label();
            this.cbxInit_CursorMode = new System.Windows.Forms.ComboBox();
            this.gbxInit_Notification = new System.Windows.Forms.GroupBox();
            this.lblInit_GoodRead = new System.Windows.Forms.Label();
            this.cbxInit_GoodRead = new System.Windows.Forms.ComboBox();
            this.lblInit_WarningBeep = new System.Windows.Forms.Label();
            this.cbxInit_WarningBeep = new System.Windows.Forms.ComboBox();
            this.gbxInit_Data = new System.Windows.Forms.GroupBox();
            this.lblInit_DataDeletion = new System.Windows.Forms.Label();
            this.cbxInit_DataDeletion = new System.Windows.Forms.ComboBox();
            this.lblInit_EntryOptions = new System.Windows.Forms.Label();
            this.cbxInit_EntryOptions = new System.Windows.Forms.ComboBox();
            this.panInit_DataDeletion = new System.Windows.Forms.Panel();
            this.rdoInit_Press = new System.Windows.Forms.RadioButton();
            this.rdoInit_StayLCD = new System.Windows.Forms.RadioButton();
            this.lblInit_StayLCD = new System.Windows.Forms.Label();
            this.cbxInit_StayLCD = new System.Windows.Forms.ComboBox();
            this.tabFunctionKey = new System.Windows.Forms.TabPage();
            this.panFuncKey = new System.Windows.Forms.Panel();
            this.chkFunc = new System.Windows.Forms.CheckBox();
            this.panFunction = new System.Windows.Forms.Panel();
            this.lblFunc_1 = new System.Windows.Forms.Label();
            this.cbxFunc_1 = new System.Windows.Forms.ComboBox();
            this.lblFunc_2 = new System.Windows.Forms.Label();
            this.cbxFunc_2 = new System.Windows.Forms.ComboBox();
            this.lblFunc_3 = new System.Windows.Forms.Label();
            this.cbxFunc_3 = new System.Windows.Forms.ComboBox();
            this.lblFunc_4 = new System.Windows.Forms.Label();
            this.cbxFunc_4 = new System.Windows.Forms.ComboBox();
            this.lblFunc_5 = new System.Windows.Forms.Label();
            this.cbxFunc_5 = new System.Windows.Forms.ComboBox();
            this.lblFunc_6 = new System.Windows.Forms.Label();
            this.cbxFunc_6 = new System.Windows.Forms.ComboBox();
            this.lblFunc_7 = new System.Windows.Forms.Label();
            this.cbxFunc_7 = new System.Windows.Forms.ComboBox();
            this.tabSecurity = new System.Windows.Forms.TabPage();
            this.panSecurity = new System.Windows.Forms.Panel();
            this.gbxSecurity = new System.Windows.Forms.GroupBox();
            this.lblSecurity_Password = new System.Windows.Forms.Label();
            this.txtSecurity_Password = new System.Windows.Forms.TextBox();
            this.lblSecurity_Pwd_1 = new System.Windows.Forms.Label();
            this.lblSecurity_Pwd_2 = new System.Windows.Forms.Label();
            this.panSecurity_Check = new System.Windows.Forms.Panel();
            this.chkSecurity_Settings = new System.Windows.Forms.CheckBox();
            this.chkSecurity_EditData = new System.Windows.Forms.CheckBox();
            this.chkSecurity_DeleteData = new System.Windows.Forms.CheckBox();
            this.chkSecurity_SetDateTime = new System.Windows.Forms.CheckBox();
            this.chkSecurity_LoadApplication = new System.Windows.Forms.CheckBox();
            this.chkSecurity_LoadLookup = new System.Windows.Forms.CheckBox();
            this.panSecurity_Setting = new System.Windows.Forms.Panel();
            this.chkSecurity_KeyClick = new System.Windows.Forms.CheckBox();
            this.chkSecurity_BarcodeGoodRead = new System.Windows.Forms.CheckBox();
            this.chkSecurity_WarningBeep = new System.Windows.Forms.CheckBox();
            this.chkSecurity_Backlight = new System.Windows.Forms.CheckBox();
            this.chkSecurity_DataDeletion = new System.Windows.Forms.CheckBox();
            this.chkSecurity_EntryOption = new System.Windows.Forms.CheckBox();
            this.chkSecurity_UploadPort = new System.Windows.Forms.CheckBox();
            this.chkSecurity_DownloadPort = new System.Windows.Forms.CheckBox();
            this.chkSecurity_Baudrate = new System.Windows.Forms.CheckBox();
            this.chkSecurity_MobileLink = new System.Windows.Forms.CheckBox();
            this.chkSecurity_Comminution = new System.Windows.Forms.CheckBox();
            this.chkSecurity_Wlan_Setting = new System.Windows.Forms.CheckBox();
            this.chkSecurity_FTP_Setting = new System.Windows.Forms.CheckBox();
            this.chkSecurity_Security = new System.Windows.Forms.CheckBox();
            this.gbxSecurity_Upload = new System.Windows.Forms.GroupBox();
            this.chkSecurity_AllowUpload = new System.Windows.Forms.CheckBox();
            this.lblSecurity_Password5 = new System.Windows.Forms.Label();
            this.txtSecurity_Password5 = new System.Windows.Forms.TextBox();
            this.tabFilename = new System.Windows.Forms.TabPage();
            this.panFileName = new System.Windows.Forms.Panel();
            this.chkFn_SaveCollect = new System.Windows.Forms.CheckBox();
            this.chkFn_Form0 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form0 = new System.Windows.Forms.TextBox();
            this.chkFn_Form1 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form1 = new System.Windows.Forms.TextBox();
            this.chkFn_Form2 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form2 = new System.Windows.Forms.TextBox();
            this.chkFn_Form3 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form3 = new System.Windows.Forms.TextBox();
            this.chkFn_Form4 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form4 = new System.Windows.Forms.TextBox();
            this.chkFn_Form5 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form5 = new System.Windows.Forms.TextBox();
            this.chkFn_Form6 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form6 = new System.Windows.Forms.TextBox();
            this.chkFn_Form7 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form7 = new System.Windows.Forms.TextBox();
            this.chkFn_Form8 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form8 = new System.Windows.Forms.TextBox();
            this.chkFn_Form9 = new System.Windows.Forms.CheckBox();
            this.txtFn_Form9 = new System.Windows.Forms.TextBox();
            this.btnInit_Reset = new System.Windows.Forms.Button();
            this.panSymbology = new System.Windows.Forms.Panel();
            this.tbcSymbology = new System.Windows.Forms.TabControl();
            this.tabSymbology_CCD = new System.Windows.Forms.TabPage();
            this.gbxLaser_ReaderSettings = new System.Windows.Forms.GroupBox();
            this.lblLaser_ScanMode = new System.Windows.Forms.Label();
            this.cbxLaser_ScanMode = new System.Windows.Forms.ComboBox();
            this.lblLaser_TimeOut = new System.Windows.Forms.Label();
            this.cbxLaser_TimeOut = new System.Windows.Forms.ComboBox();
            this.lblLaser_TimeOutSec = new System.Windows.Forms.Label();
            this.chkLaser_CodeID = new System.Windows.Forms.CheckBox();
            this.btnLaser_CodeID = new System.Windows.Forms.Button();
            this.lblLaser_BarcodeSetting = new System.Windows.Forms.Label();
            this.lvwLaser = new System.Windows.Forms.ListView();
            this.cohLaser_No = new System.Windows.Forms.ColumnHeader();
            this.cohLaser_Item = new System.Windows.Forms.ColumnHeader();
            this.btnBarcode_Restore = new System.Windows.Forms.Button();
            this.lblLaser_Title = new System.Windows.Forms.Label();
            this.pcxTemplate = new System.Windows.Forms.PictureBox();
            this.panLaser_EAN = new System.Windows.Forms.Panel();
            this.chkLEAN8_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLEAN8 = new System.Windows.Forms.GroupBox();
            this.panLEAN8_Image = new System.Windows.Forms.Panel();
            this.lblLEAN8_1 = new System.Windows.Forms.Label();
            this.lblLEAN8_2 = new System.Windows.Forms.Label();
            this.lblLEAN8_3 = new System.Windows.Forms.Label();
            this.pcxLEAN8_AddOn = new System.Windows.Forms.PictureBox();
            this.chkLEAN8_SendCheckDigit = new System.Windows.Forms.CheckBox();
            this.chkLEAN13_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLENA13 = new System.Windows.Forms.GroupBox();
            this.panLEAN13_Image = new System.Windows.Forms.Panel();
            this.lblLEAN13_1 = new System.Windows.Forms.Label();
            this.lblLEAN13_2 = new System.Windows.Forms.Label();
            this.lblLEAN13_3 = new System.Windows.Forms.Label();
            this.pcxLEAN13_AddOn = new System.Windows.Forms.PictureBox();
            this.chkLEAN13_SendCheckDigit = new System.Windows.Forms.CheckBox();
            this.panLaser_UPC = new System.Windows.Forms.Panel();
            this.chkLUPCA_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLUPCA = new System.Windows.Forms.GroupBox();
            this.panUPCA_Bar = new System.Windows.Forms.Panel();
            this.lblLUPCA_2 = new System.Windows.Forms.Label();
            this.lblLUPCA_3 = new System.Windows.Forms.Label();
            this.lblLUPCA_4 = new System.Windows.Forms.Label();
            this.lblLUPCA_5 = new System.Windows.Forms.Label();
            this.pcxUPCA_25 = new System.Windows.Forms.PictureBox();
            this.chkLUPCA_LeadingZero = new System.Windows.Forms.CheckBox();
            this.chkLUPCA_SendCheckDigit = new System.Windows.Forms.CheckBox();
            this.chkLUPCE_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLUPCE = new System.Windows.Forms.GroupBox();
            this.panUPCE_Bar = new System.Windows.Forms.Panel();
            this.lblLUPCE_1 = new System.Windows.Forms.Label();
            this.lblLUPCE_2 = new System.Windows.Forms.Label();
            this.lblLUPCE_3 = new System.Windows.Forms.Label();
            this.pcxUPCE_25 = new System.Windows.Forms.PictureBox();
            this.chkLUPCE_LeadingZero = new System.Windows.Forms.CheckBox();
            this.chkLUPCE_SendCheckDigit = new System.Windows.Forms.CheckBox();
            this.panLaser_UE = new System.Windows.Forms.Panel();
            this.chkUE_1 = new System.Windows.Forms.CheckBox();
            this.chkUE_2 = new System.Windows.Forms.CheckBox();
            this.chkUE_3 = new System.Windows.Forms.CheckBox();
            this.chkUE_4 = new System.Windows.Forms.CheckBox();
            this.chkUE_5 = new System.Windows.Forms.CheckBox();
            this.lblUE_FirstCode = new System.Windows.Forms.Label();
            this.cbxUE_FirstCode = new System.Windows.Forms.ComboBox();
            this.lblUE_AddOn = new System.Windows.Forms.Label();
            this.cbxUE_AddOn = new System.Windows.Forms.ComboBox();
            this.panLaser_C39 = new System.Windows.Forms.Panel();
            this.chkLC39_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLC39 = new System.Windows.Forms.GroupBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.lblLC39_1 = new System.Windows.Forms.Label();
            this.lblLC39_2 = new System.Windows.Forms.Label();
            this.lblLC39_3 = new System.Windows.Forms.Label();
            this.lblLC39_4 = new System.Windows.Forms.Label();
            this.chkC39_1 = new System.Windows.Forms.CheckBox();
            this.chkC39_2 = new System.Windows.Forms.CheckBox();
            this.chkC39_3 = new System.Windows.Forms.CheckBox();
            this.chkC39_4 = new System.Windows.Forms.CheckBox();
            this.chkC39_7 = new System.Windows.Forms.CheckBox();
            this.gbxC32 = new System.Windows.Forms.GroupBox();
            this.chkC39_5 = new System.Windows.Forms.CheckBox();
            this.chkC39_6 = new System.Windows.Forms.CheckBox();
            this.lblC39_Min = new System.Windows.Forms.Label();
            this.cbxC39_Min = new System.Windows.Forms.ComboBox();
            this.lblC39_Max = new System.Windows.Forms.Label();
            this.cbxC39_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_Codabar = new System.Windows.Forms.Panel();
            this.chkLCodabar_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLCodabar = new System.Windows.Forms.GroupBox();
            this.panProc_Coda = new System.Windows.Forms.Panel();
            this.lblLCodabar_1 = new System.Windows.Forms.Label();
            this.lblLCodabar_2 = new System.Windows.Forms.Label();
            this.lblLCodabar_3 = new System.Windows.Forms.Label();
            this.lblLCodabar_4 = new System.Windows.Forms.Label();
            this.chkLCodabar_1 = new System.Windows.Forms.CheckBox();
            this.lblLCodabar_STSP = new System.Windows.Forms.Label();
            this.cbxLCodabar_STSP = new System.Windows.Forms.ComboBox();
            this.chkLCodabar_3 = new System.Windows.Forms.CheckBox();
            this.chkLCodabar_2 = new System.Windows.Forms.CheckBox();
            this.lblLCodabar_Min = new System.Windows.Forms.Label();
            this.cbxLCodabar_Min = new System.Windows.Forms.ComboBox();
            this.lblLCodabar_Max = new System.Windows.Forms.Label();
            this.cbxLCodabar_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_ITF25 = new System.Windows.Forms.Panel();
            this.chkLITF25_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLITF25 = new System.Windows.Forms.GroupBox();
            this.panProc_ITF25 = new System.Windows.Forms.Panel();
            this.lblLITF25_1 = new System.Windows.Forms.Label();
            this.lblLITF25_2 = new System.Windows.Forms.Label();
            this.chkLITF25_2 = new System.Windows.Forms.CheckBox();
            this.chkLITF25_1 = new System.Windows.Forms.CheckBox();
            this.lblLITF25_Fix1 = new System.Windows.Forms.Label();
            this.cbxLITF25_Fix1 = new System.Windows.Forms.ComboBox();
            this.lblLITF25_Fix2 = new System.Windows.Forms.Label();
            this.cbxLITF25_Fix2 = new System.Windows.Forms.ComboBox();
            this.gbxITF_CodeLength = new System.Windows.Forms.GroupBox();
            this.lblLITF25_Min = new System.Windows.Forms.Label();
            this.cbxLITF25_Min = new System.Windows.Forms.ComboBox();
            this.lblLITF25_Max = new System.Windows.Forms.Label();
            this.cbxLITF25_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_C128 = new System.Windows.Forms.Panel();
            this.chkLC128_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLC128 = new System.Windows.Forms.GroupBox();
            this.panC128_Image = new System.Windows.Forms.Panel();
            this.lblLC128_1 = new System.Windows.Forms.Label();
            this.lblLC128_2 = new System.Windows.Forms.Label();
            this.chkLC128_1 = new System.Windows.Forms.CheckBox();
            this.chkLC128_3 = new System.Windows.Forms.CheckBox();
            this.chkLC128_2 = new System.Windows.Forms.CheckBox();
            this.lblLC128_Min = new System.Windows.Forms.Label();
            this.cbxLC128_Min = new System.Windows.Forms.ComboBox();
            this.lblLC128_Max = new System.Windows.Forms.Label();
            this.cbxLC128_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_C93 = new System.Windows.Forms.Panel();
            this.chkLC93_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLC93 = new System.Windows.Forms.GroupBox();
            this.panC93_Image = new System.Windows.Forms.Panel();
            this.lblLC93_1 = new System.Windows.Forms.Label();
            this.lblLC93_2 = new System.Windows.Forms.Label();
            this.lblLC93_3 = new System.Windows.Forms.Label();
            this.lblLC93_4 = new System.Windows.Forms.Label();
            this.chkLC93_1 = new System.Windows.Forms.CheckBox();
            this.chkLC93_2 = new System.Windows.Forms.CheckBox();
            this.lblLC93_Min = new System.Windows.Forms.Label();
            this.cbxLC93_Min = new System.Windows.Forms.ComboBox();
            this.lblLC93_Max = new System.Windows.Forms.Label();
            this.cbxLC93_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_ChinaPost = new System.Windows.Forms.Panel();
            this.chkLCP_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLCP = new System.Windows.Forms.GroupBox();
            this.panCP_Image = new System.Windows.Forms.Panel();
            this.lblLCP_Min = new System.Windows.Forms.Label();
            this.cbxLCP_Min = new System.Windows.Forms.ComboBox();
            this.lblLCP_Max = new System.Windows.Forms.Label();
            this.cbxLCP_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_MSI = new System.Windows.Forms.Panel();
            this.chkLMSI_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLMSI = new System.Windows.Forms.GroupBox();
            this.panLMSI_Image = new System.Windows.Forms.Panel();
            this.lblLMSI_1 = new System.Windows.Forms.Label();
            this.lblLMSI_2 = new System.Windows.Forms.Label();
            this.lblLMSI_3 = new System.Windows.Forms.Label();
            this.lblLMSI_0 = new System.Windows.Forms.Label();
            this.cbxLMSI_1 = new System.Windows.Forms.ComboBox();
            this.lblLMSI_Min = new System.Windows.Forms.Label();
            this.cbxLMSI_Min = new System.Windows.Forms.ComboBox();
            this.lblLMSI_Max = new System.Windows.Forms.Label();
            this.cbxLMSI_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_S25 = new System.Windows.Forms.Panel();
            this.chkLS25_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLS25 = new System.Windows.Forms.GroupBox();
            this.panLS25_Image = new System.Windows.Forms.Panel();
            this.lblLS25_1 = new System.Windows.Forms.Label();
            this.lblLS25_2 = new System.Windows.Forms.Label();
            this.chkLS25_1 = new System.Windows.Forms.CheckBox();
            this.chkLS25_3 = new System.Windows.Forms.CheckBox();
            this.chkLS25_2 = new System.Windows.Forms.CheckBox();
            this.lblLS25_Min = new System.Windows.Forms.Label();
            this.cbxLS25_Min = new System.Windows.Forms.ComboBox();
            this.lblLS25_Max = new System.Windows.Forms.Label();
            this.cbxLS25_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_I25 = new System.Windows.Forms.Panel();
            this.chkLI25_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLI25 = new System.Windows.Forms.GroupBox();
            this.panLI25_Image = new System.Windows.Forms.Panel();
            this.lblLI25_1 = new System.Windows.Forms.Label();
            this.lblLI25_2 = new System.Windows.Forms.Label();
            this.chkLI25_2 = new System.Windows.Forms.CheckBox();
            this.chkLI25_1 = new System.Windows.Forms.CheckBox();
            this.lblLI25_Min = new System.Windows.Forms.Label();
            this.cbxLI25_Min = new System.Windows.Forms.ComboBox();
            this.lblLI25_Max = new System.Windows.Forms.Label();
            this.cbxLI25_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_RSS14 = new System.Windows.Forms.Panel();
            this.chkLRSS14_Enable = new System.Windows.Forms.CheckBox();
            this.chkLRSS14L_Enable = new System.Windows.Forms.CheckBox();
            this.chkLRSS14E_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLRSS14E = new System.Windows.Forms.GroupBox();
            this.panLRSS14E_Image = new System.Windows.Forms.Panel();
            this.lblLRSS14E_Min = new System.Windows.Forms.Label();
            this.cbxLRSS14E_Min = new System.Windows.Forms.ComboBox();
            this.lblLRSS14E_Max = new System.Windows.Forms.Label();
            this.cbxLRSS14E_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_C11 = new System.Windows.Forms.Panel();
            this.chkLC11_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLC11 = new System.Windows.Forms.GroupBox();
            this.panLC11_Image = new System.Windows.Forms.Panel();
            this.lblLC11_1 = new System.Windows.Forms.Label();
            this.lblLC11_2 = new System.Windows.Forms.Label();
            this.lblLC11_3 = new System.Windows.Forms.Label();
            this.chkLC11_2 = new System.Windows.Forms.CheckBox();
            this.chkLC11_1 = new System.Windows.Forms.CheckBox();
            this.lblLC11_nCheck = new System.Windows.Forms.Label();
            this.cbxLC11_nCheck = new System.Windows.Forms.ComboBox();
            this.lblLC11_Min = new System.Windows.Forms.Label();
            this.cbxLC11_Min = new System.Windows.Forms.ComboBox();
            this.lblLC11_Max = new System.Windows.Forms.Label();
            this.cbxLC11_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_Martix25 = new System.Windows.Forms.Panel();
            this.chkLMartix25_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLMatrix25 = new System.Windows.Forms.GroupBox();
            this.panLMartix25_Image = new System.Windows.Forms.Panel();
            this.lblLMartix25_1 = new System.Windows.Forms.Label();
            this.lblLMartix25_2 = new System.Windows.Forms.Label();
            this.chkLMartix25_2 = new System.Windows.Forms.CheckBox();
            this.chkLMartix25_1 = new System.Windows.Forms.CheckBox();
            this.lblLMartix25_Min = new System.Windows.Forms.Label();
            this.cbxLMartix25_Min = new System.Windows.Forms.ComboBox();
            this.lblLMartix25_Max = new System.Windows.Forms.Label();
            this.cbxLMartix25_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_Telepen = new System.Windows.Forms.Panel();
            this.chkLTelepen_Enable = new System.Windows.Forms.CheckBox();
            this.gbxLTelepen = new System.Windows.Forms.GroupBox();
            this.panLTelepen_Image = new System.Windows.Forms.Panel();
            this.lblLTelepen_Mode = new System.Windows.Forms.Label();
            this.cbxTelepen_Mode = new System.Windows.Forms.ComboBox();
            this.lblLTelepen_Min = new System.Windows.Forms.Label();
            this.cbxLTelepen_Min = new System.Windows.Forms.ComboBox();
            this.lblLTelepen_Max = new System.Windows.Forms.Label();
            this.cbxLTelepen_Max = new System.Windows.Forms.ComboBox();
            this.panLaser_Preamble = new System.Windows.Forms.Panel();
            this.lblLaser_Preambe = new System.Windows.Forms.Label();
            this.txtLaser_Preambe = new System.Windows.Forms.TextBox();
            this.lblLaser_Postambe = new System.Windows.Forms.Label();
            this.txtLaser_Postambe = new System.Windows.Forms.TextBox();
            this.btnLaser_UpdatePrePostamble = new System.Windows.Forms.Button();
            this.panBack_Menu = new System.Windows.Forms.Panel();
            this.panMenu = new System.Windows.Forms.Panel();
            this.lblMenu = new System.Windows.Forms.Label();
            this.btnGoto_Menu1 = new System.Windows.Forms.Button();
            this.panMenuEdit = new System.Windows.Forms.Panel();
            this.tbcMenu = new System.Windows.Forms.TabControl();
            this.tabMenu = new System.Windows.Forms.TabPage();
            this.gbxMenu_Properites = new System.Windows.Forms.GroupBox();
            this.chkMenu_Caption = new System.Windows.Forms.CheckBox();
            this.txtMenu_Caption = new System.Windows.Forms.TextBox();
            this.lblMenu_ESC = new System.Windows.Forms.Label();
            this.cbxMenu_ESC = new System.Windows.Forms.ComboBox();
            this.gbxMenu_Data = new System.Windows.Forms.GroupBox();
            this.chkMenu_SaveCaption = new System.Windows.Forms.CheckBox();
            this.chkMenu_SaveItem = new System.Windows.Forms.CheckBox();
            this.chkMenu_PassDown = new System.Windows.Forms.CheckBox();
            this.lblMenu_ItemSettings = new System.Windows.Forms.Label();
            this.lvwMenu = new System.Windows.Forms.ListView();
            this.cohMenu_No = new System.Windows.Forms.ColumnHeader();
            this.cohMenu_ItemName = new System.Windows.Forms.ColumnHeader();
            this.cohMenu_Next = new System.Windows.Forms.ColumnHeader();
            this.btnMenu_Reset = new System.Windows.Forms.Button();
            this.panBack_LookUp = new System.Windows.Forms.Panel();
            this.panLookUp = new System.Windows.Forms.Panel();
            this.lblLookUp = new System.Windows.Forms.Label();
            this.btnGoto_Lookup = new System.Windows.Forms.Button();
            this.panLookupEdit = new System.Windows.Forms.Panel();
            this.tbcLookup = new System.Windows.Forms.TabControl();
            this.tabLookup = new System.Windows.Forms.TabPage();
            this.lblLookUp_Number = new System.Windows.Forms.Label();
            this.cbxLookUp_Number = new System.Windows.Forms.ComboBox();
            this.gbxLookUp_Properties = new System.Windows.Forms.GroupBox();
            this.rdoLookUp_Fix = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_Delimiter = new System.Windows.Forms.RadioButton();
            this.cbxLookUp_Delimiter = new System.Windows.Forms.ComboBox();
            this.gbxLookUp_Data = new System.Windows.Forms.GroupBox();
            this.chkLookUp_OnlyRead = new System.Windows.Forms.CheckBox();
            this.chkLookUp_ShowMessage = new System.Windows.Forms.CheckBox();
            this.chkLookUp_CanbeUpload = new System.Windows.Forms.CheckBox();
            this.chkLookUp_TrimSpace = new System.Windows.Forms.CheckBox();
            this.lvwLookup = new System.Windows.Forms.ListView();
            this.cohLookUp_No = new System.Windows.Forms.ColumnHeader();
            this.cohLookUp_Offset = new System.Windows.Forms.ColumnHeader();
            this.cohLookUp_Length = new System.Windows.Forms.ColumnHeader();
            this.cohLookUp_KeyField = new System.Windows.Forms.ColumnHeader();
            this.lblLookup_msg = new System.Windows.Forms.Label();
            this.gbxLookUp_Match = new System.Windows.Forms.GroupBox();
            this.rdoLookUp_Continue = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_ShowWarning = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_Insert = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_ShowMessage = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_ClearScreen = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_ShowClearScreen = new System.Windows.Forms.RadioButton();
            this.gbxLookUp_Wrong = new System.Windows.Forms.GroupBox();
            this.rdoLookUp_Stop = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_Truncate = new System.Windows.Forms.RadioButton();
            this.rdoLookUp_Skip = new System.Windows.Forms.RadioButton();
            this.btnLookUp_Reset = new System.Windows.Forms.Button();
            this.panBack_Form = new System.Windows.Forms.Panel();
            this.panForm = new System.Windows.Forms.Panel();
            this.lblForm = new System.Windows.Forms.Label();
            this.btnGoto_Form = new System.Windows.Forms.Button();
            this.panFormEdit = new System.Windows.Forms.Panel();
            this.tbcFormEdit = new System.Windows.Forms.TabControl();
            this.tabForm_Form = new System.Windows.Forms.TabPage();
            this.gbxForm_Navigation = new System.Windows.Forms.GroupBox();
            this.lblForm_ESC = new System.Windows.Forms.Label();
            this.cbxForm_ESC = new System.Windows.Forms.ComboBox();
            this.lblForm_Next = new System.Windows.Forms.Label();
            this.cbxForm_Next = new System.Windows.Forms.ComboBox();
            this.lblForm_Record = new System.Windows.Forms.Label();
            this.cbxForm_Record = new System.Windows.Forms.ComboBox();
            this.gbxForm_Stamp = new System.Windows.Forms.GroupBox();
            this.rdoForm_Stamp_0 = new System.Windows.Forms.RadioButton();
            this.rdoForm_Stamp_1 = new System.Windows.Forms.RadioButton();
            this.rdoForm_Stamp_2 = new System.Windows.Forms.RadioButton();
            this.btnForm_Stamp = new System.Windows.Forms.Button();
            this.gbxForm_Lookup = new System.Windows.Forms.GroupBox();
            this.rdoForm_Lookup0 = new System.Windows.Forms.RadioButton();
            this.rdoForm_Lookup1 = new System.Windows.Forms.RadioButton();
            this.rdoForm_Lookup2 = new System.Windows.Forms.RadioButton();
            this.rdoForm_Lookup3 = new System.Windows.Forms.RadioButton();
            this.gbxForm_Branch = new System.Windows.Forms.GroupBox();
            this.lblForm_FN1 = new System.Windows.Forms.Label();
            this.cbxForm_FN1 = new System.Windows.Forms.ComboBox();
            this.lblForm_FN2 = new System.Windows.Forms.Label();
            this.cbxForm_FN2 = new System.Windows.Forms.ComboBox();
            this.lblForm_FN3 = new System.Windows.Forms.Label();
            this.cbxForm_FN3 = new System.Windows.Forms.ComboBox();
            this.lblForm_FN4 = new System.Windows.Forms.Label();
            this.cbxForm_FN4 = new System.Windows.Forms.ComboBox();
            this.chkForm_MSQI = new System.Windows.Forms.CheckBox();
            this.lvwForm = new System.Windows.Forms.ListView();
            this.cohForm_No = new System.Windows.Forms.ColumnHeader();
            this.cohForm_DataType = new System.Windows.Forms.ColumnHeader();
            this.cohForm_Prompt = new System.Windows.Forms.ColumnHeader();
            this.cohForm_InputType = new System.Windows.Forms.ColumnHeader();
            this.cohForm_Min = new System.Windows.Forms.ColumnHeader();
            this.cohForm_Max = new System.Windows.Forms.ColumnHeader();
            this.cohForm_Variables = new System.Windows.Forms.ColumnHeader();
            this.cohZero = new System.Windows.Forms.ColumnHeader();
            this.btnForm_Reset = new System.Windows.Forms.Button();
            this.panTitle = new System.Windows.Forms.Panel();
            this.pcxLogo = new System.Windows.Forms.PictureBox();
            this.lblTitle = new System.Windows.Forms.Label();
            this.pcxUnderLine_1 = new System.Windows.Forms.PictureBox();
            this.cbxLanguage = new System.Windows.Forms.ComboBox();
            this.pcxUnderLine_2 = new System.Windows.Forms.PictureBox();
            this.pcxUnderLine = new System.Windows.Forms.PictureBox();
            this.tspMain = new System.Windows.Forms.ToolStrip();
            this.tspMain_New = new System.Windows.Forms.ToolStripButton();
            this.tspMain_Open = new System.Windows.Forms.ToolStripButton();
            this.tspMain_Save = new System.Windows.Forms.ToolStripButton();
            this.tspSep1 = new System.Windows.Forms.ToolStripSeparator();
            this.tspMain_Application = new System.Windows.Forms.ToolStripButton();
            this.tspMain_SendLookup = new System.Windows.Forms.ToolStripButton();
            this.tspMain_LoadFile = new System.Windows.Forms.ToolStripButton();
            this.tspSep2 = new System.Windows.Forms.ToolStripSeparator();
            this.tspMain_About = new System.Windows.Forms.ToolStripButton();
            this.toolStripLabel1 = new System.Windows.Forms.ToolStripLabel();
            this.sspMain = new System.Windows.Forms.StatusStrip();
            this.tssClock = new System.Windows.Forms.ToolStripStatusLabel();
            this.tsbMain = new System.Windows.Forms.ToolStripProgressBar();
            this.mspMain = new System.Windows.Forms.MenuStrip();
            this.tsmFile = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmFile_New = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmFile_Open = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmFile_Save = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmFile_SaveAs = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmSplit_2 = new System.Windows.Forms.ToolStripSeparator();
            this.tsmFile_Exit = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTools = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTransfer_SendProgram = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTransfer_SendApplication = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTransfer_RecvApplication = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmSplit_3 = new System.Windows.Forms.ToolStripSeparator();
            this.tsmTransfer_SendLookup = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTransfer_DirectlLinkData = new System.Windows.Forms.ToolStripMenuItem();
            this.toolsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmTools_Simulator = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmHelp = new System.Windows.Forms.ToolStripMenuItem();
            this.tsmHelp_About = new System.Windows.Forms.ToolStripMenuItem();
            this.tmrClock = new System.Windows.Forms.Timer(this.components);
            this.imlMain = new System.Windows.Forms.ImageList(this.components);
            this.panMain.SuspendLayout();
            this.panBack_Application.SuspendLayout();
            this.panApplication.SuspendLayout();
            this.panStartup.SuspendLayout();
            this.tbcStartup.SuspendLayout();
            this.tabStartUp.SuspendLayout();
            this.gbxNavigation.SuspendLayout();
            this.gbxStartUp_Delimeter.SuspendLayout();
            this.panSettings.SuspendLayout();
            this.tbcSetting.SuspendLayout();
            this.tabInitial.SuspendLayout();
            this.panInitial.SuspendLayout();
            this.gbxInit_Keypad.SuspendLayout();
            this.gbxInit_Notification.SuspendLayout();
            this.gbxInit_Data.SuspendLayout();
            this.panInit_DataDeletion.SuspendLayout();
            this.tabFunctionKey.SuspendLayout();
            this.panFuncKey.SuspendLayout();
            this.panFunction.SuspendLayout();
            this.tabSecurity.SuspendLayout();
            this.panSecurity.SuspendLayout();
            this.gbxSecurity.SuspendLayout();
            this.panSecurity_Check.SuspendLayout();
            this.panSecurity_Setting.SuspendLayout();
            this.gbxSecurity_Upload.SuspendLayout();
            this.tabFilename.SuspendLayout();
            this.panFileName.SuspendLayout();
            this.panSymbology.SuspendLayout();
            this.tbcSymbology.SuspendLayout();
            this.tabSymbology_CCD.SuspendLayout();
            this.gbxLaser_ReaderSettings.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxTemplate)).BeginInit();
            this.panLaser_EAN.SuspendLayout();
            this.gbxLEAN8.SuspendLayout();
            this.panLEAN8_Image.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLEAN8_AddOn)).BeginInit();
            this.gbxLENA13.SuspendLayout();
            this.panLEAN13_Image.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLEAN13_AddOn)).BeginInit();
            this.panLaser_UPC.SuspendLayout();
            this.gbxLUPCA.SuspendLayout();
            this.panUPCA_Bar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUPCA_25)).BeginInit();
            this.gbxLUPCE.SuspendLayout();
            this.panUPCE_Bar.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUPCE_25)).BeginInit();
            this.panLaser_UE.SuspendLayout();
            this.panLaser_C39.SuspendLayout();
            this.gbxLC39.SuspendLayout();
            this.panel1.SuspendLayout();
            this.gbxC32.SuspendLayout();
            this.panLaser_Codabar.SuspendLayout();
            this.gbxLCodabar.SuspendLayout();
            this.panProc_Coda.SuspendLayout();
            this.panLaser_ITF25.SuspendLayout();
            this.gbxLITF25.SuspendLayout();
            this.panProc_ITF25.SuspendLayout();
            this.gbxITF_CodeLength.SuspendLayout();
            this.panLaser_C128.SuspendLayout();
            this.gbxLC128.SuspendLayout();
            this.panC128_Image.SuspendLayout();
            this.panLaser_C93.SuspendLayout();
            this.gbxLC93.SuspendLayout();
            this.panC93_Image.SuspendLayout();
            this.panLaser_ChinaPost.SuspendLayout();
            this.gbxLCP.SuspendLayout();
            this.panCP_Image.SuspendLayout();
            this.panLaser_MSI.SuspendLayout();
            this.gbxLMSI.SuspendLayout();
            this.panLMSI_Image.SuspendLayout();
            this.panLaser_S25.SuspendLayout();
            this.gbxLS25.SuspendLayout();
            this.panLS25_Image.SuspendLayout();
            this.panLaser_I25.SuspendLayout();
            this.gbxLI25.SuspendLayout();
            this.panLI25_Image.SuspendLayout();
            this.panLaser_RSS14.SuspendLayout();
            this.gbxLRSS14E.SuspendLayout();
            this.panLRSS14E_Image.SuspendLayout();
            this.panLaser_C11.SuspendLayout();
            this.gbxLC11.SuspendLayout();
            this.panLC11_Image.SuspendLayout();
            this.panLaser_Martix25.SuspendLayout();
            this.gbxLMatrix25.SuspendLayout();
            this.panLMartix25_Image.SuspendLayout();
            this.panLaser_Telepen.SuspendLayout();
            this.gbxLTelepen.SuspendLayout();
            this.panLTelepen_Image.SuspendLayout();
            this.panLaser_Preamble.SuspendLayout();
            this.panBack_Menu.SuspendLayout();
            this.panMenu.SuspendLayout();
            this.panMenuEdit.SuspendLayout();
            this.tbcMenu.SuspendLayout();
            this.tabMenu.SuspendLayout();
            this.gbxMenu_Properites.SuspendLayout();
            this.gbxMenu_Data.SuspendLayout();
            this.panBack_LookUp.SuspendLayout();
            this.panLookUp.SuspendLayout();
            this.panLookupEdit.SuspendLayout();
            this.tbcLookup.SuspendLayout();
            this.tabLookup.SuspendLayout();
            this.gbxLookUp_Properties.SuspendLayout();
            this.gbxLookUp_Data.SuspendLayout();
            this.gbxLookUp_Match.SuspendLayout();
            this.gbxLookUp_Wrong.SuspendLayout();
            this.panBack_Form.SuspendLayout();
            this.panForm.SuspendLayout();
            this.panFormEdit.SuspendLayout();
            this.tbcFormEdit.SuspendLayout();
            this.tabForm_Form.SuspendLayout();
            this.gbxForm_Navigation.SuspendLayout();
            this.gbxForm_Stamp.SuspendLayout();
            this.gbxForm_Lookup.SuspendLayout();
            this.gbxForm_Branch.SuspendLayout();
            this.panTitle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLogo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine_1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine_2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine)).BeginInit();
            this.tspMain.SuspendLayout();
            this.sspMain.SuspendLayout();
            this.mspMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // panMain
            // 
            this.panMain.Controls.Add(this.tvwMain);
            this.panMain.Controls.Add(this.panBack_Application);
            this.panMain.Controls.Add(this.panStartup);
            this.panMain.Controls.Add(this.panSettings);
            this.panMain.Controls.Add(this.panSymbology);
            this.panMain.Controls.Add(this.panBack_Menu);
            this.panMain.Controls.Add(this.panMenuEdit);
            this.panMain.Controls.Add(this.panBack_LookUp);
            this.panMain.Controls.Add(this.panLookupEdit);
            this.panMain.Controls.Add(this.panBack_Form);
            this.panMain.Controls.Add(this.panFormEdit);
            this.panMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panMain.Name = "panMain";
            this.panMain.Size = new System.Drawing.Size(1024, 546);
            this.panMain.TabIndex = 1;
            // 
            // tvwMain
            // 
            this.tvwMain.AllowDrop = true;
            this.tvwMain.HideSelection = false;
            this.tvwMain.Location = new System.Drawing.Point(3, 3);
            this.tvwMain.Name = "tvwMain";
            treeNode1.Name = "node1";
            treeNode1.Tag = "1";
            treeNode1.Text = "Startup";
            treeNode2.Name = "node201";
            treeNode2.Tag = "201";
            treeNode2.Text = "Barcode";
            treeNode3.Name = "node2";
            treeNode3.Tag = "2";
            treeNode3.Text = "Settings";
            treeNode4.Name = "node300";
            treeNode4.Tag = "300";
            treeNode4.Text = "Menu 1";
            treeNode5.Name = "node301";
            treeNode5.Tag = "301";
            treeNode5.Text = "Menu 2";
            treeNode6.Name = "node302";
            treeNode6.Tag = "302";
            treeNode6.Text = "Menu 3";
            treeNode7.Name = "node303";
            treeNode7.Tag = "303";
            treeNode7.Text = "Menu 4";
            treeNode8.Name = "node304";
            treeNode8.Tag = "304";
            treeNode8.Text = "Menu 5";
            treeNode9.Name = "node305";
            treeNode9.Tag = "305";
            treeNode9.Text = "Menu 6";
            treeNode10.Name = "node306";
            treeNode10.Tag = "306";
            treeNode10.Text = "Menu 7";
            treeNode11.Name = "node307";
            treeNode11.Tag = "307";
            treeNode11.Text = "Menu 8";
            treeNode12.Name = "node308";
            treeNode12.Tag = "308";
            treeNode12.Text = "Menu 9";
            treeNode13.Name = "node309";
            treeNode13.Tag = "309";
            treeNode13.Text = "Menu 10";
            treeNode14.Name = "node3";
            treeNode14.Tag = "3";
            treeNode14.Text = "Menu";
            treeNode15.Name = "node400";
            treeNode15.Tag = "400";
            treeNode15.Text = "Lookup 1";
            treeNode16.Name = "node401";
            treeNode16.Tag = "401";
            treeNode16.Text = "Lookup 2";
            treeNode17.Name = "node402";
            treeNode17.Tag = "402";
            treeNode17.Text = "Lookup 3";
            treeNode18.Name = "node4";
            treeNode18.Tag = "4";
            treeNode18.Text = "Lookup";
            treeNode19.Name = "node500";
            treeNode19.Tag = "500";
            treeNode19.Text = "Form 1";
            treeNode20.Name = "node501";
            treeNode20.Tag = "501";
            treeNode20.Text = "Form 2";
            treeNode21.Name = "node502";
            treeNode21.Tag = "502";
            treeNode21.Text = "Form 3";
            treeNode22.Name = "node503";
            treeNode22.Tag = "503";
            treeNode22.Text = "Form 4";
            treeNode23.Name = "node504";
            treeNode23.Tag = "504";
            treeNode23.Text = "Form 5";
            treeNode24.Name = "node505";
            treeNode24.Tag = "505";
            treeNode24.Text = "Form 6";
            treeNode25.Name = "node506";
            treeNode25.Tag = "506";
            treeNode25.Text = "Form 7";
            treeNode26.Name = "node507";
            treeNode26.Tag = "507";
            treeNode26.Text = "Form 8";
            treeNode27.Name = "node508";
            treeNode27.Tag = "508";
            treeNode27.Text = "Form 9";
            treeNode28.Name = "node509";
            treeNode28.Tag = "509";
            treeNode28.Text = "Form 10";
            treeNode29.Name = "node5";
            treeNode29.Tag = "5";
            treeNode29.Text = "Form";
            treeNode30.Name = "node0";
            treeNode30.Tag = "0";
            treeNode30.Text = "Application";
            this.tvwMain.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
            treeNode30});
            this.tvwMain.Size = new System.Drawing.Size(230, 540);
            this.tvwMain.TabIndex = 2;
            this.tvwMain.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.tvwMain_AfterSelect);
            this.tvwMain.DragDrop += new System.Windows.Forms.DragEventHandler(this.tvwMain_DragDrop);
            this.tvwMain.DragEnter += new System.Windows.Forms.DragEventHandler(this.tvwMain_DragEnter);
            // 
            // panBack_Application
            // 
            this.panBack_Application.Controls.Add(this.panApplication);
            this.panBack_Application.Location = new System.Drawing.Point(236, 3);
            this.panBack_Application.Name = "panBack_Application";
            this.panBack_Application.Size = new System.Drawing.Size(785, 540);
            this.panBack_Application.TabIndex = 3;
            // 
            // panApplication
            // 
            this.panApplication.Controls.Add(this.lblApplication);
            this.panApplication.Controls.Add(this.lblCompany);
            this.panApplication.Controls.Add(this.lblAddress);
            this.panApplication.Controls.Add(this.lklMail);
            this.panApplication.Controls.Add(this.lklWebSite);
            this.panApplication.Controls.Add(this.btnGoto_StartUp);
            this.panApplication.BackColor = System.Drawing.Color.White;
            this.panApplication.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panApplication.Location = new System.Drawing.Point(10, 10);
            this.panApplication.Name = "panApplication";
            this.panApplication.Size = new System.Drawing.Size(760, 520);
            this.panApplication.TabIndex = 4;
            // 
            // lblApplication
            // 
            this.lblApplication.BackColor = System.Drawing.Color.Transparent;
            this.lblApplication.Location = new System.Drawing.Point(20, 20);
            this.lblApplication.Name = "lblApplication";
            this.lblApplication.Size = new System.Drawing.Size(700, 280);
            this.lblApplication.TabIndex = 5;
            this.lblApplication.Text = "Application template";
            // 
            // lblCompany
            // 
            this.lblCompany.Location = new System.Drawing.Point(20, 310);
            this.lblCompany.Name = "lblCompany";
            this.lblCompany.Size = new System.Drawing.Size(700, 40);
            this.lblCompany.TabIndex = 6;
            this.lblCompany.Text = "";
            // 
            // lblAddress
            // 
            this.lblAddress.Location = new System.Drawing.Point(20, 355);
            this.lblAddress.Name = "lblAddress";
            this.lblAddress.Size = new System.Drawing.Size(700, 40);
            this.lblAddress.TabIndex = 7;
            this.lblAddress.Text = "";
            // 
            // lklMail
            // 
            this.lklMail.Location = new System.Drawing.Point(20, 405);
            this.lklMail.Name = "lklMail";
            this.lklMail.Size = new System.Drawing.Size(700, 20);
            this.lklMail.TabIndex = 8;
            this.lklMail.TabStop = true;
            this.lklMail.Text = "mail";
            this.lklMail.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lklMail_LinkClicked);
            // 
            // lklWebSite
            // 
            this.lklWebSite.Location = new System.Drawing.Point(20, 430);
            this.lklWebSite.Name = "lklWebSite";
            this.lklWebSite.Size = new System.Drawing.Size(700, 20);
            this.lklWebSite.TabIndex = 9;
            this.lklWebSite.TabStop = true;
            this.lklWebSite.Text = "website";
            this.lklWebSite.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lklWebSite_LinkClicked);
            // 
            // btnGoto_StartUp
            // 
            this.btnGoto_StartUp.Location = new System.Drawing.Point(580, 470);
            this.btnGoto_StartUp.Name = "btnGoto_StartUp";
            this.btnGoto_StartUp.Size = new System.Drawing.Size(160, 26);
            this.btnGoto_StartUp.TabIndex = 10;
            this.btnGoto_StartUp.Tag = "Start >>";
            this.btnGoto_StartUp.Text = "Start >>";
            this.btnGoto_StartUp.UseVisualStyleBackColor = true;
            this.btnGoto_StartUp.Click += new System.EventHandler(this.btnGoto_StartUp_Click);
            // 
            // panStartup
            // 
            this.panStartup.Controls.Add(this.tbcStartup);
            this.panStartup.Location = new System.Drawing.Point(236, 3);
            this.panStartup.Name = "panStartup";
            this.panStartup.Size = new System.Drawing.Size(785, 540);
            this.panStartup.TabIndex = 11;
            // 
            // tbcStartup
            // 
            this.tbcStartup.Controls.Add(this.tabStartUp);
            this.tbcStartup.Location = new System.Drawing.Point(0, 0);
            this.tbcStartup.Name = "tbcStartup";
            this.tbcStartup.SelectedIndex = 0;
            this.tbcStartup.Size = new System.Drawing.Size(785, 540);
            this.tbcStartup.TabIndex = 12;
            // 
            // tabStartUp
            // 
            this.tabStartUp.Controls.Add(this.gbxNavigation);
            this.tabStartUp.Controls.Add(this.gbxStartUp_Delimeter);
            this.tabStartUp.Controls.Add(this.tvwPrompt);
            this.tabStartUp.Controls.Add(this.lblStartup_UserPrompt);
            this.tabStartUp.Controls.Add(this.lvwPrompt);
            this.tabStartUp.Controls.Add(this.btnStartUp_ResetPrompts);
            this.tabStartUp.Controls.Add(this.btnStartUp_ImportPrompts);
            this.tabStartUp.Location = new System.Drawing.Point(4, 25);
            this.tabStartUp.Name = "tabStartUp";
            this.tabStartUp.Padding = new System.Windows.Forms.Padding(3);
            this.tabStartUp.Size = new System.Drawing.Size(777, 511);
            this.tabStartUp.TabIndex = 13;
            this.tabStartUp.Tag = "Startup";
            this.tabStartUp.Text = "Startup";
            this.tabStartUp.UseVisualStyleBackColor = true;
            // 
            // gbxNavigation
            // 
            this.gbxNavigation.Controls.Add(this.lblStartUp_Navigation);
            this.gbxNavigation.Controls.Add(this.rdoStartUp_Form1);
            this.gbxNavigation.Controls.Add(this.rdoStartUp_Menu1);
            this.gbxNavigation.Location = new System.Drawing.Point(10, 8);
            this.gbxNavigation.Name = "gbxNavigation";
            this.gbxNavigation.Size = new System.Drawing.Size(370, 80);
            this.gbxNavigation.TabIndex = 14;
            this.gbxNavigation.TabStop = false;
            this.gbxNavigation.Tag = "Navigation";
            this.gbxNavigation.Text = "Navigation";
            // 
            // lblStartUp_Navigation
            // 
            this.lblStartUp_Navigation.Location = new System.Drawing.Point(15, 24);
            this.lblStartUp_Navigation.Name = "lblStartUp_Navigation";
            this.lblStartUp_Navigation.Size = new System.Drawing.Size(340, 16);
            this.lblStartUp_Navigation.TabIndex = 15;
            this.lblStartUp_Navigation.Tag = "Start the application with :";
            this.lblStartUp_Navigation.Text = "Start the application with :";
            // 
            // rdoStartUp_Form1
            // 
            this.rdoStartUp_Form1.Location = new System.Drawing.Point(30, 48);
            this.rdoStartUp_Form1.Name = "rdoStartUp_Form1";
            this.rdoStartUp_Form1.Size = new System.Drawing.Size(140, 20);
            this.rdoStartUp_Form1.TabIndex = 16;
            this.rdoStartUp_Form1.Tag = "Form 1";
            this.rdoStartUp_Form1.Text = "Form 1";
            this.rdoStartUp_Form1.UseVisualStyleBackColor = true;
            this.rdoStartUp_Form1.CheckedChanged += new System.EventHandler(this.rdoSetting_CheckedChanged);
            // 
            // rdoStartUp_Menu1
            // 
            this.rdoStartUp_Menu1.Location = new System.Drawing.Point(190, 48);
            this.rdoStartUp_Menu1.Name = "rdoStartUp_Menu1";
            this.rdoStartUp_Menu1.Size = new System.Drawing.Size(140, 20);
            this.rdoStartUp_Menu1.TabIndex = 17;
            this.rdoStartUp_Menu1.Tag = "Menu 1";
            this.rdoStartUp_Menu1.Text = "Menu 1";
            this.rdoStartUp_Menu1.UseVisualStyleBackColor = true;
            this.rdoStartUp_Menu1.CheckedChanged += new System.EventHandler(this.rdoSetting_CheckedChanged);
            // 
            // gbxStartUp_Delimeter
            // 
            this.gbxStartUp_Delimeter.Controls.Add(this.lblStartup_Delimeter);
            this.gbxStartUp_Delimeter.Controls.Add(this.cbxStartup_Delimeter);
            this.gbxStartUp_Delimeter.Controls.Add(this.cbxField_Delimiter_1);
            this.gbxStartUp_Delimeter.Controls.Add(this.cbxField_Delimiter_2);
            this.gbxStartUp_Delimeter.Location = new System.Drawing.Point(390, 8);
            this.gbxStartUp_Delimeter.Name = "gbxStartUp_Delimeter";
            this.gbxStartUp_Delimeter.Size = new System.Drawing.Size(375, 80);
            this.gbxStartUp_Delimeter.TabIndex = 18;
            this.gbxStartUp_Delimeter.TabStop = false;
            this.gbxStartUp_Delimeter.Tag = "Data Format";
            this.gbxStartUp_Delimeter.Text = "Data Format";
            // 
            // lblStartup_Delimeter
            // 
            this.lblStartup_Delimeter.Location = new System.Drawing.Point(15, 24);
            this.lblStartup_Delimeter.Name = "lblStartup_Delimeter";
            this.lblStartup_Delimeter.Size = new System.Drawing.Size(150, 16);
            this.lblStartup_Delimeter.TabIndex = 19;
            this.lblStartup_Delimeter.Tag = "Field Delimiter :";
            this.lblStartup_Delimeter.Text = "Field Delimiter :";
            // 
            // cbxStartup_Delimeter
            // 
            this.cbxStartup_Delimeter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxStartup_Delimeter.FormattingEnabled = true;
            this.cbxStartup_Delimeter.Items.AddRange(new object[] {
            "None",
            "One Character",
            "Two Characters"});
            this.cbxStartup_Delimeter.Location = new System.Drawing.Point(170, 21);
            this.cbxStartup_Delimeter.Name = "cbxStartup_Delimeter";
            this.cbxStartup_Delimeter.Size = new System.Drawing.Size(190, 22);
            this.cbxStartup_Delimeter.TabIndex = 20;
            this.cbxStartup_Delimeter.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // cbxField_Delimiter_1
            // 
            this.cbxField_Delimiter_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxField_Delimiter_1.FormattingEnabled = true;
            this.cbxField_Delimiter_1.Items.AddRange(new object[] {
            "00  ",
            "01 ☺",
            "02 ☻",
            "03 ♥",
            "04 ♦",
            "05 ♣",
            "06 ♠",
            "07 •",
            "08 ◘",
            "09 ○",
            "0A ◙",
            "0B ♂",
            "0C ♀",
            "0D ♪",
            "0E ♫",
            "0F ☼",
            "10 ►",
            "11 ◄",
            "12 ↕",
            "13 ‼",
            "14 ¶",
            "15 §",
            "16 ▬",
            "17 ↨",
            "18 ↑",
            "19 ↓",
            "1A →",
            "1B ←",
            "1C ∟",
            "1D ↔",
            "1E ▲",
            "1F ▼",
            "20  ",
            "21 !",
            "22 \"",
            "23 #",
            "24 $",
            "25 %",
            "26 &",
            "27 '",
            "28 (",
            "29 )",
            "2A *",
            "2B +",
            "2C ,",
            "2D -",
            "2E .",
            "2F /",
            "30 0",
            "31 1",
            "32 2",
            "33 3",
            "34 4",
            "35 5",
            "36 6",
            "37 7",
            "38 8",
            "39 9",
            "3A :",
            "3B ;",
            "3C <",
            "3D =",
            "3E >",
            "3F ?",
            "40 @",
            "41 A",
            "42 B",
            "43 C",
            "44 D",
            "45 E",
            "46 F",
            "47 G",
            "48 H",
            "49 I",
            "4A J",
            "4B K",
            "4C L",
            "4D M",
            "4E N",
            "4F O",
            "50 P",
            "51 Q",
            "52 R",
            "53 S",
            "54 T",
            "55 U",
            "56 V",
            "57 W",
            "58 X",
            "59 Y",
            "5A Z",
            "5B [",
            "5C \\",
            "5D ]",
            "5E ^",
            "5F _",
            "60 `",
            "61 a",
            "62 b",
            "63 c",
            "64 d",
            "65 e",
            "66 f",
            "67 g",
            "68 h",
            "69 i",
            "6A j",
            "6B k",
            "6C l",
            "6D m",
            "6E n",
            "6F o",
            "70 p",
            "71 q",
            "72 r",
            "73 s",
            "74 t",
            "75 u",
            "76 v",
            "77 w",
            "78 x",
            "79 y",
            "7A z",
            "7B {",
            "7C |",
            "7D }",
            "7E ~"});
            this.cbxField_Delimiter_1.Location = new System.Drawing.Point(170, 49);
            this.cbxField_Delimiter_1.MaxDropDownItems = 20;
            this.cbxField_Delimiter_1.Name = "cbxField_Delimiter_1";
            this.cbxField_Delimiter_1.Size = new System.Drawing.Size(90, 22);
            this.cbxField_Delimiter_1.TabIndex = 21;
            this.cbxField_Delimiter_1.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // cbxField_Delimiter_2
            // 
            this.cbxField_Delimiter_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxField_Delimiter_2.FormattingEnabled = true;
            this.cbxField_Delimiter_2.Items.AddRange(new object[] {
            "00  ",
            "01 ☺",
            "02 ☻",
            "03 ♥",
            "04 ♦",
            "05 ♣",
            "06 ♠",
            "07 •",
            "08 ◘",
            "09 ○",
            "0A ◙",
            "0B ♂",
            "0C ♀",
            "0D ♪",
            "0E ♫",
            "0F ☼",
            "10 ►",
            "11 ◄",
            "12 ↕",
            "13 ‼",
            "14 ¶",
            "15 §",
            "16 ▬",
            "17 ↨",
            "18 ↑",
            "19 ↓",
            "1A →",
            "1B ←",
            "1C ∟",
            "1D ↔",
            "1E ▲",
            "1F ▼",
            "20  ",
            "21 !",
            "22 \"",
            "23 #",
            "24 $",
            "25 %",
            "26 &",
            "27 '",
            "28 (",
            "29 )",
            "2A *",
            "2B +",
            "2C ,",
            "2D -",
            "2E .",
            "2F /",
            "30 0",
            "31 1",
            "32 2",
            "33 3",
            "34 4",
            "35 5",
            "36 6",
            "37 7",
            "38 8",
            "39 9",
            "3A :",
            "3B ;",
            "3C <",
            "3D =",
            "3E >",
            "3F ?",
            "40 @",
            "41 A",
            "42 B",
            "43 C",
            "44 D",
            "45 E",
            "46 F",
            "47 G",
            "48 H",
            "49 I",
            "4A J",
            "4B K",
            "4C L",
            "4D M",
            "4E N",
            "4F O",
            "50 P",
            "51 Q",
            "52 R",
            "53 S",
            "54 T",
            "55 U",
            "56 V",
            "57 W",
            "58 X",
            "59 Y",
            "5A Z",
            "5B [",
            "5C \\",
            "5D ]",
            "5E ^",
            "5F _",
            "60 `",
            "61 a",
            "62 b",
            "63 c",
            "64 d",
            "65 e",
            "66 f",
            "67 g",
            "68 h",
            "69 i",
            "6A j",
            "6B k",
            "6C l",
            "6D m",
            "6E n",
            "6F o",
            "70 p",
            "71 q",
            "72 r",
            "73 s",
            "74 t",
            "75 u",
            "76 v",
            "77 w",
            "78 x",
            "79 y",
            "7A z",
            "7B {",
            "7C |",
            "7D }",
            "7E ~"});
            this.cbxField_Delimiter_2.Location = new System.Drawing.Point(270, 49);
            this.cbxField_Delimiter_2.MaxDropDownItems = 20;
            this.cbxField_Delimiter_2.Name = "cbxField_Delimiter_2";
            this.cbxField_Delimiter_2.Size = new System.Drawing.Size(90, 22);
            this.cbxField_Delimiter_2.TabIndex = 22;
            this.cbxField_Delimiter_2.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // tvwPrompt
            // 
            this.tvwPrompt.HideSelection = false;
            this.tvwPrompt.Location = new System.Drawing.Point(10, 98);
            this.tvwPrompt.Name = "tvwPrompt";
            treeNode31.Tag = "0";
            treeNode31.Text = "Main Menu";
            treeNode32.Tag = "1";
            treeNode32.Text = "Miscellaneous";
            treeNode33.Tag = "2";
            treeNode33.Text = "Upload";
            treeNode34.Tag = "3";
            treeNode34.Text = "Utilities";
            treeNode35.Tag = "4";
            treeNode35.Text = "Program Settings";
            treeNode36.Tag = "5";
            treeNode36.Text = "Delete Data";
            treeNode37.Tag = "6";
            treeNode37.Text = "Memory / Power";
            treeNode38.Tag = "7";
            treeNode38.Text = "Load Lookup File";
            treeNode39.Tag = "8";
            treeNode39.Text = "Upload Port";
            treeNode40.Tag = "9";
            treeNode40.Text = "Download Port";
            treeNode41.Tag = "10";
            treeNode41.Text = "Baud Rate";
            treeNode42.Tag = "11";
            treeNode42.Text = "Backlight";
            treeNode43.Tag = "12";
            treeNode43.Text = "Data Deletion";
            treeNode44.Tag = "13";
            treeNode44.Text = "Entry Option";
            treeNode45.Tag = "14";
            treeNode45.Text = "View Settings";
            treeNode46.Tag = "15";
            treeNode46.Text = "Mobile Settings";
            treeNode47.Tag = "16";
            treeNode47.Text = "Modem";
            treeNode48.Tag = "17";
            treeNode48.Text = "Confirm";
            treeNode49.Tag = "18";
            treeNode49.Text = "System Fault";
            treeNode50.Tag = "19";
            treeNode50.Text = "Save Record";
            treeNode51.Tag = "20";
            treeNode51.Text = "Delete Record";
            treeNode52.Tag = "21";
            treeNode52.Text = "Auto Delete Data";
            treeNode53.Tag = "22";
            treeNode53.Text = "Set Password";
            treeNode54.Tag = "23";
            treeNode54.Text = "Connection";
            treeNode55.Tag = "24";
            treeNode55.Text = "Modem Connection";
            treeNode56.Tag = "25";
            treeNode56.Text = "Phone Number Error Message";
            treeNode57.Tag = "26";
            treeNode57.Text = "Data Error Message";
            treeNode58.Tag = "27";
            treeNode58.Text = "Data Matched Message";
            treeNode59.Tag = "28";
            treeNode59.Text = "Download Lookup Error Message";
            treeNode60.Tag = "29";
            treeNode60.Text = "Others";
            treeNode61.Tag = "30";
            treeNode61.Text = "Cursor Mode";
            treeNode62.Text = "Prompts";
            this.tvwPrompt.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
            treeNode62});
            this.tvwPrompt.Size = new System.Drawing.Size(250, 370);
            this.tvwPrompt.TabIndex = 23;
            this.tvwPrompt.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.tvwPrompt_AfterSelect);
            // 
            // lblStartup_UserPrompt
            // 
            this.lblStartup_UserPrompt.Location = new System.Drawing.Point(270, 98);
            this.lblStartup_UserPrompt.Name = "lblStartup_UserPrompt";
            this.lblStartup_UserPrompt.Size = new System.Drawing.Size(495, 16);
            this.lblStartup_UserPrompt.TabIndex = 24;
            this.lblStartup_UserPrompt.Tag = "User Prompts :";
            this.lblStartup_UserPrompt.Text = "User Prompts :";
            // 
            // lvwPrompt
            // 
            this.lvwPrompt.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohPrompt_Default,
            this.cohPrompt_User});
            this.lvwPrompt.FullRowSelect = true;
            this.lvwPrompt.GridLines = true;
            this.lvwPrompt.HideSelection = false;
            this.lvwPrompt.Location = new System.Drawing.Point(270, 118);
            this.lvwPrompt.MultiSelect = false;
            this.lvwPrompt.Name = "lvwPrompt";
            this.lvwPrompt.Size = new System.Drawing.Size(495, 350);
            this.lvwPrompt.TabIndex = 25;
            this.lvwPrompt.UseCompatibleStateImageBehavior = false;
            this.lvwPrompt.View = System.Windows.Forms.View.Details;
            // An empty label ahead of the cell editors keeps them drawn over the rows (Mono).
            this.lvwPrompt.Controls.Add(new System.Windows.Forms.Label() { Size = System.Drawing.Size.Empty });
            this.lvwPrompt.SelectedIndexChanged += new System.EventHandler(this.lvwPrompt_SelectedIndexChanged);
            this.lvwPrompt.Click += new System.EventHandler(this.lvwPrompt_Click);
            this.lvwPrompt.MouseDown += new System.Windows.Forms.MouseEventHandler(this.lvwPrompt_MouseDown);
            // 
            // cohPrompt_Default
            // 
            this.cohPrompt_Default.Tag = "Default";
            this.cohPrompt_Default.Text = "Default";
            this.cohPrompt_Default.Width = 240;
            // 
            // cohPrompt_User
            // 
            this.cohPrompt_User.Tag = "User Prompt";
            this.cohPrompt_User.Text = "User Prompt";
            this.cohPrompt_User.Width = 230;
            // 
            // btnStartUp_ResetPrompts
            // 
            this.btnStartUp_ResetPrompts.Location = new System.Drawing.Point(430, 476);
            this.btnStartUp_ResetPrompts.Name = "btnStartUp_ResetPrompts";
            this.btnStartUp_ResetPrompts.Size = new System.Drawing.Size(160, 26);
            this.btnStartUp_ResetPrompts.TabIndex = 26;
            this.btnStartUp_ResetPrompts.Tag = "Reset Prompts";
            this.btnStartUp_ResetPrompts.Text = "Reset Prompts";
            this.btnStartUp_ResetPrompts.UseVisualStyleBackColor = true;
            // 
            // btnStartUp_ImportPrompts
            // 
            this.btnStartUp_ImportPrompts.Location = new System.Drawing.Point(600, 476);
            this.btnStartUp_ImportPrompts.Name = "btnStartUp_ImportPrompts";
            this.btnStartUp_ImportPrompts.Size = new System.Drawing.Size(165, 26);
            this.btnStartUp_ImportPrompts.TabIndex = 27;
            this.btnStartUp_ImportPrompts.Tag = "Import Prompts";
            this.btnStartUp_ImportPrompts.Text = "Import Prompts";
            this.btnStartUp_ImportPrompts.UseVisualStyleBackColor = true;
            // 
            // panSettings
            // 
            this.panSettings.Controls.Add(this.tbcSetting);
            this.panSettings.Controls.Add(this.btnInit_Reset);
            this.panSettings.Location = new System.Drawing.Point(236, 3);
            this.panSettings.Name = "panSettings";
            this.panSettings.Size = new System.Drawing.Size(785, 540);
            this.panSettings.TabIndex = 28;
            this.panSettings.Visible = false;
            // 
            // tbcSetting
            // 
            this.tbcSetting.Controls.Add(this.tabInitial);
            this.tbcSetting.Controls.Add(this.tabFunctionKey);
            this.tbcSetting.Controls.Add(this.tabSecurity);
            this.tbcSetting.Controls.Add(this.tabFilename);
            this.tbcSetting.Location = new System.Drawing.Point(0, 0);
            this.tbcSetting.Name = "tbcSetting";
            this.tbcSetting.SelectedIndex = 0;
            this.tbcSetting.Size = new System.Drawing.Size(785, 500);
            this.tbcSetting.TabIndex = 29;
            // 
            // tabInitial
            // 
            this.tabInitial.Controls.Add(this.panInitial);
            this.tabInitial.Location = new System.Drawing.Point(4, 25);
            this.tabInitial.Name = "tabInitial";
            this.tabInitial.Padding = new System.Windows.Forms.Padding(3);
            this.tabInitial.Size = new System.Drawing.Size(777, 511);
            this.tabInitial.TabIndex = 30;
            this.tabInitial.Tag = "Initial";
            this.tabInitial.Text = "Initial";
            this.tabInitial.UseVisualStyleBackColor = true;
            // 
            // panInitial
            // 
            this.panInitial.Controls.Add(this.gbxInit_Keypad);
            this.panInitial.Controls.Add(this.gbxInit_Notification);
            this.panInitial.Controls.Add(this.gbxInit_Data);
            this.panInitial.Location = new System.Drawing.Point(0, 0);
            this.panInitial.Name = "panInitial";
            this.panInitial.Size = new System.Drawing.Size(777, 465);
            this.panInitial.TabIndex = 31;
            // 
            // gbxInit_Keypad
            // 
            this.gbxInit_Keypad.Controls.Add(this.lblInit_KeyClick);
            this.gbxInit_Keypad.Controls.Add(this.cbxInit_KeyClick);
            this.gbxInit_Keypad.Controls.Add(this.lblInit_Backlight);
            this.gbxInit_Keypad.Controls.Add(this.cbxInit_Backlight);
            this.gbxInit_Keypad.Controls.Add(this.lblInit_Backlight_ms);
            this.gbxInit_Keypad.Controls.Add(this.cbxInit_Backlight_ms);
            this.gbxInit_Keypad.Controls.Add(this.lblInit_Backlight_ms1);
            this.gbxInit_Keypad.Controls.Add(this.lblInit_CursorMode);
            this.gbxInit_Keypad.Controls.Add(this.cbxInit_CursorMode);
            this.gbxInit_Keypad.Location = new System.Drawing.Point(10, 8);
            this.gbxInit_Keypad.Name = "gbxInit_Keypad";
            this.gbxInit_Keypad.Size = new System.Drawing.Size(370, 165);
            this.gbxInit_Keypad.TabIndex = 32;
            this.gbxInit_Keypad.TabStop = false;
            this.gbxInit_Keypad.Tag = "Keypad / Display";
            this.gbxInit_Keypad.Text = "Keypad / Display";
            // 
            // lblInit_KeyClick
            // 
            this.lblInit_KeyClick.Location = new System.Drawing.Point(15, 27);
            this.lblInit_KeyClick.Name = "lblInit_KeyClick";
            this.lblInit_KeyClick.Size = new System.Drawing.Size(160, 16);
            this.lblInit_KeyClick.TabIndex = 33;
            this.lblInit_KeyClick.Tag = "Key Click :";
            this.lblInit_KeyClick.Text = "Key Click :";
            // 
            // cbxInit_KeyClick
            // 
            this.cbxInit_KeyClick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_KeyClick.FormattingEnabled = true;
            this.cbxInit_KeyClick.Items.AddRange(new object[] {
            "Disable",
            "Enable"});
            this.cbxInit_KeyClick.Location = new System.Drawing.Point(180, 24);
            this.cbxInit_KeyClick.Name = "cbxInit_KeyClick";
            this.cbxInit_KeyClick.Size = new System.Drawing.Size(170, 22);
            this.cbxInit_KeyClick.TabIndex = 34;
            this.cbxInit_KeyClick.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblInit_Backlight
            // 
            this.lblInit_Backlight.Location = new System.Drawing.Point(15, 57);
            this.lblInit_Backlight.Name = "lblInit_Backlight";
            this.lblInit_Backlight.Size = new System.Drawing.Size(160, 16);
            this.lblInit_Backlight.TabIndex = 35;
            this.lblInit_Backlight.Tag = "Backlight :";
            this.lblInit_Backlight.Text = "Backlight :";
            // 
            // cbxInit_Backlight
            // 
            this.cbxInit_Backlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_Backlight.FormattingEnabled = true;
            this.cbxInit_Backlight.Items.AddRange(new object[] {
            "Off",
            "On"});
            this.cbxInit_Backlight.Location = new System.Drawing.Point(180, 54);
            this.cbxInit_Backlight.Name = "cbxInit_Backlight";
            this.cbxInit_Backlight.Size = new System.Drawing.Size(170, 22);
            this.cbxInit_Backlight.TabIndex = 36;
            this.cbxInit_Backlight.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblInit_Backlight_ms
            // 
            this.lblInit_Backlight_ms.Location = new System.Drawing.Point(15, 87);
            this.lblInit_Backlight_ms.Name = "lblInit_Backlight_ms";
            this.lblInit_Backlight_ms.Size = new System.Drawing.Size(160, 16);
            this.lblInit_Backlight_ms.TabIndex = 37;
            this.lblInit_Backlight_ms.Tag = "Backlight Idle :";
            this.lblInit_Backlight_ms.Text = "Backlight Idle :";
            // 
            // cbxInit_Backlight_ms
            // 
            this.cbxInit_Backlight_ms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_Backlight_ms.FormattingEnabled = true;
            this.cbxInit_Backlight_ms.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9"});
            this.cbxInit_Backlight_ms.Location = new System.Drawing.Point(180, 84);
            this.cbxInit_Backlight_ms.Name = "cbxInit_Backlight_ms";
            this.cbxInit_Backlight_ms.Size = new System.Drawing.Size(70, 22);
            this.cbxInit_Backlight_ms.TabIndex = 38;
            this.cbxInit_Backlight_ms.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblInit_Backlight_ms1
            // 
            this.lblInit_Backlight_ms1.Location = new System.Drawing.Point(258, 87);
            this.lblInit_Backlight_ms1.Name = "lblInit_Backlight_ms1";
            this.lblInit_Backlight_ms1.Size = new System.Drawing.Size(90, 16);
            this.lblInit_Backlight_ms1.TabIndex = 39;
            this.lblInit_Backlight_ms1.Tag = "sec";
            this.lblInit_Backlight_ms1.Text = "sec";
            // 
            // lblInit_CursorMode
            // 
            this.lblInit_CursorMode.Location = new System.Drawing.Point(15, 117);
            this.lblInit_CursorMode.Name = "lblInit_CursorMode";
            this.lblInit_CursorMode.Size = new System.Drawing.Size(160, 16);
            this.lblInit_CursorMode.TabIndex = 40;
            this.lblInit_CursorMode.Tag = "Cursor Mode :";
            this.lblInit_CursorMode.Text = "Cursor Mode :";
            // 
            // cbxInit_CursorMode
            // 
            this.cbxInit_CursorMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_CursorMode.FormattingEnabled = true;
            this.cbxInit_CursorMode.Items.AddRange(new object[] {
            "Disable Cursor",
            "Fixed Cursor",
            "Blink Cursor"});
            this.cbxInit_CursorMode.Location = new System.Drawing.Point(180, 114);
            this.cbxInit_CursorMode.Name = "cbxInit_CursorMode";
            this.cbxInit_CursorMode.Size = new System.Drawing.Size(170, 22);
            this.cbxInit_CursorMode.TabIndex = 41;
            this.cbxInit_CursorMode.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // gbxInit_Notification
            // 
            this.gbxInit_Notification.Controls.Add(this.lblInit_GoodRead);
            this.gbxInit_Notification.Controls.Add(this.cbxInit_GoodRead);
            this.gbxInit_Notification.Controls.Add(this.lblInit_WarningBeep);
            this.gbxInit_Notification.Controls.Add(this.cbxInit_WarningBeep);
            this.gbxInit_Notification.Location = new System.Drawing.Point(390, 8);
            this.gbxInit_Notification.Name = "gbxInit_Notification";
            this.gbxInit_Notification.Size = new System.Drawing.Size(375, 100);
            this.gbxInit_Notification.TabIndex = 42;
            this.gbxInit_Notification.TabStop = false;
            this.gbxInit_Notification.Tag = "Notification";
            this.gbxInit_Notification.Text = "Notification";
            // 
            // lblInit_GoodRead
            // 
            this.lblInit_GoodRead.Location = new System.Drawing.Point(15, 27);
            this.lblInit_GoodRead.Name = "lblInit_GoodRead";
            this.lblInit_GoodRead.Size = new System.Drawing.Size(160, 16);
            this.lblInit_GoodRead.TabIndex = 43;
            this.lblInit_GoodRead.Tag = "Good Read :";
            this.lblInit_GoodRead.Text = "Good Read :";
            // 
            // cbxInit_GoodRead
            // 
            this.cbxInit_GoodRead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_GoodRead.FormattingEnabled = true;
            this.cbxInit_GoodRead.Items.AddRange(new object[] {
            "Disable",
            "Enable"});
            this.cbxInit_GoodRead.Location = new System.Drawing.Point(180, 24);
            this.cbxInit_GoodRead.Name = "cbxInit_GoodRead";
            this.cbxInit_GoodRead.Size = new System.Drawing.Size(175, 22);
            this.cbxInit_GoodRead.TabIndex = 44;
            this.cbxInit_GoodRead.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblInit_WarningBeep
            // 
            this.lblInit_WarningBeep.Location = new System.Drawing.Point(15, 57);
            this.lblInit_WarningBeep.Name = "lblInit_WarningBeep";
            this.lblInit_WarningBeep.Size = new System.Drawing.Size(160, 16);
            this.lblInit_WarningBeep.TabIndex = 45;
            this.lblInit_WarningBeep.Tag = "Warning Beep :";
            this.lblInit_WarningBeep.Text = "Warning Beep :";
            // 
            // cbxInit_WarningBeep
            // 
            this.cbxInit_WarningBeep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_WarningBeep.FormattingEnabled = true;
            this.cbxInit_WarningBeep.Items.AddRange(new object[] {
            "Disable",
            "Enable"});
            this.cbxInit_WarningBeep.Location = new System.Drawing.Point(180, 54);
            this.cbxInit_WarningBeep.Name = "cbxInit_WarningBeep";
            this.cbxInit_WarningBeep.Size = new System.Drawing.Size(175, 22);
            this.cbxInit_WarningBeep.TabIndex = 46;
            this.cbxInit_WarningBeep.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // gbxInit_Data
            // 
            this.gbxInit_Data.Controls.Add(this.lblInit_DataDeletion);
            this.gbxInit_Data.Controls.Add(this.cbxInit_DataDeletion);
            this.gbxInit_Data.Controls.Add(this.lblInit_EntryOptions);
            this.gbxInit_Data.Controls.Add(this.cbxInit_EntryOptions);
            this.gbxInit_Data.Controls.Add(this.panInit_DataDeletion);
            this.gbxInit_Data.Location = new System.Drawing.Point(10, 183);
            this.gbxInit_Data.Name = "gbxInit_Data";
            this.gbxInit_Data.Size = new System.Drawing.Size(755, 150);
            this.gbxInit_Data.TabIndex = 47;
            this.gbxInit_Data.TabStop = false;
            this.gbxInit_Data.Tag = "Data";
            this.gbxInit_Data.Text = "Data";
            // 
            // lblInit_DataDeletion
            // 
            this.lblInit_DataDeletion.Location = new System.Drawing.Point(15, 27);
            this.lblInit_DataDeletion.Name = "lblInit_DataDeletion";
            this.lblInit_DataDeletion.Size = new System.Drawing.Size(160, 16);
            this.lblInit_DataDeletion.TabIndex = 48;
            this.lblInit_DataDeletion.Tag = "Data Deletion :";
            this.lblInit_DataDeletion.Text = "Data Deletion :";
            // 
            // cbxInit_DataDeletion
            // 
            this.cbxInit_DataDeletion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_DataDeletion.FormattingEnabled = true;
            this.cbxInit_DataDeletion.Items.AddRange(new object[] {
            "Disable",
            "Enable"});
            this.cbxInit_DataDeletion.Location = new System.Drawing.Point(180, 24);
            this.cbxInit_DataDeletion.Name = "cbxInit_DataDeletion";
            this.cbxInit_DataDeletion.Size = new System.Drawing.Size(170, 22);
            this.cbxInit_DataDeletion.TabIndex = 49;
            this.cbxInit_DataDeletion.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblInit_EntryOptions
            // 
            this.lblInit_EntryOptions.Location = new System.Drawing.Point(15, 57);
            this.lblInit_EntryOptions.Name = "lblInit_EntryOptions";
            this.lblInit_EntryOptions.Size = new System.Drawing.Size(160, 16);
            this.lblInit_EntryOptions.TabIndex = 50;
            this.lblInit_EntryOptions.Tag = "Entry Options :";
            this.lblInit_EntryOptions.Text = "Entry Options :";
            // 
            // cbxInit_EntryOptions
            // 
            this.cbxInit_EntryOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_EntryOptions.FormattingEnabled = true;
            this.cbxInit_EntryOptions.Items.AddRange(new object[] {
            "Press Enter",
            "Auto Enter"});
            this.cbxInit_EntryOptions.Location = new System.Drawing.Point(180, 54);
            this.cbxInit_EntryOptions.Name = "cbxInit_EntryOptions";
            this.cbxInit_EntryOptions.Size = new System.Drawing.Size(170, 22);
            this.cbxInit_EntryOptions.TabIndex = 51;
            this.cbxInit_EntryOptions.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // panInit_DataDeletion
            // 
            this.panInit_DataDeletion.Controls.Add(this.rdoInit_Press);
            this.panInit_DataDeletion.Controls.Add(this.rdoInit_StayLCD);
            this.panInit_DataDeletion.Controls.Add(this.lblInit_StayLCD);
            this.panInit_DataDeletion.Controls.Add(this.cbxInit_StayLCD);
            this.panInit_DataDeletion.Location = new System.Drawing.Point(370, 20);
            this.panInit_DataDeletion.Name = "panInit_DataDeletion";
            this.panInit_DataDeletion.Size = new System.Drawing.Size(370, 110);
            this.panInit_DataDeletion.TabIndex = 52;
            // 
            // rdoInit_Press
            // 
            this.rdoInit_Press.Location = new System.Drawing.Point(10, 5);
            this.rdoInit_Press.Name = "rdoInit_Press";
            this.rdoInit_Press.Size = new System.Drawing.Size(340, 20);
            this.rdoInit_Press.TabIndex = 53;
            this.rdoInit_Press.Tag = "Press any key to continue";
            this.rdoInit_Press.Text = "Press any key to continue";
            this.rdoInit_Press.UseVisualStyleBackColor = true;
            this.rdoInit_Press.CheckedChanged += new System.EventHandler(this.rdoSetting_CheckedChanged);
            // 
            // rdoInit_StayLCD
            // 
            this.rdoInit_StayLCD.Location = new System.Drawing.Point(10, 35);
            this.rdoInit_StayLCD.Name = "rdoInit_StayLCD";
            this.rdoInit_StayLCD.Size = new System.Drawing.Size(340, 20);
            this.rdoInit_StayLCD.TabIndex = 54;
            this.rdoInit_StayLCD.Tag = "Stay on LCD";
            this.rdoInit_StayLCD.Text = "Stay on LCD";
            this.rdoInit_StayLCD.UseVisualStyleBackColor = true;
            this.rdoInit_StayLCD.CheckedChanged += new System.EventHandler(this.rdoSetting_CheckedChanged);
            // 
            // lblInit_StayLCD
            // 
            this.lblInit_StayLCD.Location = new System.Drawing.Point(30, 68);
            this.lblInit_StayLCD.Name = "lblInit_StayLCD";
            this.lblInit_StayLCD.Size = new System.Drawing.Size(150, 16);
            this.lblInit_StayLCD.TabIndex = 55;
            this.lblInit_StayLCD.Tag = "Time (sec) :";
            this.lblInit_StayLCD.Text = "Time (sec) :";
            // 
            // cbxInit_StayLCD
            // 
            this.cbxInit_StayLCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxInit_StayLCD.FormattingEnabled = true;
            this.cbxInit_StayLCD.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9"});
            this.cbxInit_StayLCD.Location = new System.Drawing.Point(185, 65);
            this.cbxInit_StayLCD.Name = "cbxInit_StayLCD";
            this.cbxInit_StayLCD.Size = new System.Drawing.Size(70, 22);
            this.cbxInit_StayLCD.TabIndex = 56;
            this.cbxInit_StayLCD.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // tabFunctionKey
            // 
            this.tabFunctionKey.Controls.Add(this.panFuncKey);
            this.tabFunctionKey.Location = new System.Drawing.Point(4, 25);
            this.tabFunctionKey.Name = "tabFunctionKey";
            this.tabFunctionKey.Padding = new System.Windows.Forms.Padding(3);
            this.tabFunctionKey.Size = new System.Drawing.Size(777, 511);
            this.tabFunctionKey.TabIndex = 57;
            this.tabFunctionKey.Tag = "Function Key";
            this.tabFunctionKey.Text = "Function Key";
            this.tabFunctionKey.UseVisualStyleBackColor = true;
            // 
            // panFuncKey
            // 
            this.panFuncKey.Controls.Add(this.chkFunc);
            this.panFuncKey.Controls.Add(this.panFunction);
            this.panFuncKey.Location = new System.Drawing.Point(0, 0);
            this.panFuncKey.Name = "panFuncKey";
            this.panFuncKey.Size = new System.Drawing.Size(777, 465);
            this.panFuncKey.TabIndex = 58;
            // 
            // chkFunc
            // 
            this.chkFunc.Location = new System.Drawing.Point(15, 10);
            this.chkFunc.Name = "chkFunc";
            this.chkFunc.Size = new System.Drawing.Size(300, 20);
            this.chkFunc.TabIndex = 59;
            this.chkFunc.Tag = "Enable Function Keys";
            this.chkFunc.Text = "Enable Function Keys";
            this.chkFunc.UseVisualStyleBackColor = true;
            this.chkFunc.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // panFunction
            // 
            this.panFunction.Controls.Add(this.lblFunc_1);
            this.panFunction.Controls.Add(this.cbxFunc_1);
            this.panFunction.Controls.Add(this.lblFunc_2);
            this.panFunction.Controls.Add(this.cbxFunc_2);
            this.panFunction.Controls.Add(this.lblFunc_3);
            this.panFunction.Controls.Add(this.cbxFunc_3);
            this.panFunction.Controls.Add(this.lblFunc_4);
            this.panFunction.Controls.Add(this.cbxFunc_4);
            this.panFunction.Controls.Add(this.lblFunc_5);
            this.panFunction.Controls.Add(this.cbxFunc_5);
            this.panFunction.Controls.Add(this.lblFunc_6);
            this.panFunction.Controls.Add(this.cbxFunc_6);
            this.panFunction.Controls.Add(this.lblFunc_7);
            this.panFunction.Controls.Add(this.cbxFunc_7);
            this.panFunction.Location = new System.Drawing.Point(10, 40);
            this.panFunction.Name = "panFunction";
            this.panFunction.Size = new System.Drawing.Size(400, 240);
            this.panFunction.TabIndex = 60;
            // 
            // lblFunc_1
            // 
            this.lblFunc_1.Location = new System.Drawing.Point(15, 10);
            this.lblFunc_1.Name = "lblFunc_1";
            this.lblFunc_1.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_1.TabIndex = 61;
            this.lblFunc_1.Tag = "F1 :";
            this.lblFunc_1.Text = "F1 :";
            // 
            // cbxFunc_1
            // 
            this.cbxFunc_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_1.FormattingEnabled = true;
            this.cbxFunc_1.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_1.Location = new System.Drawing.Point(120, 7);
            this.cbxFunc_1.Name = "cbxFunc_1";
            this.cbxFunc_1.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_1.TabIndex = 62;
            this.cbxFunc_1.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_2
            // 
            this.lblFunc_2.Location = new System.Drawing.Point(15, 42);
            this.lblFunc_2.Name = "lblFunc_2";
            this.lblFunc_2.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_2.TabIndex = 63;
            this.lblFunc_2.Tag = "F2 :";
            this.lblFunc_2.Text = "F2 :";
            // 
            // cbxFunc_2
            // 
            this.cbxFunc_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_2.FormattingEnabled = true;
            this.cbxFunc_2.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_2.Location = new System.Drawing.Point(120, 39);
            this.cbxFunc_2.Name = "cbxFunc_2";
            this.cbxFunc_2.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_2.TabIndex = 64;
            this.cbxFunc_2.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_3
            // 
            this.lblFunc_3.Location = new System.Drawing.Point(15, 74);
            this.lblFunc_3.Name = "lblFunc_3";
            this.lblFunc_3.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_3.TabIndex = 65;
            this.lblFunc_3.Tag = "F3 :";
            this.lblFunc_3.Text = "F3 :";
            // 
            // cbxFunc_3
            // 
            this.cbxFunc_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_3.FormattingEnabled = true;
            this.cbxFunc_3.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_3.Location = new System.Drawing.Point(120, 71);
            this.cbxFunc_3.Name = "cbxFunc_3";
            this.cbxFunc_3.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_3.TabIndex = 66;
            this.cbxFunc_3.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_4
            // 
            this.lblFunc_4.Location = new System.Drawing.Point(15, 106);
            this.lblFunc_4.Name = "lblFunc_4";
            this.lblFunc_4.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_4.TabIndex = 67;
            this.lblFunc_4.Tag = "F4 :";
            this.lblFunc_4.Text = "F4 :";
            // 
            // cbxFunc_4
            // 
            this.cbxFunc_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_4.FormattingEnabled = true;
            this.cbxFunc_4.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_4.Location = new System.Drawing.Point(120, 103);
            this.cbxFunc_4.Name = "cbxFunc_4";
            this.cbxFunc_4.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_4.TabIndex = 68;
            this.cbxFunc_4.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_5
            // 
            this.lblFunc_5.Location = new System.Drawing.Point(15, 138);
            this.lblFunc_5.Name = "lblFunc_5";
            this.lblFunc_5.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_5.TabIndex = 69;
            this.lblFunc_5.Tag = "F5 :";
            this.lblFunc_5.Text = "F5 :";
            // 
            // cbxFunc_5
            // 
            this.cbxFunc_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_5.FormattingEnabled = true;
            this.cbxFunc_5.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_5.Location = new System.Drawing.Point(120, 135);
            this.cbxFunc_5.Name = "cbxFunc_5";
            this.cbxFunc_5.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_5.TabIndex = 70;
            this.cbxFunc_5.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_6
            // 
            this.lblFunc_6.Location = new System.Drawing.Point(15, 170);
            this.lblFunc_6.Name = "lblFunc_6";
            this.lblFunc_6.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_6.TabIndex = 71;
            this.lblFunc_6.Tag = "F6 :";
            this.lblFunc_6.Text = "F6 :";
            // 
            // cbxFunc_6
            // 
            this.cbxFunc_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_6.FormattingEnabled = true;
            this.cbxFunc_6.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_6.Location = new System.Drawing.Point(120, 167);
            this.cbxFunc_6.Name = "cbxFunc_6";
            this.cbxFunc_6.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_6.TabIndex = 72;
            this.cbxFunc_6.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // lblFunc_7
            // 
            this.lblFunc_7.Location = new System.Drawing.Point(15, 202);
            this.lblFunc_7.Name = "lblFunc_7";
            this.lblFunc_7.Size = new System.Drawing.Size(100, 16);
            this.lblFunc_7.TabIndex = 73;
            this.lblFunc_7.Tag = "F7 :";
            this.lblFunc_7.Text = "F7 :";
            // 
            // cbxFunc_7
            // 
            this.cbxFunc_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxFunc_7.FormattingEnabled = true;
            this.cbxFunc_7.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxFunc_7.Location = new System.Drawing.Point(120, 199);
            this.cbxFunc_7.Name = "cbxFunc_7";
            this.cbxFunc_7.Size = new System.Drawing.Size(200, 22);
            this.cbxFunc_7.TabIndex = 74;
            this.cbxFunc_7.SelectedIndexChanged += new System.EventHandler(this.cbxSetting_SelectedIndexChanged);
            // 
            // tabSecurity
            // 
            this.tabSecurity.Controls.Add(this.panSecurity);
            this.tabSecurity.Location = new System.Drawing.Point(4, 25);
            this.tabSecurity.Name = "tabSecurity";
            this.tabSecurity.Padding = new System.Windows.Forms.Padding(3);
            this.tabSecurity.Size = new System.Drawing.Size(777, 511);
            this.tabSecurity.TabIndex = 75;
            this.tabSecurity.Tag = "Security";
            this.tabSecurity.Text = "Security";
            this.tabSecurity.UseVisualStyleBackColor = true;
            // 
            // panSecurity
            // 
            this.panSecurity.Controls.Add(this.gbxSecurity);
            this.panSecurity.Controls.Add(this.gbxSecurity_Upload);
            this.panSecurity.Location = new System.Drawing.Point(0, 0);
            this.panSecurity.Name = "panSecurity";
            this.panSecurity.Size = new System.Drawing.Size(777, 465);
            this.panSecurity.TabIndex = 76;
            // 
            // gbxSecurity
            // 
            this.gbxSecurity.Controls.Add(this.lblSecurity_Password);
            this.gbxSecurity.Controls.Add(this.txtSecurity_Password);
            this.gbxSecurity.Controls.Add(this.lblSecurity_Pwd_1);
            this.gbxSecurity.Controls.Add(this.lblSecurity_Pwd_2);
            this.gbxSecurity.Controls.Add(this.panSecurity_Check);
            this.gbxSecurity.Controls.Add(this.panSecurity_Setting);
            this.gbxSecurity.Location = new System.Drawing.Point(10, 8);
            this.gbxSecurity.Name = "gbxSecurity";
            this.gbxSecurity.Size = new System.Drawing.Size(755, 330);
            this.gbxSecurity.TabIndex = 77;
            this.gbxSecurity.TabStop = false;
            this.gbxSecurity.Tag = "Security";
            this.gbxSecurity.Text = "Security";
            // 
            // lblSecurity_Password
            // 
            this.lblSecurity_Password.Location = new System.Drawing.Point(15, 27);
            this.lblSecurity_Password.Name = "lblSecurity_Password";
            this.lblSecurity_Password.Size = new System.Drawing.Size(160, 16);
            this.lblSecurity_Password.TabIndex = 78;
            this.lblSecurity_Password.Tag = "Password :";
            this.lblSecurity_Password.Text = "Password :";
            // 
            // txtSecurity_Password
            // 
            this.txtSecurity_Password.Location = new System.Drawing.Point(180, 24);
            this.txtSecurity_Password.MaxLength = 10;
            this.txtSecurity_Password.Name = "txtSecurity_Password";
            this.txtSecurity_Password.PasswordChar = '*';
            this.txtSecurity_Password.Size = new System.Drawing.Size(150, 22);
            this.txtSecurity_Password.TabIndex = 79;
            this.txtSecurity_Password.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // lblSecurity_Pwd_1
            // 
            this.lblSecurity_Pwd_1.Location = new System.Drawing.Point(340, 27);
            this.lblSecurity_Pwd_1.Name = "lblSecurity_Pwd_1";
            this.lblSecurity_Pwd_1.Size = new System.Drawing.Size(400, 16);
            this.lblSecurity_Pwd_1.TabIndex = 80;
            this.lblSecurity_Pwd_1.Tag = "( 10 characters at most )";
            this.lblSecurity_Pwd_1.Text = "( 10 characters at most )";
            // 
            // lblSecurity_Pwd_2
            // 
            this.lblSecurity_Pwd_2.Location = new System.Drawing.Point(15, 55);
            this.lblSecurity_Pwd_2.Name = "lblSecurity_Pwd_2";
            this.lblSecurity_Pwd_2.Size = new System.Drawing.Size(725, 16);
            this.lblSecurity_Pwd_2.TabIndex = 81;
            this.lblSecurity_Pwd_2.Tag = "The checked items ask for the password :";
            this.lblSecurity_Pwd_2.Text = "The checked items ask for the password :";
            // 
            // panSecurity_Check
            // 
            this.panSecurity_Check.Controls.Add(this.chkSecurity_Settings);
            this.panSecurity_Check.Controls.Add(this.chkSecurity_EditData);
            this.panSecurity_Check.Controls.Add(this.chkSecurity_DeleteData);
            this.panSecurity_Check.Controls.Add(this.chkSecurity_SetDateTime);
            this.panSecurity_Check.Controls.Add(this.chkSecurity_LoadApplication);
            this.panSecurity_Check.Controls.Add(this.chkSecurity_LoadLookup);
            this.panSecurity_Check.Location = new System.Drawing.Point(15, 78);
            this.panSecurity_Check.Name = "panSecurity_Check";
            this.panSecurity_Check.Size = new System.Drawing.Size(725, 60);
            this.panSecurity_Check.TabIndex = 82;
            // 
            // chkSecurity_Settings
            // 
            this.chkSecurity_Settings.Location = new System.Drawing.Point(5, 5);
            this.chkSecurity_Settings.Name = "chkSecurity_Settings";
            this.chkSecurity_Settings.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Settings.TabIndex = 83;
            this.chkSecurity_Settings.Tag = "Settings";
            this.chkSecurity_Settings.Text = "Settings";
            this.chkSecurity_Settings.UseVisualStyleBackColor = true;
            this.chkSecurity_Settings.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_EditData
            // 
            this.chkSecurity_EditData.Location = new System.Drawing.Point(245, 5);
            this.chkSecurity_EditData.Name = "chkSecurity_EditData";
            this.chkSecurity_EditData.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_EditData.TabIndex = 84;
            this.chkSecurity_EditData.Tag = "Edit Data";
            this.chkSecurity_EditData.Text = "Edit Data";
            this.chkSecurity_EditData.UseVisualStyleBackColor = true;
            this.chkSecurity_EditData.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_DeleteData
            // 
            this.chkSecurity_DeleteData.Location = new System.Drawing.Point(485, 5);
            this.chkSecurity_DeleteData.Name = "chkSecurity_DeleteData";
            this.chkSecurity_DeleteData.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_DeleteData.TabIndex = 85;
            this.chkSecurity_DeleteData.Tag = "Delete Data";
            this.chkSecurity_DeleteData.Text = "Delete Data";
            this.chkSecurity_DeleteData.UseVisualStyleBackColor = true;
            this.chkSecurity_DeleteData.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_SetDateTime
            // 
            this.chkSecurity_SetDateTime.Location = new System.Drawing.Point(5, 32);
            this.chkSecurity_SetDateTime.Name = "chkSecurity_SetDateTime";
            this.chkSecurity_SetDateTime.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_SetDateTime.TabIndex = 86;
            this.chkSecurity_SetDateTime.Tag = "Set Date/Time";
            this.chkSecurity_SetDateTime.Text = "Set Date/Time";
            this.chkSecurity_SetDateTime.UseVisualStyleBackColor = true;
            this.chkSecurity_SetDateTime.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_LoadApplication
            // 
            this.chkSecurity_LoadApplication.Location = new System.Drawing.Point(245, 32);
            this.chkSecurity_LoadApplication.Name = "chkSecurity_LoadApplication";
            this.chkSecurity_LoadApplication.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_LoadApplication.TabIndex = 87;
            this.chkSecurity_LoadApplication.Tag = "Load Application";
            this.chkSecurity_LoadApplication.Text = "Load Application";
            this.chkSecurity_LoadApplication.UseVisualStyleBackColor = true;
            this.chkSecurity_LoadApplication.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_LoadLookup
            // 
            this.chkSecurity_LoadLookup.Location = new System.Drawing.Point(485, 32);
            this.chkSecurity_LoadLookup.Name = "chkSecurity_LoadLookup";
            this.chkSecurity_LoadLookup.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_LoadLookup.TabIndex = 88;
            this.chkSecurity_LoadLookup.Tag = "Load Lookup File";
            this.chkSecurity_LoadLookup.Text = "Load Lookup File";
            this.chkSecurity_LoadLookup.UseVisualStyleBackColor = true;
            this.chkSecurity_LoadLookup.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // panSecurity_Setting
            // 
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_KeyClick);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_BarcodeGoodRead);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_WarningBeep);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_Backlight);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_DataDeletion);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_EntryOption);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_UploadPort);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_DownloadPort);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_Baudrate);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_MobileLink);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_Comminution);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_Wlan_Setting);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_FTP_Setting);
            this.panSecurity_Setting.Controls.Add(this.chkSecurity_Security);
            this.panSecurity_Setting.Location = new System.Drawing.Point(15, 145);
            this.panSecurity_Setting.Name = "panSecurity_Setting";
            this.panSecurity_Setting.Size = new System.Drawing.Size(725, 170);
            this.panSecurity_Setting.TabIndex = 89;
            // 
            // chkSecurity_KeyClick
            // 
            this.chkSecurity_KeyClick.Location = new System.Drawing.Point(5, 5);
            this.chkSecurity_KeyClick.Name = "chkSecurity_KeyClick";
            this.chkSecurity_KeyClick.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_KeyClick.TabIndex = 90;
            this.chkSecurity_KeyClick.Tag = "Key Click";
            this.chkSecurity_KeyClick.Text = "Key Click";
            this.chkSecurity_KeyClick.UseVisualStyleBackColor = true;
            this.chkSecurity_KeyClick.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_BarcodeGoodRead
            // 
            this.chkSecurity_BarcodeGoodRead.Location = new System.Drawing.Point(245, 5);
            this.chkSecurity_BarcodeGoodRead.Name = "chkSecurity_BarcodeGoodRead";
            this.chkSecurity_BarcodeGoodRead.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_BarcodeGoodRead.TabIndex = 91;
            this.chkSecurity_BarcodeGoodRead.Tag = "Barcode Good Read";
            this.chkSecurity_BarcodeGoodRead.Text = "Barcode Good Read";
            this.chkSecurity_BarcodeGoodRead.UseVisualStyleBackColor = true;
            this.chkSecurity_BarcodeGoodRead.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_WarningBeep
            // 
            this.chkSecurity_WarningBeep.Location = new System.Drawing.Point(485, 5);
            this.chkSecurity_WarningBeep.Name = "chkSecurity_WarningBeep";
            this.chkSecurity_WarningBeep.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_WarningBeep.TabIndex = 92;
            this.chkSecurity_WarningBeep.Tag = "Warning Beep";
            this.chkSecurity_WarningBeep.Text = "Warning Beep";
            this.chkSecurity_WarningBeep.UseVisualStyleBackColor = true;
            this.chkSecurity_WarningBeep.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_Backlight
            // 
            this.chkSecurity_Backlight.Location = new System.Drawing.Point(5, 32);
            this.chkSecurity_Backlight.Name = "chkSecurity_Backlight";
            this.chkSecurity_Backlight.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Backlight.TabIndex = 93;
            this.chkSecurity_Backlight.Tag = "Backlight";
            this.chkSecurity_Backlight.Text = "Backlight";
            this.chkSecurity_Backlight.UseVisualStyleBackColor = true;
            this.chkSecurity_Backlight.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_DataDeletion
            // 
            this.chkSecurity_DataDeletion.Location = new System.Drawing.Point(245, 32);
            this.chkSecurity_DataDeletion.Name = "chkSecurity_DataDeletion";
            this.chkSecurity_DataDeletion.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_DataDeletion.TabIndex = 94;
            this.chkSecurity_DataDeletion.Tag = "Data Deletion";
            this.chkSecurity_DataDeletion.Text = "Data Deletion";
            this.chkSecurity_DataDeletion.UseVisualStyleBackColor = true;
            this.chkSecurity_DataDeletion.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_EntryOption
            // 
            this.chkSecurity_EntryOption.Location = new System.Drawing.Point(485, 32);
            this.chkSecurity_EntryOption.Name = "chkSecurity_EntryOption";
            this.chkSecurity_EntryOption.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_EntryOption.TabIndex = 95;
            this.chkSecurity_EntryOption.Tag = "Entry Options";
            this.chkSecurity_EntryOption.Text = "Entry Options";
            this.chkSecurity_EntryOption.UseVisualStyleBackColor = true;
            this.chkSecurity_EntryOption.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_UploadPort
            // 
            this.chkSecurity_UploadPort.Location = new System.Drawing.Point(5, 59);
            this.chkSecurity_UploadPort.Name = "chkSecurity_UploadPort";
            this.chkSecurity_UploadPort.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_UploadPort.TabIndex = 96;
            this.chkSecurity_UploadPort.Tag = "Upload Port";
            this.chkSecurity_UploadPort.Text = "Upload Port";
            this.chkSecurity_UploadPort.UseVisualStyleBackColor = true;
            this.chkSecurity_UploadPort.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_DownloadPort
            // 
            this.chkSecurity_DownloadPort.Location = new System.Drawing.Point(245, 59);
            this.chkSecurity_DownloadPort.Name = "chkSecurity_DownloadPort";
            this.chkSecurity_DownloadPort.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_DownloadPort.TabIndex = 97;
            this.chkSecurity_DownloadPort.Tag = "Download Port";
            this.chkSecurity_DownloadPort.Text = "Download Port";
            this.chkSecurity_DownloadPort.UseVisualStyleBackColor = true;
            this.chkSecurity_DownloadPort.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_Baudrate
            // 
            this.chkSecurity_Baudrate.Location = new System.Drawing.Point(485, 59);
            this.chkSecurity_Baudrate.Name = "chkSecurity_Baudrate";
            this.chkSecurity_Baudrate.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Baudrate.TabIndex = 98;
            this.chkSecurity_Baudrate.Tag = "Baudrate";
            this.chkSecurity_Baudrate.Text = "Baudrate";
            this.chkSecurity_Baudrate.UseVisualStyleBackColor = true;
            this.chkSecurity_Baudrate.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_MobileLink
            // 
            this.chkSecurity_MobileLink.Location = new System.Drawing.Point(5, 86);
            this.chkSecurity_MobileLink.Name = "chkSecurity_MobileLink";
            this.chkSecurity_MobileLink.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_MobileLink.TabIndex = 99;
            this.chkSecurity_MobileLink.Tag = "Mobile Link";
            this.chkSecurity_MobileLink.Text = "Mobile Link";
            this.chkSecurity_MobileLink.UseVisualStyleBackColor = true;
            this.chkSecurity_MobileLink.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkSecurity_Comminution
            // 
            this.chkSecurity_Comminution.Location = new System.Drawing.Point(245, 86);
            this.chkSecurity_Comminution.Name = "chkSecurity_Comminution";
            this.chkSecurity_Comminution.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Comminution.TabIndex = 100;
            this.chkSecurity_Comminution.Tag = "Communication";
            this.chkSecurity_Comminution.Text = "Communication";
            this.chkSecurity_Comminution.UseVisualStyleBackColor = true;
            // 
            // chkSecurity_Wlan_Setting
            // 
            this.chkSecurity_Wlan_Setting.Location = new System.Drawing.Point(485, 86);
            this.chkSecurity_Wlan_Setting.Name = "chkSecurity_Wlan_Setting";
            this.chkSecurity_Wlan_Setting.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Wlan_Setting.TabIndex = 101;
            this.chkSecurity_Wlan_Setting.Tag = "WLAN Setting";
            this.chkSecurity_Wlan_Setting.Text = "WLAN Setting";
            this.chkSecurity_Wlan_Setting.UseVisualStyleBackColor = true;
            // 
            // chkSecurity_FTP_Setting
            // 
            this.chkSecurity_FTP_Setting.Location = new System.Drawing.Point(5, 113);
            this.chkSecurity_FTP_Setting.Name = "chkSecurity_FTP_Setting";
            this.chkSecurity_FTP_Setting.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_FTP_Setting.TabIndex = 102;
            this.chkSecurity_FTP_Setting.Tag = "FTP Setting";
            this.chkSecurity_FTP_Setting.Text = "FTP Setting";
            this.chkSecurity_FTP_Setting.UseVisualStyleBackColor = true;
            // 
            // chkSecurity_Security
            // 
            this.chkSecurity_Security.Location = new System.Drawing.Point(245, 113);
            this.chkSecurity_Security.Name = "chkSecurity_Security";
            this.chkSecurity_Security.Size = new System.Drawing.Size(230, 20);
            this.chkSecurity_Security.TabIndex = 103;
            this.chkSecurity_Security.Tag = "Security";
            this.chkSecurity_Security.Text = "Security";
            this.chkSecurity_Security.UseVisualStyleBackColor = true;
            // 
            // gbxSecurity_Upload
            // 
            this.gbxSecurity_Upload.Controls.Add(this.chkSecurity_AllowUpload);
            this.gbxSecurity_Upload.Controls.Add(this.lblSecurity_Password5);
            this.gbxSecurity_Upload.Controls.Add(this.txtSecurity_Password5);
            this.gbxSecurity_Upload.Location = new System.Drawing.Point(10, 348);
            this.gbxSecurity_Upload.Name = "gbxSecurity_Upload";
            this.gbxSecurity_Upload.Size = new System.Drawing.Size(755, 90);
            this.gbxSecurity_Upload.TabIndex = 104;
            this.gbxSecurity_Upload.TabStop = false;
            this.gbxSecurity_Upload.Tag = "Upload";
            this.gbxSecurity_Upload.Text = "Upload";
            // 
            // chkSecurity_AllowUpload
            // 
            this.chkSecurity_AllowUpload.Location = new System.Drawing.Point(15, 24);
            this.chkSecurity_AllowUpload.Name = "chkSecurity_AllowUpload";
            this.chkSecurity_AllowUpload.Size = new System.Drawing.Size(400, 20);
            this.chkSecurity_AllowUpload.TabIndex = 105;
            this.chkSecurity_AllowUpload.Tag = "Allow to upload the application";
            this.chkSecurity_AllowUpload.Text = "Allow to upload the application";
            this.chkSecurity_AllowUpload.UseVisualStyleBackColor = true;
            this.chkSecurity_AllowUpload.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // lblSecurity_Password5
            // 
            this.lblSecurity_Password5.Location = new System.Drawing.Point(15, 57);
            this.lblSecurity_Password5.Name = "lblSecurity_Password5";
            this.lblSecurity_Password5.Size = new System.Drawing.Size(160, 16);
            this.lblSecurity_Password5.TabIndex = 106;
            this.lblSecurity_Password5.Tag = "Password :";
            this.lblSecurity_Password5.Text = "Password :";
            // 
            // txtSecurity_Password5
            // 
            this.txtSecurity_Password5.Location = new System.Drawing.Point(180, 54);
            this.txtSecurity_Password5.MaxLength = 5;
            this.txtSecurity_Password5.Name = "txtSecurity_Password5";
            this.txtSecurity_Password5.PasswordChar = '*';
            this.txtSecurity_Password5.Size = new System.Drawing.Size(150, 22);
            this.txtSecurity_Password5.TabIndex = 107;
            this.txtSecurity_Password5.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // tabFilename
            // 
            this.tabFilename.Controls.Add(this.panFileName);
            this.tabFilename.Location = new System.Drawing.Point(4, 25);
            this.tabFilename.Name = "tabFilename";
            this.tabFilename.Padding = new System.Windows.Forms.Padding(3);
            this.tabFilename.Size = new System.Drawing.Size(777, 511);
            this.tabFilename.TabIndex = 108;
            this.tabFilename.Tag = "Data File";
            this.tabFilename.Text = "Data File";
            this.tabFilename.UseVisualStyleBackColor = true;
            // 
            // panFileName
            // 
            this.panFileName.Controls.Add(this.chkFn_SaveCollect);
            this.panFileName.Controls.Add(this.chkFn_Form0);
            this.panFileName.Controls.Add(this.txtFn_Form0);
            this.panFileName.Controls.Add(this.chkFn_Form1);
            this.panFileName.Controls.Add(this.txtFn_Form1);
            this.panFileName.Controls.Add(this.chkFn_Form2);
            this.panFileName.Controls.Add(this.txtFn_Form2);
            this.panFileName.Controls.Add(this.chkFn_Form3);
            this.panFileName.Controls.Add(this.txtFn_Form3);
            this.panFileName.Controls.Add(this.chkFn_Form4);
            this.panFileName.Controls.Add(this.txtFn_Form4);
            this.panFileName.Controls.Add(this.chkFn_Form5);
            this.panFileName.Controls.Add(this.txtFn_Form5);
            this.panFileName.Controls.Add(this.chkFn_Form6);
            this.panFileName.Controls.Add(this.txtFn_Form6);
            this.panFileName.Controls.Add(this.chkFn_Form7);
            this.panFileName.Controls.Add(this.txtFn_Form7);
            this.panFileName.Controls.Add(this.chkFn_Form8);
            this.panFileName.Controls.Add(this.txtFn_Form8);
            this.panFileName.Controls.Add(this.chkFn_Form9);
            this.panFileName.Controls.Add(this.txtFn_Form9);
            this.panFileName.Location = new System.Drawing.Point(0, 0);
            this.panFileName.Name = "panFileName";
            this.panFileName.Size = new System.Drawing.Size(777, 465);
            this.panFileName.TabIndex = 109;
            // 
            // chkFn_SaveCollect
            // 
            this.chkFn_SaveCollect.Location = new System.Drawing.Point(15, 10);
            this.chkFn_SaveCollect.Name = "chkFn_SaveCollect";
            this.chkFn_SaveCollect.Size = new System.Drawing.Size(500, 20);
            this.chkFn_SaveCollect.TabIndex = 110;
            this.chkFn_SaveCollect.Tag = "Save Collected Data";
            this.chkFn_SaveCollect.Text = "Save Collected Data";
            this.chkFn_SaveCollect.UseVisualStyleBackColor = true;
            this.chkFn_SaveCollect.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // chkFn_Form0
            // 
            this.chkFn_Form0.Location = new System.Drawing.Point(15, 45);
            this.chkFn_Form0.Name = "chkFn_Form0";
            this.chkFn_Form0.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form0.TabIndex = 111;
            this.chkFn_Form0.Tag = "Form 1";
            this.chkFn_Form0.Text = "Form 1";
            this.chkFn_Form0.UseVisualStyleBackColor = true;
            this.chkFn_Form0.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form0
            // 
            this.txtFn_Form0.Location = new System.Drawing.Point(140, 44);
            this.txtFn_Form0.MaxLength = 16;
            this.txtFn_Form0.Name = "txtFn_Form0";
            this.txtFn_Form0.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form0.TabIndex = 112;
            this.txtFn_Form0.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form1
            // 
            this.chkFn_Form1.Location = new System.Drawing.Point(15, 75);
            this.chkFn_Form1.Name = "chkFn_Form1";
            this.chkFn_Form1.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form1.TabIndex = 113;
            this.chkFn_Form1.Tag = "Form 2";
            this.chkFn_Form1.Text = "Form 2";
            this.chkFn_Form1.UseVisualStyleBackColor = true;
            this.chkFn_Form1.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form1
            // 
            this.txtFn_Form1.Location = new System.Drawing.Point(140, 74);
            this.txtFn_Form1.MaxLength = 16;
            this.txtFn_Form1.Name = "txtFn_Form1";
            this.txtFn_Form1.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form1.TabIndex = 114;
            this.txtFn_Form1.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form2
            // 
            this.chkFn_Form2.Location = new System.Drawing.Point(15, 105);
            this.chkFn_Form2.Name = "chkFn_Form2";
            this.chkFn_Form2.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form2.TabIndex = 115;
            this.chkFn_Form2.Tag = "Form 3";
            this.chkFn_Form2.Text = "Form 3";
            this.chkFn_Form2.UseVisualStyleBackColor = true;
            this.chkFn_Form2.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form2
            // 
            this.txtFn_Form2.Location = new System.Drawing.Point(140, 104);
            this.txtFn_Form2.MaxLength = 16;
            this.txtFn_Form2.Name = "txtFn_Form2";
            this.txtFn_Form2.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form2.TabIndex = 116;
            this.txtFn_Form2.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form3
            // 
            this.chkFn_Form3.Location = new System.Drawing.Point(15, 135);
            this.chkFn_Form3.Name = "chkFn_Form3";
            this.chkFn_Form3.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form3.TabIndex = 117;
            this.chkFn_Form3.Tag = "Form 4";
            this.chkFn_Form3.Text = "Form 4";
            this.chkFn_Form3.UseVisualStyleBackColor = true;
            this.chkFn_Form3.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form3
            // 
            this.txtFn_Form3.Location = new System.Drawing.Point(140, 134);
            this.txtFn_Form3.MaxLength = 16;
            this.txtFn_Form3.Name = "txtFn_Form3";
            this.txtFn_Form3.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form3.TabIndex = 118;
            this.txtFn_Form3.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form4
            // 
            this.chkFn_Form4.Location = new System.Drawing.Point(15, 165);
            this.chkFn_Form4.Name = "chkFn_Form4";
            this.chkFn_Form4.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form4.TabIndex = 119;
            this.chkFn_Form4.Tag = "Form 5";
            this.chkFn_Form4.Text = "Form 5";
            this.chkFn_Form4.UseVisualStyleBackColor = true;
            this.chkFn_Form4.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form4
            // 
            this.txtFn_Form4.Location = new System.Drawing.Point(140, 164);
            this.txtFn_Form4.MaxLength = 16;
            this.txtFn_Form4.Name = "txtFn_Form4";
            this.txtFn_Form4.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form4.TabIndex = 120;
            this.txtFn_Form4.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form5
            // 
            this.chkFn_Form5.Location = new System.Drawing.Point(15, 195);
            this.chkFn_Form5.Name = "chkFn_Form5";
            this.chkFn_Form5.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form5.TabIndex = 121;
            this.chkFn_Form5.Tag = "Form 6";
            this.chkFn_Form5.Text = "Form 6";
            this.chkFn_Form5.UseVisualStyleBackColor = true;
            this.chkFn_Form5.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form5
            // 
            this.txtFn_Form5.Location = new System.Drawing.Point(140, 194);
            this.txtFn_Form5.MaxLength = 16;
            this.txtFn_Form5.Name = "txtFn_Form5";
            this.txtFn_Form5.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form5.TabIndex = 122;
            this.txtFn_Form5.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form6
            // 
            this.chkFn_Form6.Location = new System.Drawing.Point(15, 225);
            this.chkFn_Form6.Name = "chkFn_Form6";
            this.chkFn_Form6.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form6.TabIndex = 123;
            this.chkFn_Form6.Tag = "Form 7";
            this.chkFn_Form6.Text = "Form 7";
            this.chkFn_Form6.UseVisualStyleBackColor = true;
            this.chkFn_Form6.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form6
            // 
            this.txtFn_Form6.Location = new System.Drawing.Point(140, 224);
            this.txtFn_Form6.MaxLength = 16;
            this.txtFn_Form6.Name = "txtFn_Form6";
            this.txtFn_Form6.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form6.TabIndex = 124;
            this.txtFn_Form6.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form7
            // 
            this.chkFn_Form7.Location = new System.Drawing.Point(15, 255);
            this.chkFn_Form7.Name = "chkFn_Form7";
            this.chkFn_Form7.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form7.TabIndex = 125;
            this.chkFn_Form7.Tag = "Form 8";
            this.chkFn_Form7.Text = "Form 8";
            this.chkFn_Form7.UseVisualStyleBackColor = true;
            this.chkFn_Form7.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form7
            // 
            this.txtFn_Form7.Location = new System.Drawing.Point(140, 254);
            this.txtFn_Form7.MaxLength = 16;
            this.txtFn_Form7.Name = "txtFn_Form7";
            this.txtFn_Form7.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form7.TabIndex = 126;
            this.txtFn_Form7.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form8
            // 
            this.chkFn_Form8.Location = new System.Drawing.Point(15, 285);
            this.chkFn_Form8.Name = "chkFn_Form8";
            this.chkFn_Form8.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form8.TabIndex = 127;
            this.chkFn_Form8.Tag = "Form 9";
            this.chkFn_Form8.Text = "Form 9";
            this.chkFn_Form8.UseVisualStyleBackColor = true;
            this.chkFn_Form8.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form8
            // 
            this.txtFn_Form8.Location = new System.Drawing.Point(140, 284);
            this.txtFn_Form8.MaxLength = 16;
            this.txtFn_Form8.Name = "txtFn_Form8";
            this.txtFn_Form8.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form8.TabIndex = 128;
            this.txtFn_Form8.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // chkFn_Form9
            // 
            this.chkFn_Form9.Location = new System.Drawing.Point(15, 315);
            this.chkFn_Form9.Name = "chkFn_Form9";
            this.chkFn_Form9.Size = new System.Drawing.Size(120, 20);
            this.chkFn_Form9.TabIndex = 129;
            this.chkFn_Form9.Tag = "Form 10";
            this.chkFn_Form9.Text = "Form 10";
            this.chkFn_Form9.UseVisualStyleBackColor = true;
            this.chkFn_Form9.CheckedChanged += new System.EventHandler(this.chkSetting_CheckedChanged);
            // 
            // txtFn_Form9
            // 
            this.txtFn_Form9.Location = new System.Drawing.Point(140, 314);
            this.txtFn_Form9.MaxLength = 16;
            this.txtFn_Form9.Name = "txtFn_Form9";
            this.txtFn_Form9.Size = new System.Drawing.Size(200, 22);
            this.txtFn_Form9.TabIndex = 130;
            this.txtFn_Form9.TextChanged += new System.EventHandler(this.txtSetting_TextChanged);
            // 
            // btnInit_Reset
            // 
            this.btnInit_Reset.Location = new System.Drawing.Point(615, 506);
            this.btnInit_Reset.Name = "btnInit_Reset";
            this.btnInit_Reset.Size = new System.Drawing.Size(165, 26);
            this.btnInit_Reset.TabIndex = 131;
            this.btnInit_Reset.Tag = "Reset to Default";
            this.btnInit_Reset.Text = "Reset to Default";
            this.btnInit_Reset.UseVisualStyleBackColor = true;
            // 
            // panSymbology
            // 
            this.panSymbology.Controls.Add(this.tbcSymbology);
            this.panSymbology.Location = new System.Drawing.Point(236, 3);
            this.panSymbology.Name = "panSymbology";
            this.panSymbology.Size = new System.Drawing.Size(785, 540);
            this.panSymbology.TabIndex = 132;
            this.panSymbology.Visible = false;
            // 
            // tbcSymbology
            // 
            this.tbcSymbology.Controls.Add(this.tabSymbology_CCD);
            this.tbcSymbology.Location = new System.Drawing.Point(0, 0);
            this.tbcSymbology.Name = "tbcSymbology";
            this.tbcSymbology.SelectedIndex = 0;
            this.tbcSymbology.Size = new System.Drawing.Size(785, 540);
            this.tbcSymbology.TabIndex = 133;
            // 
            // tabSymbology_CCD
            // 
            this.tabSymbology_CCD.Controls.Add(this.gbxLaser_ReaderSettings);
            this.tabSymbology_CCD.Controls.Add(this.lblLaser_BarcodeSetting);
            this.tabSymbology_CCD.Controls.Add(this.lvwLaser);
            this.tabSymbology_CCD.Controls.Add(this.btnBarcode_Restore);
            this.tabSymbology_CCD.Controls.Add(this.lblLaser_Title);
            this.tabSymbology_CCD.Controls.Add(this.pcxTemplate);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_EAN);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_UPC);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_UE);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_C39);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_Codabar);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_ITF25);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_C128);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_C93);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_ChinaPost);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_MSI);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_S25);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_I25);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_RSS14);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_C11);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_Martix25);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_Telepen);
            this.tabSymbology_CCD.Controls.Add(this.panLaser_Preamble);
            this.tabSymbology_CCD.Location = new System.Drawing.Point(4, 25);
            this.tabSymbology_CCD.Name = "tabSymbology_CCD";
            this.tabSymbology_CCD.Padding = new System.Windows.Forms.Padding(3);
            this.tabSymbology_CCD.Size = new System.Drawing.Size(777, 511);
            this.tabSymbology_CCD.TabIndex = 134;
            this.tabSymbology_CCD.Tag = "Barcode";
            this.tabSymbology_CCD.Text = "Barcode";
            this.tabSymbology_CCD.UseVisualStyleBackColor = true;
            // 
            // gbxLaser_ReaderSettings
            // 
            this.gbxLaser_ReaderSettings.Controls.Add(this.lblLaser_ScanMode);
            this.gbxLaser_ReaderSettings.Controls.Add(this.cbxLaser_ScanMode);
            this.gbxLaser_ReaderSettings.Controls.Add(this.lblLaser_TimeOut);
            this.gbxLaser_ReaderSettings.Controls.Add(this.cbxLaser_TimeOut);
            this.gbxLaser_ReaderSettings.Controls.Add(this.lblLaser_TimeOutSec);
            this.gbxLaser_ReaderSettings.Controls.Add(this.chkLaser_CodeID);
            this.gbxLaser_ReaderSettings.Controls.Add(this.btnLaser_CodeID);
            this.gbxLaser_ReaderSettings.Location = new System.Drawing.Point(6, 6);
            this.gbxLaser_ReaderSettings.Name = "gbxLaser_ReaderSettings";
            this.gbxLaser_ReaderSettings.Size = new System.Drawing.Size(305, 120);
            this.gbxLaser_ReaderSettings.TabIndex = 135;
            this.gbxLaser_ReaderSettings.TabStop = false;
            this.gbxLaser_ReaderSettings.Tag = "Reader Settings";
            this.gbxLaser_ReaderSettings.Text = "Reader Settings";
            // 
            // lblLaser_ScanMode
            // 
            this.lblLaser_ScanMode.Location = new System.Drawing.Point(10, 27);
            this.lblLaser_ScanMode.Name = "lblLaser_ScanMode";
            this.lblLaser_ScanMode.Size = new System.Drawing.Size(100, 16);
            this.lblLaser_ScanMode.TabIndex = 136;
            this.lblLaser_ScanMode.Tag = "Scan Mode :";
            this.lblLaser_ScanMode.Text = "Scan Mode :";
            // 
            // cbxLaser_ScanMode
            // 
            this.cbxLaser_ScanMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLaser_ScanMode.FormattingEnabled = true;
            this.cbxLaser_ScanMode.Items.AddRange(new object[] {
            "Auto Off",
            "Continuous",
            "Test",
            "Repeat",
            "Laser",
            "Auto Power Off"});
            this.cbxLaser_ScanMode.Location = new System.Drawing.Point(115, 24);
            this.cbxLaser_ScanMode.Name = "cbxLaser_ScanMode";
            this.cbxLaser_ScanMode.Size = new System.Drawing.Size(180, 22);
            this.cbxLaser_ScanMode.TabIndex = 137;
            this.cbxLaser_ScanMode.SelectedIndexChanged += new System.EventHandler(this.cbxLaser_SelectedIndexChanged);
            // 
            // lblLaser_TimeOut
            // 
            this.lblLaser_TimeOut.Location = new System.Drawing.Point(10, 57);
            this.lblLaser_TimeOut.Name = "lblLaser_TimeOut";
            this.lblLaser_TimeOut.Size = new System.Drawing.Size(100, 16);
            this.lblLaser_TimeOut.TabIndex = 138;
            this.lblLaser_TimeOut.Tag = "Time-out :";
            this.lblLaser_TimeOut.Text = "Time-out :";
            // 
            // cbxLaser_TimeOut
            // 
            this.cbxLaser_TimeOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLaser_TimeOut.FormattingEnabled = true;
            this.cbxLaser_TimeOut.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10"});
            this.cbxLaser_TimeOut.Location = new System.Drawing.Point(115, 54);
            this.cbxLaser_TimeOut.Name = "cbxLaser_TimeOut";
            this.cbxLaser_TimeOut.Size = new System.Drawing.Size(60, 22);
            this.cbxLaser_TimeOut.TabIndex = 139;
            this.cbxLaser_TimeOut.SelectedIndexChanged += new System.EventHandler(this.cbxLaser_SelectedIndexChanged);
            // 
            // lblLaser_TimeOutSec
            // 
            this.lblLaser_TimeOutSec.Location = new System.Drawing.Point(182, 57);
            this.lblLaser_TimeOutSec.Name = "lblLaser_TimeOutSec";
            this.lblLaser_TimeOutSec.Size = new System.Drawing.Size(80, 16);
            this.lblLaser_TimeOutSec.TabIndex = 140;
            this.lblLaser_TimeOutSec.Tag = "sec";
            this.lblLaser_TimeOutSec.Text = "sec";
            // 
            // chkLaser_CodeID
            // 
            this.chkLaser_CodeID.Location = new System.Drawing.Point(10, 88);
            this.chkLaser_CodeID.Name = "chkLaser_CodeID";
            this.chkLaser_CodeID.Size = new System.Drawing.Size(150, 20);
            this.chkLaser_CodeID.TabIndex = 141;
            this.chkLaser_CodeID.Tag = "Code ID";
            this.chkLaser_CodeID.Text = "Code ID";
            this.chkLaser_CodeID.UseVisualStyleBackColor = true;
            this.chkLaser_CodeID.CheckedChanged += new System.EventHandler(this.chkLaser_CodeID_CheckedChanged);
            // 
            // btnLaser_CodeID
            // 
            this.btnLaser_CodeID.Location = new System.Drawing.Point(165, 85);
            this.btnLaser_CodeID.Name = "btnLaser_CodeID";
            this.btnLaser_CodeID.Size = new System.Drawing.Size(130, 26);
            this.btnLaser_CodeID.TabIndex = 142;
            this.btnLaser_CodeID.Tag = "Code ID...";
            this.btnLaser_CodeID.Text = "Code ID...";
            this.btnLaser_CodeID.UseVisualStyleBackColor = true;
            // 
            // lblLaser_BarcodeSetting
            // 
            this.lblLaser_BarcodeSetting.Location = new System.Drawing.Point(6, 134);
            this.lblLaser_BarcodeSetting.Name = "lblLaser_BarcodeSetting";
            this.lblLaser_BarcodeSetting.Size = new System.Drawing.Size(305, 16);
            this.lblLaser_BarcodeSetting.TabIndex = 143;
            this.lblLaser_BarcodeSetting.Tag = "Symbologies :";
            this.lblLaser_BarcodeSetting.Text = "Symbologies :";
            // 
            // lvwLaser
            // 
            this.lvwLaser.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohLaser_No,
            this.cohLaser_Item});
            this.lvwLaser.FullRowSelect = true;
            this.lvwLaser.GridLines = true;
            this.lvwLaser.HideSelection = false;
            this.lvwLaser.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem1,
            listViewItem2,
            listViewItem3,
            listViewItem4,
            listViewItem5,
            listViewItem6,
            listViewItem7,
            listViewItem8,
            listViewItem9,
            listViewItem10,
            listViewItem11,
            listViewItem12,
            listViewItem13,
            listViewItem14,
            listViewItem15,
            listViewItem16,
            listViewItem17});
            this.lvwLaser.Location = new System.Drawing.Point(6, 154);
            this.lvwLaser.MultiSelect = false;
            this.lvwLaser.Name = "lvwLaser";
            this.lvwLaser.Size = new System.Drawing.Size(305, 310);
            this.lvwLaser.TabIndex = 144;
            this.lvwLaser.UseCompatibleStateImageBehavior = false;
            this.lvwLaser.View = System.Windows.Forms.View.Details;
            this.lvwLaser.SelectedIndexChanged += new System.EventHandler(this.lvwLaser_SelectedIndexChanged);
            // 
            // cohLaser_No
            // 
            this.cohLaser_No.Tag = "No";
            this.cohLaser_No.Text = "No";
            this.cohLaser_No.Width = 40;
            // 
            // cohLaser_Item
            // 
            this.cohLaser_Item.Tag = "Symbology";
            this.cohLaser_Item.Text = "Symbology";
            this.cohLaser_Item.Width = 240;
            // 
            // btnBarcode_Restore
            // 
            this.btnBarcode_Restore.Location = new System.Drawing.Point(6, 476);
            this.btnBarcode_Restore.Name = "btnBarcode_Restore";
            this.btnBarcode_Restore.Size = new System.Drawing.Size(200, 26);
            this.btnBarcode_Restore.TabIndex = 145;
            this.btnBarcode_Restore.Tag = "Restore Defaults";
            this.btnBarcode_Restore.Text = "Restore Defaults";
            this.btnBarcode_Restore.UseVisualStyleBackColor = true;
            this.btnBarcode_Restore.Click += new System.EventHandler(this.btnBarcode_Restore_Click);
            // 
            // lblLaser_Title
            // 
            this.lblLaser_Title.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblLaser_Title.Location = new System.Drawing.Point(320, 8);
            this.lblLaser_Title.Name = "lblLaser_Title";
            this.lblLaser_Title.Size = new System.Drawing.Size(450, 20);
            this.lblLaser_Title.TabIndex = 146;
            this.lblLaser_Title.Text = "EAN-8 / EAN-13 Setting";
            // 
            // pcxTemplate
            // 
            this.pcxTemplate.Location = new System.Drawing.Point(740, 476);
            this.pcxTemplate.Name = "pcxTemplate";
            this.pcxTemplate.Size = new System.Drawing.Size(30, 20);
            this.pcxTemplate.TabIndex = 147;
            this.pcxTemplate.TabStop = false;
            this.pcxTemplate.Visible = false;
            // 
            // panLaser_EAN
            // 
            this.panLaser_EAN.Controls.Add(this.chkLEAN8_Enable);
            this.panLaser_EAN.Controls.Add(this.gbxLEAN8);
            this.panLaser_EAN.Controls.Add(this.chkLEAN13_Enable);
            this.panLaser_EAN.Controls.Add(this.gbxLENA13);
            this.panLaser_EAN.Location = new System.Drawing.Point(320, 34);
            this.panLaser_EAN.Name = "panLaser_EAN";
            this.panLaser_EAN.Size = new System.Drawing.Size(450, 460);
            this.panLaser_EAN.TabIndex = 148;
            // 
            // chkLEAN8_Enable
            // 
            this.chkLEAN8_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLEAN8_Enable.Name = "chkLEAN8_Enable";
            this.chkLEAN8_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLEAN8_Enable.TabIndex = 149;
            this.chkLEAN8_Enable.Tag = "Enable EAN-8";
            this.chkLEAN8_Enable.Text = "Enable EAN-8";
            this.chkLEAN8_Enable.UseVisualStyleBackColor = true;
            this.chkLEAN8_Enable.CheckedChanged += new System.EventHandler(this.chkEAN_CheckedChanged);
            // 
            // gbxLEAN8
            // 
            this.gbxLEAN8.Controls.Add(this.panLEAN8_Image);
            this.gbxLEAN8.Controls.Add(this.chkLEAN8_SendCheckDigit);
            this.gbxLEAN8.Location = new System.Drawing.Point(10, 30);
            this.gbxLEAN8.Name = "gbxLEAN8";
            this.gbxLEAN8.Size = new System.Drawing.Size(430, 110);
            this.gbxLEAN8.TabIndex = 150;
            this.gbxLEAN8.TabStop = false;
            this.gbxLEAN8.Tag = "EAN-8";
            this.gbxLEAN8.Text = "EAN-8";
            // 
            // panLEAN8_Image
            // 
            this.panLEAN8_Image.Controls.Add(this.lblLEAN8_1);
            this.panLEAN8_Image.Controls.Add(this.lblLEAN8_2);
            this.panLEAN8_Image.Controls.Add(this.lblLEAN8_3);
            this.panLEAN8_Image.Controls.Add(this.pcxLEAN8_AddOn);
            this.panLEAN8_Image.BackColor = System.Drawing.Color.White;
            this.panLEAN8_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLEAN8_Image.Location = new System.Drawing.Point(15, 24);
            this.panLEAN8_Image.Name = "panLEAN8_Image";
            this.panLEAN8_Image.Size = new System.Drawing.Size(400, 40);
            this.panLEAN8_Image.TabIndex = 151;
            // 
            // lblLEAN8_1
            // 
            this.lblLEAN8_1.Location = new System.Drawing.Point(8, 10);
            this.lblLEAN8_1.Name = "lblLEAN8_1";
            this.lblLEAN8_1.Size = new System.Drawing.Size(90, 20);
            this.lblLEAN8_1.TabIndex = 152;
            this.lblLEAN8_1.Text = "9638";
            this.lblLEAN8_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLEAN8_2
            // 
            this.lblLEAN8_2.Location = new System.Drawing.Point(100, 10);
            this.lblLEAN8_2.Name = "lblLEAN8_2";
            this.lblLEAN8_2.Size = new System.Drawing.Size(90, 20);
            this.lblLEAN8_2.TabIndex = 153;
            this.lblLEAN8_2.Text = "507";
            this.lblLEAN8_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLEAN8_3
            // 
            this.lblLEAN8_3.Location = new System.Drawing.Point(192, 10);
            this.lblLEAN8_3.Name = "lblLEAN8_3";
            this.lblLEAN8_3.Size = new System.Drawing.Size(40, 20);
            this.lblLEAN8_3.TabIndex = 154;
            this.lblLEAN8_3.Text = "4";
            this.lblLEAN8_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pcxLEAN8_AddOn
            // 
            this.pcxLEAN8_AddOn.Location = new System.Drawing.Point(300, 5);
            this.pcxLEAN8_AddOn.Name = "pcxLEAN8_AddOn";
            this.pcxLEAN8_AddOn.Size = new System.Drawing.Size(90, 28);
            this.pcxLEAN8_AddOn.TabIndex = 155;
            this.pcxLEAN8_AddOn.TabStop = false;
            // 
            // chkLEAN8_SendCheckDigit
            // 
            this.chkLEAN8_SendCheckDigit.Location = new System.Drawing.Point(15, 75);
            this.chkLEAN8_SendCheckDigit.Name = "chkLEAN8_SendCheckDigit";
            this.chkLEAN8_SendCheckDigit.Size = new System.Drawing.Size(300, 20);
            this.chkLEAN8_SendCheckDigit.TabIndex = 156;
            this.chkLEAN8_SendCheckDigit.Tag = "Send Check Digit";
            this.chkLEAN8_SendCheckDigit.Text = "Send Check Digit";
            this.chkLEAN8_SendCheckDigit.UseVisualStyleBackColor = true;
            this.chkLEAN8_SendCheckDigit.CheckedChanged += new System.EventHandler(this.chkEAN_CheckedChanged);
            // 
            // chkLEAN13_Enable
            // 
            this.chkLEAN13_Enable.Location = new System.Drawing.Point(10, 150);
            this.chkLEAN13_Enable.Name = "chkLEAN13_Enable";
            this.chkLEAN13_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLEAN13_Enable.TabIndex = 157;
            this.chkLEAN13_Enable.Tag = "Enable EAN-13";
            this.chkLEAN13_Enable.Text = "Enable EAN-13";
            this.chkLEAN13_Enable.UseVisualStyleBackColor = true;
            this.chkLEAN13_Enable.CheckedChanged += new System.EventHandler(this.chkEAN_CheckedChanged);
            // 
            // gbxLENA13
            // 
            this.gbxLENA13.Controls.Add(this.panLEAN13_Image);
            this.gbxLENA13.Controls.Add(this.chkLEAN13_SendCheckDigit);
            this.gbxLENA13.Location = new System.Drawing.Point(10, 175);
            this.gbxLENA13.Name = "gbxLENA13";
            this.gbxLENA13.Size = new System.Drawing.Size(430, 110);
            this.gbxLENA13.TabIndex = 158;
            this.gbxLENA13.TabStop = false;
            this.gbxLENA13.Tag = "EAN-13";
            this.gbxLENA13.Text = "EAN-13";
            // 
            // panLEAN13_Image
            // 
            this.panLEAN13_Image.Controls.Add(this.lblLEAN13_1);
            this.panLEAN13_Image.Controls.Add(this.lblLEAN13_2);
            this.panLEAN13_Image.Controls.Add(this.lblLEAN13_3);
            this.panLEAN13_Image.Controls.Add(this.pcxLEAN13_AddOn);
            this.panLEAN13_Image.BackColor = System.Drawing.Color.White;
            this.panLEAN13_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLEAN13_Image.Location = new System.Drawing.Point(15, 24);
            this.panLEAN13_Image.Name = "panLEAN13_Image";
            this.panLEAN13_Image.Size = new System.Drawing.Size(400, 40);
            this.panLEAN13_Image.TabIndex = 159;
            // 
            // lblLEAN13_1
            // 
            this.lblLEAN13_1.Location = new System.Drawing.Point(8, 10);
            this.lblLEAN13_1.Name = "lblLEAN13_1";
            this.lblLEAN13_1.Size = new System.Drawing.Size(30, 20);
            this.lblLEAN13_1.TabIndex = 160;
            this.lblLEAN13_1.Text = "4";
            this.lblLEAN13_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLEAN13_2
            // 
            this.lblLEAN13_2.Location = new System.Drawing.Point(40, 10);
            this.lblLEAN13_2.Name = "lblLEAN13_2";
            this.lblLEAN13_2.Size = new System.Drawing.Size(160, 20);
            this.lblLEAN13_2.TabIndex = 161;
            this.lblLEAN13_2.Text = "711234 56789";
            this.lblLEAN13_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLEAN13_3
            // 
            this.lblLEAN13_3.Location = new System.Drawing.Point(202, 10);
            this.lblLEAN13_3.Name = "lblLEAN13_3";
            this.lblLEAN13_3.Size = new System.Drawing.Size(40, 20);
            this.lblLEAN13_3.TabIndex = 162;
            this.lblLEAN13_3.Text = "0";
            this.lblLEAN13_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pcxLEAN13_AddOn
            // 
            this.pcxLEAN13_AddOn.Location = new System.Drawing.Point(300, 5);
            this.pcxLEAN13_AddOn.Name = "pcxLEAN13_AddOn";
            this.pcxLEAN13_AddOn.Size = new System.Drawing.Size(90, 28);
            this.pcxLEAN13_AddOn.TabIndex = 163;
            this.pcxLEAN13_AddOn.TabStop = false;
            // 
            // chkLEAN13_SendCheckDigit
            // 
            this.chkLEAN13_SendCheckDigit.Location = new System.Drawing.Point(15, 75);
            this.chkLEAN13_SendCheckDigit.Name = "chkLEAN13_SendCheckDigit";
            this.chkLEAN13_SendCheckDigit.Size = new System.Drawing.Size(300, 20);
            this.chkLEAN13_SendCheckDigit.TabIndex = 164;
            this.chkLEAN13_SendCheckDigit.Tag = "Send Check Digit";
            this.chkLEAN13_SendCheckDigit.Text = "Send Check Digit";
            this.chkLEAN13_SendCheckDigit.UseVisualStyleBackColor = true;
            this.chkLEAN13_SendCheckDigit.CheckedChanged += new System.EventHandler(this.chkEAN_CheckedChanged);
            // 
            // panLaser_UPC
            // 
            this.panLaser_UPC.Controls.Add(this.chkLUPCA_Enable);
            this.panLaser_UPC.Controls.Add(this.gbxLUPCA);
            this.panLaser_UPC.Controls.Add(this.chkLUPCE_Enable);
            this.panLaser_UPC.Controls.Add(this.gbxLUPCE);
            this.panLaser_UPC.Location = new System.Drawing.Point(320, 34);
            this.panLaser_UPC.Name = "panLaser_UPC";
            this.panLaser_UPC.Size = new System.Drawing.Size(450, 460);
            this.panLaser_UPC.TabIndex = 165;
            this.panLaser_UPC.Visible = false;
            // 
            // chkLUPCA_Enable
            // 
            this.chkLUPCA_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLUPCA_Enable.Name = "chkLUPCA_Enable";
            this.chkLUPCA_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLUPCA_Enable.TabIndex = 166;
            this.chkLUPCA_Enable.Tag = "Enable UPC-A";
            this.chkLUPCA_Enable.Text = "Enable UPC-A";
            this.chkLUPCA_Enable.UseVisualStyleBackColor = true;
            this.chkLUPCA_Enable.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // gbxLUPCA
            // 
            this.gbxLUPCA.Controls.Add(this.panUPCA_Bar);
            this.gbxLUPCA.Controls.Add(this.chkLUPCA_LeadingZero);
            this.gbxLUPCA.Controls.Add(this.chkLUPCA_SendCheckDigit);
            this.gbxLUPCA.Location = new System.Drawing.Point(10, 30);
            this.gbxLUPCA.Name = "gbxLUPCA";
            this.gbxLUPCA.Size = new System.Drawing.Size(430, 135);
            this.gbxLUPCA.TabIndex = 167;
            this.gbxLUPCA.TabStop = false;
            this.gbxLUPCA.Tag = "UPC-A";
            this.gbxLUPCA.Text = "UPC-A";
            // 
            // panUPCA_Bar
            // 
            this.panUPCA_Bar.Controls.Add(this.lblLUPCA_2);
            this.panUPCA_Bar.Controls.Add(this.lblLUPCA_3);
            this.panUPCA_Bar.Controls.Add(this.lblLUPCA_4);
            this.panUPCA_Bar.Controls.Add(this.lblLUPCA_5);
            this.panUPCA_Bar.Controls.Add(this.pcxUPCA_25);
            this.panUPCA_Bar.BackColor = System.Drawing.Color.White;
            this.panUPCA_Bar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panUPCA_Bar.Location = new System.Drawing.Point(15, 24);
            this.panUPCA_Bar.Name = "panUPCA_Bar";
            this.panUPCA_Bar.Size = new System.Drawing.Size(400, 40);
            this.panUPCA_Bar.TabIndex = 168;
            // 
            // lblLUPCA_2
            // 
            this.lblLUPCA_2.Location = new System.Drawing.Point(8, 10);
            this.lblLUPCA_2.Name = "lblLUPCA_2";
            this.lblLUPCA_2.Size = new System.Drawing.Size(30, 20);
            this.lblLUPCA_2.TabIndex = 169;
            this.lblLUPCA_2.Text = "0";
            this.lblLUPCA_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLUPCA_3
            // 
            this.lblLUPCA_3.Location = new System.Drawing.Point(40, 10);
            this.lblLUPCA_3.Name = "lblLUPCA_3";
            this.lblLUPCA_3.Size = new System.Drawing.Size(90, 20);
            this.lblLUPCA_3.TabIndex = 170;
            this.lblLUPCA_3.Text = "12345";
            this.lblLUPCA_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLUPCA_4
            // 
            this.lblLUPCA_4.Location = new System.Drawing.Point(132, 10);
            this.lblLUPCA_4.Name = "lblLUPCA_4";
            this.lblLUPCA_4.Size = new System.Drawing.Size(90, 20);
            this.lblLUPCA_4.TabIndex = 171;
            this.lblLUPCA_4.Text = "67890";
            this.lblLUPCA_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLUPCA_5
            // 
            this.lblLUPCA_5.Location = new System.Drawing.Point(224, 10);
            this.lblLUPCA_5.Name = "lblLUPCA_5";
            this.lblLUPCA_5.Size = new System.Drawing.Size(40, 20);
            this.lblLUPCA_5.TabIndex = 172;
            this.lblLUPCA_5.Text = "5";
            this.lblLUPCA_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pcxUPCA_25
            // 
            this.pcxUPCA_25.Location = new System.Drawing.Point(300, 5);
            this.pcxUPCA_25.Name = "pcxUPCA_25";
            this.pcxUPCA_25.Size = new System.Drawing.Size(90, 28);
            this.pcxUPCA_25.TabIndex = 173;
            this.pcxUPCA_25.TabStop = false;
            // 
            // chkLUPCA_LeadingZero
            // 
            this.chkLUPCA_LeadingZero.Location = new System.Drawing.Point(15, 75);
            this.chkLUPCA_LeadingZero.Name = "chkLUPCA_LeadingZero";
            this.chkLUPCA_LeadingZero.Size = new System.Drawing.Size(300, 20);
            this.chkLUPCA_LeadingZero.TabIndex = 174;
            this.chkLUPCA_LeadingZero.Tag = "Send Leading Zero";
            this.chkLUPCA_LeadingZero.Text = "Send Leading Zero";
            this.chkLUPCA_LeadingZero.UseVisualStyleBackColor = true;
            this.chkLUPCA_LeadingZero.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // chkLUPCA_SendCheckDigit
            // 
            this.chkLUPCA_SendCheckDigit.Location = new System.Drawing.Point(15, 102);
            this.chkLUPCA_SendCheckDigit.Name = "chkLUPCA_SendCheckDigit";
            this.chkLUPCA_SendCheckDigit.Size = new System.Drawing.Size(300, 20);
            this.chkLUPCA_SendCheckDigit.TabIndex = 175;
            this.chkLUPCA_SendCheckDigit.Tag = "Send Check Digit";
            this.chkLUPCA_SendCheckDigit.Text = "Send Check Digit";
            this.chkLUPCA_SendCheckDigit.UseVisualStyleBackColor = true;
            this.chkLUPCA_SendCheckDigit.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // chkLUPCE_Enable
            // 
            this.chkLUPCE_Enable.Location = new System.Drawing.Point(10, 175);
            this.chkLUPCE_Enable.Name = "chkLUPCE_Enable";
            this.chkLUPCE_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLUPCE_Enable.TabIndex = 176;
            this.chkLUPCE_Enable.Tag = "Enable UPC-E";
            this.chkLUPCE_Enable.Text = "Enable UPC-E";
            this.chkLUPCE_Enable.UseVisualStyleBackColor = true;
            this.chkLUPCE_Enable.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // gbxLUPCE
            // 
            this.gbxLUPCE.Controls.Add(this.panUPCE_Bar);
            this.gbxLUPCE.Controls.Add(this.chkLUPCE_LeadingZero);
            this.gbxLUPCE.Controls.Add(this.chkLUPCE_SendCheckDigit);
            this.gbxLUPCE.Location = new System.Drawing.Point(10, 200);
            this.gbxLUPCE.Name = "gbxLUPCE";
            this.gbxLUPCE.Size = new System.Drawing.Size(430, 135);
            this.gbxLUPCE.TabIndex = 177;
            this.gbxLUPCE.TabStop = false;
            this.gbxLUPCE.Tag = "UPC-E";
            this.gbxLUPCE.Text = "UPC-E";
            // 
            // panUPCE_Bar
            // 
            this.panUPCE_Bar.Controls.Add(this.lblLUPCE_1);
            this.panUPCE_Bar.Controls.Add(this.lblLUPCE_2);
            this.panUPCE_Bar.Controls.Add(this.lblLUPCE_3);
            this.panUPCE_Bar.Controls.Add(this.pcxUPCE_25);
            this.panUPCE_Bar.BackColor = System.Drawing.Color.White;
            this.panUPCE_Bar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panUPCE_Bar.Location = new System.Drawing.Point(15, 24);
            this.panUPCE_Bar.Name = "panUPCE_Bar";
            this.panUPCE_Bar.Size = new System.Drawing.Size(400, 40);
            this.panUPCE_Bar.TabIndex = 178;
            // 
            // lblLUPCE_1
            // 
            this.lblLUPCE_1.Location = new System.Drawing.Point(8, 10);
            this.lblLUPCE_1.Name = "lblLUPCE_1";
            this.lblLUPCE_1.Size = new System.Drawing.Size(30, 20);
            this.lblLUPCE_1.TabIndex = 179;
            this.lblLUPCE_1.Text = "0";
            this.lblLUPCE_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLUPCE_2
            // 
            this.lblLUPCE_2.Location = new System.Drawing.Point(40, 10);
            this.lblLUPCE_2.Name = "lblLUPCE_2";
            this.lblLUPCE_2.Size = new System.Drawing.Size(110, 20);
            this.lblLUPCE_2.TabIndex = 180;
            this.lblLUPCE_2.Text = "123456";
            this.lblLUPCE_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLUPCE_3
            // 
            this.lblLUPCE_3.Location = new System.Drawing.Point(152, 10);
            this.lblLUPCE_3.Name = "lblLUPCE_3";
            this.lblLUPCE_3.Size = new System.Drawing.Size(40, 20);
            this.lblLUPCE_3.TabIndex = 181;
            this.lblLUPCE_3.Text = "5";
            this.lblLUPCE_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pcxUPCE_25
            // 
            this.pcxUPCE_25.Location = new System.Drawing.Point(300, 5);
            this.pcxUPCE_25.Name = "pcxUPCE_25";
            this.pcxUPCE_25.Size = new System.Drawing.Size(90, 28);
            this.pcxUPCE_25.TabIndex = 182;
            this.pcxUPCE_25.TabStop = false;
            // 
            // chkLUPCE_LeadingZero
            // 
            this.chkLUPCE_LeadingZero.Location = new System.Drawing.Point(15, 75);
            this.chkLUPCE_LeadingZero.Name = "chkLUPCE_LeadingZero";
            this.chkLUPCE_LeadingZero.Size = new System.Drawing.Size(300, 20);
            this.chkLUPCE_LeadingZero.TabIndex = 183;
            this.chkLUPCE_LeadingZero.Tag = "Send Leading Zero";
            this.chkLUPCE_LeadingZero.Text = "Send Leading Zero";
            this.chkLUPCE_LeadingZero.UseVisualStyleBackColor = true;
            this.chkLUPCE_LeadingZero.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // chkLUPCE_SendCheckDigit
            // 
            this.chkLUPCE_SendCheckDigit.Location = new System.Drawing.Point(15, 102);
            this.chkLUPCE_SendCheckDigit.Name = "chkLUPCE_SendCheckDigit";
            this.chkLUPCE_SendCheckDigit.Size = new System.Drawing.Size(300, 20);
            this.chkLUPCE_SendCheckDigit.TabIndex = 184;
            this.chkLUPCE_SendCheckDigit.Tag = "Send Check Digit";
            this.chkLUPCE_SendCheckDigit.Text = "Send Check Digit";
            this.chkLUPCE_SendCheckDigit.UseVisualStyleBackColor = true;
            this.chkLUPCE_SendCheckDigit.CheckedChanged += new System.EventHandler(this.chkUPC_CheckedChanged);
            // 
            // panLaser_UE
            // 
            this.panLaser_UE.Controls.Add(this.chkUE_1);
            this.panLaser_UE.Controls.Add(this.chkUE_2);
            this.panLaser_UE.Controls.Add(this.chkUE_3);
            this.panLaser_UE.Controls.Add(this.chkUE_4);
            this.panLaser_UE.Controls.Add(this.chkUE_5);
            this.panLaser_UE.Controls.Add(this.lblUE_FirstCode);
            this.panLaser_UE.Controls.Add(this.cbxUE_FirstCode);
            this.panLaser_UE.Controls.Add(this.lblUE_AddOn);
            this.panLaser_UE.Controls.Add(this.cbxUE_AddOn);
            this.panLaser_UE.Location = new System.Drawing.Point(320, 34);
            this.panLaser_UE.Name = "panLaser_UE";
            this.panLaser_UE.Size = new System.Drawing.Size(450, 460);
            this.panLaser_UE.TabIndex = 185;
            this.panLaser_UE.Visible = false;
            // 
            // chkUE_1
            // 
            this.chkUE_1.Location = new System.Drawing.Point(10, 10);
            this.chkUE_1.Name = "chkUE_1";
            this.chkUE_1.Size = new System.Drawing.Size(430, 20);
            this.chkUE_1.TabIndex = 186;
            this.chkUE_1.Tag = "Convert UPC-E to UPC-A";
            this.chkUE_1.Text = "Convert UPC-E to UPC-A";
            this.chkUE_1.UseVisualStyleBackColor = true;
            this.chkUE_1.CheckedChanged += new System.EventHandler(this.chkUE_CheckedChanged);
            // 
            // chkUE_2
            // 
            this.chkUE_2.Location = new System.Drawing.Point(10, 40);
            this.chkUE_2.Name = "chkUE_2";
            this.chkUE_2.Size = new System.Drawing.Size(430, 20);
            this.chkUE_2.TabIndex = 187;
            this.chkUE_2.Tag = "Convert UPC-A to EAN-13";
            this.chkUE_2.Text = "Convert UPC-A to EAN-13";
            this.chkUE_2.UseVisualStyleBackColor = true;
            this.chkUE_2.CheckedChanged += new System.EventHandler(this.chkUE_CheckedChanged);
            // 
            // chkUE_3
            // 
            this.chkUE_3.Location = new System.Drawing.Point(10, 70);
            this.chkUE_3.Name = "chkUE_3";
            this.chkUE_3.Size = new System.Drawing.Size(430, 20);
            this.chkUE_3.TabIndex = 188;
            this.chkUE_3.Tag = "ISBN / ISSN Conversion";
            this.chkUE_3.Text = "ISBN / ISSN Conversion";
            this.chkUE_3.UseVisualStyleBackColor = true;
            this.chkUE_3.CheckedChanged += new System.EventHandler(this.chkUE_CheckedChanged);
            // 
            // chkUE_4
            // 
            this.chkUE_4.Location = new System.Drawing.Point(10, 100);
            this.chkUE_4.Name = "chkUE_4";
            this.chkUE_4.Size = new System.Drawing.Size(430, 20);
            this.chkUE_4.TabIndex = 189;
            this.chkUE_4.Tag = "Convert EAN-8 to EAN-13";
            this.chkUE_4.Text = "Convert EAN-8 to EAN-13";
            this.chkUE_4.UseVisualStyleBackColor = true;
            this.chkUE_4.CheckedChanged += new System.EventHandler(this.chkUE_CheckedChanged);
            // 
            // chkUE_5
            // 
            this.chkUE_5.Location = new System.Drawing.Point(10, 130);
            this.chkUE_5.Name = "chkUE_5";
            this.chkUE_5.Size = new System.Drawing.Size(430, 20);
            this.chkUE_5.TabIndex = 190;
            this.chkUE_5.Tag = "EAN-13 first '0' is not transmitted";
            this.chkUE_5.Text = "EAN-13 first '0' is not transmitted";
            this.chkUE_5.UseVisualStyleBackColor = true;
            this.chkUE_5.CheckedChanged += new System.EventHandler(this.chkUE_CheckedChanged);
            // 
            // lblUE_FirstCode
            // 
            this.lblUE_FirstCode.Location = new System.Drawing.Point(30, 163);
            this.lblUE_FirstCode.Name = "lblUE_FirstCode";
            this.lblUE_FirstCode.Size = new System.Drawing.Size(150, 16);
            this.lblUE_FirstCode.TabIndex = 191;
            this.lblUE_FirstCode.Tag = "First Code :";
            this.lblUE_FirstCode.Text = "First Code :";
            // 
            // cbxUE_FirstCode
            // 
            this.cbxUE_FirstCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxUE_FirstCode.FormattingEnabled = true;
            this.cbxUE_FirstCode.Items.AddRange(new object[] {
            "0",
            "1"});
            this.cbxUE_FirstCode.Location = new System.Drawing.Point(185, 160);
            this.cbxUE_FirstCode.Name = "cbxUE_FirstCode";
            this.cbxUE_FirstCode.Size = new System.Drawing.Size(120, 22);
            this.cbxUE_FirstCode.TabIndex = 192;
            // 
            // lblUE_AddOn
            // 
            this.lblUE_AddOn.Location = new System.Drawing.Point(10, 198);
            this.lblUE_AddOn.Name = "lblUE_AddOn";
            this.lblUE_AddOn.Size = new System.Drawing.Size(170, 16);
            this.lblUE_AddOn.TabIndex = 193;
            this.lblUE_AddOn.Tag = "Add-on Code :";
            this.lblUE_AddOn.Text = "Add-on Code :";
            // 
            // cbxUE_AddOn
            // 
            this.cbxUE_AddOn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxUE_AddOn.FormattingEnabled = true;
            this.cbxUE_AddOn.Items.AddRange(new object[] {
            "None",
            "2 Digits",
            "5 Digits",
            "2 or 5 Digits"});
            this.cbxUE_AddOn.Location = new System.Drawing.Point(185, 195);
            this.cbxUE_AddOn.Name = "cbxUE_AddOn";
            this.cbxUE_AddOn.Size = new System.Drawing.Size(200, 22);
            this.cbxUE_AddOn.TabIndex = 194;
            // 
            // panLaser_C39
            // 
            this.panLaser_C39.Controls.Add(this.chkLC39_Enable);
            this.panLaser_C39.Controls.Add(this.gbxLC39);
            this.panLaser_C39.Location = new System.Drawing.Point(320, 34);
            this.panLaser_C39.Name = "panLaser_C39";
            this.panLaser_C39.Size = new System.Drawing.Size(450, 460);
            this.panLaser_C39.TabIndex = 195;
            this.panLaser_C39.Visible = false;
            // 
            // chkLC39_Enable
            // 
            this.chkLC39_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLC39_Enable.Name = "chkLC39_Enable";
            this.chkLC39_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLC39_Enable.TabIndex = 196;
            this.chkLC39_Enable.Tag = "Enable Code 39";
            this.chkLC39_Enable.Text = "Enable Code 39";
            this.chkLC39_Enable.UseVisualStyleBackColor = true;
            this.chkLC39_Enable.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // gbxLC39
            // 
            this.gbxLC39.Controls.Add(this.panel1);
            this.gbxLC39.Controls.Add(this.chkC39_1);
            this.gbxLC39.Controls.Add(this.chkC39_2);
            this.gbxLC39.Controls.Add(this.chkC39_3);
            this.gbxLC39.Controls.Add(this.chkC39_4);
            this.gbxLC39.Controls.Add(this.chkC39_7);
            this.gbxLC39.Controls.Add(this.gbxC32);
            this.gbxLC39.Controls.Add(this.lblC39_Min);
            this.gbxLC39.Controls.Add(this.cbxC39_Min);
            this.gbxLC39.Controls.Add(this.lblC39_Max);
            this.gbxLC39.Controls.Add(this.cbxC39_Max);
            this.gbxLC39.Location = new System.Drawing.Point(10, 30);
            this.gbxLC39.Name = "gbxLC39";
            this.gbxLC39.Size = new System.Drawing.Size(430, 330);
            this.gbxLC39.TabIndex = 197;
            this.gbxLC39.TabStop = false;
            this.gbxLC39.Tag = "Code 39";
            this.gbxLC39.Text = "Code 39";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.lblLC39_1);
            this.panel1.Controls.Add(this.lblLC39_2);
            this.panel1.Controls.Add(this.lblLC39_3);
            this.panel1.Controls.Add(this.lblLC39_4);
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Location = new System.Drawing.Point(15, 24);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(400, 40);
            this.panel1.TabIndex = 198;
            // 
            // lblLC39_1
            // 
            this.lblLC39_1.Location = new System.Drawing.Point(8, 10);
            this.lblLC39_1.Name = "lblLC39_1";
            this.lblLC39_1.Size = new System.Drawing.Size(30, 20);
            this.lblLC39_1.TabIndex = 199;
            this.lblLC39_1.Text = "*";
            this.lblLC39_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC39_2
            // 
            this.lblLC39_2.Location = new System.Drawing.Point(40, 10);
            this.lblLC39_2.Name = "lblLC39_2";
            this.lblLC39_2.Size = new System.Drawing.Size(110, 20);
            this.lblLC39_2.TabIndex = 200;
            this.lblLC39_2.Text = "CODE39";
            this.lblLC39_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC39_3
            // 
            this.lblLC39_3.Location = new System.Drawing.Point(152, 10);
            this.lblLC39_3.Name = "lblLC39_3";
            this.lblLC39_3.Size = new System.Drawing.Size(30, 20);
            this.lblLC39_3.TabIndex = 201;
            this.lblLC39_3.Text = "K";
            this.lblLC39_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC39_4
            // 
            this.lblLC39_4.Location = new System.Drawing.Point(184, 10);
            this.lblLC39_4.Name = "lblLC39_4";
            this.lblLC39_4.Size = new System.Drawing.Size(30, 20);
            this.lblLC39_4.TabIndex = 202;
            this.lblLC39_4.Text = "*";
            this.lblLC39_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkC39_1
            // 
            this.chkC39_1.Location = new System.Drawing.Point(15, 75);
            this.chkC39_1.Name = "chkC39_1";
            this.chkC39_1.Size = new System.Drawing.Size(400, 20);
            this.chkC39_1.TabIndex = 203;
            this.chkC39_1.Tag = "Send Start/Stop Characters";
            this.chkC39_1.Text = "Send Start/Stop Characters";
            this.chkC39_1.UseVisualStyleBackColor = true;
            this.chkC39_1.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // chkC39_2
            // 
            this.chkC39_2.Location = new System.Drawing.Point(15, 100);
            this.chkC39_2.Name = "chkC39_2";
            this.chkC39_2.Size = new System.Drawing.Size(400, 20);
            this.chkC39_2.TabIndex = 204;
            this.chkC39_2.Tag = "Check Digit Verification";
            this.chkC39_2.Text = "Check Digit Verification";
            this.chkC39_2.UseVisualStyleBackColor = true;
            this.chkC39_2.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // chkC39_3
            // 
            this.chkC39_3.Location = new System.Drawing.Point(15, 125);
            this.chkC39_3.Name = "chkC39_3";
            this.chkC39_3.Size = new System.Drawing.Size(400, 20);
            this.chkC39_3.TabIndex = 205;
            this.chkC39_3.Tag = "Send Check Digit";
            this.chkC39_3.Text = "Send Check Digit";
            this.chkC39_3.UseVisualStyleBackColor = true;
            this.chkC39_3.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // chkC39_4
            // 
            this.chkC39_4.Location = new System.Drawing.Point(15, 150);
            this.chkC39_4.Name = "chkC39_4";
            this.chkC39_4.Size = new System.Drawing.Size(400, 20);
            this.chkC39_4.TabIndex = 206;
            this.chkC39_4.Tag = "Full ASCII Code 39";
            this.chkC39_4.Text = "Full ASCII Code 39";
            this.chkC39_4.UseVisualStyleBackColor = true;
            this.chkC39_4.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // chkC39_7
            // 
            this.chkC39_7.Location = new System.Drawing.Point(15, 175);
            this.chkC39_7.Name = "chkC39_7";
            this.chkC39_7.Size = new System.Drawing.Size(400, 20);
            this.chkC39_7.TabIndex = 207;
            this.chkC39_7.Tag = "Concatenation";
            this.chkC39_7.Text = "Concatenation";
            this.chkC39_7.UseVisualStyleBackColor = true;
            this.chkC39_7.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // gbxC32
            // 
            this.gbxC32.Controls.Add(this.chkC39_5);
            this.gbxC32.Controls.Add(this.chkC39_6);
            this.gbxC32.Location = new System.Drawing.Point(15, 200);
            this.gbxC32.Name = "gbxC32";
            this.gbxC32.Size = new System.Drawing.Size(400, 80);
            this.gbxC32.TabIndex = 208;
            this.gbxC32.TabStop = false;
            this.gbxC32.Tag = "Code 32 (Italian Pharmacode)";
            this.gbxC32.Text = "Code 32 (Italian Pharmacode)";
            // 
            // chkC39_5
            // 
            this.chkC39_5.Location = new System.Drawing.Point(10, 22);
            this.chkC39_5.Name = "chkC39_5";
            this.chkC39_5.Size = new System.Drawing.Size(380, 20);
            this.chkC39_5.TabIndex = 209;
            this.chkC39_5.Tag = "Convert to Code 32";
            this.chkC39_5.Text = "Convert to Code 32";
            this.chkC39_5.UseVisualStyleBackColor = true;
            this.chkC39_5.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // chkC39_6
            // 
            this.chkC39_6.Location = new System.Drawing.Point(10, 50);
            this.chkC39_6.Name = "chkC39_6";
            this.chkC39_6.Size = new System.Drawing.Size(380, 20);
            this.chkC39_6.TabIndex = 210;
            this.chkC39_6.Tag = "Transmit leading 'A'";
            this.chkC39_6.Text = "Transmit leading 'A'";
            this.chkC39_6.UseVisualStyleBackColor = true;
            this.chkC39_6.CheckedChanged += new System.EventHandler(this.chkC39_CheckedChanged);
            // 
            // lblC39_Min
            // 
            this.lblC39_Min.Location = new System.Drawing.Point(15, 295);
            this.lblC39_Min.Name = "lblC39_Min";
            this.lblC39_Min.Size = new System.Drawing.Size(110, 16);
            this.lblC39_Min.TabIndex = 211;
            this.lblC39_Min.Tag = "Min. Length :";
            this.lblC39_Min.Text = "Min. Length :";
            // 
            // cbxC39_Min
            // 
            this.cbxC39_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxC39_Min.FormattingEnabled = true;
            this.cbxC39_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxC39_Min.Location = new System.Drawing.Point(130, 292);
            this.cbxC39_Min.Name = "cbxC39_Min";
            this.cbxC39_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxC39_Min.TabIndex = 212;
            this.cbxC39_Min.SelectedIndexChanged += new System.EventHandler(this.cbxC39_SelectedIndexChanged);
            // 
            // lblC39_Max
            // 
            this.lblC39_Max.Location = new System.Drawing.Point(210, 295);
            this.lblC39_Max.Name = "lblC39_Max";
            this.lblC39_Max.Size = new System.Drawing.Size(110, 16);
            this.lblC39_Max.TabIndex = 213;
            this.lblC39_Max.Tag = "Max. Length :";
            this.lblC39_Max.Text = "Max. Length :";
            // 
            // cbxC39_Max
            // 
            this.cbxC39_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxC39_Max.FormattingEnabled = true;
            this.cbxC39_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxC39_Max.Location = new System.Drawing.Point(325, 292);
            this.cbxC39_Max.Name = "cbxC39_Max";
            this.cbxC39_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxC39_Max.TabIndex = 214;
            this.cbxC39_Max.SelectedIndexChanged += new System.EventHandler(this.cbxC39_SelectedIndexChanged);
            // 
            // panLaser_Codabar
            // 
            this.panLaser_Codabar.Controls.Add(this.chkLCodabar_Enable);
            this.panLaser_Codabar.Controls.Add(this.gbxLCodabar);
            this.panLaser_Codabar.Location = new System.Drawing.Point(320, 34);
            this.panLaser_Codabar.Name = "panLaser_Codabar";
            this.panLaser_Codabar.Size = new System.Drawing.Size(450, 460);
            this.panLaser_Codabar.TabIndex = 215;
            this.panLaser_Codabar.Visible = false;
            // 
            // chkLCodabar_Enable
            // 
            this.chkLCodabar_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLCodabar_Enable.Name = "chkLCodabar_Enable";
            this.chkLCodabar_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLCodabar_Enable.TabIndex = 216;
            this.chkLCodabar_Enable.Tag = "Enable Codabar";
            this.chkLCodabar_Enable.Text = "Enable Codabar";
            this.chkLCodabar_Enable.UseVisualStyleBackColor = true;
            this.chkLCodabar_Enable.CheckedChanged += new System.EventHandler(this.chkLCodabar_CheckedChanged);
            // 
            // gbxLCodabar
            // 
            this.gbxLCodabar.Controls.Add(this.panProc_Coda);
            this.gbxLCodabar.Controls.Add(this.chkLCodabar_1);
            this.gbxLCodabar.Controls.Add(this.lblLCodabar_STSP);
            this.gbxLCodabar.Controls.Add(this.cbxLCodabar_STSP);
            this.gbxLCodabar.Controls.Add(this.chkLCodabar_3);
            this.gbxLCodabar.Controls.Add(this.chkLCodabar_2);
            this.gbxLCodabar.Controls.Add(this.lblLCodabar_Min);
            this.gbxLCodabar.Controls.Add(this.cbxLCodabar_Min);
            this.gbxLCodabar.Controls.Add(this.lblLCodabar_Max);
            this.gbxLCodabar.Controls.Add(this.cbxLCodabar_Max);
            this.gbxLCodabar.Location = new System.Drawing.Point(10, 30);
            this.gbxLCodabar.Name = "gbxLCodabar";
            this.gbxLCodabar.Size = new System.Drawing.Size(430, 230);
            this.gbxLCodabar.TabIndex = 217;
            this.gbxLCodabar.TabStop = false;
            this.gbxLCodabar.Tag = "Codabar";
            this.gbxLCodabar.Text = "Codabar";
            // 
            // panProc_Coda
            // 
            this.panProc_Coda.Controls.Add(this.lblLCodabar_1);
            this.panProc_Coda.Controls.Add(this.lblLCodabar_2);
            this.panProc_Coda.Controls.Add(this.lblLCodabar_3);
            this.panProc_Coda.Controls.Add(this.lblLCodabar_4);
            this.panProc_Coda.BackColor = System.Drawing.Color.White;
            this.panProc_Coda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panProc_Coda.Location = new System.Drawing.Point(15, 24);
            this.panProc_Coda.Name = "panProc_Coda";
            this.panProc_Coda.Size = new System.Drawing.Size(400, 40);
            this.panProc_Coda.TabIndex = 218;
            // 
            // lblLCodabar_1
            // 
            this.lblLCodabar_1.Location = new System.Drawing.Point(8, 10);
            this.lblLCodabar_1.Name = "lblLCodabar_1";
            this.lblLCodabar_1.Size = new System.Drawing.Size(30, 20);
            this.lblLCodabar_1.TabIndex = 219;
            this.lblLCodabar_1.Text = "A";
            this.lblLCodabar_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLCodabar_2
            // 
            this.lblLCodabar_2.Location = new System.Drawing.Point(40, 10);
            this.lblLCodabar_2.Name = "lblLCodabar_2";
            this.lblLCodabar_2.Size = new System.Drawing.Size(110, 20);
            this.lblLCodabar_2.TabIndex = 220;
            this.lblLCodabar_2.Text = "123456";
            this.lblLCodabar_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLCodabar_3
            // 
            this.lblLCodabar_3.Location = new System.Drawing.Point(152, 10);
            this.lblLCodabar_3.Name = "lblLCodabar_3";
            this.lblLCodabar_3.Size = new System.Drawing.Size(30, 20);
            this.lblLCodabar_3.TabIndex = 221;
            this.lblLCodabar_3.Text = "7";
            this.lblLCodabar_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLCodabar_4
            // 
            this.lblLCodabar_4.Location = new System.Drawing.Point(184, 10);
            this.lblLCodabar_4.Name = "lblLCodabar_4";
            this.lblLCodabar_4.Size = new System.Drawing.Size(30, 20);
            this.lblLCodabar_4.TabIndex = 222;
            this.lblLCodabar_4.Text = "B";
            this.lblLCodabar_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLCodabar_1
            // 
            this.chkLCodabar_1.Location = new System.Drawing.Point(15, 75);
            this.chkLCodabar_1.Name = "chkLCodabar_1";
            this.chkLCodabar_1.Size = new System.Drawing.Size(400, 20);
            this.chkLCodabar_1.TabIndex = 223;
            this.chkLCodabar_1.Tag = "Send Start/Stop Characters";
            this.chkLCodabar_1.Text = "Send Start/Stop Characters";
            this.chkLCodabar_1.UseVisualStyleBackColor = true;
            this.chkLCodabar_1.CheckedChanged += new System.EventHandler(this.chkLCodabar_CheckedChanged);
            // 
            // lblLCodabar_STSP
            // 
            this.lblLCodabar_STSP.Location = new System.Drawing.Point(35, 103);
            this.lblLCodabar_STSP.Name = "lblLCodabar_STSP";
            this.lblLCodabar_STSP.Size = new System.Drawing.Size(150, 16);
            this.lblLCodabar_STSP.TabIndex = 224;
            this.lblLCodabar_STSP.Tag = "Start/Stop :";
            this.lblLCodabar_STSP.Text = "Start/Stop :";
            // 
            // cbxLCodabar_STSP
            // 
            this.cbxLCodabar_STSP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLCodabar_STSP.FormattingEnabled = true;
            this.cbxLCodabar_STSP.Items.AddRange(new object[] {
            "ABCD/TN*E",
            "abcd/tn*e",
            "ABCD/ABCD",
            "abcd/abcd"});
            this.cbxLCodabar_STSP.Location = new System.Drawing.Point(190, 100);
            this.cbxLCodabar_STSP.Name = "cbxLCodabar_STSP";
            this.cbxLCodabar_STSP.Size = new System.Drawing.Size(150, 22);
            this.cbxLCodabar_STSP.TabIndex = 225;
            this.cbxLCodabar_STSP.SelectedIndexChanged += new System.EventHandler(this.cbxLCodabar_SelectedIndexChanged);
            // 
            // chkLCodabar_3
            // 
            this.chkLCodabar_3.Location = new System.Drawing.Point(15, 130);
            this.chkLCodabar_3.Name = "chkLCodabar_3";
            this.chkLCodabar_3.Size = new System.Drawing.Size(400, 20);
            this.chkLCodabar_3.TabIndex = 226;
            this.chkLCodabar_3.Tag = "Check Digit Verification";
            this.chkLCodabar_3.Text = "Check Digit Verification";
            this.chkLCodabar_3.UseVisualStyleBackColor = true;
            this.chkLCodabar_3.CheckedChanged += new System.EventHandler(this.chkLCodabar_CheckedChanged);
            // 
            // chkLCodabar_2
            // 
            this.chkLCodabar_2.Location = new System.Drawing.Point(15, 155);
            this.chkLCodabar_2.Name = "chkLCodabar_2";
            this.chkLCodabar_2.Size = new System.Drawing.Size(400, 20);
            this.chkLCodabar_2.TabIndex = 227;
            this.chkLCodabar_2.Tag = "Send Check Digit";
            this.chkLCodabar_2.Text = "Send Check Digit";
            this.chkLCodabar_2.UseVisualStyleBackColor = true;
            this.chkLCodabar_2.CheckedChanged += new System.EventHandler(this.chkLCodabar_CheckedChanged);
            // 
            // lblLCodabar_Min
            // 
            this.lblLCodabar_Min.Location = new System.Drawing.Point(15, 193);
            this.lblLCodabar_Min.Name = "lblLCodabar_Min";
            this.lblLCodabar_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLCodabar_Min.TabIndex = 228;
            this.lblLCodabar_Min.Tag = "Min. Length :";
            this.lblLCodabar_Min.Text = "Min. Length :";
            // 
            // cbxLCodabar_Min
            // 
            this.cbxLCodabar_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLCodabar_Min.FormattingEnabled = true;
            this.cbxLCodabar_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLCodabar_Min.Location = new System.Drawing.Point(130, 190);
            this.cbxLCodabar_Min.Name = "cbxLCodabar_Min";
            this.cbxLCodabar_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLCodabar_Min.TabIndex = 229;
            this.cbxLCodabar_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLCodabar_SelectedIndexChanged);
            // 
            // lblLCodabar_Max
            // 
            this.lblLCodabar_Max.Location = new System.Drawing.Point(210, 193);
            this.lblLCodabar_Max.Name = "lblLCodabar_Max";
            this.lblLCodabar_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLCodabar_Max.TabIndex = 230;
            this.lblLCodabar_Max.Tag = "Max. Length :";
            this.lblLCodabar_Max.Text = "Max. Length :";
            // 
            // cbxLCodabar_Max
            // 
            this.cbxLCodabar_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLCodabar_Max.FormattingEnabled = true;
            this.cbxLCodabar_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLCodabar_Max.Location = new System.Drawing.Point(325, 190);
            this.cbxLCodabar_Max.Name = "cbxLCodabar_Max";
            this.cbxLCodabar_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLCodabar_Max.TabIndex = 231;
            this.cbxLCodabar_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLCodabar_SelectedIndexChanged);
            // 
            // panLaser_ITF25
            // 
            this.panLaser_ITF25.Controls.Add(this.chkLITF25_Enable);
            this.panLaser_ITF25.Controls.Add(this.gbxLITF25);
            this.panLaser_ITF25.Location = new System.Drawing.Point(320, 34);
            this.panLaser_ITF25.Name = "panLaser_ITF25";
            this.panLaser_ITF25.Size = new System.Drawing.Size(450, 460);
            this.panLaser_ITF25.TabIndex = 232;
            this.panLaser_ITF25.Visible = false;
            // 
            // chkLITF25_Enable
            // 
            this.chkLITF25_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLITF25_Enable.Name = "chkLITF25_Enable";
            this.chkLITF25_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLITF25_Enable.TabIndex = 233;
            this.chkLITF25_Enable.Tag = "Enable Interleaved 2 of 5";
            this.chkLITF25_Enable.Text = "Enable Interleaved 2 of 5";
            this.chkLITF25_Enable.UseVisualStyleBackColor = true;
            this.chkLITF25_Enable.CheckedChanged += new System.EventHandler(this.chkLITF25_CheckedChanged);
            // 
            // gbxLITF25
            // 
            this.gbxLITF25.Controls.Add(this.panProc_ITF25);
            this.gbxLITF25.Controls.Add(this.chkLITF25_2);
            this.gbxLITF25.Controls.Add(this.chkLITF25_1);
            this.gbxLITF25.Controls.Add(this.lblLITF25_Fix1);
            this.gbxLITF25.Controls.Add(this.cbxLITF25_Fix1);
            this.gbxLITF25.Controls.Add(this.lblLITF25_Fix2);
            this.gbxLITF25.Controls.Add(this.cbxLITF25_Fix2);
            this.gbxLITF25.Controls.Add(this.gbxITF_CodeLength);
            this.gbxLITF25.Location = new System.Drawing.Point(10, 30);
            this.gbxLITF25.Name = "gbxLITF25";
            this.gbxLITF25.Size = new System.Drawing.Size(430, 280);
            this.gbxLITF25.TabIndex = 234;
            this.gbxLITF25.TabStop = false;
            this.gbxLITF25.Tag = "Interleaved 2 of 5";
            this.gbxLITF25.Text = "Interleaved 2 of 5";
            // 
            // panProc_ITF25
            // 
            this.panProc_ITF25.Controls.Add(this.lblLITF25_1);
            this.panProc_ITF25.Controls.Add(this.lblLITF25_2);
            this.panProc_ITF25.BackColor = System.Drawing.Color.White;
            this.panProc_ITF25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panProc_ITF25.Location = new System.Drawing.Point(15, 24);
            this.panProc_ITF25.Name = "panProc_ITF25";
            this.panProc_ITF25.Size = new System.Drawing.Size(400, 40);
            this.panProc_ITF25.TabIndex = 235;
            // 
            // lblLITF25_1
            // 
            this.lblLITF25_1.Location = new System.Drawing.Point(8, 10);
            this.lblLITF25_1.Name = "lblLITF25_1";
            this.lblLITF25_1.Size = new System.Drawing.Size(110, 20);
            this.lblLITF25_1.TabIndex = 236;
            this.lblLITF25_1.Text = "123456";
            this.lblLITF25_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLITF25_2
            // 
            this.lblLITF25_2.Location = new System.Drawing.Point(120, 10);
            this.lblLITF25_2.Name = "lblLITF25_2";
            this.lblLITF25_2.Size = new System.Drawing.Size(30, 20);
            this.lblLITF25_2.TabIndex = 237;
            this.lblLITF25_2.Text = "7";
            this.lblLITF25_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLITF25_2
            // 
            this.chkLITF25_2.Location = new System.Drawing.Point(15, 75);
            this.chkLITF25_2.Name = "chkLITF25_2";
            this.chkLITF25_2.Size = new System.Drawing.Size(400, 20);
            this.chkLITF25_2.TabIndex = 238;
            this.chkLITF25_2.Tag = "Check Digit Verification";
            this.chkLITF25_2.Text = "Check Digit Verification";
            this.chkLITF25_2.UseVisualStyleBackColor = true;
            this.chkLITF25_2.CheckedChanged += new System.EventHandler(this.chkLITF25_CheckedChanged);
            // 
            // chkLITF25_1
            // 
            this.chkLITF25_1.Location = new System.Drawing.Point(15, 100);
            this.chkLITF25_1.Name = "chkLITF25_1";
            this.chkLITF25_1.Size = new System.Drawing.Size(400, 20);
            this.chkLITF25_1.TabIndex = 239;
            this.chkLITF25_1.Tag = "Send Check Digit";
            this.chkLITF25_1.Text = "Send Check Digit";
            this.chkLITF25_1.UseVisualStyleBackColor = true;
            this.chkLITF25_1.CheckedChanged += new System.EventHandler(this.chkLITF25_CheckedChanged);
            // 
            // lblLITF25_Fix1
            // 
            this.lblLITF25_Fix1.Location = new System.Drawing.Point(15, 133);
            this.lblLITF25_Fix1.Name = "lblLITF25_Fix1";
            this.lblLITF25_Fix1.Size = new System.Drawing.Size(110, 16);
            this.lblLITF25_Fix1.TabIndex = 240;
            this.lblLITF25_Fix1.Tag = "Fixed Length 1 :";
            this.lblLITF25_Fix1.Text = "Fixed Length 1 :";
            // 
            // cbxLITF25_Fix1
            // 
            this.cbxLITF25_Fix1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLITF25_Fix1.FormattingEnabled = true;
            this.cbxLITF25_Fix1.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLITF25_Fix1.Location = new System.Drawing.Point(130, 130);
            this.cbxLITF25_Fix1.Name = "cbxLITF25_Fix1";
            this.cbxLITF25_Fix1.Size = new System.Drawing.Size(60, 22);
            this.cbxLITF25_Fix1.TabIndex = 241;
            this.cbxLITF25_Fix1.SelectedIndexChanged += new System.EventHandler(this.cbxLITF25_SelectedIndexChanged);
            // 
            // lblLITF25_Fix2
            // 
            this.lblLITF25_Fix2.Location = new System.Drawing.Point(210, 133);
            this.lblLITF25_Fix2.Name = "lblLITF25_Fix2";
            this.lblLITF25_Fix2.Size = new System.Drawing.Size(110, 16);
            this.lblLITF25_Fix2.TabIndex = 242;
            this.lblLITF25_Fix2.Tag = "Fixed Length 2 :";
            this.lblLITF25_Fix2.Text = "Fixed Length 2 :";
            // 
            // cbxLITF25_Fix2
            // 
            this.cbxLITF25_Fix2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLITF25_Fix2.FormattingEnabled = true;
            this.cbxLITF25_Fix2.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLITF25_Fix2.Location = new System.Drawing.Point(325, 130);
            this.cbxLITF25_Fix2.Name = "cbxLITF25_Fix2";
            this.cbxLITF25_Fix2.Size = new System.Drawing.Size(60, 22);
            this.cbxLITF25_Fix2.TabIndex = 243;
            this.cbxLITF25_Fix2.SelectedIndexChanged += new System.EventHandler(this.cbxLITF25_SelectedIndexChanged);
            // 
            // gbxITF_CodeLength
            // 
            this.gbxITF_CodeLength.Controls.Add(this.lblLITF25_Min);
            this.gbxITF_CodeLength.Controls.Add(this.cbxLITF25_Min);
            this.gbxITF_CodeLength.Controls.Add(this.lblLITF25_Max);
            this.gbxITF_CodeLength.Controls.Add(this.cbxLITF25_Max);
            this.gbxITF_CodeLength.Location = new System.Drawing.Point(15, 165);
            this.gbxITF_CodeLength.Name = "gbxITF_CodeLength";
            this.gbxITF_CodeLength.Size = new System.Drawing.Size(400, 60);
            this.gbxITF_CodeLength.TabIndex = 244;
            this.gbxITF_CodeLength.TabStop = false;
            this.gbxITF_CodeLength.Tag = "Code Length";
            this.gbxITF_CodeLength.Text = "Code Length";
            // 
            // lblLITF25_Min
            // 
            this.lblLITF25_Min.Location = new System.Drawing.Point(10, 27);
            this.lblLITF25_Min.Name = "lblLITF25_Min";
            this.lblLITF25_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLITF25_Min.TabIndex = 245;
            this.lblLITF25_Min.Tag = "Min. Length :";
            this.lblLITF25_Min.Text = "Min. Length :";
            // 
            // cbxLITF25_Min
            // 
            this.cbxLITF25_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLITF25_Min.FormattingEnabled = true;
            this.cbxLITF25_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLITF25_Min.Location = new System.Drawing.Point(125, 24);
            this.cbxLITF25_Min.Name = "cbxLITF25_Min";
            this.cbxLITF25_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLITF25_Min.TabIndex = 246;
            this.cbxLITF25_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLITF25_SelectedIndexChanged);
            // 
            // lblLITF25_Max
            // 
            this.lblLITF25_Max.Location = new System.Drawing.Point(205, 27);
            this.lblLITF25_Max.Name = "lblLITF25_Max";
            this.lblLITF25_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLITF25_Max.TabIndex = 247;
            this.lblLITF25_Max.Tag = "Max. Length :";
            this.lblLITF25_Max.Text = "Max. Length :";
            // 
            // cbxLITF25_Max
            // 
            this.cbxLITF25_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLITF25_Max.FormattingEnabled = true;
            this.cbxLITF25_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLITF25_Max.Location = new System.Drawing.Point(320, 24);
            this.cbxLITF25_Max.Name = "cbxLITF25_Max";
            this.cbxLITF25_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLITF25_Max.TabIndex = 248;
            this.cbxLITF25_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLITF25_SelectedIndexChanged);
            // 
            // panLaser_C128
            // 
            this.panLaser_C128.Controls.Add(this.chkLC128_Enable);
            this.panLaser_C128.Controls.Add(this.gbxLC128);
            this.panLaser_C128.Location = new System.Drawing.Point(320, 34);
            this.panLaser_C128.Name = "panLaser_C128";
            this.panLaser_C128.Size = new System.Drawing.Size(450, 460);
            this.panLaser_C128.TabIndex = 249;
            this.panLaser_C128.Visible = false;
            // 
            // chkLC128_Enable
            // 
            this.chkLC128_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLC128_Enable.Name = "chkLC128_Enable";
            this.chkLC128_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLC128_Enable.TabIndex = 250;
            this.chkLC128_Enable.Tag = "Enable Code 128";
            this.chkLC128_Enable.Text = "Enable Code 128";
            this.chkLC128_Enable.UseVisualStyleBackColor = true;
            this.chkLC128_Enable.CheckedChanged += new System.EventHandler(this.chkLC128_CheckedChanged);
            // 
            // gbxLC128
            // 
            this.gbxLC128.Controls.Add(this.panC128_Image);
            this.gbxLC128.Controls.Add(this.chkLC128_1);
            this.gbxLC128.Controls.Add(this.chkLC128_3);
            this.gbxLC128.Controls.Add(this.chkLC128_2);
            this.gbxLC128.Controls.Add(this.lblLC128_Min);
            this.gbxLC128.Controls.Add(this.cbxLC128_Min);
            this.gbxLC128.Controls.Add(this.lblLC128_Max);
            this.gbxLC128.Controls.Add(this.cbxLC128_Max);
            this.gbxLC128.Location = new System.Drawing.Point(10, 30);
            this.gbxLC128.Name = "gbxLC128";
            this.gbxLC128.Size = new System.Drawing.Size(430, 210);
            this.gbxLC128.TabIndex = 251;
            this.gbxLC128.TabStop = false;
            this.gbxLC128.Tag = "Code 128";
            this.gbxLC128.Text = "Code 128";
            // 
            // panC128_Image
            // 
            this.panC128_Image.Controls.Add(this.lblLC128_1);
            this.panC128_Image.Controls.Add(this.lblLC128_2);
            this.panC128_Image.BackColor = System.Drawing.Color.White;
            this.panC128_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panC128_Image.Location = new System.Drawing.Point(15, 24);
            this.panC128_Image.Name = "panC128_Image";
            this.panC128_Image.Size = new System.Drawing.Size(400, 40);
            this.panC128_Image.TabIndex = 252;
            // 
            // lblLC128_1
            // 
            this.lblLC128_1.Location = new System.Drawing.Point(8, 10);
            this.lblLC128_1.Name = "lblLC128_1";
            this.lblLC128_1.Size = new System.Drawing.Size(130, 20);
            this.lblLC128_1.TabIndex = 253;
            this.lblLC128_1.Text = "CODE128";
            this.lblLC128_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC128_2
            // 
            this.lblLC128_2.Location = new System.Drawing.Point(140, 10);
            this.lblLC128_2.Name = "lblLC128_2";
            this.lblLC128_2.Size = new System.Drawing.Size(30, 20);
            this.lblLC128_2.TabIndex = 254;
            this.lblLC128_2.Text = "C";
            this.lblLC128_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLC128_1
            // 
            this.chkLC128_1.Location = new System.Drawing.Point(15, 75);
            this.chkLC128_1.Name = "chkLC128_1";
            this.chkLC128_1.Size = new System.Drawing.Size(400, 20);
            this.chkLC128_1.TabIndex = 255;
            this.chkLC128_1.Tag = "FNC2 Concatenation";
            this.chkLC128_1.Text = "FNC2 Concatenation";
            this.chkLC128_1.UseVisualStyleBackColor = true;
            this.chkLC128_1.CheckedChanged += new System.EventHandler(this.chkLC128_CheckedChanged);
            // 
            // chkLC128_3
            // 
            this.chkLC128_3.Location = new System.Drawing.Point(15, 100);
            this.chkLC128_3.Name = "chkLC128_3";
            this.chkLC128_3.Size = new System.Drawing.Size(400, 20);
            this.chkLC128_3.TabIndex = 256;
            this.chkLC128_3.Tag = "Check Digit Verification";
            this.chkLC128_3.Text = "Check Digit Verification";
            this.chkLC128_3.UseVisualStyleBackColor = true;
            this.chkLC128_3.CheckedChanged += new System.EventHandler(this.chkLC128_CheckedChanged);
            // 
            // chkLC128_2
            // 
            this.chkLC128_2.Location = new System.Drawing.Point(15, 125);
            this.chkLC128_2.Name = "chkLC128_2";
            this.chkLC128_2.Size = new System.Drawing.Size(400, 20);
            this.chkLC128_2.TabIndex = 257;
            this.chkLC128_2.Tag = "Send Check Digit";
            this.chkLC128_2.Text = "Send Check Digit";
            this.chkLC128_2.UseVisualStyleBackColor = true;
            this.chkLC128_2.CheckedChanged += new System.EventHandler(this.chkLC128_CheckedChanged);
            // 
            // lblLC128_Min
            // 
            this.lblLC128_Min.Location = new System.Drawing.Point(15, 168);
            this.lblLC128_Min.Name = "lblLC128_Min";
            this.lblLC128_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLC128_Min.TabIndex = 258;
            this.lblLC128_Min.Tag = "Min. Length :";
            this.lblLC128_Min.Text = "Min. Length :";
            // 
            // cbxLC128_Min
            // 
            this.cbxLC128_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC128_Min.FormattingEnabled = true;
            this.cbxLC128_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC128_Min.Location = new System.Drawing.Point(130, 165);
            this.cbxLC128_Min.Name = "cbxLC128_Min";
            this.cbxLC128_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLC128_Min.TabIndex = 259;
            this.cbxLC128_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLC128_SelectedIndexChanged);
            // 
            // lblLC128_Max
            // 
            this.lblLC128_Max.Location = new System.Drawing.Point(210, 168);
            this.lblLC128_Max.Name = "lblLC128_Max";
            this.lblLC128_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLC128_Max.TabIndex = 260;
            this.lblLC128_Max.Tag = "Max. Length :";
            this.lblLC128_Max.Text = "Max. Length :";
            // 
            // cbxLC128_Max
            // 
            this.cbxLC128_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC128_Max.FormattingEnabled = true;
            this.cbxLC128_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC128_Max.Location = new System.Drawing.Point(325, 165);
            this.cbxLC128_Max.Name = "cbxLC128_Max";
            this.cbxLC128_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLC128_Max.TabIndex = 261;
            this.cbxLC128_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLC128_SelectedIndexChanged);
            // 
            // panLaser_C93
            // 
            this.panLaser_C93.Controls.Add(this.chkLC93_Enable);
            this.panLaser_C93.Controls.Add(this.gbxLC93);
            this.panLaser_C93.Location = new System.Drawing.Point(320, 34);
            this.panLaser_C93.Name = "panLaser_C93";
            this.panLaser_C93.Size = new System.Drawing.Size(450, 460);
            this.panLaser_C93.TabIndex = 262;
            this.panLaser_C93.Visible = false;
            // 
            // chkLC93_Enable
            // 
            this.chkLC93_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLC93_Enable.Name = "chkLC93_Enable";
            this.chkLC93_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLC93_Enable.TabIndex = 263;
            this.chkLC93_Enable.Tag = "Enable Code 93";
            this.chkLC93_Enable.Text = "Enable Code 93";
            this.chkLC93_Enable.UseVisualStyleBackColor = true;
            this.chkLC93_Enable.CheckedChanged += new System.EventHandler(this.chkLC93_CheckedChanged);
            // 
            // gbxLC93
            // 
            this.gbxLC93.Controls.Add(this.panC93_Image);
            this.gbxLC93.Controls.Add(this.chkLC93_1);
            this.gbxLC93.Controls.Add(this.chkLC93_2);
            this.gbxLC93.Controls.Add(this.lblLC93_Min);
            this.gbxLC93.Controls.Add(this.cbxLC93_Min);
            this.gbxLC93.Controls.Add(this.lblLC93_Max);
            this.gbxLC93.Controls.Add(this.cbxLC93_Max);
            this.gbxLC93.Location = new System.Drawing.Point(10, 30);
            this.gbxLC93.Name = "gbxLC93";
            this.gbxLC93.Size = new System.Drawing.Size(430, 185);
            this.gbxLC93.TabIndex = 264;
            this.gbxLC93.TabStop = false;
            this.gbxLC93.Tag = "Code 93";
            this.gbxLC93.Text = "Code 93";
            // 
            // panC93_Image
            // 
            this.panC93_Image.Controls.Add(this.lblLC93_1);
            this.panC93_Image.Controls.Add(this.lblLC93_2);
            this.panC93_Image.Controls.Add(this.lblLC93_3);
            this.panC93_Image.Controls.Add(this.lblLC93_4);
            this.panC93_Image.BackColor = System.Drawing.Color.White;
            this.panC93_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panC93_Image.Location = new System.Drawing.Point(15, 24);
            this.panC93_Image.Name = "panC93_Image";
            this.panC93_Image.Size = new System.Drawing.Size(400, 40);
            this.panC93_Image.TabIndex = 265;
            // 
            // lblLC93_1
            // 
            this.lblLC93_1.Location = new System.Drawing.Point(8, 10);
            this.lblLC93_1.Name = "lblLC93_1";
            this.lblLC93_1.Size = new System.Drawing.Size(30, 20);
            this.lblLC93_1.TabIndex = 266;
            this.lblLC93_1.Text = "*";
            this.lblLC93_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC93_2
            // 
            this.lblLC93_2.Location = new System.Drawing.Point(40, 10);
            this.lblLC93_2.Name = "lblLC93_2";
            this.lblLC93_2.Size = new System.Drawing.Size(110, 20);
            this.lblLC93_2.TabIndex = 267;
            this.lblLC93_2.Text = "CODE93";
            this.lblLC93_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC93_3
            // 
            this.lblLC93_3.Location = new System.Drawing.Point(152, 10);
            this.lblLC93_3.Name = "lblLC93_3";
            this.lblLC93_3.Size = new System.Drawing.Size(40, 20);
            this.lblLC93_3.TabIndex = 268;
            this.lblLC93_3.Text = "CK";
            this.lblLC93_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC93_4
            // 
            this.lblLC93_4.Location = new System.Drawing.Point(194, 10);
            this.lblLC93_4.Name = "lblLC93_4";
            this.lblLC93_4.Size = new System.Drawing.Size(30, 20);
            this.lblLC93_4.TabIndex = 269;
            this.lblLC93_4.Text = "*";
            this.lblLC93_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLC93_1
            // 
            this.chkLC93_1.Location = new System.Drawing.Point(15, 75);
            this.chkLC93_1.Name = "chkLC93_1";
            this.chkLC93_1.Size = new System.Drawing.Size(400, 20);
            this.chkLC93_1.TabIndex = 270;
            this.chkLC93_1.Tag = "Check Digit Verification";
            this.chkLC93_1.Text = "Check Digit Verification";
            this.chkLC93_1.UseVisualStyleBackColor = true;
            this.chkLC93_1.CheckedChanged += new System.EventHandler(this.chkLC93_CheckedChanged);
            // 
            // chkLC93_2
            // 
            this.chkLC93_2.Location = new System.Drawing.Point(15, 100);
            this.chkLC93_2.Name = "chkLC93_2";
            this.chkLC93_2.Size = new System.Drawing.Size(400, 20);
            this.chkLC93_2.TabIndex = 271;
            this.chkLC93_2.Tag = "Send Check Digit";
            this.chkLC93_2.Text = "Send Check Digit";
            this.chkLC93_2.UseVisualStyleBackColor = true;
            this.chkLC93_2.CheckedChanged += new System.EventHandler(this.chkLC93_CheckedChanged);
            // 
            // lblLC93_Min
            // 
            this.lblLC93_Min.Location = new System.Drawing.Point(15, 143);
            this.lblLC93_Min.Name = "lblLC93_Min";
            this.lblLC93_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLC93_Min.TabIndex = 272;
            this.lblLC93_Min.Tag = "Min. Length :";
            this.lblLC93_Min.Text = "Min. Length :";
            // 
            // cbxLC93_Min
            // 
            this.cbxLC93_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC93_Min.FormattingEnabled = true;
            this.cbxLC93_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC93_Min.Location = new System.Drawing.Point(130, 140);
            this.cbxLC93_Min.Name = "cbxLC93_Min";
            this.cbxLC93_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLC93_Min.TabIndex = 273;
            this.cbxLC93_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLC93_SelectedIndexChanged);
            // 
            // lblLC93_Max
            // 
            this.lblLC93_Max.Location = new System.Drawing.Point(210, 143);
            this.lblLC93_Max.Name = "lblLC93_Max";
            this.lblLC93_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLC93_Max.TabIndex = 274;
            this.lblLC93_Max.Tag = "Max. Length :";
            this.lblLC93_Max.Text = "Max. Length :";
            // 
            // cbxLC93_Max
            // 
            this.cbxLC93_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC93_Max.FormattingEnabled = true;
            this.cbxLC93_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC93_Max.Location = new System.Drawing.Point(325, 140);
            this.cbxLC93_Max.Name = "cbxLC93_Max";
            this.cbxLC93_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLC93_Max.TabIndex = 275;
            this.cbxLC93_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLC93_SelectedIndexChanged);
            // 
            // panLaser_ChinaPost
            // 
            this.panLaser_ChinaPost.Controls.Add(this.chkLCP_Enable);
            this.panLaser_ChinaPost.Controls.Add(this.gbxLCP);
            this.panLaser_ChinaPost.Location = new System.Drawing.Point(320, 34);
            this.panLaser_ChinaPost.Name = "panLaser_ChinaPost";
            this.panLaser_ChinaPost.Size = new System.Drawing.Size(450, 460);
            this.panLaser_ChinaPost.TabIndex = 276;
            this.panLaser_ChinaPost.Visible = false;
            // 
            // chkLCP_Enable
            // 
            this.chkLCP_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLCP_Enable.Name = "chkLCP_Enable";
            this.chkLCP_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLCP_Enable.TabIndex = 277;
            this.chkLCP_Enable.Tag = "Enable China Postage";
            this.chkLCP_Enable.Text = "Enable China Postage";
            this.chkLCP_Enable.UseVisualStyleBackColor = true;
            this.chkLCP_Enable.CheckedChanged += new System.EventHandler(this.chkLCP_CheckedChanged);
            // 
            // gbxLCP
            // 
            this.gbxLCP.Controls.Add(this.panCP_Image);
            this.gbxLCP.Controls.Add(this.lblLCP_Min);
            this.gbxLCP.Controls.Add(this.cbxLCP_Min);
            this.gbxLCP.Controls.Add(this.lblLCP_Max);
            this.gbxLCP.Controls.Add(this.cbxLCP_Max);
            this.gbxLCP.Location = new System.Drawing.Point(10, 30);
            this.gbxLCP.Name = "gbxLCP";
            this.gbxLCP.Size = new System.Drawing.Size(430, 120);
            this.gbxLCP.TabIndex = 278;
            this.gbxLCP.TabStop = false;
            this.gbxLCP.Tag = "China Postage";
            this.gbxLCP.Text = "China Postage";
            // 
            // panCP_Image
            // 
            this.panCP_Image.BackColor = System.Drawing.Color.White;
            this.panCP_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panCP_Image.Location = new System.Drawing.Point(15, 24);
            this.panCP_Image.Name = "panCP_Image";
            this.panCP_Image.Size = new System.Drawing.Size(400, 40);
            this.panCP_Image.TabIndex = 279;
            // 
            // lblLCP_Min
            // 
            this.lblLCP_Min.Location = new System.Drawing.Point(15, 83);
            this.lblLCP_Min.Name = "lblLCP_Min";
            this.lblLCP_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLCP_Min.TabIndex = 280;
            this.lblLCP_Min.Tag = "Min. Length :";
            this.lblLCP_Min.Text = "Min. Length :";
            // 
            // cbxLCP_Min
            // 
            this.cbxLCP_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLCP_Min.FormattingEnabled = true;
            this.cbxLCP_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLCP_Min.Location = new System.Drawing.Point(130, 80);
            this.cbxLCP_Min.Name = "cbxLCP_Min";
            this.cbxLCP_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLCP_Min.TabIndex = 281;
            this.cbxLCP_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLCP_SelectedIndexChanged);
            // 
            // lblLCP_Max
            // 
            this.lblLCP_Max.Location = new System.Drawing.Point(210, 83);
            this.lblLCP_Max.Name = "lblLCP_Max";
            this.lblLCP_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLCP_Max.TabIndex = 282;
            this.lblLCP_Max.Tag = "Max. Length :";
            this.lblLCP_Max.Text = "Max. Length :";
            // 
            // cbxLCP_Max
            // 
            this.cbxLCP_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLCP_Max.FormattingEnabled = true;
            this.cbxLCP_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLCP_Max.Location = new System.Drawing.Point(325, 80);
            this.cbxLCP_Max.Name = "cbxLCP_Max";
            this.cbxLCP_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLCP_Max.TabIndex = 283;
            this.cbxLCP_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLCP_SelectedIndexChanged);
            // 
            // panLaser_MSI
            // 
            this.panLaser_MSI.Controls.Add(this.chkLMSI_Enable);
            this.panLaser_MSI.Controls.Add(this.gbxLMSI);
            this.panLaser_MSI.Location = new System.Drawing.Point(320, 34);
            this.panLaser_MSI.Name = "panLaser_MSI";
            this.panLaser_MSI.Size = new System.Drawing.Size(450, 460);
            this.panLaser_MSI.TabIndex = 284;
            this.panLaser_MSI.Visible = false;
            // 
            // chkLMSI_Enable
            // 
            this.chkLMSI_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLMSI_Enable.Name = "chkLMSI_Enable";
            this.chkLMSI_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLMSI_Enable.TabIndex = 285;
            this.chkLMSI_Enable.Tag = "Enable MSI";
            this.chkLMSI_Enable.Text = "Enable MSI";
            this.chkLMSI_Enable.UseVisualStyleBackColor = true;
            this.chkLMSI_Enable.CheckedChanged += new System.EventHandler(this.chkLMSI_CheckedChanged);
            // 
            // gbxLMSI
            // 
            this.gbxLMSI.Controls.Add(this.panLMSI_Image);
            this.gbxLMSI.Controls.Add(this.lblLMSI_0);
            this.gbxLMSI.Controls.Add(this.cbxLMSI_1);
            this.gbxLMSI.Controls.Add(this.lblLMSI_Min);
            this.gbxLMSI.Controls.Add(this.cbxLMSI_Min);
            this.gbxLMSI.Controls.Add(this.lblLMSI_Max);
            this.gbxLMSI.Controls.Add(this.cbxLMSI_Max);
            this.gbxLMSI.Location = new System.Drawing.Point(10, 30);
            this.gbxLMSI.Name = "gbxLMSI";
            this.gbxLMSI.Size = new System.Drawing.Size(430, 160);
            this.gbxLMSI.TabIndex = 286;
            this.gbxLMSI.TabStop = false;
            this.gbxLMSI.Tag = "MSI";
            this.gbxLMSI.Text = "MSI";
            // 
            // panLMSI_Image
            // 
            this.panLMSI_Image.Controls.Add(this.lblLMSI_1);
            this.panLMSI_Image.Controls.Add(this.lblLMSI_2);
            this.panLMSI_Image.Controls.Add(this.lblLMSI_3);
            this.panLMSI_Image.BackColor = System.Drawing.Color.White;
            this.panLMSI_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLMSI_Image.Location = new System.Drawing.Point(15, 24);
            this.panLMSI_Image.Name = "panLMSI_Image";
            this.panLMSI_Image.Size = new System.Drawing.Size(400, 40);
            this.panLMSI_Image.TabIndex = 287;
            // 
            // lblLMSI_1
            // 
            this.lblLMSI_1.Location = new System.Drawing.Point(8, 10);
            this.lblLMSI_1.Name = "lblLMSI_1";
            this.lblLMSI_1.Size = new System.Drawing.Size(110, 20);
            this.lblLMSI_1.TabIndex = 288;
            this.lblLMSI_1.Text = "123456";
            this.lblLMSI_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLMSI_2
            // 
            this.lblLMSI_2.Location = new System.Drawing.Point(120, 10);
            this.lblLMSI_2.Name = "lblLMSI_2";
            this.lblLMSI_2.Size = new System.Drawing.Size(30, 20);
            this.lblLMSI_2.TabIndex = 289;
            this.lblLMSI_2.Text = "7";
            this.lblLMSI_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLMSI_3
            // 
            this.lblLMSI_3.Location = new System.Drawing.Point(152, 10);
            this.lblLMSI_3.Name = "lblLMSI_3";
            this.lblLMSI_3.Size = new System.Drawing.Size(30, 20);
            this.lblLMSI_3.TabIndex = 290;
            this.lblLMSI_3.Text = "8";
            this.lblLMSI_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLMSI_0
            // 
            this.lblLMSI_0.Location = new System.Drawing.Point(15, 78);
            this.lblLMSI_0.Name = "lblLMSI_0";
            this.lblLMSI_0.Size = new System.Drawing.Size(130, 16);
            this.lblLMSI_0.TabIndex = 291;
            this.lblLMSI_0.Tag = "Check Digit :";
            this.lblLMSI_0.Text = "Check Digit :";
            // 
            // cbxLMSI_1
            // 
            this.cbxLMSI_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLMSI_1.FormattingEnabled = true;
            this.cbxLMSI_1.Items.AddRange(new object[] {
            "No Check Digit",
            "Mod 10 (1 digit)",
            "Mod 11 (1 digit)",
            "Mod 10/10 (2 digits)",
            "Mod 10/11 (2 digits)",
            "Mod 11/10 (2 digits)"});
            this.cbxLMSI_1.Location = new System.Drawing.Point(150, 75);
            this.cbxLMSI_1.Name = "cbxLMSI_1";
            this.cbxLMSI_1.Size = new System.Drawing.Size(265, 22);
            this.cbxLMSI_1.TabIndex = 292;
            this.cbxLMSI_1.SelectedIndexChanged += new System.EventHandler(this.cbxLMSI_SelectedIndexChanged);
            // 
            // lblLMSI_Min
            // 
            this.lblLMSI_Min.Location = new System.Drawing.Point(15, 118);
            this.lblLMSI_Min.Name = "lblLMSI_Min";
            this.lblLMSI_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLMSI_Min.TabIndex = 293;
            this.lblLMSI_Min.Tag = "Min. Length :";
            this.lblLMSI_Min.Text = "Min. Length :";
            // 
            // cbxLMSI_Min
            // 
            this.cbxLMSI_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLMSI_Min.FormattingEnabled = true;
            this.cbxLMSI_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLMSI_Min.Location = new System.Drawing.Point(130, 115);
            this.cbxLMSI_Min.Name = "cbxLMSI_Min";
            this.cbxLMSI_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLMSI_Min.TabIndex = 294;
            this.cbxLMSI_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLMSI_SelectedIndexChanged);
            // 
            // lblLMSI_Max
            // 
            this.lblLMSI_Max.Location = new System.Drawing.Point(210, 118);
            this.lblLMSI_Max.Name = "lblLMSI_Max";
            this.lblLMSI_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLMSI_Max.TabIndex = 295;
            this.lblLMSI_Max.Tag = "Max. Length :";
            this.lblLMSI_Max.Text = "Max. Length :";
            // 
            // cbxLMSI_Max
            // 
            this.cbxLMSI_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLMSI_Max.FormattingEnabled = true;
            this.cbxLMSI_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLMSI_Max.Location = new System.Drawing.Point(325, 115);
            this.cbxLMSI_Max.Name = "cbxLMSI_Max";
            this.cbxLMSI_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLMSI_Max.TabIndex = 296;
            this.cbxLMSI_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLMSI_SelectedIndexChanged);
            // 
            // panLaser_S25
            // 
            this.panLaser_S25.Controls.Add(this.chkLS25_Enable);
            this.panLaser_S25.Controls.Add(this.gbxLS25);
            this.panLaser_S25.Location = new System.Drawing.Point(320, 34);
            this.panLaser_S25.Name = "panLaser_S25";
            this.panLaser_S25.Size = new System.Drawing.Size(450, 460);
            this.panLaser_S25.TabIndex = 297;
            this.panLaser_S25.Visible = false;
            // 
            // chkLS25_Enable
            // 
            this.chkLS25_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLS25_Enable.Name = "chkLS25_Enable";
            this.chkLS25_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLS25_Enable.TabIndex = 298;
            this.chkLS25_Enable.Tag = "Enable Standard 2 of 5";
            this.chkLS25_Enable.Text = "Enable Standard 2 of 5";
            this.chkLS25_Enable.UseVisualStyleBackColor = true;
            this.chkLS25_Enable.CheckedChanged += new System.EventHandler(this.chkLS25_CheckedChanged);
            // 
            // gbxLS25
            // 
            this.gbxLS25.Controls.Add(this.panLS25_Image);
            this.gbxLS25.Controls.Add(this.chkLS25_1);
            this.gbxLS25.Controls.Add(this.chkLS25_3);
            this.gbxLS25.Controls.Add(this.chkLS25_2);
            this.gbxLS25.Controls.Add(this.lblLS25_Min);
            this.gbxLS25.Controls.Add(this.cbxLS25_Min);
            this.gbxLS25.Controls.Add(this.lblLS25_Max);
            this.gbxLS25.Controls.Add(this.cbxLS25_Max);
            this.gbxLS25.Location = new System.Drawing.Point(10, 30);
            this.gbxLS25.Name = "gbxLS25";
            this.gbxLS25.Size = new System.Drawing.Size(430, 210);
            this.gbxLS25.TabIndex = 299;
            this.gbxLS25.TabStop = false;
            this.gbxLS25.Tag = "Standard 2 of 5";
            this.gbxLS25.Text = "Standard 2 of 5";
            // 
            // panLS25_Image
            // 
            this.panLS25_Image.Controls.Add(this.lblLS25_1);
            this.panLS25_Image.Controls.Add(this.lblLS25_2);
            this.panLS25_Image.BackColor = System.Drawing.Color.White;
            this.panLS25_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLS25_Image.Location = new System.Drawing.Point(15, 24);
            this.panLS25_Image.Name = "panLS25_Image";
            this.panLS25_Image.Size = new System.Drawing.Size(400, 40);
            this.panLS25_Image.TabIndex = 300;
            // 
            // lblLS25_1
            // 
            this.lblLS25_1.Location = new System.Drawing.Point(8, 10);
            this.lblLS25_1.Name = "lblLS25_1";
            this.lblLS25_1.Size = new System.Drawing.Size(110, 20);
            this.lblLS25_1.TabIndex = 301;
            this.lblLS25_1.Text = "123456";
            this.lblLS25_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLS25_2
            // 
            this.lblLS25_2.Location = new System.Drawing.Point(120, 10);
            this.lblLS25_2.Name = "lblLS25_2";
            this.lblLS25_2.Size = new System.Drawing.Size(30, 20);
            this.lblLS25_2.TabIndex = 302;
            this.lblLS25_2.Text = "7";
            this.lblLS25_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLS25_1
            // 
            this.chkLS25_1.Location = new System.Drawing.Point(15, 75);
            this.chkLS25_1.Name = "chkLS25_1";
            this.chkLS25_1.Size = new System.Drawing.Size(400, 20);
            this.chkLS25_1.TabIndex = 303;
            this.chkLS25_1.Tag = "Read IATA";
            this.chkLS25_1.Text = "Read IATA";
            this.chkLS25_1.UseVisualStyleBackColor = true;
            this.chkLS25_1.CheckedChanged += new System.EventHandler(this.chkLS25_CheckedChanged);
            // 
            // chkLS25_3
            // 
            this.chkLS25_3.Location = new System.Drawing.Point(15, 100);
            this.chkLS25_3.Name = "chkLS25_3";
            this.chkLS25_3.Size = new System.Drawing.Size(400, 20);
            this.chkLS25_3.TabIndex = 304;
            this.chkLS25_3.Tag = "Check Digit Verification";
            this.chkLS25_3.Text = "Check Digit Verification";
            this.chkLS25_3.UseVisualStyleBackColor = true;
            this.chkLS25_3.CheckedChanged += new System.EventHandler(this.chkLS25_CheckedChanged);
            // 
            // chkLS25_2
            // 
            this.chkLS25_2.Location = new System.Drawing.Point(15, 125);
            this.chkLS25_2.Name = "chkLS25_2";
            this.chkLS25_2.Size = new System.Drawing.Size(400, 20);
            this.chkLS25_2.TabIndex = 305;
            this.chkLS25_2.Tag = "Send Check Digit";
            this.chkLS25_2.Text = "Send Check Digit";
            this.chkLS25_2.UseVisualStyleBackColor = true;
            this.chkLS25_2.CheckedChanged += new System.EventHandler(this.chkLS25_CheckedChanged);
            // 
            // lblLS25_Min
            // 
            this.lblLS25_Min.Location = new System.Drawing.Point(15, 168);
            this.lblLS25_Min.Name = "lblLS25_Min";
            this.lblLS25_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLS25_Min.TabIndex = 306;
            this.lblLS25_Min.Tag = "Min. Length :";
            this.lblLS25_Min.Text = "Min. Length :";
            // 
            // cbxLS25_Min
            // 
            this.cbxLS25_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLS25_Min.FormattingEnabled = true;
            this.cbxLS25_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLS25_Min.Location = new System.Drawing.Point(130, 165);
            this.cbxLS25_Min.Name = "cbxLS25_Min";
            this.cbxLS25_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLS25_Min.TabIndex = 307;
            this.cbxLS25_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLS25_SelectedIndexChanged);
            // 
            // lblLS25_Max
            // 
            this.lblLS25_Max.Location = new System.Drawing.Point(210, 168);
            this.lblLS25_Max.Name = "lblLS25_Max";
            this.lblLS25_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLS25_Max.TabIndex = 308;
            this.lblLS25_Max.Tag = "Max. Length :";
            this.lblLS25_Max.Text = "Max. Length :";
            // 
            // cbxLS25_Max
            // 
            this.cbxLS25_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLS25_Max.FormattingEnabled = true;
            this.cbxLS25_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLS25_Max.Location = new System.Drawing.Point(325, 165);
            this.cbxLS25_Max.Name = "cbxLS25_Max";
            this.cbxLS25_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLS25_Max.TabIndex = 309;
            this.cbxLS25_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLS25_SelectedIndexChanged);
            // 
            // panLaser_I25
            // 
            this.panLaser_I25.Controls.Add(this.chkLI25_Enable);
            this.panLaser_I25.Controls.Add(this.gbxLI25);
            this.panLaser_I25.Location = new System.Drawing.Point(320, 34);
            this.panLaser_I25.Name = "panLaser_I25";
            this.panLaser_I25.Size = new System.Drawing.Size(450, 460);
            this.panLaser_I25.TabIndex = 310;
            this.panLaser_I25.Visible = false;
            // 
            // chkLI25_Enable
            // 
            this.chkLI25_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLI25_Enable.Name = "chkLI25_Enable";
            this.chkLI25_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLI25_Enable.TabIndex = 311;
            this.chkLI25_Enable.Tag = "Enable Industrial 2 of 5";
            this.chkLI25_Enable.Text = "Enable Industrial 2 of 5";
            this.chkLI25_Enable.UseVisualStyleBackColor = true;
            this.chkLI25_Enable.CheckedChanged += new System.EventHandler(this.chkLI25_CheckedChanged);
            // 
            // gbxLI25
            // 
            this.gbxLI25.Controls.Add(this.panLI25_Image);
            this.gbxLI25.Controls.Add(this.chkLI25_2);
            this.gbxLI25.Controls.Add(this.chkLI25_1);
            this.gbxLI25.Controls.Add(this.lblLI25_Min);
            this.gbxLI25.Controls.Add(this.cbxLI25_Min);
            this.gbxLI25.Controls.Add(this.lblLI25_Max);
            this.gbxLI25.Controls.Add(this.cbxLI25_Max);
            this.gbxLI25.Location = new System.Drawing.Point(10, 30);
            this.gbxLI25.Name = "gbxLI25";
            this.gbxLI25.Size = new System.Drawing.Size(430, 185);
            this.gbxLI25.TabIndex = 312;
            this.gbxLI25.TabStop = false;
            this.gbxLI25.Tag = "Industrial 2 of 5";
            this.gbxLI25.Text = "Industrial 2 of 5";
            // 
            // panLI25_Image
            // 
            this.panLI25_Image.Controls.Add(this.lblLI25_1);
            this.panLI25_Image.Controls.Add(this.lblLI25_2);
            this.panLI25_Image.BackColor = System.Drawing.Color.White;
            this.panLI25_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLI25_Image.Location = new System.Drawing.Point(15, 24);
            this.panLI25_Image.Name = "panLI25_Image";
            this.panLI25_Image.Size = new System.Drawing.Size(400, 40);
            this.panLI25_Image.TabIndex = 313;
            // 
            // lblLI25_1
            // 
            this.lblLI25_1.Location = new System.Drawing.Point(8, 10);
            this.lblLI25_1.Name = "lblLI25_1";
            this.lblLI25_1.Size = new System.Drawing.Size(110, 20);
            this.lblLI25_1.TabIndex = 314;
            this.lblLI25_1.Text = "123456";
            this.lblLI25_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLI25_2
            // 
            this.lblLI25_2.Location = new System.Drawing.Point(120, 10);
            this.lblLI25_2.Name = "lblLI25_2";
            this.lblLI25_2.Size = new System.Drawing.Size(30, 20);
            this.lblLI25_2.TabIndex = 315;
            this.lblLI25_2.Text = "7";
            this.lblLI25_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLI25_2
            // 
            this.chkLI25_2.Location = new System.Drawing.Point(15, 75);
            this.chkLI25_2.Name = "chkLI25_2";
            this.chkLI25_2.Size = new System.Drawing.Size(400, 20);
            this.chkLI25_2.TabIndex = 316;
            this.chkLI25_2.Tag = "Check Digit Verification";
            this.chkLI25_2.Text = "Check Digit Verification";
            this.chkLI25_2.UseVisualStyleBackColor = true;
            this.chkLI25_2.CheckedChanged += new System.EventHandler(this.chkLI25_CheckedChanged);
            // 
            // chkLI25_1
            // 
            this.chkLI25_1.Location = new System.Drawing.Point(15, 100);
            this.chkLI25_1.Name = "chkLI25_1";
            this.chkLI25_1.Size = new System.Drawing.Size(400, 20);
            this.chkLI25_1.TabIndex = 317;
            this.chkLI25_1.Tag = "Send Check Digit";
            this.chkLI25_1.Text = "Send Check Digit";
            this.chkLI25_1.UseVisualStyleBackColor = true;
            this.chkLI25_1.CheckedChanged += new System.EventHandler(this.chkLI25_CheckedChanged);
            // 
            // lblLI25_Min
            // 
            this.lblLI25_Min.Location = new System.Drawing.Point(15, 143);
            this.lblLI25_Min.Name = "lblLI25_Min";
            this.lblLI25_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLI25_Min.TabIndex = 318;
            this.lblLI25_Min.Tag = "Min. Length :";
            this.lblLI25_Min.Text = "Min. Length :";
            // 
            // cbxLI25_Min
            // 
            this.cbxLI25_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLI25_Min.FormattingEnabled = true;
            this.cbxLI25_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLI25_Min.Location = new System.Drawing.Point(130, 140);
            this.cbxLI25_Min.Name = "cbxLI25_Min";
            this.cbxLI25_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLI25_Min.TabIndex = 319;
            this.cbxLI25_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLI25_SelectedIndexChanged);
            // 
            // lblLI25_Max
            // 
            this.lblLI25_Max.Location = new System.Drawing.Point(210, 143);
            this.lblLI25_Max.Name = "lblLI25_Max";
            this.lblLI25_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLI25_Max.TabIndex = 320;
            this.lblLI25_Max.Tag = "Max. Length :";
            this.lblLI25_Max.Text = "Max. Length :";
            // 
            // cbxLI25_Max
            // 
            this.cbxLI25_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLI25_Max.FormattingEnabled = true;
            this.cbxLI25_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLI25_Max.Location = new System.Drawing.Point(325, 140);
            this.cbxLI25_Max.Name = "cbxLI25_Max";
            this.cbxLI25_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLI25_Max.TabIndex = 321;
            this.cbxLI25_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLI25_SelectedIndexChanged);
            // 
            // panLaser_RSS14
            // 
            this.panLaser_RSS14.Controls.Add(this.chkLRSS14_Enable);
            this.panLaser_RSS14.Controls.Add(this.chkLRSS14L_Enable);
            this.panLaser_RSS14.Controls.Add(this.chkLRSS14E_Enable);
            this.panLaser_RSS14.Controls.Add(this.gbxLRSS14E);
            this.panLaser_RSS14.Location = new System.Drawing.Point(320, 34);
            this.panLaser_RSS14.Name = "panLaser_RSS14";
            this.panLaser_RSS14.Size = new System.Drawing.Size(450, 460);
            this.panLaser_RSS14.TabIndex = 322;
            this.panLaser_RSS14.Visible = false;
            // 
            // chkLRSS14_Enable
            // 
            this.chkLRSS14_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLRSS14_Enable.Name = "chkLRSS14_Enable";
            this.chkLRSS14_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLRSS14_Enable.TabIndex = 323;
            this.chkLRSS14_Enable.Tag = "Enable GS1 DataBar Omnidirectional";
            this.chkLRSS14_Enable.Text = "Enable GS1 DataBar Omnidirectional";
            this.chkLRSS14_Enable.UseVisualStyleBackColor = true;
            this.chkLRSS14_Enable.CheckedChanged += new System.EventHandler(this.chkLRSS14_CheckedChanged);
            // 
            // chkLRSS14L_Enable
            // 
            this.chkLRSS14L_Enable.Location = new System.Drawing.Point(10, 35);
            this.chkLRSS14L_Enable.Name = "chkLRSS14L_Enable";
            this.chkLRSS14L_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLRSS14L_Enable.TabIndex = 324;
            this.chkLRSS14L_Enable.Tag = "Enable GS1 DataBar Limited";
            this.chkLRSS14L_Enable.Text = "Enable GS1 DataBar Limited";
            this.chkLRSS14L_Enable.UseVisualStyleBackColor = true;
            this.chkLRSS14L_Enable.CheckedChanged += new System.EventHandler(this.chkLRSS14_CheckedChanged);
            // 
            // chkLRSS14E_Enable
            // 
            this.chkLRSS14E_Enable.Location = new System.Drawing.Point(10, 65);
            this.chkLRSS14E_Enable.Name = "chkLRSS14E_Enable";
            this.chkLRSS14E_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLRSS14E_Enable.TabIndex = 325;
            this.chkLRSS14E_Enable.Tag = "Enable GS1 DataBar Expanded";
            this.chkLRSS14E_Enable.Text = "Enable GS1 DataBar Expanded";
            this.chkLRSS14E_Enable.UseVisualStyleBackColor = true;
            this.chkLRSS14E_Enable.CheckedChanged += new System.EventHandler(this.chkLRSS14_CheckedChanged);
            // 
            // gbxLRSS14E
            // 
            this.gbxLRSS14E.Controls.Add(this.panLRSS14E_Image);
            this.gbxLRSS14E.Controls.Add(this.lblLRSS14E_Min);
            this.gbxLRSS14E.Controls.Add(this.cbxLRSS14E_Min);
            this.gbxLRSS14E.Controls.Add(this.lblLRSS14E_Max);
            this.gbxLRSS14E.Controls.Add(this.cbxLRSS14E_Max);
            this.gbxLRSS14E.Location = new System.Drawing.Point(10, 90);
            this.gbxLRSS14E.Name = "gbxLRSS14E";
            this.gbxLRSS14E.Size = new System.Drawing.Size(430, 120);
            this.gbxLRSS14E.TabIndex = 326;
            this.gbxLRSS14E.TabStop = false;
            this.gbxLRSS14E.Tag = "GS1 DataBar Expanded";
            this.gbxLRSS14E.Text = "GS1 DataBar Expanded";
            // 
            // panLRSS14E_Image
            // 
            this.panLRSS14E_Image.BackColor = System.Drawing.Color.White;
            this.panLRSS14E_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLRSS14E_Image.Location = new System.Drawing.Point(15, 24);
            this.panLRSS14E_Image.Name = "panLRSS14E_Image";
            this.panLRSS14E_Image.Size = new System.Drawing.Size(400, 40);
            this.panLRSS14E_Image.TabIndex = 327;
            // 
            // lblLRSS14E_Min
            // 
            this.lblLRSS14E_Min.Location = new System.Drawing.Point(15, 83);
            this.lblLRSS14E_Min.Name = "lblLRSS14E_Min";
            this.lblLRSS14E_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLRSS14E_Min.TabIndex = 328;
            this.lblLRSS14E_Min.Tag = "Min. Length :";
            this.lblLRSS14E_Min.Text = "Min. Length :";
            // 
            // cbxLRSS14E_Min
            // 
            this.cbxLRSS14E_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLRSS14E_Min.FormattingEnabled = true;
            this.cbxLRSS14E_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64",
            "65",
            "66",
            "67",
            "68",
            "69",
            "70",
            "71",
            "72",
            "73",
            "74"});
            this.cbxLRSS14E_Min.Location = new System.Drawing.Point(130, 80);
            this.cbxLRSS14E_Min.Name = "cbxLRSS14E_Min";
            this.cbxLRSS14E_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLRSS14E_Min.TabIndex = 329;
            this.cbxLRSS14E_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLRSS14E_SelectedIndexChanged);
            // 
            // lblLRSS14E_Max
            // 
            this.lblLRSS14E_Max.Location = new System.Drawing.Point(210, 83);
            this.lblLRSS14E_Max.Name = "lblLRSS14E_Max";
            this.lblLRSS14E_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLRSS14E_Max.TabIndex = 330;
            this.lblLRSS14E_Max.Tag = "Max. Length :";
            this.lblLRSS14E_Max.Text = "Max. Length :";
            // 
            // cbxLRSS14E_Max
            // 
            this.cbxLRSS14E_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLRSS14E_Max.FormattingEnabled = true;
            this.cbxLRSS14E_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64",
            "65",
            "66",
            "67",
            "68",
            "69",
            "70",
            "71",
            "72",
            "73",
            "74"});
            this.cbxLRSS14E_Max.Location = new System.Drawing.Point(325, 80);
            this.cbxLRSS14E_Max.Name = "cbxLRSS14E_Max";
            this.cbxLRSS14E_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLRSS14E_Max.TabIndex = 331;
            this.cbxLRSS14E_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLRSS14E_SelectedIndexChanged);
            // 
            // panLaser_C11
            // 
            this.panLaser_C11.Controls.Add(this.chkLC11_Enable);
            this.panLaser_C11.Controls.Add(this.gbxLC11);
            this.panLaser_C11.Location = new System.Drawing.Point(320, 34);
            this.panLaser_C11.Name = "panLaser_C11";
            this.panLaser_C11.Size = new System.Drawing.Size(450, 460);
            this.panLaser_C11.TabIndex = 332;
            this.panLaser_C11.Visible = false;
            // 
            // chkLC11_Enable
            // 
            this.chkLC11_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLC11_Enable.Name = "chkLC11_Enable";
            this.chkLC11_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLC11_Enable.TabIndex = 333;
            this.chkLC11_Enable.Tag = "Enable Code 11";
            this.chkLC11_Enable.Text = "Enable Code 11";
            this.chkLC11_Enable.UseVisualStyleBackColor = true;
            this.chkLC11_Enable.CheckedChanged += new System.EventHandler(this.chkLC11_CheckedChanged);
            // 
            // gbxLC11
            // 
            this.gbxLC11.Controls.Add(this.panLC11_Image);
            this.gbxLC11.Controls.Add(this.chkLC11_2);
            this.gbxLC11.Controls.Add(this.chkLC11_1);
            this.gbxLC11.Controls.Add(this.lblLC11_nCheck);
            this.gbxLC11.Controls.Add(this.cbxLC11_nCheck);
            this.gbxLC11.Controls.Add(this.lblLC11_Min);
            this.gbxLC11.Controls.Add(this.cbxLC11_Min);
            this.gbxLC11.Controls.Add(this.lblLC11_Max);
            this.gbxLC11.Controls.Add(this.cbxLC11_Max);
            this.gbxLC11.Location = new System.Drawing.Point(10, 30);
            this.gbxLC11.Name = "gbxLC11";
            this.gbxLC11.Size = new System.Drawing.Size(430, 215);
            this.gbxLC11.TabIndex = 334;
            this.gbxLC11.TabStop = false;
            this.gbxLC11.Tag = "Code 11";
            this.gbxLC11.Text = "Code 11";
            // 
            // panLC11_Image
            // 
            this.panLC11_Image.Controls.Add(this.lblLC11_1);
            this.panLC11_Image.Controls.Add(this.lblLC11_2);
            this.panLC11_Image.Controls.Add(this.lblLC11_3);
            this.panLC11_Image.BackColor = System.Drawing.Color.White;
            this.panLC11_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLC11_Image.Location = new System.Drawing.Point(15, 24);
            this.panLC11_Image.Name = "panLC11_Image";
            this.panLC11_Image.Size = new System.Drawing.Size(400, 40);
            this.panLC11_Image.TabIndex = 335;
            // 
            // lblLC11_1
            // 
            this.lblLC11_1.Location = new System.Drawing.Point(8, 10);
            this.lblLC11_1.Name = "lblLC11_1";
            this.lblLC11_1.Size = new System.Drawing.Size(110, 20);
            this.lblLC11_1.TabIndex = 336;
            this.lblLC11_1.Text = "123-45";
            this.lblLC11_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC11_2
            // 
            this.lblLC11_2.Location = new System.Drawing.Point(120, 10);
            this.lblLC11_2.Name = "lblLC11_2";
            this.lblLC11_2.Size = new System.Drawing.Size(30, 20);
            this.lblLC11_2.TabIndex = 337;
            this.lblLC11_2.Text = "C";
            this.lblLC11_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLC11_3
            // 
            this.lblLC11_3.Location = new System.Drawing.Point(152, 10);
            this.lblLC11_3.Name = "lblLC11_3";
            this.lblLC11_3.Size = new System.Drawing.Size(30, 20);
            this.lblLC11_3.TabIndex = 338;
            this.lblLC11_3.Text = "K";
            this.lblLC11_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLC11_2
            // 
            this.chkLC11_2.Location = new System.Drawing.Point(15, 75);
            this.chkLC11_2.Name = "chkLC11_2";
            this.chkLC11_2.Size = new System.Drawing.Size(400, 20);
            this.chkLC11_2.TabIndex = 339;
            this.chkLC11_2.Tag = "Check Digit Verification";
            this.chkLC11_2.Text = "Check Digit Verification";
            this.chkLC11_2.UseVisualStyleBackColor = true;
            this.chkLC11_2.CheckedChanged += new System.EventHandler(this.chkLC11_CheckedChanged);
            // 
            // chkLC11_1
            // 
            this.chkLC11_1.Location = new System.Drawing.Point(15, 100);
            this.chkLC11_1.Name = "chkLC11_1";
            this.chkLC11_1.Size = new System.Drawing.Size(400, 20);
            this.chkLC11_1.TabIndex = 340;
            this.chkLC11_1.Tag = "Send Check Digit";
            this.chkLC11_1.Text = "Send Check Digit";
            this.chkLC11_1.UseVisualStyleBackColor = true;
            this.chkLC11_1.CheckedChanged += new System.EventHandler(this.chkLC11_CheckedChanged);
            // 
            // lblLC11_nCheck
            // 
            this.lblLC11_nCheck.Location = new System.Drawing.Point(35, 133);
            this.lblLC11_nCheck.Name = "lblLC11_nCheck";
            this.lblLC11_nCheck.Size = new System.Drawing.Size(150, 16);
            this.lblLC11_nCheck.TabIndex = 341;
            this.lblLC11_nCheck.Tag = "Check Digits :";
            this.lblLC11_nCheck.Text = "Check Digits :";
            // 
            // cbxLC11_nCheck
            // 
            this.cbxLC11_nCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC11_nCheck.FormattingEnabled = true;
            this.cbxLC11_nCheck.Items.AddRange(new object[] {
            "One Check Digit",
            "Two Check Digits"});
            this.cbxLC11_nCheck.Location = new System.Drawing.Point(190, 130);
            this.cbxLC11_nCheck.Name = "cbxLC11_nCheck";
            this.cbxLC11_nCheck.Size = new System.Drawing.Size(200, 22);
            this.cbxLC11_nCheck.TabIndex = 342;
            this.cbxLC11_nCheck.SelectedIndexChanged += new System.EventHandler(this.cbxLC11_SelectedIndexChanged);
            // 
            // lblLC11_Min
            // 
            this.lblLC11_Min.Location = new System.Drawing.Point(15, 175);
            this.lblLC11_Min.Name = "lblLC11_Min";
            this.lblLC11_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLC11_Min.TabIndex = 343;
            this.lblLC11_Min.Tag = "Min. Length :";
            this.lblLC11_Min.Text = "Min. Length :";
            // 
            // cbxLC11_Min
            // 
            this.cbxLC11_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC11_Min.FormattingEnabled = true;
            this.cbxLC11_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC11_Min.Location = new System.Drawing.Point(130, 172);
            this.cbxLC11_Min.Name = "cbxLC11_Min";
            this.cbxLC11_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLC11_Min.TabIndex = 344;
            this.cbxLC11_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLC11_SelectedIndexChanged);
            // 
            // lblLC11_Max
            // 
            this.lblLC11_Max.Location = new System.Drawing.Point(210, 175);
            this.lblLC11_Max.Name = "lblLC11_Max";
            this.lblLC11_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLC11_Max.TabIndex = 345;
            this.lblLC11_Max.Tag = "Max. Length :";
            this.lblLC11_Max.Text = "Max. Length :";
            // 
            // cbxLC11_Max
            // 
            this.cbxLC11_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLC11_Max.FormattingEnabled = true;
            this.cbxLC11_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLC11_Max.Location = new System.Drawing.Point(325, 172);
            this.cbxLC11_Max.Name = "cbxLC11_Max";
            this.cbxLC11_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLC11_Max.TabIndex = 346;
            this.cbxLC11_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLC11_SelectedIndexChanged);
            // 
            // panLaser_Martix25
            // 
            this.panLaser_Martix25.Controls.Add(this.chkLMartix25_Enable);
            this.panLaser_Martix25.Controls.Add(this.gbxLMatrix25);
            this.panLaser_Martix25.Location = new System.Drawing.Point(320, 34);
            this.panLaser_Martix25.Name = "panLaser_Martix25";
            this.panLaser_Martix25.Size = new System.Drawing.Size(450, 460);
            this.panLaser_Martix25.TabIndex = 347;
            this.panLaser_Martix25.Visible = false;
            // 
            // chkLMartix25_Enable
            // 
            this.chkLMartix25_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLMartix25_Enable.Name = "chkLMartix25_Enable";
            this.chkLMartix25_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLMartix25_Enable.TabIndex = 348;
            this.chkLMartix25_Enable.Tag = "Enable Matrix 2 of 5";
            this.chkLMartix25_Enable.Text = "Enable Matrix 2 of 5";
            this.chkLMartix25_Enable.UseVisualStyleBackColor = true;
            this.chkLMartix25_Enable.CheckedChanged += new System.EventHandler(this.chkLMartix25_CheckedChanged);
            // 
            // gbxLMatrix25
            // 
            this.gbxLMatrix25.Controls.Add(this.panLMartix25_Image);
            this.gbxLMatrix25.Controls.Add(this.chkLMartix25_2);
            this.gbxLMatrix25.Controls.Add(this.chkLMartix25_1);
            this.gbxLMatrix25.Controls.Add(this.lblLMartix25_Min);
            this.gbxLMatrix25.Controls.Add(this.cbxLMartix25_Min);
            this.gbxLMatrix25.Controls.Add(this.lblLMartix25_Max);
            this.gbxLMatrix25.Controls.Add(this.cbxLMartix25_Max);
            this.gbxLMatrix25.Location = new System.Drawing.Point(10, 30);
            this.gbxLMatrix25.Name = "gbxLMatrix25";
            this.gbxLMatrix25.Size = new System.Drawing.Size(430, 185);
            this.gbxLMatrix25.TabIndex = 349;
            this.gbxLMatrix25.TabStop = false;
            this.gbxLMatrix25.Tag = "Matrix 2 of 5";
            this.gbxLMatrix25.Text = "Matrix 2 of 5";
            // 
            // panLMartix25_Image
            // 
            this.panLMartix25_Image.Controls.Add(this.lblLMartix25_1);
            this.panLMartix25_Image.Controls.Add(this.lblLMartix25_2);
            this.panLMartix25_Image.BackColor = System.Drawing.Color.White;
            this.panLMartix25_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLMartix25_Image.Location = new System.Drawing.Point(15, 24);
            this.panLMartix25_Image.Name = "panLMartix25_Image";
            this.panLMartix25_Image.Size = new System.Drawing.Size(400, 40);
            this.panLMartix25_Image.TabIndex = 350;
            // 
            // lblLMartix25_1
            // 
            this.lblLMartix25_1.Location = new System.Drawing.Point(8, 10);
            this.lblLMartix25_1.Name = "lblLMartix25_1";
            this.lblLMartix25_1.Size = new System.Drawing.Size(110, 20);
            this.lblLMartix25_1.TabIndex = 351;
            this.lblLMartix25_1.Text = "123456";
            this.lblLMartix25_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // lblLMartix25_2
            // 
            this.lblLMartix25_2.Location = new System.Drawing.Point(120, 10);
            this.lblLMartix25_2.Name = "lblLMartix25_2";
            this.lblLMartix25_2.Size = new System.Drawing.Size(30, 20);
            this.lblLMartix25_2.TabIndex = 352;
            this.lblLMartix25_2.Text = "7";
            this.lblLMartix25_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // chkLMartix25_2
            // 
            this.chkLMartix25_2.Location = new System.Drawing.Point(15, 75);
            this.chkLMartix25_2.Name = "chkLMartix25_2";
            this.chkLMartix25_2.Size = new System.Drawing.Size(400, 20);
            this.chkLMartix25_2.TabIndex = 353;
            this.chkLMartix25_2.Tag = "Check Digit Verification";
            this.chkLMartix25_2.Text = "Check Digit Verification";
            this.chkLMartix25_2.UseVisualStyleBackColor = true;
            this.chkLMartix25_2.CheckedChanged += new System.EventHandler(this.chkLMartix25_CheckedChanged);
            // 
            // chkLMartix25_1
            // 
            this.chkLMartix25_1.Location = new System.Drawing.Point(15, 100);
            this.chkLMartix25_1.Name = "chkLMartix25_1";
            this.chkLMartix25_1.Size = new System.Drawing.Size(400, 20);
            this.chkLMartix25_1.TabIndex = 354;
            this.chkLMartix25_1.Tag = "Send Check Digit";
            this.chkLMartix25_1.Text = "Send Check Digit";
            this.chkLMartix25_1.UseVisualStyleBackColor = true;
            this.chkLMartix25_1.CheckedChanged += new System.EventHandler(this.chkLMartix25_CheckedChanged);
            // 
            // lblLMartix25_Min
            // 
            this.lblLMartix25_Min.Location = new System.Drawing.Point(15, 143);
            this.lblLMartix25_Min.Name = "lblLMartix25_Min";
            this.lblLMartix25_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLMartix25_Min.TabIndex = 355;
            this.lblLMartix25_Min.Tag = "Min. Length :";
            this.lblLMartix25_Min.Text = "Min. Length :";
            // 
            // cbxLMartix25_Min
            // 
            this.cbxLMartix25_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLMartix25_Min.FormattingEnabled = true;
            this.cbxLMartix25_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLMartix25_Min.Location = new System.Drawing.Point(130, 140);
            this.cbxLMartix25_Min.Name = "cbxLMartix25_Min";
            this.cbxLMartix25_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLMartix25_Min.TabIndex = 356;
            this.cbxLMartix25_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLMartix25_SelectedIndexChanged);
            // 
            // lblLMartix25_Max
            // 
            this.lblLMartix25_Max.Location = new System.Drawing.Point(210, 143);
            this.lblLMartix25_Max.Name = "lblLMartix25_Max";
            this.lblLMartix25_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLMartix25_Max.TabIndex = 357;
            this.lblLMartix25_Max.Tag = "Max. Length :";
            this.lblLMartix25_Max.Text = "Max. Length :";
            // 
            // cbxLMartix25_Max
            // 
            this.cbxLMartix25_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLMartix25_Max.FormattingEnabled = true;
            this.cbxLMartix25_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLMartix25_Max.Location = new System.Drawing.Point(325, 140);
            this.cbxLMartix25_Max.Name = "cbxLMartix25_Max";
            this.cbxLMartix25_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLMartix25_Max.TabIndex = 358;
            this.cbxLMartix25_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLMartix25_SelectedIndexChanged);
            // 
            // panLaser_Telepen
            // 
            this.panLaser_Telepen.Controls.Add(this.chkLTelepen_Enable);
            this.panLaser_Telepen.Controls.Add(this.gbxLTelepen);
            this.panLaser_Telepen.Location = new System.Drawing.Point(320, 34);
            this.panLaser_Telepen.Name = "panLaser_Telepen";
            this.panLaser_Telepen.Size = new System.Drawing.Size(450, 460);
            this.panLaser_Telepen.TabIndex = 359;
            this.panLaser_Telepen.Visible = false;
            // 
            // chkLTelepen_Enable
            // 
            this.chkLTelepen_Enable.Location = new System.Drawing.Point(10, 5);
            this.chkLTelepen_Enable.Name = "chkLTelepen_Enable";
            this.chkLTelepen_Enable.Size = new System.Drawing.Size(400, 20);
            this.chkLTelepen_Enable.TabIndex = 360;
            this.chkLTelepen_Enable.Tag = "Enable Telepen";
            this.chkLTelepen_Enable.Text = "Enable Telepen";
            this.chkLTelepen_Enable.UseVisualStyleBackColor = true;
            this.chkLTelepen_Enable.CheckedChanged += new System.EventHandler(this.chkLTelepen_CheckedChanged);
            // 
            // gbxLTelepen
            // 
            this.gbxLTelepen.Controls.Add(this.panLTelepen_Image);
            this.gbxLTelepen.Controls.Add(this.lblLTelepen_Mode);
            this.gbxLTelepen.Controls.Add(this.cbxTelepen_Mode);
            this.gbxLTelepen.Controls.Add(this.lblLTelepen_Min);
            this.gbxLTelepen.Controls.Add(this.cbxLTelepen_Min);
            this.gbxLTelepen.Controls.Add(this.lblLTelepen_Max);
            this.gbxLTelepen.Controls.Add(this.cbxLTelepen_Max);
            this.gbxLTelepen.Location = new System.Drawing.Point(10, 30);
            this.gbxLTelepen.Name = "gbxLTelepen";
            this.gbxLTelepen.Size = new System.Drawing.Size(430, 155);
            this.gbxLTelepen.TabIndex = 361;
            this.gbxLTelepen.TabStop = false;
            this.gbxLTelepen.Tag = "Telepen";
            this.gbxLTelepen.Text = "Telepen";
            // 
            // panLTelepen_Image
            // 
            this.panLTelepen_Image.BackColor = System.Drawing.Color.White;
            this.panLTelepen_Image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLTelepen_Image.Location = new System.Drawing.Point(15, 24);
            this.panLTelepen_Image.Name = "panLTelepen_Image";
            this.panLTelepen_Image.Size = new System.Drawing.Size(400, 40);
            this.panLTelepen_Image.TabIndex = 362;
            // 
            // lblLTelepen_Mode
            // 
            this.lblLTelepen_Mode.Location = new System.Drawing.Point(15, 78);
            this.lblLTelepen_Mode.Name = "lblLTelepen_Mode";
            this.lblLTelepen_Mode.Size = new System.Drawing.Size(130, 16);
            this.lblLTelepen_Mode.TabIndex = 363;
            this.lblLTelepen_Mode.Tag = "Mode :";
            this.lblLTelepen_Mode.Text = "Mode :";
            // 
            // cbxTelepen_Mode
            // 
            this.cbxTelepen_Mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxTelepen_Mode.FormattingEnabled = true;
            this.cbxTelepen_Mode.Items.AddRange(new object[] {
            "ASCII Mode",
            "Numeric Mode"});
            this.cbxTelepen_Mode.Location = new System.Drawing.Point(150, 75);
            this.cbxTelepen_Mode.Name = "cbxTelepen_Mode";
            this.cbxTelepen_Mode.Size = new System.Drawing.Size(200, 22);
            this.cbxTelepen_Mode.TabIndex = 364;
            this.cbxTelepen_Mode.SelectedIndexChanged += new System.EventHandler(this.cbxLTelepen_SelectedIndexChanged);
            // 
            // lblLTelepen_Min
            // 
            this.lblLTelepen_Min.Location = new System.Drawing.Point(15, 115);
            this.lblLTelepen_Min.Name = "lblLTelepen_Min";
            this.lblLTelepen_Min.Size = new System.Drawing.Size(110, 16);
            this.lblLTelepen_Min.TabIndex = 365;
            this.lblLTelepen_Min.Tag = "Min. Length :";
            this.lblLTelepen_Min.Text = "Min. Length :";
            // 
            // cbxLTelepen_Min
            // 
            this.cbxLTelepen_Min.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLTelepen_Min.FormattingEnabled = true;
            this.cbxLTelepen_Min.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLTelepen_Min.Location = new System.Drawing.Point(130, 112);
            this.cbxLTelepen_Min.Name = "cbxLTelepen_Min";
            this.cbxLTelepen_Min.Size = new System.Drawing.Size(60, 22);
            this.cbxLTelepen_Min.TabIndex = 366;
            this.cbxLTelepen_Min.SelectedIndexChanged += new System.EventHandler(this.cbxLTelepen_SelectedIndexChanged);
            // 
            // lblLTelepen_Max
            // 
            this.lblLTelepen_Max.Location = new System.Drawing.Point(210, 115);
            this.lblLTelepen_Max.Name = "lblLTelepen_Max";
            this.lblLTelepen_Max.Size = new System.Drawing.Size(110, 16);
            this.lblLTelepen_Max.TabIndex = 367;
            this.lblLTelepen_Max.Tag = "Max. Length :";
            this.lblLTelepen_Max.Text = "Max. Length :";
            // 
            // cbxLTelepen_Max
            // 
            this.cbxLTelepen_Max.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLTelepen_Max.FormattingEnabled = true;
            this.cbxLTelepen_Max.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8",
            "9",
            "10",
            "11",
            "12",
            "13",
            "14",
            "15",
            "16",
            "17",
            "18",
            "19",
            "20",
            "21",
            "22",
            "23",
            "24",
            "25",
            "26",
            "27",
            "28",
            "29",
            "30",
            "31",
            "32",
            "33",
            "34",
            "35",
            "36",
            "37",
            "38",
            "39",
            "40",
            "41",
            "42",
            "43",
            "44",
            "45",
            "46",
            "47",
            "48",
            "49",
            "50",
            "51",
            "52",
            "53",
            "54",
            "55",
            "56",
            "57",
            "58",
            "59",
            "60",
            "61",
            "62",
            "63",
            "64"});
            this.cbxLTelepen_Max.Location = new System.Drawing.Point(325, 112);
            this.cbxLTelepen_Max.Name = "cbxLTelepen_Max";
            this.cbxLTelepen_Max.Size = new System.Drawing.Size(60, 22);
            this.cbxLTelepen_Max.TabIndex = 368;
            this.cbxLTelepen_Max.SelectedIndexChanged += new System.EventHandler(this.cbxLTelepen_SelectedIndexChanged);
            // 
            // panLaser_Preamble
            // 
            this.panLaser_Preamble.Controls.Add(this.lblLaser_Preambe);
            this.panLaser_Preamble.Controls.Add(this.txtLaser_Preambe);
            this.panLaser_Preamble.Controls.Add(this.lblLaser_Postambe);
            this.panLaser_Preamble.Controls.Add(this.txtLaser_Postambe);
            this.panLaser_Preamble.Controls.Add(this.btnLaser_UpdatePrePostamble);
            this.panLaser_Preamble.Location = new System.Drawing.Point(320, 34);
            this.panLaser_Preamble.Name = "panLaser_Preamble";
            this.panLaser_Preamble.Size = new System.Drawing.Size(450, 460);
            this.panLaser_Preamble.TabIndex = 369;
            this.panLaser_Preamble.Visible = false;
            // 
            // lblLaser_Preambe
            // 
            this.lblLaser_Preambe.Location = new System.Drawing.Point(10, 13);
            this.lblLaser_Preambe.Name = "lblLaser_Preambe";
            this.lblLaser_Preambe.Size = new System.Drawing.Size(120, 16);
            this.lblLaser_Preambe.TabIndex = 370;
            this.lblLaser_Preambe.Tag = "Preamble :";
            this.lblLaser_Preambe.Text = "Preamble :";
            // 
            // txtLaser_Preambe
            // 
            this.txtLaser_Preambe.Location = new System.Drawing.Point(135, 10);
            this.txtLaser_Preambe.MaxLength = 10;
            this.txtLaser_Preambe.Name = "txtLaser_Preambe";
            this.txtLaser_Preambe.Size = new System.Drawing.Size(300, 22);
            this.txtLaser_Preambe.TabIndex = 371;
            // 
            // lblLaser_Postambe
            // 
            this.lblLaser_Postambe.Location = new System.Drawing.Point(10, 48);
            this.lblLaser_Postambe.Name = "lblLaser_Postambe";
            this.lblLaser_Postambe.Size = new System.Drawing.Size(120, 16);
            this.lblLaser_Postambe.TabIndex = 372;
            this.lblLaser_Postambe.Tag = "Postamble :";
            this.lblLaser_Postambe.Text = "Postamble :";
            // 
            // txtLaser_Postambe
            // 
            this.txtLaser_Postambe.Location = new System.Drawing.Point(135, 45);
            this.txtLaser_Postambe.MaxLength = 10;
            this.txtLaser_Postambe.Name = "txtLaser_Postambe";
            this.txtLaser_Postambe.Size = new System.Drawing.Size(300, 22);
            this.txtLaser_Postambe.TabIndex = 373;
            // 
            // btnLaser_UpdatePrePostamble
            // 
            this.btnLaser_UpdatePrePostamble.Location = new System.Drawing.Point(235, 85);
            this.btnLaser_UpdatePrePostamble.Name = "btnLaser_UpdatePrePostamble";
            this.btnLaser_UpdatePrePostamble.Size = new System.Drawing.Size(200, 26);
            this.btnLaser_UpdatePrePostamble.TabIndex = 374;
            this.btnLaser_UpdatePrePostamble.Tag = "Update";
            this.btnLaser_UpdatePrePostamble.Text = "Update";
            this.btnLaser_UpdatePrePostamble.UseVisualStyleBackColor = true;
            this.btnLaser_UpdatePrePostamble.Click += new System.EventHandler(this.btnLaser_UpdatePrePostamble_Click);
            // 
            // panBack_Menu
            // 
            this.panBack_Menu.Controls.Add(this.panMenu);
            this.panBack_Menu.Location = new System.Drawing.Point(236, 3);
            this.panBack_Menu.Name = "panBack_Menu";
            this.panBack_Menu.Size = new System.Drawing.Size(785, 540);
            this.panBack_Menu.TabIndex = 375;
            this.panBack_Menu.Visible = false;
            // 
            // panMenu
            // 
            this.panMenu.Controls.Add(this.lblMenu);
            this.panMenu.Controls.Add(this.btnGoto_Menu1);
            this.panMenu.BackColor = System.Drawing.Color.White;
            this.panMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panMenu.Location = new System.Drawing.Point(10, 10);
            this.panMenu.Name = "panMenu";
            this.panMenu.Size = new System.Drawing.Size(760, 520);
            this.panMenu.TabIndex = 376;
            // 
            // lblMenu
            // 
            this.lblMenu.BackColor = System.Drawing.Color.Transparent;
            this.lblMenu.Location = new System.Drawing.Point(20, 20);
            this.lblMenu.Name = "lblMenu";
            this.lblMenu.Size = new System.Drawing.Size(700, 280);
            this.lblMenu.TabIndex = 377;
            this.lblMenu.Text = "Menu";
            // 
            // btnGoto_Menu1
            // 
            this.btnGoto_Menu1.Location = new System.Drawing.Point(580, 470);
            this.btnGoto_Menu1.Name = "btnGoto_Menu1";
            this.btnGoto_Menu1.Size = new System.Drawing.Size(160, 26);
            this.btnGoto_Menu1.TabIndex = 378;
            this.btnGoto_Menu1.Tag = "Start >>";
            this.btnGoto_Menu1.Text = "Start >>";
            this.btnGoto_Menu1.UseVisualStyleBackColor = true;
            this.btnGoto_Menu1.Click += new System.EventHandler(this.btnGoto_Menu1_Click);
            // 
            // panMenuEdit
            // 
            this.panMenuEdit.Controls.Add(this.tbcMenu);
            this.panMenuEdit.Location = new System.Drawing.Point(236, 3);
            this.panMenuEdit.Name = "panMenuEdit";
            this.panMenuEdit.Size = new System.Drawing.Size(785, 540);
            this.panMenuEdit.TabIndex = 379;
            this.panMenuEdit.Visible = false;
            // 
            // tbcMenu
            // 
            this.tbcMenu.Controls.Add(this.tabMenu);
            this.tbcMenu.Location = new System.Drawing.Point(0, 0);
            this.tbcMenu.Name = "tbcMenu";
            this.tbcMenu.SelectedIndex = 0;
            this.tbcMenu.Size = new System.Drawing.Size(785, 540);
            this.tbcMenu.TabIndex = 380;
            // 
            // tabMenu
            // 
            this.tabMenu.Controls.Add(this.gbxMenu_Properites);
            this.tabMenu.Controls.Add(this.gbxMenu_Data);
            this.tabMenu.Controls.Add(this.lblMenu_ItemSettings);
            this.tabMenu.Controls.Add(this.lvwMenu);
            this.tabMenu.Controls.Add(this.btnMenu_Reset);
            this.tabMenu.Location = new System.Drawing.Point(4, 25);
            this.tabMenu.Name = "tabMenu";
            this.tabMenu.Padding = new System.Windows.Forms.Padding(3);
            this.tabMenu.Size = new System.Drawing.Size(777, 511);
            this.tabMenu.TabIndex = 381;
            this.tabMenu.Text = "Menu1";
            this.tabMenu.UseVisualStyleBackColor = true;
            // 
            // gbxMenu_Properites
            // 
            this.gbxMenu_Properites.Controls.Add(this.chkMenu_Caption);
            this.gbxMenu_Properites.Controls.Add(this.txtMenu_Caption);
            this.gbxMenu_Properites.Controls.Add(this.lblMenu_ESC);
            this.gbxMenu_Properites.Controls.Add(this.cbxMenu_ESC);
            this.gbxMenu_Properites.Location = new System.Drawing.Point(10, 8);
            this.gbxMenu_Properites.Name = "gbxMenu_Properites";
            this.gbxMenu_Properites.Size = new System.Drawing.Size(370, 95);
            this.gbxMenu_Properites.TabIndex = 382;
            this.gbxMenu_Properites.TabStop = false;
            this.gbxMenu_Properites.Tag = "Properties";
            this.gbxMenu_Properites.Text = "Properties";
            // 
            // chkMenu_Caption
            // 
            this.chkMenu_Caption.Location = new System.Drawing.Point(15, 26);
            this.chkMenu_Caption.Name = "chkMenu_Caption";
            this.chkMenu_Caption.Size = new System.Drawing.Size(110, 20);
            this.chkMenu_Caption.TabIndex = 383;
            this.chkMenu_Caption.Tag = "Caption :";
            this.chkMenu_Caption.Text = "Caption :";
            this.chkMenu_Caption.UseVisualStyleBackColor = true;
            this.chkMenu_Caption.CheckedChanged += new System.EventHandler(this.chkMenu_Caption_CheckedChanged);
            // 
            // txtMenu_Caption
            // 
            this.txtMenu_Caption.Location = new System.Drawing.Point(130, 24);
            this.txtMenu_Caption.MaxLength = 16;
            this.txtMenu_Caption.Name = "txtMenu_Caption";
            this.txtMenu_Caption.Size = new System.Drawing.Size(225, 22);
            this.txtMenu_Caption.TabIndex = 384;
            this.txtMenu_Caption.TextChanged += new System.EventHandler(this.txtMenu_Caption_TextChanged);
            // 
            // lblMenu_ESC
            // 
            this.lblMenu_ESC.Location = new System.Drawing.Point(15, 62);
            this.lblMenu_ESC.Name = "lblMenu_ESC";
            this.lblMenu_ESC.Size = new System.Drawing.Size(110, 16);
            this.lblMenu_ESC.TabIndex = 385;
            this.lblMenu_ESC.Tag = "ESC :";
            this.lblMenu_ESC.Text = "ESC :";
            // 
            // cbxMenu_ESC
            // 
            this.cbxMenu_ESC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxMenu_ESC.FormattingEnabled = true;
            this.cbxMenu_ESC.Items.AddRange(new object[] {
            "Main",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxMenu_ESC.Location = new System.Drawing.Point(130, 59);
            this.cbxMenu_ESC.MaxDropDownItems = 21;
            this.cbxMenu_ESC.Name = "cbxMenu_ESC";
            this.cbxMenu_ESC.Size = new System.Drawing.Size(225, 22);
            this.cbxMenu_ESC.TabIndex = 386;
            this.cbxMenu_ESC.SelectedIndexChanged += new System.EventHandler(this.cbxMenu_ESC_SelectedIndexChanged);
            // 
            // gbxMenu_Data
            // 
            this.gbxMenu_Data.Controls.Add(this.chkMenu_SaveCaption);
            this.gbxMenu_Data.Controls.Add(this.chkMenu_SaveItem);
            this.gbxMenu_Data.Controls.Add(this.chkMenu_PassDown);
            this.gbxMenu_Data.Location = new System.Drawing.Point(390, 8);
            this.gbxMenu_Data.Name = "gbxMenu_Data";
            this.gbxMenu_Data.Size = new System.Drawing.Size(375, 95);
            this.gbxMenu_Data.TabIndex = 387;
            this.gbxMenu_Data.TabStop = false;
            this.gbxMenu_Data.Tag = "Data";
            this.gbxMenu_Data.Text = "Data";
            // 
            // chkMenu_SaveCaption
            // 
            this.chkMenu_SaveCaption.Location = new System.Drawing.Point(15, 20);
            this.chkMenu_SaveCaption.Name = "chkMenu_SaveCaption";
            this.chkMenu_SaveCaption.Size = new System.Drawing.Size(350, 20);
            this.chkMenu_SaveCaption.TabIndex = 388;
            this.chkMenu_SaveCaption.Tag = "Save Caption";
            this.chkMenu_SaveCaption.Text = "Save Caption";
            this.chkMenu_SaveCaption.UseVisualStyleBackColor = true;
            this.chkMenu_SaveCaption.CheckedChanged += new System.EventHandler(this.chkMenu_SaveCaption_CheckedChanged);
            // 
            // chkMenu_SaveItem
            // 
            this.chkMenu_SaveItem.Location = new System.Drawing.Point(15, 44);
            this.chkMenu_SaveItem.Name = "chkMenu_SaveItem";
            this.chkMenu_SaveItem.Size = new System.Drawing.Size(350, 20);
            this.chkMenu_SaveItem.TabIndex = 389;
            this.chkMenu_SaveItem.Tag = "Save Selected Item";
            this.chkMenu_SaveItem.Text = "Save Selected Item";
            this.chkMenu_SaveItem.UseVisualStyleBackColor = true;
            this.chkMenu_SaveItem.CheckedChanged += new System.EventHandler(this.chkMenu_SaveItem_CheckedChanged);
            // 
            // chkMenu_PassDown
            // 
            this.chkMenu_PassDown.Location = new System.Drawing.Point(15, 68);
            this.chkMenu_PassDown.Name = "chkMenu_PassDown";
            this.chkMenu_PassDown.Size = new System.Drawing.Size(350, 20);
            this.chkMenu_PassDown.TabIndex = 390;
            this.chkMenu_PassDown.Tag = "Pass Down";
            this.chkMenu_PassDown.Text = "Pass Down";
            this.chkMenu_PassDown.UseVisualStyleBackColor = true;
            this.chkMenu_PassDown.CheckedChanged += new System.EventHandler(this.chkMenu_PassDown_CheckedChanged);
            // 
            // lblMenu_ItemSettings
            // 
            this.lblMenu_ItemSettings.Location = new System.Drawing.Point(10, 113);
            this.lblMenu_ItemSettings.Name = "lblMenu_ItemSettings";
            this.lblMenu_ItemSettings.Size = new System.Drawing.Size(500, 16);
            this.lblMenu_ItemSettings.TabIndex = 391;
            this.lblMenu_ItemSettings.Tag = "Menu Items :";
            this.lblMenu_ItemSettings.Text = "Menu Items :";
            // 
            // lvwMenu
            // 
            this.lvwMenu.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohMenu_No,
            this.cohMenu_ItemName,
            this.cohMenu_Next});
            this.lvwMenu.FullRowSelect = true;
            this.lvwMenu.GridLines = true;
            this.lvwMenu.HideSelection = false;
            this.lvwMenu.Location = new System.Drawing.Point(10, 133);
            this.lvwMenu.MultiSelect = false;
            this.lvwMenu.Name = "lvwMenu";
            this.lvwMenu.Size = new System.Drawing.Size(755, 270);
            this.lvwMenu.TabIndex = 392;
            this.lvwMenu.UseCompatibleStateImageBehavior = false;
            this.lvwMenu.View = System.Windows.Forms.View.Details;
            this.lvwMenu.Controls.Add(new System.Windows.Forms.Label() { Size = System.Drawing.Size.Empty });
            this.lvwMenu.SelectedIndexChanged += new System.EventHandler(this.lvwMenu_SelectedIndexChanged);
            this.lvwMenu.Click += new System.EventHandler(this.lvwMenu_Click);
            this.lvwMenu.MouseDown += new System.Windows.Forms.MouseEventHandler(this.lvwMenu_MouseDown);
            // 
            // cohMenu_No
            // 
            this.cohMenu_No.Tag = "No";
            this.cohMenu_No.Text = "No";
            this.cohMenu_No.Width = 50;
            // 
            // cohMenu_ItemName
            // 
            this.cohMenu_ItemName.Tag = "Item Name";
            this.cohMenu_ItemName.Text = "Item Name";
            this.cohMenu_ItemName.Width = 400;
            // 
            // cohMenu_Next
            // 
            this.cohMenu_Next.Tag = "Next";
            this.cohMenu_Next.Text = "Next";
            this.cohMenu_Next.Width = 280;
            // 
            // btnMenu_Reset
            // 
            this.btnMenu_Reset.Location = new System.Drawing.Point(600, 476);
            this.btnMenu_Reset.Name = "btnMenu_Reset";
            this.btnMenu_Reset.Size = new System.Drawing.Size(165, 26);
            this.btnMenu_Reset.TabIndex = 393;
            this.btnMenu_Reset.Tag = "Reset";
            this.btnMenu_Reset.Text = "Reset";
            this.btnMenu_Reset.UseVisualStyleBackColor = true;
            this.btnMenu_Reset.Click += new System.EventHandler(this.btnMenu_Reset_Click);
            // 
            // panBack_LookUp
            // 
            this.panBack_LookUp.Controls.Add(this.panLookUp);
            this.panBack_LookUp.Location = new System.Drawing.Point(236, 3);
            this.panBack_LookUp.Name = "panBack_LookUp";
            this.panBack_LookUp.Size = new System.Drawing.Size(785, 540);
            this.panBack_LookUp.TabIndex = 394;
            this.panBack_LookUp.Visible = false;
            // 
            // panLookUp
            // 
            this.panLookUp.Controls.Add(this.lblLookUp);
            this.panLookUp.Controls.Add(this.btnGoto_Lookup);
            this.panLookUp.BackColor = System.Drawing.Color.White;
            this.panLookUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panLookUp.Location = new System.Drawing.Point(10, 10);
            this.panLookUp.Name = "panLookUp";
            this.panLookUp.Size = new System.Drawing.Size(760, 520);
            this.panLookUp.TabIndex = 395;
            // 
            // lblLookUp
            // 
            this.lblLookUp.BackColor = System.Drawing.Color.Transparent;
            this.lblLookUp.Location = new System.Drawing.Point(20, 20);
            this.lblLookUp.Name = "lblLookUp";
            this.lblLookUp.Size = new System.Drawing.Size(700, 280);
            this.lblLookUp.TabIndex = 396;
            this.lblLookUp.Text = "Lookup";
            // 
            // btnGoto_Lookup
            // 
            this.btnGoto_Lookup.Location = new System.Drawing.Point(580, 470);
            this.btnGoto_Lookup.Name = "btnGoto_Lookup";
            this.btnGoto_Lookup.Size = new System.Drawing.Size(160, 26);
            this.btnGoto_Lookup.TabIndex = 397;
            this.btnGoto_Lookup.Tag = "Start >>";
            this.btnGoto_Lookup.Text = "Start >>";
            this.btnGoto_Lookup.UseVisualStyleBackColor = true;
            this.btnGoto_Lookup.Click += new System.EventHandler(this.btnGoto_Lookup_Click);
            // 
            // panLookupEdit
            // 
            this.panLookupEdit.Controls.Add(this.tbcLookup);
            this.panLookupEdit.Location = new System.Drawing.Point(236, 3);
            this.panLookupEdit.Name = "panLookupEdit";
            this.panLookupEdit.Size = new System.Drawing.Size(785, 540);
            this.panLookupEdit.TabIndex = 398;
            this.panLookupEdit.Visible = false;
            // 
            // tbcLookup
            // 
            this.tbcLookup.Controls.Add(this.tabLookup);
            this.tbcLookup.Location = new System.Drawing.Point(0, 0);
            this.tbcLookup.Name = "tbcLookup";
            this.tbcLookup.SelectedIndex = 0;
            this.tbcLookup.Size = new System.Drawing.Size(785, 540);
            this.tbcLookup.TabIndex = 399;
            // 
            // tabLookup
            // 
            this.tabLookup.Controls.Add(this.lblLookUp_Number);
            this.tabLookup.Controls.Add(this.cbxLookUp_Number);
            this.tabLookup.Controls.Add(this.gbxLookUp_Properties);
            this.tabLookup.Controls.Add(this.gbxLookUp_Data);
            this.tabLookup.Controls.Add(this.lvwLookup);
            this.tabLookup.Controls.Add(this.lblLookup_msg);
            this.tabLookup.Controls.Add(this.gbxLookUp_Match);
            this.tabLookup.Controls.Add(this.gbxLookUp_Wrong);
            this.tabLookup.Controls.Add(this.btnLookUp_Reset);
            this.tabLookup.Location = new System.Drawing.Point(4, 25);
            this.tabLookup.Name = "tabLookup";
            this.tabLookup.Padding = new System.Windows.Forms.Padding(3);
            this.tabLookup.Size = new System.Drawing.Size(777, 511);
            this.tabLookup.TabIndex = 400;
            this.tabLookup.Text = "1st Lookup File";
            this.tabLookup.UseVisualStyleBackColor = true;
            // 
            // lblLookUp_Number
            // 
            this.lblLookUp_Number.Location = new System.Drawing.Point(10, 13);
            this.lblLookUp_Number.Name = "lblLookUp_Number";
            this.lblLookUp_Number.Size = new System.Drawing.Size(160, 16);
            this.lblLookUp_Number.TabIndex = 401;
            this.lblLookUp_Number.Tag = "Number of Fields :";
            this.lblLookUp_Number.Text = "Number of Fields :";
            // 
            // cbxLookUp_Number
            // 
            this.cbxLookUp_Number.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLookUp_Number.FormattingEnabled = true;
            this.cbxLookUp_Number.Items.AddRange(new object[] {
            "0",
            "1",
            "2",
            "3",
            "4",
            "5",
            "6",
            "7",
            "8"});
            this.cbxLookUp_Number.Location = new System.Drawing.Point(175, 10);
            this.cbxLookUp_Number.Name = "cbxLookUp_Number";
            this.cbxLookUp_Number.Size = new System.Drawing.Size(70, 22);
            this.cbxLookUp_Number.TabIndex = 402;
            this.cbxLookUp_Number.SelectedIndexChanged += new System.EventHandler(this.cbxLookUp_Number_SelectedIndexChanged);
            // 
            // gbxLookUp_Properties
            // 
            this.gbxLookUp_Properties.Controls.Add(this.rdoLookUp_Fix);
            this.gbxLookUp_Properties.Controls.Add(this.rdoLookUp_Delimiter);
            this.gbxLookUp_Properties.Controls.Add(this.cbxLookUp_Delimiter);
            this.gbxLookUp_Properties.Location = new System.Drawing.Point(10, 42);
            this.gbxLookUp_Properties.Name = "gbxLookUp_Properties";
            this.gbxLookUp_Properties.Size = new System.Drawing.Size(370, 85);
            this.gbxLookUp_Properties.TabIndex = 403;
            this.gbxLookUp_Properties.TabStop = false;
            this.gbxLookUp_Properties.Tag = "Record Format";
            this.gbxLookUp_Properties.Text = "Record Format";
            // 
            // rdoLookUp_Fix
            // 
            this.rdoLookUp_Fix.Location = new System.Drawing.Point(15, 24);
            this.rdoLookUp_Fix.Name = "rdoLookUp_Fix";
            this.rdoLookUp_Fix.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Fix.TabIndex = 404;
            this.rdoLookUp_Fix.Tag = "Fixed Length";
            this.rdoLookUp_Fix.Text = "Fixed Length";
            this.rdoLookUp_Fix.UseVisualStyleBackColor = true;
            this.rdoLookUp_Fix.CheckedChanged += new System.EventHandler(this.rdoLookUp_Fix_CheckedChanged);
            // 
            // rdoLookUp_Delimiter
            // 
            this.rdoLookUp_Delimiter.Location = new System.Drawing.Point(15, 52);
            this.rdoLookUp_Delimiter.Name = "rdoLookUp_Delimiter";
            this.rdoLookUp_Delimiter.Size = new System.Drawing.Size(150, 20);
            this.rdoLookUp_Delimiter.TabIndex = 405;
            this.rdoLookUp_Delimiter.Tag = "Delimiter :";
            this.rdoLookUp_Delimiter.Text = "Delimiter :";
            this.rdoLookUp_Delimiter.UseVisualStyleBackColor = true;
            this.rdoLookUp_Delimiter.CheckedChanged += new System.EventHandler(this.rdoLookUp_Fix_CheckedChanged);
            // 
            // cbxLookUp_Delimiter
            // 
            this.cbxLookUp_Delimiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLookUp_Delimiter.FormattingEnabled = true;
            this.cbxLookUp_Delimiter.Items.AddRange(new object[] {
            "00  ",
            "01 ☺",
            "02 ☻",
            "03 ♥",
            "04 ♦",
            "05 ♣",
            "06 ♠",
            "07 •",
            "08 ◘",
            "09 ○",
            "0A ◙",
            "0B ♂",
            "0C ♀",
            "0D ♪",
            "0E ♫",
            "0F ☼",
            "10 ►",
            "11 ◄",
            "12 ↕",
            "13 ‼",
            "14 ¶",
            "15 §",
            "16 ▬",
            "17 ↨",
            "18 ↑",
            "19 ↓",
            "1A →",
            "1B ←",
            "1C ∟",
            "1D ↔",
            "1E ▲",
            "1F ▼",
            "20  ",
            "21 !",
            "22 \"",
            "23 #",
            "24 $",
            "25 %",
            "26 &",
            "27 '",
            "28 (",
            "29 )",
            "2A *",
            "2B +",
            "2C ,",
            "2D -",
            "2E .",
            "2F /",
            "30 0",
            "31 1",
            "32 2",
            "33 3",
            "34 4",
            "35 5",
            "36 6",
            "37 7",
            "38 8",
            "39 9",
            "3A :",
            "3B ;",
            "3C <",
            "3D =",
            "3E >",
            "3F ?",
            "40 @",
            "41 A",
            "42 B",
            "43 C",
            "44 D",
            "45 E",
            "46 F",
            "47 G",
            "48 H",
            "49 I",
            "4A J",
            "4B K",
            "4C L",
            "4D M",
            "4E N",
            "4F O",
            "50 P",
            "51 Q",
            "52 R",
            "53 S",
            "54 T",
            "55 U",
            "56 V",
            "57 W",
            "58 X",
            "59 Y",
            "5A Z",
            "5B [",
            "5C \\",
            "5D ]",
            "5E ^",
            "5F _",
            "60 `",
            "61 a",
            "62 b",
            "63 c",
            "64 d",
            "65 e",
            "66 f",
            "67 g",
            "68 h",
            "69 i",
            "6A j",
            "6B k",
            "6C l",
            "6D m",
            "6E n",
            "6F o",
            "70 p",
            "71 q",
            "72 r",
            "73 s",
            "74 t",
            "75 u",
            "76 v",
            "77 w",
            "78 x",
            "79 y",
            "7A z",
            "7B {",
            "7C |",
            "7D }",
            "7E ~"});
            this.cbxLookUp_Delimiter.Location = new System.Drawing.Point(170, 51);
            this.cbxLookUp_Delimiter.MaxDropDownItems = 20;
            this.cbxLookUp_Delimiter.Name = "cbxLookUp_Delimiter";
            this.cbxLookUp_Delimiter.Size = new System.Drawing.Size(120, 22);
            this.cbxLookUp_Delimiter.TabIndex = 406;
            this.cbxLookUp_Delimiter.SelectedIndexChanged += new System.EventHandler(this.cbxLookUp_Delimiter_SelectedIndexChanged);
            // 
            // gbxLookUp_Data
            // 
            this.gbxLookUp_Data.Controls.Add(this.chkLookUp_OnlyRead);
            this.gbxLookUp_Data.Controls.Add(this.chkLookUp_ShowMessage);
            this.gbxLookUp_Data.Controls.Add(this.chkLookUp_CanbeUpload);
            this.gbxLookUp_Data.Controls.Add(this.chkLookUp_TrimSpace);
            this.gbxLookUp_Data.Location = new System.Drawing.Point(390, 8);
            this.gbxLookUp_Data.Name = "gbxLookUp_Data";
            this.gbxLookUp_Data.Size = new System.Drawing.Size(375, 119);
            this.gbxLookUp_Data.TabIndex = 407;
            this.gbxLookUp_Data.TabStop = false;
            this.gbxLookUp_Data.Tag = "Data";
            this.gbxLookUp_Data.Text = "Data";
            // 
            // chkLookUp_OnlyRead
            // 
            this.chkLookUp_OnlyRead.Location = new System.Drawing.Point(15, 20);
            this.chkLookUp_OnlyRead.Name = "chkLookUp_OnlyRead";
            this.chkLookUp_OnlyRead.Size = new System.Drawing.Size(350, 20);
            this.chkLookUp_OnlyRead.TabIndex = 408;
            this.chkLookUp_OnlyRead.Tag = "Read Data Only Once";
            this.chkLookUp_OnlyRead.Text = "Read Data Only Once";
            this.chkLookUp_OnlyRead.UseVisualStyleBackColor = true;
            this.chkLookUp_OnlyRead.CheckedChanged += new System.EventHandler(this.chkLookUp_OnlyRead_CheckedChanged);
            // 
            // chkLookUp_ShowMessage
            // 
            this.chkLookUp_ShowMessage.Location = new System.Drawing.Point(35, 44);
            this.chkLookUp_ShowMessage.Name = "chkLookUp_ShowMessage";
            this.chkLookUp_ShowMessage.Size = new System.Drawing.Size(330, 20);
            this.chkLookUp_ShowMessage.TabIndex = 409;
            this.chkLookUp_ShowMessage.Tag = "Show Message";
            this.chkLookUp_ShowMessage.Text = "Show Message";
            this.chkLookUp_ShowMessage.UseVisualStyleBackColor = true;
            this.chkLookUp_ShowMessage.CheckedChanged += new System.EventHandler(this.chkLookUp_OnlyRead_CheckedChanged);
            // 
            // chkLookUp_CanbeUpload
            // 
            this.chkLookUp_CanbeUpload.Location = new System.Drawing.Point(15, 68);
            this.chkLookUp_CanbeUpload.Name = "chkLookUp_CanbeUpload";
            this.chkLookUp_CanbeUpload.Size = new System.Drawing.Size(350, 20);
            this.chkLookUp_CanbeUpload.TabIndex = 410;
            this.chkLookUp_CanbeUpload.Tag = "Can Be Uploaded";
            this.chkLookUp_CanbeUpload.Text = "Can Be Uploaded";
            this.chkLookUp_CanbeUpload.UseVisualStyleBackColor = true;
            this.chkLookUp_CanbeUpload.CheckedChanged += new System.EventHandler(this.chkLookUp_CanbeUpload_CheckedChanged);
            // 
            // chkLookUp_TrimSpace
            // 
            this.chkLookUp_TrimSpace.Location = new System.Drawing.Point(15, 92);
            this.chkLookUp_TrimSpace.Name = "chkLookUp_TrimSpace";
            this.chkLookUp_TrimSpace.Size = new System.Drawing.Size(350, 20);
            this.chkLookUp_TrimSpace.TabIndex = 411;
            this.chkLookUp_TrimSpace.Tag = "Trim Spaces";
            this.chkLookUp_TrimSpace.Text = "Trim Spaces";
            this.chkLookUp_TrimSpace.UseVisualStyleBackColor = true;
            this.chkLookUp_TrimSpace.CheckedChanged += new System.EventHandler(this.chkLookUp_TrimSpace_CheckedChanged);
            // 
            // lvwLookup
            // 
            this.lvwLookup.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohLookUp_No,
            this.cohLookUp_Offset,
            this.cohLookUp_Length,
            this.cohLookUp_KeyField});
            this.lvwLookup.FullRowSelect = true;
            this.lvwLookup.GridLines = true;
            this.lvwLookup.HideSelection = false;
            this.lvwLookup.Location = new System.Drawing.Point(10, 135);
            this.lvwLookup.MultiSelect = false;
            this.lvwLookup.Name = "lvwLookup";
            this.lvwLookup.Size = new System.Drawing.Size(420, 220);
            this.lvwLookup.TabIndex = 412;
            this.lvwLookup.UseCompatibleStateImageBehavior = false;
            this.lvwLookup.View = System.Windows.Forms.View.Details;
            this.lvwLookup.Controls.Add(new System.Windows.Forms.Label() { Size = System.Drawing.Size.Empty });
            this.lvwLookup.SelectedIndexChanged += new System.EventHandler(this.lvwLookup_SelectedIndexChanged);
            this.lvwLookup.Click += new System.EventHandler(this.lvwLookup_Click);
            this.lvwLookup.MouseDown += new System.Windows.Forms.MouseEventHandler(this.lvwLookup_MouseDown);
            // 
            // cohLookUp_No
            // 
            this.cohLookUp_No.Tag = "Field";
            this.cohLookUp_No.Text = "Field";
            this.cohLookUp_No.Width = 60;
            // 
            // cohLookUp_Offset
            // 
            this.cohLookUp_Offset.Tag = "Offset";
            this.cohLookUp_Offset.Text = "Offset";
            this.cohLookUp_Offset.Width = 120;
            // 
            // cohLookUp_Length
            // 
            this.cohLookUp_Length.Tag = "Length";
            this.cohLookUp_Length.Text = "Length";
            this.cohLookUp_Length.Width = 120;
            // 
            // cohLookUp_KeyField
            // 
            this.cohLookUp_KeyField.Tag = "Key";
            this.cohLookUp_KeyField.Text = "Key";
            this.cohLookUp_KeyField.Width = 90;
            // 
            // lblLookup_msg
            // 
            this.lblLookup_msg.Location = new System.Drawing.Point(10, 360);
            this.lblLookup_msg.Name = "lblLookup_msg";
            this.lblLookup_msg.Size = new System.Drawing.Size(420, 40);
            this.lblLookup_msg.TabIndex = 413;
            this.lblLookup_msg.Tag = "Click an offset or length to change it; the key field is the one that is searched.";
            this.lblLookup_msg.Text = "Click an offset or length to change it; the key field is the one that is searched.";
            // 
            // gbxLookUp_Match
            // 
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_Continue);
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_ShowWarning);
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_Insert);
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_ShowMessage);
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_ClearScreen);
            this.gbxLookUp_Match.Controls.Add(this.rdoLookUp_ShowClearScreen);
            this.gbxLookUp_Match.Location = new System.Drawing.Point(440, 135);
            this.gbxLookUp_Match.Name = "gbxLookUp_Match";
            this.gbxLookUp_Match.Size = new System.Drawing.Size(325, 195);
            this.gbxLookUp_Match.TabIndex = 414;
            this.gbxLookUp_Match.TabStop = false;
            this.gbxLookUp_Match.Tag = "Input does not match";
            this.gbxLookUp_Match.Text = "Input does not match";
            // 
            // rdoLookUp_Continue
            // 
            this.rdoLookUp_Continue.Location = new System.Drawing.Point(15, 22);
            this.rdoLookUp_Continue.Name = "rdoLookUp_Continue";
            this.rdoLookUp_Continue.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Continue.TabIndex = 415;
            this.rdoLookUp_Continue.Tag = "Continue";
            this.rdoLookUp_Continue.Text = "Continue";
            this.rdoLookUp_Continue.UseVisualStyleBackColor = true;
            this.rdoLookUp_Continue.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // rdoLookUp_ShowWarning
            // 
            this.rdoLookUp_ShowWarning.Location = new System.Drawing.Point(15, 50);
            this.rdoLookUp_ShowWarning.Name = "rdoLookUp_ShowWarning";
            this.rdoLookUp_ShowWarning.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_ShowWarning.TabIndex = 416;
            this.rdoLookUp_ShowWarning.Tag = "Show Warning";
            this.rdoLookUp_ShowWarning.Text = "Show Warning";
            this.rdoLookUp_ShowWarning.UseVisualStyleBackColor = true;
            this.rdoLookUp_ShowWarning.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // rdoLookUp_Insert
            // 
            this.rdoLookUp_Insert.Location = new System.Drawing.Point(15, 78);
            this.rdoLookUp_Insert.Name = "rdoLookUp_Insert";
            this.rdoLookUp_Insert.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Insert.TabIndex = 417;
            this.rdoLookUp_Insert.Tag = "Insert";
            this.rdoLookUp_Insert.Text = "Insert";
            this.rdoLookUp_Insert.UseVisualStyleBackColor = true;
            this.rdoLookUp_Insert.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // rdoLookUp_ShowMessage
            // 
            this.rdoLookUp_ShowMessage.Location = new System.Drawing.Point(15, 106);
            this.rdoLookUp_ShowMessage.Name = "rdoLookUp_ShowMessage";
            this.rdoLookUp_ShowMessage.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_ShowMessage.TabIndex = 418;
            this.rdoLookUp_ShowMessage.Tag = "Show Message";
            this.rdoLookUp_ShowMessage.Text = "Show Message";
            this.rdoLookUp_ShowMessage.UseVisualStyleBackColor = true;
            this.rdoLookUp_ShowMessage.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // rdoLookUp_ClearScreen
            // 
            this.rdoLookUp_ClearScreen.Location = new System.Drawing.Point(15, 134);
            this.rdoLookUp_ClearScreen.Name = "rdoLookUp_ClearScreen";
            this.rdoLookUp_ClearScreen.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_ClearScreen.TabIndex = 419;
            this.rdoLookUp_ClearScreen.Tag = "Clear Screen";
            this.rdoLookUp_ClearScreen.Text = "Clear Screen";
            this.rdoLookUp_ClearScreen.UseVisualStyleBackColor = true;
            this.rdoLookUp_ClearScreen.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // rdoLookUp_ShowClearScreen
            // 
            this.rdoLookUp_ShowClearScreen.Location = new System.Drawing.Point(15, 162);
            this.rdoLookUp_ShowClearScreen.Name = "rdoLookUp_ShowClearScreen";
            this.rdoLookUp_ShowClearScreen.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_ShowClearScreen.TabIndex = 420;
            this.rdoLookUp_ShowClearScreen.Tag = "Show Message and Clear Screen";
            this.rdoLookUp_ShowClearScreen.Text = "Show Message and Clear Screen";
            this.rdoLookUp_ShowClearScreen.UseVisualStyleBackColor = true;
            this.rdoLookUp_ShowClearScreen.CheckedChanged += new System.EventHandler(this.rdoLookUp_DontMatch_CheckedChanged);
            // 
            // gbxLookUp_Wrong
            // 
            this.gbxLookUp_Wrong.Controls.Add(this.rdoLookUp_Stop);
            this.gbxLookUp_Wrong.Controls.Add(this.rdoLookUp_Truncate);
            this.gbxLookUp_Wrong.Controls.Add(this.rdoLookUp_Skip);
            this.gbxLookUp_Wrong.Location = new System.Drawing.Point(440, 338);
            this.gbxLookUp_Wrong.Name = "gbxLookUp_Wrong";
            this.gbxLookUp_Wrong.Size = new System.Drawing.Size(325, 110);
            this.gbxLookUp_Wrong.TabIndex = 421;
            this.gbxLookUp_Wrong.TabStop = false;
            this.gbxLookUp_Wrong.Tag = "Wrong record";
            this.gbxLookUp_Wrong.Text = "Wrong record";
            // 
            // rdoLookUp_Stop
            // 
            this.rdoLookUp_Stop.Location = new System.Drawing.Point(15, 22);
            this.rdoLookUp_Stop.Name = "rdoLookUp_Stop";
            this.rdoLookUp_Stop.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Stop.TabIndex = 422;
            this.rdoLookUp_Stop.Tag = "Stop";
            this.rdoLookUp_Stop.Text = "Stop";
            this.rdoLookUp_Stop.UseVisualStyleBackColor = true;
            this.rdoLookUp_Stop.CheckedChanged += new System.EventHandler(this.rdoLookUp_Record_Wrong_CheckedChanged);
            // 
            // rdoLookUp_Truncate
            // 
            this.rdoLookUp_Truncate.Location = new System.Drawing.Point(15, 50);
            this.rdoLookUp_Truncate.Name = "rdoLookUp_Truncate";
            this.rdoLookUp_Truncate.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Truncate.TabIndex = 423;
            this.rdoLookUp_Truncate.Tag = "Truncate";
            this.rdoLookUp_Truncate.Text = "Truncate";
            this.rdoLookUp_Truncate.UseVisualStyleBackColor = true;
            this.rdoLookUp_Truncate.CheckedChanged += new System.EventHandler(this.rdoLookUp_Record_Wrong_CheckedChanged);
            // 
            // rdoLookUp_Skip
            // 
            this.rdoLookUp_Skip.Location = new System.Drawing.Point(15, 78);
            this.rdoLookUp_Skip.Name = "rdoLookUp_Skip";
            this.rdoLookUp_Skip.Size = new System.Drawing.Size(300, 20);
            this.rdoLookUp_Skip.TabIndex = 424;
            this.rdoLookUp_Skip.Tag = "Skip";
            this.rdoLookUp_Skip.Text = "Skip";
            this.rdoLookUp_Skip.UseVisualStyleBackColor = true;
            this.rdoLookUp_Skip.CheckedChanged += new System.EventHandler(this.rdoLookUp_Record_Wrong_CheckedChanged);
            // 
            // btnLookUp_Reset
            // 
            this.btnLookUp_Reset.Location = new System.Drawing.Point(600, 476);
            this.btnLookUp_Reset.Name = "btnLookUp_Reset";
            this.btnLookUp_Reset.Size = new System.Drawing.Size(165, 26);
            this.btnLookUp_Reset.TabIndex = 425;
            this.btnLookUp_Reset.Tag = "Reset";
            this.btnLookUp_Reset.Text = "Reset";
            this.btnLookUp_Reset.UseVisualStyleBackColor = true;
            this.btnLookUp_Reset.Click += new System.EventHandler(this.btnLookUp_Reset_Click);
            // 
            // panBack_Form
            // 
            this.panBack_Form.Controls.Add(this.panForm);
            this.panBack_Form.Location = new System.Drawing.Point(236, 3);
            this.panBack_Form.Name = "panBack_Form";
            this.panBack_Form.Size = new System.Drawing.Size(785, 540);
            this.panBack_Form.TabIndex = 426;
            this.panBack_Form.Visible = false;
            // 
            // panForm
            // 
            this.panForm.Controls.Add(this.lblForm);
            this.panForm.Controls.Add(this.btnGoto_Form);
            this.panForm.BackColor = System.Drawing.Color.White;
            this.panForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panForm.Location = new System.Drawing.Point(10, 10);
            this.panForm.Name = "panForm";
            this.panForm.Size = new System.Drawing.Size(760, 520);
            this.panForm.TabIndex = 427;
            // 
            // lblForm
            // 
            this.lblForm.BackColor = System.Drawing.Color.Transparent;
            this.lblForm.Location = new System.Drawing.Point(20, 20);
            this.lblForm.Name = "lblForm";
            this.lblForm.Size = new System.Drawing.Size(700, 280);
            this.lblForm.TabIndex = 428;
            this.lblForm.Text = "Form";
            // 
            // btnGoto_Form
            // 
            this.btnGoto_Form.Location = new System.Drawing.Point(580, 470);
            this.btnGoto_Form.Name = "btnGoto_Form";
            this.btnGoto_Form.Size = new System.Drawing.Size(160, 26);
            this.btnGoto_Form.TabIndex = 429;
            this.btnGoto_Form.Tag = "Start >>";
            this.btnGoto_Form.Text = "Start >>";
            this.btnGoto_Form.UseVisualStyleBackColor = true;
            this.btnGoto_Form.Click += new System.EventHandler(this.btnGoto_Form_Click);
            // 
            // panFormEdit
            // 
            this.panFormEdit.Controls.Add(this.tbcFormEdit);
            this.panFormEdit.Location = new System.Drawing.Point(236, 3);
            this.panFormEdit.Name = "panFormEdit";
            this.panFormEdit.Size = new System.Drawing.Size(785, 540);
            this.panFormEdit.TabIndex = 430;
            this.panFormEdit.Visible = false;
            // 
            // tbcFormEdit
            // 
            this.tbcFormEdit.Controls.Add(this.tabForm_Form);
            this.tbcFormEdit.Location = new System.Drawing.Point(0, 0);
            this.tbcFormEdit.Name = "tbcFormEdit";
            this.tbcFormEdit.SelectedIndex = 0;
            this.tbcFormEdit.Size = new System.Drawing.Size(785, 540);
            this.tbcFormEdit.TabIndex = 431;
            // 
            // tabForm_Form
            // 
            this.tabForm_Form.Controls.Add(this.gbxForm_Navigation);
            this.tabForm_Form.Controls.Add(this.gbxForm_Stamp);
            this.tabForm_Form.Controls.Add(this.gbxForm_Lookup);
            this.tabForm_Form.Controls.Add(this.gbxForm_Branch);
            this.tabForm_Form.Controls.Add(this.chkForm_MSQI);
            this.tabForm_Form.Controls.Add(this.lvwForm);
            this.tabForm_Form.Controls.Add(this.btnForm_Reset);
            this.tabForm_Form.Location = new System.Drawing.Point(4, 25);
            this.tabForm_Form.Name = "tabForm_Form";
            this.tabForm_Form.Padding = new System.Windows.Forms.Padding(3);
            this.tabForm_Form.Size = new System.Drawing.Size(777, 511);
            this.tabForm_Form.TabIndex = 432;
            this.tabForm_Form.Text = "Form1";
            this.tabForm_Form.UseVisualStyleBackColor = true;
            // 
            // gbxForm_Navigation
            // 
            this.gbxForm_Navigation.Controls.Add(this.lblForm_ESC);
            this.gbxForm_Navigation.Controls.Add(this.cbxForm_ESC);
            this.gbxForm_Navigation.Controls.Add(this.lblForm_Next);
            this.gbxForm_Navigation.Controls.Add(this.cbxForm_Next);
            this.gbxForm_Navigation.Controls.Add(this.lblForm_Record);
            this.gbxForm_Navigation.Controls.Add(this.cbxForm_Record);
            this.gbxForm_Navigation.Location = new System.Drawing.Point(10, 8);
            this.gbxForm_Navigation.Name = "gbxForm_Navigation";
            this.gbxForm_Navigation.Size = new System.Drawing.Size(250, 115);
            this.gbxForm_Navigation.TabIndex = 433;
            this.gbxForm_Navigation.TabStop = false;
            this.gbxForm_Navigation.Tag = "Navigation";
            this.gbxForm_Navigation.Text = "Navigation";
            // 
            // lblForm_ESC
            // 
            this.lblForm_ESC.Location = new System.Drawing.Point(10, 27);
            this.lblForm_ESC.Name = "lblForm_ESC";
            this.lblForm_ESC.Size = new System.Drawing.Size(80, 16);
            this.lblForm_ESC.TabIndex = 434;
            this.lblForm_ESC.Tag = "ESC :";
            this.lblForm_ESC.Text = "ESC :";
            // 
            // cbxForm_ESC
            // 
            this.cbxForm_ESC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_ESC.FormattingEnabled = true;
            this.cbxForm_ESC.Items.AddRange(new object[] {
            "Main",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_ESC.Location = new System.Drawing.Point(95, 24);
            this.cbxForm_ESC.MaxDropDownItems = 21;
            this.cbxForm_ESC.Name = "cbxForm_ESC";
            this.cbxForm_ESC.Size = new System.Drawing.Size(140, 22);
            this.cbxForm_ESC.TabIndex = 435;
            this.cbxForm_ESC.SelectedIndexChanged += new System.EventHandler(this.cbxForm_ESC_SelectedIndexChanged);
            // 
            // lblForm_Next
            // 
            this.lblForm_Next.Location = new System.Drawing.Point(10, 57);
            this.lblForm_Next.Name = "lblForm_Next";
            this.lblForm_Next.Size = new System.Drawing.Size(80, 16);
            this.lblForm_Next.TabIndex = 436;
            this.lblForm_Next.Tag = "Next :";
            this.lblForm_Next.Text = "Next :";
            // 
            // cbxForm_Next
            // 
            this.cbxForm_Next.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_Next.FormattingEnabled = true;
            this.cbxForm_Next.Items.AddRange(new object[] {
            "Main",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_Next.Location = new System.Drawing.Point(95, 54);
            this.cbxForm_Next.MaxDropDownItems = 21;
            this.cbxForm_Next.Name = "cbxForm_Next";
            this.cbxForm_Next.Size = new System.Drawing.Size(140, 22);
            this.cbxForm_Next.TabIndex = 437;
            this.cbxForm_Next.SelectedIndexChanged += new System.EventHandler(this.cbxForm_Next_SelectedIndexChanged);
            // 
            // lblForm_Record
            // 
            this.lblForm_Record.Location = new System.Drawing.Point(10, 87);
            this.lblForm_Record.Name = "lblForm_Record";
            this.lblForm_Record.Size = new System.Drawing.Size(80, 16);
            this.lblForm_Record.TabIndex = 438;
            this.lblForm_Record.Tag = "Record :";
            this.lblForm_Record.Text = "Record :";
            // 
            // cbxForm_Record
            // 
            this.cbxForm_Record.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_Record.FormattingEnabled = true;
            this.cbxForm_Record.Items.AddRange(new object[] {
            "Save",
            "Not Save"});
            this.cbxForm_Record.Location = new System.Drawing.Point(95, 84);
            this.cbxForm_Record.Name = "cbxForm_Record";
            this.cbxForm_Record.Size = new System.Drawing.Size(140, 22);
            this.cbxForm_Record.TabIndex = 439;
            this.cbxForm_Record.SelectedIndexChanged += new System.EventHandler(this.cbxForm_Record_SelectedIndexChanged);
            // 
            // gbxForm_Stamp
            // 
            this.gbxForm_Stamp.Controls.Add(this.rdoForm_Stamp_0);
            this.gbxForm_Stamp.Controls.Add(this.rdoForm_Stamp_1);
            this.gbxForm_Stamp.Controls.Add(this.rdoForm_Stamp_2);
            this.gbxForm_Stamp.Controls.Add(this.btnForm_Stamp);
            this.gbxForm_Stamp.Location = new System.Drawing.Point(270, 8);
            this.gbxForm_Stamp.Name = "gbxForm_Stamp";
            this.gbxForm_Stamp.Size = new System.Drawing.Size(180, 115);
            this.gbxForm_Stamp.TabIndex = 440;
            this.gbxForm_Stamp.TabStop = false;
            this.gbxForm_Stamp.Tag = "Time Stamp";
            this.gbxForm_Stamp.Text = "Time Stamp";
            // 
            // rdoForm_Stamp_0
            // 
            this.rdoForm_Stamp_0.Location = new System.Drawing.Point(10, 20);
            this.rdoForm_Stamp_0.Name = "rdoForm_Stamp_0";
            this.rdoForm_Stamp_0.Size = new System.Drawing.Size(160, 20);
            this.rdoForm_Stamp_0.TabIndex = 441;
            this.rdoForm_Stamp_0.Tag = "None";
            this.rdoForm_Stamp_0.Text = "None";
            this.rdoForm_Stamp_0.UseVisualStyleBackColor = true;
            this.rdoForm_Stamp_0.CheckedChanged += new System.EventHandler(this.rdoForm_Stamp_CheckedChanged);
            // 
            // rdoForm_Stamp_1
            // 
            this.rdoForm_Stamp_1.Location = new System.Drawing.Point(10, 42);
            this.rdoForm_Stamp_1.Name = "rdoForm_Stamp_1";
            this.rdoForm_Stamp_1.Size = new System.Drawing.Size(160, 20);
            this.rdoForm_Stamp_1.TabIndex = 442;
            this.rdoForm_Stamp_1.Tag = "Before Data";
            this.rdoForm_Stamp_1.Text = "Before Data";
            this.rdoForm_Stamp_1.UseVisualStyleBackColor = true;
            this.rdoForm_Stamp_1.CheckedChanged += new System.EventHandler(this.rdoForm_Stamp_CheckedChanged);
            // 
            // rdoForm_Stamp_2
            // 
            this.rdoForm_Stamp_2.Location = new System.Drawing.Point(10, 64);
            this.rdoForm_Stamp_2.Name = "rdoForm_Stamp_2";
            this.rdoForm_Stamp_2.Size = new System.Drawing.Size(160, 20);
            this.rdoForm_Stamp_2.TabIndex = 443;
            this.rdoForm_Stamp_2.Tag = "After Data";
            this.rdoForm_Stamp_2.Text = "After Data";
            this.rdoForm_Stamp_2.UseVisualStyleBackColor = true;
            this.rdoForm_Stamp_2.CheckedChanged += new System.EventHandler(this.rdoForm_Stamp_CheckedChanged);
            // 
            // btnForm_Stamp
            // 
            this.btnForm_Stamp.Enabled = false;
            this.btnForm_Stamp.Location = new System.Drawing.Point(10, 85);
            this.btnForm_Stamp.Name = "btnForm_Stamp";
            this.btnForm_Stamp.Size = new System.Drawing.Size(160, 26);
            this.btnForm_Stamp.TabIndex = 444;
            this.btnForm_Stamp.Tag = "Stamp...";
            this.btnForm_Stamp.Text = "Stamp...";
            this.btnForm_Stamp.UseVisualStyleBackColor = true;
            this.btnForm_Stamp.Click += new System.EventHandler(this.btnForm_Stamp_Click);
            // 
            // gbxForm_Lookup
            // 
            this.gbxForm_Lookup.Controls.Add(this.rdoForm_Lookup0);
            this.gbxForm_Lookup.Controls.Add(this.rdoForm_Lookup1);
            this.gbxForm_Lookup.Controls.Add(this.rdoForm_Lookup2);
            this.gbxForm_Lookup.Controls.Add(this.rdoForm_Lookup3);
            this.gbxForm_Lookup.Location = new System.Drawing.Point(460, 8);
            this.gbxForm_Lookup.Name = "gbxForm_Lookup";
            this.gbxForm_Lookup.Size = new System.Drawing.Size(140, 115);
            this.gbxForm_Lookup.TabIndex = 445;
            this.gbxForm_Lookup.TabStop = false;
            this.gbxForm_Lookup.Tag = "Lookup";
            this.gbxForm_Lookup.Text = "Lookup";
            // 
            // rdoForm_Lookup0
            // 
            this.rdoForm_Lookup0.Location = new System.Drawing.Point(10, 20);
            this.rdoForm_Lookup0.Name = "rdoForm_Lookup0";
            this.rdoForm_Lookup0.Size = new System.Drawing.Size(120, 20);
            this.rdoForm_Lookup0.TabIndex = 446;
            this.rdoForm_Lookup0.Tag = "None";
            this.rdoForm_Lookup0.Text = "None";
            this.rdoForm_Lookup0.UseVisualStyleBackColor = true;
            this.rdoForm_Lookup0.CheckedChanged += new System.EventHandler(this.rdoForm_Lookup_CheckedChanged);
            // 
            // rdoForm_Lookup1
            // 
            this.rdoForm_Lookup1.Location = new System.Drawing.Point(10, 42);
            this.rdoForm_Lookup1.Name = "rdoForm_Lookup1";
            this.rdoForm_Lookup1.Size = new System.Drawing.Size(120, 20);
            this.rdoForm_Lookup1.TabIndex = 447;
            this.rdoForm_Lookup1.Tag = "Lookup 1";
            this.rdoForm_Lookup1.Text = "Lookup 1";
            this.rdoForm_Lookup1.UseVisualStyleBackColor = true;
            this.rdoForm_Lookup1.CheckedChanged += new System.EventHandler(this.rdoForm_Lookup_CheckedChanged);
            // 
            // rdoForm_Lookup2
            // 
            this.rdoForm_Lookup2.Location = new System.Drawing.Point(10, 64);
            this.rdoForm_Lookup2.Name = "rdoForm_Lookup2";
            this.rdoForm_Lookup2.Size = new System.Drawing.Size(120, 20);
            this.rdoForm_Lookup2.TabIndex = 448;
            this.rdoForm_Lookup2.Tag = "Lookup 2";
            this.rdoForm_Lookup2.Text = "Lookup 2";
            this.rdoForm_Lookup2.UseVisualStyleBackColor = true;
            this.rdoForm_Lookup2.CheckedChanged += new System.EventHandler(this.rdoForm_Lookup_CheckedChanged);
            // 
            // rdoForm_Lookup3
            // 
            this.rdoForm_Lookup3.Location = new System.Drawing.Point(10, 86);
            this.rdoForm_Lookup3.Name = "rdoForm_Lookup3";
            this.rdoForm_Lookup3.Size = new System.Drawing.Size(120, 20);
            this.rdoForm_Lookup3.TabIndex = 449;
            this.rdoForm_Lookup3.Tag = "Lookup 3";
            this.rdoForm_Lookup3.Text = "Lookup 3";
            this.rdoForm_Lookup3.UseVisualStyleBackColor = true;
            this.rdoForm_Lookup3.CheckedChanged += new System.EventHandler(this.rdoForm_Lookup_CheckedChanged);
            // 
            // gbxForm_Branch
            // 
            this.gbxForm_Branch.Controls.Add(this.lblForm_FN1);
            this.gbxForm_Branch.Controls.Add(this.cbxForm_FN1);
            this.gbxForm_Branch.Controls.Add(this.lblForm_FN2);
            this.gbxForm_Branch.Controls.Add(this.cbxForm_FN2);
            this.gbxForm_Branch.Controls.Add(this.lblForm_FN3);
            this.gbxForm_Branch.Controls.Add(this.cbxForm_FN3);
            this.gbxForm_Branch.Controls.Add(this.lblForm_FN4);
            this.gbxForm_Branch.Controls.Add(this.cbxForm_FN4);
            this.gbxForm_Branch.Location = new System.Drawing.Point(610, 8);
            this.gbxForm_Branch.Name = "gbxForm_Branch";
            this.gbxForm_Branch.Size = new System.Drawing.Size(155, 115);
            this.gbxForm_Branch.TabIndex = 450;
            this.gbxForm_Branch.TabStop = false;
            this.gbxForm_Branch.Tag = "Branch";
            this.gbxForm_Branch.Text = "Branch";
            // 
            // lblForm_FN1
            // 
            this.lblForm_FN1.Location = new System.Drawing.Point(8, 21);
            this.lblForm_FN1.Name = "lblForm_FN1";
            this.lblForm_FN1.Size = new System.Drawing.Size(40, 16);
            this.lblForm_FN1.TabIndex = 451;
            this.lblForm_FN1.Tag = "F1 :";
            this.lblForm_FN1.Text = "F1 :";
            // 
            // cbxForm_FN1
            // 
            this.cbxForm_FN1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_FN1.FormattingEnabled = true;
            this.cbxForm_FN1.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_FN1.Location = new System.Drawing.Point(50, 18);
            this.cbxForm_FN1.MaxDropDownItems = 21;
            this.cbxForm_FN1.Name = "cbxForm_FN1";
            this.cbxForm_FN1.Size = new System.Drawing.Size(95, 22);
            this.cbxForm_FN1.TabIndex = 452;
            this.cbxForm_FN1.SelectedIndexChanged += new System.EventHandler(this.cbxForm_FN_SelectedIndexChanged);
            // 
            // lblForm_FN2
            // 
            this.lblForm_FN2.Location = new System.Drawing.Point(8, 44);
            this.lblForm_FN2.Name = "lblForm_FN2";
            this.lblForm_FN2.Size = new System.Drawing.Size(40, 16);
            this.lblForm_FN2.TabIndex = 453;
            this.lblForm_FN2.Tag = "F2 :";
            this.lblForm_FN2.Text = "F2 :";
            // 
            // cbxForm_FN2
            // 
            this.cbxForm_FN2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_FN2.FormattingEnabled = true;
            this.cbxForm_FN2.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_FN2.Location = new System.Drawing.Point(50, 41);
            this.cbxForm_FN2.MaxDropDownItems = 21;
            this.cbxForm_FN2.Name = "cbxForm_FN2";
            this.cbxForm_FN2.Size = new System.Drawing.Size(95, 22);
            this.cbxForm_FN2.TabIndex = 454;
            this.cbxForm_FN2.SelectedIndexChanged += new System.EventHandler(this.cbxForm_FN_SelectedIndexChanged);
            // 
            // lblForm_FN3
            // 
            this.lblForm_FN3.Location = new System.Drawing.Point(8, 67);
            this.lblForm_FN3.Name = "lblForm_FN3";
            this.lblForm_FN3.Size = new System.Drawing.Size(40, 16);
            this.lblForm_FN3.TabIndex = 455;
            this.lblForm_FN3.Tag = "F3 :";
            this.lblForm_FN3.Text = "F3 :";
            // 
            // cbxForm_FN3
            // 
            this.cbxForm_FN3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_FN3.FormattingEnabled = true;
            this.cbxForm_FN3.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_FN3.Location = new System.Drawing.Point(50, 64);
            this.cbxForm_FN3.MaxDropDownItems = 21;
            this.cbxForm_FN3.Name = "cbxForm_FN3";
            this.cbxForm_FN3.Size = new System.Drawing.Size(95, 22);
            this.cbxForm_FN3.TabIndex = 456;
            this.cbxForm_FN3.SelectedIndexChanged += new System.EventHandler(this.cbxForm_FN_SelectedIndexChanged);
            // 
            // lblForm_FN4
            // 
            this.lblForm_FN4.Location = new System.Drawing.Point(8, 90);
            this.lblForm_FN4.Name = "lblForm_FN4";
            this.lblForm_FN4.Size = new System.Drawing.Size(40, 16);
            this.lblForm_FN4.TabIndex = 457;
            this.lblForm_FN4.Tag = "F4 :";
            this.lblForm_FN4.Text = "F4 :";
            // 
            // cbxForm_FN4
            // 
            this.cbxForm_FN4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxForm_FN4.FormattingEnabled = true;
            this.cbxForm_FN4.Items.AddRange(new object[] {
            "Nil",
            "Form 1",
            "Form 2",
            "Form 3",
            "Form 4",
            "Form 5",
            "Form 6",
            "Form 7",
            "Form 8",
            "Form 9",
            "Form 10",
            "Menu 1",
            "Menu 2",
            "Menu 3",
            "Menu 4",
            "Menu 5",
            "Menu 6",
            "Menu 7",
            "Menu 8",
            "Menu 9",
            "Menu 10"});
            this.cbxForm_FN4.Location = new System.Drawing.Point(50, 87);
            this.cbxForm_FN4.MaxDropDownItems = 21;
            this.cbxForm_FN4.Name = "cbxForm_FN4";
            this.cbxForm_FN4.Size = new System.Drawing.Size(95, 22);
            this.cbxForm_FN4.TabIndex = 458;
            this.cbxForm_FN4.SelectedIndexChanged += new System.EventHandler(this.cbxForm_FN_SelectedIndexChanged);
            // 
            // chkForm_MSQI
            // 
            this.chkForm_MSQI.Location = new System.Drawing.Point(10, 133);
            this.chkForm_MSQI.Name = "chkForm_MSQI";
            this.chkForm_MSQI.Size = new System.Drawing.Size(300, 20);
            this.chkForm_MSQI.TabIndex = 459;
            this.chkForm_MSQI.Tag = "MSQI";
            this.chkForm_MSQI.Text = "MSQI";
            this.chkForm_MSQI.UseVisualStyleBackColor = true;
            this.chkForm_MSQI.CheckedChanged += new System.EventHandler(this.cbxForm_FN_SelectedIndexChanged);
            // 
            // lvwForm
            // 
            this.lvwForm.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.cohForm_No,
            this.cohForm_DataType,
            this.cohForm_Prompt,
            this.cohForm_InputType,
            this.cohForm_Min,
            this.cohForm_Max,
            this.cohForm_Variables,
            this.cohZero});
            this.lvwForm.FullRowSelect = true;
            this.lvwForm.GridLines = true;
            this.lvwForm.HideSelection = false;
            this.lvwForm.Items.AddRange(new System.Windows.Forms.ListViewItem[] {
            listViewItem18,
            listViewItem19,
            listViewItem20,
            listViewItem21,
            listViewItem22,
            listViewItem23,
            listViewItem24,
            listViewItem25});
            this.lvwForm.Location = new System.Drawing.Point(10, 158);
            this.lvwForm.MultiSelect = false;
            this.lvwForm.Name = "lvwForm";
            this.lvwForm.Scrollable = false;
            this.lvwForm.Size = new System.Drawing.Size(755, 215);
            this.lvwForm.TabIndex = 460;
            this.lvwForm.UseCompatibleStateImageBehavior = false;
            this.lvwForm.View = System.Windows.Forms.View.Details;
            this.lvwForm.SelectedIndexChanged += new System.EventHandler(this.lvwForm_SelectedIndexChanged);
            this.lvwForm.Click += new System.EventHandler(this.lvwForm_Click);
            this.lvwForm.MouseDown += new System.Windows.Forms.MouseEventHandler(this.lvwForm_MouseDown);
            // 
            // cohForm_No
            // 
            this.cohForm_No.Tag = "No";
            this.cohForm_No.Text = "No";
            this.cohForm_No.Width = 40;
            // 
            // cohForm_DataType
            // 
            this.cohForm_DataType.Tag = "Data Type";
            this.cohForm_DataType.Text = "Data Type";
            this.cohForm_DataType.Width = 115;
            // 
            // cohForm_Prompt
            // 
            this.cohForm_Prompt.Tag = "Prompt";
            this.cohForm_Prompt.Text = "Prompt";
            this.cohForm_Prompt.Width = 190;
            // 
            // cohForm_InputType
            // 
            this.cohForm_InputType.Tag = "Input";
            this.cohForm_InputType.Text = "Input";
            this.cohForm_InputType.Width = 80;
            // 
            // cohForm_Min
            // 
            this.cohForm_Min.Tag = "Min";
            this.cohForm_Min.Text = "Min";
            this.cohForm_Min.Width = 55;
            // 
            // cohForm_Max
            // 
            this.cohForm_Max.Tag = "Max";
            this.cohForm_Max.Text = "Max";
            this.cohForm_Max.Width = 55;
            // 
            // cohForm_Variables
            // 
            this.cohForm_Variables.Text = "Variables";
            this.cohForm_Variables.Width = 110;
            // 
            // cohZero
            // 
            this.cohZero.Text = "";
            this.cohZero.Width = 100;
            // 
            // btnForm_Reset
            // 
            this.btnForm_Reset.Location = new System.Drawing.Point(600, 476);
            this.btnForm_Reset.Name = "btnForm_Reset";
            this.btnForm_Reset.Size = new System.Drawing.Size(165, 26);
            this.btnForm_Reset.TabIndex = 461;
            this.btnForm_Reset.Tag = "Reset";
            this.btnForm_Reset.Text = "Reset";
            this.btnForm_Reset.UseVisualStyleBackColor = true;
            this.btnForm_Reset.Click += new System.EventHandler(this.btnForm_Reset_Click);
            // 
            // panTitle
            // 
            this.panTitle.Controls.Add(this.pcxLogo);
            this.panTitle.Controls.Add(this.lblTitle);
            this.panTitle.Controls.Add(this.pcxUnderLine_1);
            this.panTitle.Controls.Add(this.cbxLanguage);
            this.panTitle.Controls.Add(this.pcxUnderLine_2);
            this.panTitle.Controls.Add(this.pcxUnderLine);
            this.panTitle.BackColor = System.Drawing.Color.White;
            this.panTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.panTitle.Name = "panTitle";
            this.panTitle.Size = new System.Drawing.Size(1024, 60);
            this.panTitle.TabIndex = 462;
            // 
            // pcxLogo
            // 
            this.pcxLogo.Location = new System.Drawing.Point(10, 6);
            this.pcxLogo.Name = "pcxLogo";
            this.pcxLogo.Size = new System.Drawing.Size(48, 48);
            this.pcxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pcxLogo.TabIndex = 463;
            this.pcxLogo.TabStop = false;
            // 
            // lblTitle
            // 
            this.lblTitle.Font = new System.Drawing.Font("Verdana", 15.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblTitle.Location = new System.Drawing.Point(66, 14);
            this.lblTitle.Name = "lblTitle";
            this.lblTitle.Size = new System.Drawing.Size(600, 30);
            this.lblTitle.TabIndex = 464;
            this.lblTitle.Tag = "Application Generator";
            this.lblTitle.Text = "Application Generator";
            // 
            // pcxUnderLine_1
            // 
            this.pcxUnderLine_1.BackColor = System.Drawing.Color.Gray;
            this.pcxUnderLine_1.Location = new System.Drawing.Point(760, 8);
            this.pcxUnderLine_1.Name = "pcxUnderLine_1";
            this.pcxUnderLine_1.Size = new System.Drawing.Size(250, 1);
            this.pcxUnderLine_1.TabIndex = 465;
            this.pcxUnderLine_1.TabStop = false;
            // 
            // cbxLanguage
            // 
            this.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbxLanguage.FormattingEnabled = true;
            this.cbxLanguage.Location = new System.Drawing.Point(760, 18);
            this.cbxLanguage.Name = "cbxLanguage";
            this.cbxLanguage.Size = new System.Drawing.Size(250, 22);
            this.cbxLanguage.TabIndex = 466;
            this.cbxLanguage.SelectedIndexChanged += new System.EventHandler(this.cbxLanguage_SelectedIndexChanged);
            this.cbxLanguage.MouseDown += new System.Windows.Forms.MouseEventHandler(this.cbxLanguage_MouseDown);
            // 
            // pcxUnderLine_2
            // 
            this.pcxUnderLine_2.BackColor = System.Drawing.Color.Gray;
            this.pcxUnderLine_2.Location = new System.Drawing.Point(760, 48);
            this.pcxUnderLine_2.Name = "pcxUnderLine_2";
            this.pcxUnderLine_2.Size = new System.Drawing.Size(250, 1);
            this.pcxUnderLine_2.TabIndex = 467;
            this.pcxUnderLine_2.TabStop = false;
            // 
            // pcxUnderLine
            // 
            this.pcxUnderLine.BackColor = System.Drawing.Color.RoyalBlue;
            this.pcxUnderLine.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.pcxUnderLine.Location = new System.Drawing.Point(0, 58);
            this.pcxUnderLine.Name = "pcxUnderLine";
            this.pcxUnderLine.Size = new System.Drawing.Size(1024, 2);
            this.pcxUnderLine.TabIndex = 468;
            this.pcxUnderLine.TabStop = false;
            // 
            // tspMain
            // 
            this.tspMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tspMain_New,
            this.tspMain_Open,
            this.tspMain_Save,
            this.tspSep1,
            this.tspMain_Application,
            this.tspMain_SendLookup,
            this.tspMain_LoadFile,
            this.tspSep2,
            this.tspMain_About,
            this.toolStripLabel1});
            this.tspMain.Location = new System.Drawing.Point(0, 24);
            this.tspMain.Name = "tspMain";
            this.tspMain.Size = new System.Drawing.Size(1024, 25);
            this.tspMain.TabIndex = 469;
            // 
            // tspMain_New
            // 
            this.tspMain_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_New.Name = "tspMain_New";
            this.tspMain_New.Size = new System.Drawing.Size(23, 22);
            this.tspMain_New.Tag = "New";
            this.tspMain_New.Text = "New";
            this.tspMain_New.Click += new System.EventHandler(this.tspMain_New_Click);
            // 
            // tspMain_Open
            // 
            this.tspMain_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_Open.Name = "tspMain_Open";
            this.tspMain_Open.Size = new System.Drawing.Size(23, 22);
            this.tspMain_Open.Tag = "Open";
            this.tspMain_Open.Text = "Open";
            this.tspMain_Open.Click += new System.EventHandler(this.tspMain_Open_Click);
            // 
            // tspMain_Save
            // 
            this.tspMain_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_Save.Enabled = false;
            this.tspMain_Save.Name = "tspMain_Save";
            this.tspMain_Save.Size = new System.Drawing.Size(23, 22);
            this.tspMain_Save.Tag = "Save";
            this.tspMain_Save.Text = "Save";
            this.tspMain_Save.Click += new System.EventHandler(this.tspMain_Save_Click);
            // 
            // tspSep1
            // 
            this.tspSep1.Size = new System.Drawing.Size(177, 6);
            // 
            // tspMain_Application
            // 
            this.tspMain_Application.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_Application.Name = "tspMain_Application";
            this.tspMain_Application.Size = new System.Drawing.Size(23, 22);
            this.tspMain_Application.Tag = "Send Application";
            this.tspMain_Application.Text = "Send Application";
            this.tspMain_Application.Click += new System.EventHandler(this.tspMain_Application_Click);
            // 
            // tspMain_SendLookup
            // 
            this.tspMain_SendLookup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_SendLookup.Name = "tspMain_SendLookup";
            this.tspMain_SendLookup.Size = new System.Drawing.Size(23, 22);
            this.tspMain_SendLookup.Tag = "Send Lookup";
            this.tspMain_SendLookup.Text = "Send Lookup";
            this.tspMain_SendLookup.Click += new System.EventHandler(this.tspMain_SendLookup_Click);
            // 
            // tspMain_LoadFile
            // 
            this.tspMain_LoadFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_LoadFile.Name = "tspMain_LoadFile";
            this.tspMain_LoadFile.Size = new System.Drawing.Size(23, 22);
            this.tspMain_LoadFile.Tag = "Load Data";
            this.tspMain_LoadFile.Text = "Load Data";
            this.tspMain_LoadFile.Click += new System.EventHandler(this.tspMain_LoadFile_Click);
            // 
            // tspSep2
            // 
            this.tspSep2.Size = new System.Drawing.Size(177, 6);
            // 
            // tspMain_About
            // 
            this.tspMain_About.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tspMain_About.Name = "tspMain_About";
            this.tspMain_About.Size = new System.Drawing.Size(23, 22);
            this.tspMain_About.Tag = "About";
            this.tspMain_About.Text = "About";
            this.tspMain_About.Click += new System.EventHandler(this.tspMain_About_Click);
            // 
            // toolStripLabel1
            // 
            this.toolStripLabel1.Name = "toolStripLabel1";
            this.toolStripLabel1.Size = new System.Drawing.Size(23, 22);
            this.toolStripLabel1.Text = "";
            // 
            // sspMain
            // 
            this.sspMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tssClock,
            this.tsbMain});
            this.sspMain.Location = new System.Drawing.Point(0, 718);
            this.sspMain.Name = "sspMain";
            this.sspMain.Size = new System.Drawing.Size(1024, 22);
            this.sspMain.TabIndex = 470;
            // 
            // tssClock
            // 
            this.tssClock.AutoSize = false;
            this.tssClock.Name = "tssClock";
            this.tssClock.Size = new System.Drawing.Size(160, 17);
            this.tssClock.Text = "";
            // 
            // tsbMain
            // 
            this.tsbMain.Name = "tsbMain";
            this.tsbMain.Size = new System.Drawing.Size(200, 16);
            // 
            // mspMain
            // 
            this.mspMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmFile,
            this.tsmTools,
            this.toolsToolStripMenuItem,
            this.tsmHelp});
            this.mspMain.Location = new System.Drawing.Point(0, 0);
            this.mspMain.Name = "mspMain";
            this.mspMain.Size = new System.Drawing.Size(1024, 24);
            this.mspMain.TabIndex = 471;
            // 
            // tsmFile
            // 
            this.tsmFile.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmFile_New,
            this.tsmFile_Open,
            this.tsmFile_Save,
            this.tsmFile_SaveAs,
            this.tsmSplit_2,
            this.tsmFile_Exit});
            this.tsmFile.Name = "tsmFile";
            this.tsmFile.Size = new System.Drawing.Size(180, 22);
            this.tsmFile.Tag = "&File";
            this.tsmFile.Text = "&File";
            // 
            // tsmFile_New
            // 
            this.tsmFile_New.Name = "tsmFile_New";
            this.tsmFile_New.Size = new System.Drawing.Size(180, 22);
            this.tsmFile_New.Tag = "&New";
            this.tsmFile_New.Text = "&New";
            this.tsmFile_New.Click += new System.EventHandler(this.tsmFile_New_Click);
            // 
            // tsmFile_Open
            // 
            this.tsmFile_Open.Name = "tsmFile_Open";
            this.tsmFile_Open.Size = new System.Drawing.Size(180, 22);
            this.tsmFile_Open.Tag = "&Open...";
            this.tsmFile_Open.Text = "&Open...";
            this.tsmFile_Open.Click += new System.EventHandler(this.tsmFile_Open_Click);
            // 
            // tsmFile_Save
            // 
            this.tsmFile_Save.Enabled = false;
            this.tsmFile_Save.Name = "tsmFile_Save";
            this.tsmFile_Save.Size = new System.Drawing.Size(180, 22);
            this.tsmFile_Save.Tag = "&Save";
            this.tsmFile_Save.Text = "&Save";
            this.tsmFile_Save.Click += new System.EventHandler(this.tsmFile_Save_Click);
            // 
            // tsmFile_SaveAs
            // 
            this.tsmFile_SaveAs.Name = "tsmFile_SaveAs";
            this.tsmFile_SaveAs.Size = new System.Drawing.Size(180, 22);
            this.tsmFile_SaveAs.Tag = "Save &As...";
            this.tsmFile_SaveAs.Text = "Save &As...";
            this.tsmFile_SaveAs.Click += new System.EventHandler(this.tsmFile_SaveAs_Click);
            // 
            // tsmSplit_2
            // 
            this.tsmSplit_2.Size = new System.Drawing.Size(177, 6);
            // 
            // tsmFile_Exit
            // 
            this.tsmFile_Exit.Name = "tsmFile_Exit";
            this.tsmFile_Exit.Size = new System.Drawing.Size(180, 22);
            this.tsmFile_Exit.Tag = "E&xit";
            this.tsmFile_Exit.Text = "E&xit";
            this.tsmFile_Exit.Click += new System.EventHandler(this.tsmFile_Exit_Click);
            // 
            // tsmTools
            // 
            this.tsmTools.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmTransfer_SendProgram,
            this.tsmTransfer_SendApplication,
            this.tsmTransfer_RecvApplication,
            this.tsmSplit_3,
            this.tsmTransfer_SendLookup,
            this.tsmTransfer_DirectlLinkData});
            this.tsmTools.Name = "tsmTools";
            this.tsmTools.Size = new System.Drawing.Size(180, 22);
            this.tsmTools.Tag = "&Transfer";
            this.tsmTools.Text = "&Transfer";
            // 
            // tsmTransfer_SendProgram
            // 
            this.tsmTransfer_SendProgram.Name = "tsmTransfer_SendProgram";
            this.tsmTransfer_SendProgram.Size = new System.Drawing.Size(180, 22);
            this.tsmTransfer_SendProgram.Tag = "Send Program";
            this.tsmTransfer_SendProgram.Text = "Send Program";
            this.tsmTransfer_SendProgram.Visible = false;
            this.tsmTransfer_SendProgram.Click += new System.EventHandler(this.tsmTransfer_SendProgram_Click);
            // 
            // tsmTransfer_SendApplication
            // 
            this.tsmTransfer_SendApplication.Name = "tsmTransfer_SendApplication";
            this.tsmTransfer_SendApplication.Size = new System.Drawing.Size(180, 22);
            this.tsmTransfer_SendApplication.Tag = "Send Application";
            this.tsmTransfer_SendApplication.Text = "Send Application";
            this.tsmTransfer_SendApplication.Click += new System.EventHandler(this.tsmTransfer_SendApplication_Click);
            // 
            // tsmTransfer_RecvApplication
            // 
            this.tsmTransfer_RecvApplication.Name = "tsmTransfer_RecvApplication";
            this.tsmTransfer_RecvApplication.Size = new System.Drawing.Size(180, 22);
            this.tsmTransfer_RecvApplication.Tag = "Receive Application";
            this.tsmTransfer_RecvApplication.Text = "Receive Application";
            this.tsmTransfer_RecvApplication.Click += new System.EventHandler(this.tsmTransfer_RecvApplication_Click);
            // 
            // tsmSplit_3
            // 
            this.tsmSplit_3.Size = new System.Drawing.Size(177, 6);
            // 
            // tsmTransfer_SendLookup
            // 
            this.tsmTransfer_SendLookup.Name = "tsmTransfer_SendLookup";
            this.tsmTransfer_SendLookup.Size = new System.Drawing.Size(180, 22);
            this.tsmTransfer_SendLookup.Tag = "Send Lookup File";
            this.tsmTransfer_SendLookup.Text = "Send Lookup File";
            this.tsmTransfer_SendLookup.Click += new System.EventHandler(this.tsmTransfer_SendLookup_Click);
            // 
            // tsmTransfer_DirectlLinkData
            // 
            this.tsmTransfer_DirectlLinkData.Name = "tsmTransfer_DirectlLinkData";
            this.tsmTransfer_DirectlLinkData.Size = new System.Drawing.Size(180, 22);
            this.tsmTransfer_DirectlLinkData.Tag = "Load Data File";
            this.tsmTransfer_DirectlLinkData.Text = "Load Data File";
            this.tsmTransfer_DirectlLinkData.Click += new System.EventHandler(this.tsmTransfer_DirectlLinkData_Click);
            // 
            // toolsToolStripMenuItem
            // 
            this.toolsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmTools_Simulator});
            this.toolsToolStripMenuItem.Name = "toolsToolStripMenuItem";
            this.toolsToolStripMenuItem.Size = new System.Drawing.Size(180, 22);
            this.toolsToolStripMenuItem.Tag = "T&ools";
            this.toolsToolStripMenuItem.Text = "T&ools";
            // 
            // tsmTools_Simulator
            // 
            this.tsmTools_Simulator.Name = "tsmTools_Simulator";
            this.tsmTools_Simulator.Size = new System.Drawing.Size(180, 22);
            this.tsmTools_Simulator.Tag = "Simulator";
            this.tsmTools_Simulator.Text = "Simulator";
            this.tsmTools_Simulator.Click += new System.EventHandler(this.tsmTools_Simulator_Click);
            // 
            // tsmHelp
            // 
            this.tsmHelp.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmHelp_About});
            this.tsmHelp.Name = "tsmHelp";
            this.tsmHelp.Size = new System.Drawing.Size(180, 22);
            this.tsmHelp.Tag = "&Help";
            this.tsmHelp.Text = "&Help";
            // 
            // tsmHelp_About
            // 
            this.tsmHelp_About.Name = "tsmHelp_About";
            this.tsmHelp_About.Size = new System.Drawing.Size(180, 22);
            this.tsmHelp_About.Tag = "&About";
            this.tsmHelp_About.Text = "&About";
            this.tsmHelp_About.Click += new System.EventHandler(this.tsmHelp_About_Click);
            // 
            // tmrClock
            // 
            this.tmrClock.Interval = 1000;
            this.tmrClock.Tick += new System.EventHandler(this.tmrClock_Tick);
            // 
            // imlMain
            // 
            this.imlMain.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
            this.imlMain.ImageSize = new System.Drawing.Size(16, 16);
            this.imlMain.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 14F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1024, 680);
            this.Controls.Add(this.panMain);
            this.Controls.Add(this.panTitle);
            this.Controls.Add(this.tspMain);
            this.Controls.Add(this.sspMain);
            this.Controls.Add(this.mspMain);
            this.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MainMenuStrip = this.mspMain;
            this.MaximizeBox = false;
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "RenraTro";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMain_FormClosing);
            this.mspMain.ResumeLayout(false);
            this.mspMain.PerformLayout();
            this.sspMain.ResumeLayout(false);
            this.sspMain.PerformLayout();
            this.tspMain.ResumeLayout(false);
            this.tspMain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine_2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUnderLine_1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLogo)).EndInit();
            this.panTitle.ResumeLayout(false);
            this.panTitle.PerformLayout();
            this.gbxForm_Branch.ResumeLayout(false);
            this.gbxForm_Branch.PerformLayout();
            this.gbxForm_Lookup.ResumeLayout(false);
            this.gbxForm_Lookup.PerformLayout();
            this.gbxForm_Stamp.ResumeLayout(false);
            this.gbxForm_Stamp.PerformLayout();
            this.gbxForm_Navigation.ResumeLayout(false);
            this.gbxForm_Navigation.PerformLayout();
            this.tabForm_Form.ResumeLayout(false);
            this.tabForm_Form.PerformLayout();
            this.tbcFormEdit.ResumeLayout(false);
            this.panFormEdit.ResumeLayout(false);
            this.panForm.ResumeLayout(false);
            this.panForm.PerformLayout();
            this.panBack_Form.ResumeLayout(false);
            this.gbxLookUp_Wrong.ResumeLayout(false);
            this.gbxLookUp_Wrong.PerformLayout();
            this.gbxLookUp_Match.ResumeLayout(false);
            this.gbxLookUp_Match.PerformLayout();
            this.gbxLookUp_Data.ResumeLayout(false);
            this.gbxLookUp_Data.PerformLayout();
            this.gbxLookUp_Properties.ResumeLayout(false);
            this.gbxLookUp_Properties.PerformLayout();
            this.tabLookup.ResumeLayout(false);
            this.tabLookup.PerformLayout();
            this.tbcLookup.ResumeLayout(false);
            this.panLookupEdit.ResumeLayout(false);
            this.panLookUp.ResumeLayout(false);
            this.panLookUp.PerformLayout();
            this.panBack_LookUp.ResumeLayout(false);
            this.gbxMenu_Data.ResumeLayout(false);
            this.gbxMenu_Data.PerformLayout();
            this.gbxMenu_Properites.ResumeLayout(false);
            this.gbxMenu_Properites.PerformLayout();
            this.tabMenu.ResumeLayout(false);
            this.tabMenu.PerformLayout();
            this.tbcMenu.ResumeLayout(false);
            this.panMenuEdit.ResumeLayout(false);
            this.panMenu.ResumeLayout(false);
            this.panMenu.PerformLayout();
            this.panBack_Menu.ResumeLayout(false);
            this.panLaser_Preamble.ResumeLayout(false);
            this.panLaser_Preamble.PerformLayout();
            this.panLTelepen_Image.ResumeLayout(false);
            this.gbxLTelepen.ResumeLayout(false);
            this.gbxLTelepen.PerformLayout();
            this.panLaser_Telepen.ResumeLayout(false);
            this.panLaser_Telepen.PerformLayout();
            this.panLMartix25_Image.ResumeLayout(false);
            this.panLMartix25_Image.PerformLayout();
            this.gbxLMatrix25.ResumeLayout(false);
            this.gbxLMatrix25.PerformLayout();
            this.panLaser_Martix25.ResumeLayout(false);
            this.panLaser_Martix25.PerformLayout();
            this.panLC11_Image.ResumeLayout(false);
            this.panLC11_Image.PerformLayout();
            this.gbxLC11.ResumeLayout(false);
            this.gbxLC11.PerformLayout();
            this.panLaser_C11.ResumeLayout(false);
            this.panLaser_C11.PerformLayout();
            this.panLRSS14E_Image.ResumeLayout(false);
            this.gbxLRSS14E.ResumeLayout(false);
            this.gbxLRSS14E.PerformLayout();
            this.panLaser_RSS14.ResumeLayout(false);
            this.panLaser_RSS14.PerformLayout();
            this.panLI25_Image.ResumeLayout(false);
            this.panLI25_Image.PerformLayout();
            this.gbxLI25.ResumeLayout(false);
            this.gbxLI25.PerformLayout();
            this.panLaser_I25.ResumeLayout(false);
            this.panLaser_I25.PerformLayout();
            this.panLS25_Image.ResumeLayout(false);
            this.panLS25_Image.PerformLayout();
            this.gbxLS25.ResumeLayout(false);
            this.gbxLS25.PerformLayout();
            this.panLaser_S25.ResumeLayout(false);
            this.panLaser_S25.PerformLayout();
            this.panLMSI_Image.ResumeLayout(false);
            this.panLMSI_Image.PerformLayout();
            this.gbxLMSI.ResumeLayout(false);
            this.gbxLMSI.PerformLayout();
            this.panLaser_MSI.ResumeLayout(false);
            this.panLaser_MSI.PerformLayout();
            this.panCP_Image.ResumeLayout(false);
            this.gbxLCP.ResumeLayout(false);
            this.gbxLCP.PerformLayout();
            this.panLaser_ChinaPost.ResumeLayout(false);
            this.panLaser_ChinaPost.PerformLayout();
            this.panC93_Image.ResumeLayout(false);
            this.panC93_Image.PerformLayout();
            this.gbxLC93.ResumeLayout(false);
            this.gbxLC93.PerformLayout();
            this.panLaser_C93.ResumeLayout(false);
            this.panLaser_C93.PerformLayout();
            this.panC128_Image.ResumeLayout(false);
            this.panC128_Image.PerformLayout();
            this.gbxLC128.ResumeLayout(false);
            this.gbxLC128.PerformLayout();
            this.panLaser_C128.ResumeLayout(false);
            this.panLaser_C128.PerformLayout();
            this.gbxITF_CodeLength.ResumeLayout(false);
            this.gbxITF_CodeLength.PerformLayout();
            this.panProc_ITF25.ResumeLayout(false);
            this.panProc_ITF25.PerformLayout();
            this.gbxLITF25.ResumeLayout(false);
            this.gbxLITF25.PerformLayout();
            this.panLaser_ITF25.ResumeLayout(false);
            this.panLaser_ITF25.PerformLayout();
            this.panProc_Coda.ResumeLayout(false);
            this.panProc_Coda.PerformLayout();
            this.gbxLCodabar.ResumeLayout(false);
            this.gbxLCodabar.PerformLayout();
            this.panLaser_Codabar.ResumeLayout(false);
            this.panLaser_Codabar.PerformLayout();
            this.gbxC32.ResumeLayout(false);
            this.gbxC32.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.gbxLC39.ResumeLayout(false);
            this.gbxLC39.PerformLayout();
            this.panLaser_C39.ResumeLayout(false);
            this.panLaser_C39.PerformLayout();
            this.panLaser_UE.ResumeLayout(false);
            this.panLaser_UE.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUPCE_25)).EndInit();
            this.panUPCE_Bar.ResumeLayout(false);
            this.panUPCE_Bar.PerformLayout();
            this.gbxLUPCE.ResumeLayout(false);
            this.gbxLUPCE.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxUPCA_25)).EndInit();
            this.panUPCA_Bar.ResumeLayout(false);
            this.panUPCA_Bar.PerformLayout();
            this.gbxLUPCA.ResumeLayout(false);
            this.gbxLUPCA.PerformLayout();
            this.panLaser_UPC.ResumeLayout(false);
            this.panLaser_UPC.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLEAN13_AddOn)).EndInit();
            this.panLEAN13_Image.ResumeLayout(false);
            this.panLEAN13_Image.PerformLayout();
            this.gbxLENA13.ResumeLayout(false);
            this.gbxLENA13.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxLEAN8_AddOn)).EndInit();
            this.panLEAN8_Image.ResumeLayout(false);
            this.panLEAN8_Image.PerformLayout();
            this.gbxLEAN8.ResumeLayout(false);
            this.gbxLEAN8.PerformLayout();
            this.panLaser_EAN.ResumeLayout(false);
            this.panLaser_EAN.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pcxTemplate)).EndInit();
            this.gbxLaser_ReaderSettings.ResumeLayout(false);
            this.gbxLaser_ReaderSettings.PerformLayout();
            this.tabSymbology_CCD.ResumeLayout(false);
            this.tabSymbology_CCD.PerformLayout();
            this.tbcSymbology.ResumeLayout(false);
            this.panSymbology.ResumeLayout(false);
            this.panFileName.ResumeLayout(false);
            this.panFileName.PerformLayout();
            this.tabFilename.ResumeLayout(false);
            this.gbxSecurity_Upload.ResumeLayout(false);
            this.gbxSecurity_Upload.PerformLayout();
            this.panSecurity_Setting.ResumeLayout(false);
            this.panSecurity_Setting.PerformLayout();
            this.panSecurity_Check.ResumeLayout(false);
            this.panSecurity_Check.PerformLayout();
            this.gbxSecurity.ResumeLayout(false);
            this.gbxSecurity.PerformLayout();
            this.panSecurity.ResumeLayout(false);
            this.tabSecurity.ResumeLayout(false);
            this.panFunction.ResumeLayout(false);
            this.panFunction.PerformLayout();
            this.panFuncKey.ResumeLayout(false);
            this.panFuncKey.PerformLayout();
            this.tabFunctionKey.ResumeLayout(false);
            this.panInit_DataDeletion.ResumeLayout(false);
            this.panInit_DataDeletion.PerformLayout();
            this.gbxInit_Data.ResumeLayout(false);
            this.gbxInit_Data.PerformLayout();
            this.gbxInit_Notification.ResumeLayout(false);
            this.gbxInit_Notification.PerformLayout();
            this.gbxInit_Keypad.ResumeLayout(false);
            this.gbxInit_Keypad.PerformLayout();
            this.panInitial.ResumeLayout(false);
            this.tabInitial.ResumeLayout(false);
            this.tbcSetting.ResumeLayout(false);
            this.panSettings.ResumeLayout(false);
            this.gbxStartUp_Delimeter.ResumeLayout(false);
            this.gbxStartUp_Delimeter.PerformLayout();
            this.gbxNavigation.ResumeLayout(false);
            this.gbxNavigation.PerformLayout();
            this.tabStartUp.ResumeLayout(false);
            this.tabStartUp.PerformLayout();
            this.tbcStartup.ResumeLayout(false);
            this.panStartup.ResumeLayout(false);
            this.panApplication.ResumeLayout(false);
            this.panApplication.PerformLayout();
            this.panBack_Application.ResumeLayout(false);
            this.panMain.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
