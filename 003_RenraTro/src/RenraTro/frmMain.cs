/*
 * Declares the fields of frmMain, a Form: a menu strip, a tool strip, a status strip with a clock
 * label and a progress bar, a main tree view, and panels and tab pages whose names group them into
 * application, startup, settings, symbology, menu, lookup and form sections. Most fields are
 * private, but the title controls, the status strip items, the timer and the panLaser_ panels are
 * internal, so other types in the assembly can reach them directly. No field has an initializer,
 * so every control reference starts null and every int starts at zero until it is assigned. The
 * last fields hold working state, meaning a list item, tree nodes and two ints, along with editor
 * controls whose names line up with list view column headers.
 */
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using System.Drawing.Imaging;

namespace RenraTro
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Typed as the IContainer interface rather than a concrete container, so any container
        /// implementation can be stored here; like every field in this class, it is null until
        /// assigned.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// panTitle, pcxLogo and lblTitle are internal rather than private, so other types in the
        /// RenraTro assembly can read or change the title area directly; making them private would
        /// cut off that access.
        /// </summary>
        internal Panel panTitle;
        private PictureBox pcxUnderLine;
        internal PictureBox pcxLogo;
        internal Label lblTitle;
        /// <summary>
        /// The order in which these ToolStripMenuItem fields are declared has no effect on menu
        /// order or nesting; only the order in which items are added to a strip or to a parent's
        /// DropDownItems does.
        /// </summary>
        private MenuStrip mspMain;
        private ToolStripMenuItem tsmFile;
        private ToolStripMenuItem tsmFile_New;
        private ToolStripMenuItem tsmFile_Open;
        private ToolStripMenuItem tsmFile_Save;
        private ToolStripMenuItem tsmFile_SaveAs;
        private ToolStripSeparator tsmSplit_2;
        private ToolStripMenuItem tsmFile_Exit;
        /// <summary>
        /// The tsmTransfer_ items are declared after tsmTools, and tsmTransfer_RecvApplication sits
        /// far below among the laser preamble fields, so position in this list says nothing about
        /// which menu an item belongs to.
        /// </summary>
        private ToolStripMenuItem tsmTools;
        private ToolStripMenuItem tsmTransfer_SendProgram;
        private ToolStripMenuItem tsmTransfer_SendApplication;
        private ToolStripSeparator tsmSplit_3;
        private ToolStripMenuItem tsmTransfer_SendLookup;
        private ToolStripMenuItem tsmTransfer_DirectlLinkData;
        private ToolStripMenuItem toolsToolStripMenuItem;
        private ToolStripMenuItem tsmTools_Simulator;
        private ToolStripMenuItem tsmHelp;
        private ToolStripMenuItem tsmHelp_About;
        /// <summary>
        /// The tool strip buttons tspMain_New, tspMain_Open and tspMain_Save share names with the
        /// File menu items, but a ToolStripButton and a ToolStripMenuItem are separate objects, so
        /// state such as Enabled or Checked is kept on each one separately.
        /// </summary>
        private ToolStrip tspMain;
        private ToolStripButton tspMain_New;
        private ToolStripButton tspMain_Open;
        private ToolStripButton tspMain_Save;
        private ToolStripSeparator tspSep1;
        private ToolStripButton tspMain_Application;
        private ToolStripButton tspMain_SendLookup;
        private ToolStripButton tspMain_LoadFile;
        private ToolStripSeparator tspSep2;
        private ToolStripButton tspMain_About;
        private ToolStripLabel toolStripLabel1;
        private PictureBox pcxUnderLine_1;
        private ComboBox cbxLanguage;
        private PictureBox pcxUnderLine_2;
        private Panel panMain;
        private TreeView tvwMain;
        /// <summary>
        /// Four sections share one field pattern: a panBack_ panel, an inner pan panel, a btnGoto_
        /// button and labels. This is the Application group, and the Menu, LookUp and Form groups
        /// below repeat it.
        /// </summary>
        private Panel panBack_Application;
        private Panel panApplication;
        private Button btnGoto_StartUp;
        /// <summary>
        /// A LinkLabel raises LinkClicked when its link area is clicked but opens nothing by
        /// itself, so any mail or web action for lklMail or lklWebSite comes only from a handler
        /// attached to that event.
        /// </summary>
        private LinkLabel lklMail;
        private LinkLabel lklWebSite;
        private Label lblAddress;
        private Label lblCompany;
        private Label lblApplication;
        /// <summary>
        /// Timer resolves to System.Windows.Forms.Timer, because neither Microsoft.VisualBasic nor
        /// System.Drawing.Imaging declares a Timer type. It stays idle until Enabled is set or
        /// Start is called, its Interval defaults to 100 ms, and Tick runs on the UI thread, so a
        /// handler can update tssClock without Invoke.
        /// </summary>
        internal Timer tmrClock;
        /// <summary>
        /// An ImageList shows its images in a TreeView or ListView only after it is assigned to
        /// that control's ImageList property, and nodes or items then pick images by index or key.
        /// </summary>
        private ImageList imlMain;
        /// <summary>
        /// The status strip and its two items are internal, so other types can write the clock text
        /// and the progress value. tsbMain.Value must stay between Minimum and Maximum, which are 0
        /// and 100 unless changed; setting 150 with the defaults throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        internal StatusStrip sspMain;
        internal ToolStripStatusLabel tssClock;
        internal ToolStripProgressBar tsbMain;
        private Panel panStartup;
        private TabControl tbcStartup;
        private TabPage tabStartUp;
        /// <summary>
        /// lvwPrompt has two columns, cohPrompt_Default and cohPrompt_User. In Details view an
        /// item's Text fills the first column and SubItems[1] fills the second, so the User column
        /// stays blank for an item that has no sub-item.
        /// </summary>
        private ListView lvwPrompt;
        private ColumnHeader cohPrompt_Default;
        private ColumnHeader cohPrompt_User;
        private Label lblStartup_UserPrompt;
        private TreeView tvwPrompt;
        private GroupBox gbxStartUp_Delimeter;
        private ComboBox cbxField_Delimiter_2;
        private ComboBox cbxField_Delimiter_1;
        private ComboBox cbxStartup_Delimeter;
        private Label lblStartup_Delimeter;
        private GroupBox gbxNavigation;
        private Label lblStartUp_Navigation;
        private RadioButton rdoStartUp_Menu1;
        private RadioButton rdoStartUp_Form1;
        private Panel panSettings;
        private Button btnInit_Reset;
        /// <summary>
        /// The tab pages declared after this control are tabInitial, tabFunctionKey, tabSecurity
        /// and tabFilename. Each one is followed by a panel and the controls named for that page.
        /// </summary>
        private TabControl tbcSetting;
        private TabPage tabInitial;
        private Panel panInitial;
        private GroupBox gbxInit_Notification;
        private ComboBox cbxInit_GoodRead;
        private Label lblInit_GoodRead;
        private ComboBox cbxInit_WarningBeep;
        private Label lblInit_WarningBeep;
        private GroupBox gbxInit_Keypad;
        private Label lblInit_Backlight_ms1;
        private ComboBox cbxInit_Backlight_ms;
        private Label lblInit_Backlight_ms;
        private ComboBox cbxInit_Backlight;
        private Label lblInit_Backlight;
        private ComboBox cbxInit_KeyClick;
        private Label lblInit_KeyClick;
        private GroupBox gbxInit_Data;
        private ComboBox cbxInit_EntryOptions;
        private Panel panInit_DataDeletion;
        /// <summary>
        /// rdoInit_Press and rdoInit_StayLCD sit beside cbxInit_StayLCD. RadioButtons that share a
        /// parent clear each other when one is checked, so which buttons exclude which depends on
        /// the parent each is added to.
        /// </summary>
        private Label lblInit_StayLCD;
        private ComboBox cbxInit_StayLCD;
        private RadioButton rdoInit_Press;
        private RadioButton rdoInit_StayLCD;
        private Label lblInit_EntryOptions;
        private ComboBox cbxInit_DataDeletion;
        private Label lblInit_DataDeletion;
        private TabPage tabFunctionKey;
        private Panel panFuncKey;
        /// <summary>
        /// chkFunc is followed by seven ComboBox and Label pairs, cbxFunc_7 down to cbxFunc_1,
        /// declared in descending order; the shared digit in the names is the only thing pairing
        /// each box with its label here.
        /// </summary>
        private CheckBox chkFunc;
        private Panel panFunction;
        private ComboBox cbxFunc_7;
        private Label lblFunc_7;
        private ComboBox cbxFunc_6;
        private Label lblFunc_6;
        private ComboBox cbxFunc_5;
        private Label lblFunc_5;
        private ComboBox cbxFunc_4;
        private Label lblFunc_4;
        private ComboBox cbxFunc_3;
        private Label lblFunc_3;
        private ComboBox cbxFunc_2;
        private Label lblFunc_2;
        private ComboBox cbxFunc_1;
        private Label lblFunc_1;
        private TabPage tabSecurity;
        private Panel panSecurity;
        private GroupBox gbxSecurity_Upload;
        private TextBox txtSecurity_Password5;
        private Label lblSecurity_Password5;
        private CheckBox chkSecurity_AllowUpload;
        private GroupBox gbxSecurity;
        /// <summary>
        /// Six chkSecurity_ boxes are declared after panSecurity_Check and fourteen after
        /// panSecurity_Setting, with chkSecurity_AllowUpload above both. A CheckBox starts with
        /// Checked false, so every one reads unchecked until it is set.
        /// </summary>
        private Panel panSecurity_Check;
        private CheckBox chkSecurity_LoadLookup;
        private CheckBox chkSecurity_LoadApplication;
        private CheckBox chkSecurity_SetDateTime;
        private CheckBox chkSecurity_DeleteData;
        private CheckBox chkSecurity_EditData;
        private CheckBox chkSecurity_Settings;
        private Panel panSecurity_Setting;
        private CheckBox chkSecurity_Comminution;
        private CheckBox chkSecurity_FTP_Setting;
        private CheckBox chkSecurity_Security;
        private CheckBox chkSecurity_Wlan_Setting;
        private CheckBox chkSecurity_MobileLink;
        private CheckBox chkSecurity_BarcodeGoodRead;
        private CheckBox chkSecurity_WarningBeep;
        private CheckBox chkSecurity_EntryOption;
        private CheckBox chkSecurity_DataDeletion;
        private CheckBox chkSecurity_Backlight;
        private CheckBox chkSecurity_Baudrate;
        private CheckBox chkSecurity_DownloadPort;
        private CheckBox chkSecurity_UploadPort;
        private CheckBox chkSecurity_KeyClick;
        private TextBox txtSecurity_Password;
        private Label lblSecurity_Password;
        /// <summary>
        /// The filename page holds ten CheckBox and TextBox pairs, chkFn_Form9 down to chkFn_Form0,
        /// plus chkFn_SaveCollect. As with the function keys, only the digit in the name pairs a
        /// box with its text field.
        /// </summary>
        private TabPage tabFilename;
        private Panel panFileName;
        private TextBox txtFn_Form9;
        private CheckBox chkFn_Form9;
        private TextBox txtFn_Form8;
        private CheckBox chkFn_Form8;
        private TextBox txtFn_Form7;
        private CheckBox chkFn_Form7;
        private TextBox txtFn_Form6;
        private CheckBox chkFn_Form6;
        private TextBox txtFn_Form5;
        private CheckBox chkFn_Form5;
        private TextBox txtFn_Form4;
        private CheckBox chkFn_Form4;
        private TextBox txtFn_Form3;
        private CheckBox chkFn_Form3;
        private TextBox txtFn_Form2;
        private CheckBox chkFn_Form2;
        private TextBox txtFn_Form1;
        private CheckBox chkFn_Form1;
        private TextBox txtFn_Form0;
        private CheckBox chkFn_Form0;
        private CheckBox chkFn_SaveCollect;
        private Panel panSymbology;
        /// <summary>
        /// tabSymbology_CCD is the one tab page declared with a symbology name, and the laser
        /// reader settings, lvwLaser and the panLaser_ panels are declared after it.
        /// </summary>
        private TabControl tbcSymbology;
        private Panel panBack_Menu;
        private Panel panMenu;
        private Button btnGoto_Menu1;
        private Label lblMenu;
        private Panel panMenuEdit;
        private TabControl tbcMenu;
        private TabPage tabMenu;
        private Label lblMenu_ItemSettings;
        /// <summary>
        /// lvwMenu has three columns: cohMenu_No, cohMenu_ItemName and cohMenu_Next.
        /// txtMenu_ItemName and cbxMenu_NextItem near the end of the class carry the names of the
        /// last two.
        /// </summary>
        private ListView lvwMenu;
        private ColumnHeader cohMenu_No;
        private ColumnHeader cohMenu_ItemName;
        private ColumnHeader cohMenu_Next;
        private GroupBox gbxMenu_Data;
        private CheckBox chkMenu_PassDown;
        private CheckBox chkMenu_SaveItem;
        private CheckBox chkMenu_SaveCaption;
        private GroupBox gbxMenu_Properites;
        private ComboBox cbxMenu_ESC;
        private Label lblMenu_ESC;
        private TextBox txtMenu_Caption;
        private CheckBox chkMenu_Caption;
        private Panel panBack_LookUp;
        private Panel panLookUp;
        private Button btnGoto_Lookup;
        private Label lblLookUp;
        private Panel panLookupEdit;
        private TabControl tbcLookup;
        private TabPage tabLookup;
        private Label lblLookup_msg;
        private ComboBox cbxLookUp_Number;
        private Label lblLookUp_Number;
        private GroupBox gbxLookUp_Wrong;
        /// <summary>
        /// The three radio buttons Skip, Truncate and Stop follow gbxLookUp_Wrong, and the six
        /// buttons from ShowClearScreen to Continue follow gbxLookUp_Match. Whether they act as two
        /// separate exclusive sets depends on the containers they are added to.
        /// </summary>
        private RadioButton rdoLookUp_Skip;
        private RadioButton rdoLookUp_Truncate;
        private RadioButton rdoLookUp_Stop;
        /// <summary>
        /// lvwLookup has four columns: cohLookUp_No, Offset, Length and KeyField. The NumericUpDown
        /// fields nudLookUp_Offset and nudLookUp_Length at the end of the class match the middle
        /// two by name.
        /// </summary>
        private ListView lvwLookup;
        private ColumnHeader cohLookUp_No;
        private ColumnHeader cohLookUp_Offset;
        private ColumnHeader cohLookUp_Length;
        private ColumnHeader cohLookUp_KeyField;
        private GroupBox gbxLookUp_Match;
        private RadioButton rdoLookUp_ShowClearScreen;
        private RadioButton rdoLookUp_ClearScreen;
        private RadioButton rdoLookUp_ShowMessage;
        private RadioButton rdoLookUp_Insert;
        private RadioButton rdoLookUp_ShowWarning;
        private RadioButton rdoLookUp_Continue;
        private GroupBox gbxLookUp_Data;
        private CheckBox chkLookUp_ShowMessage;
        private CheckBox chkLookUp_TrimSpace;
        private CheckBox chkLookUp_CanbeUpload;
        private CheckBox chkLookUp_OnlyRead;
        private GroupBox gbxLookUp_Properties;
        private RadioButton rdoLookUp_Delimiter;
        private RadioButton rdoLookUp_Fix;
        private ComboBox cbxLookUp_Delimiter;
        private Panel panBack_Form;
        private Panel panForm;
        private Button btnGoto_Form;
        private Label lblForm;
        private Panel panFormEdit;
        private TabControl tbcFormEdit;
        private TabPage tabForm_Form;
        private GroupBox gbxForm_Stamp;
        /// <summary>
        /// The stamp options run from rdoForm_Stamp_0 to rdoForm_Stamp_2 and the lookup options
        /// from rdoForm_Lookup0 to rdoForm_Lookup3, so both sets start at zero. The branch combo
        /// boxes start at one, cbxForm_FN1 to cbxForm_FN4, with FN4 declared before FN3.
        /// </summary>
        private RadioButton rdoForm_Stamp_2;
        private RadioButton rdoForm_Stamp_1;
        private RadioButton rdoForm_Stamp_0;
        private Button btnForm_Stamp;
        private GroupBox gbxForm_Navigation;
        private ComboBox cbxForm_ESC;
        private ComboBox cbxForm_Record;
        private Label lblForm_Next;
        private Label lblForm_Record;
        private Label lblForm_ESC;
        private ComboBox cbxForm_Next;
        private GroupBox gbxForm_Lookup;
        private RadioButton rdoForm_Lookup3;
        private RadioButton rdoForm_Lookup2;
        private RadioButton rdoForm_Lookup1;
        private RadioButton rdoForm_Lookup0;
        private GroupBox gbxForm_Branch;
        private Label lblForm_FN1;
        private Label lblForm_FN2;
        private Label lblForm_FN3;
        private Label lblForm_FN4;
        private ComboBox cbxForm_FN1;
        private ComboBox cbxForm_FN2;
        private ComboBox cbxForm_FN4;
        private ComboBox cbxForm_FN3;
        /// <summary>
        /// lvwForm has cohForm_No followed by six named columns: DataType, Prompt, InputType, Min,
        /// Max and Variables. The six editor fields at the end of the class, from cbxForm_DataType
        /// to cbxForm_Variables, carry the same six names in the same order.
        /// </summary>
        private ListView lvwForm;
        private ColumnHeader cohForm_No;
        private ColumnHeader cohForm_DataType;
        private ColumnHeader cohForm_Prompt;
        private ColumnHeader cohForm_InputType;
        private ColumnHeader cohForm_Min;
        private ColumnHeader cohForm_Max;
        private ColumnHeader cohForm_Variables;
        private ColumnHeader cohZero;
        private Button btnMenu_Reset;
        private Button btnLookUp_Reset;
        private Button btnForm_Reset;
        private CheckBox chkForm_MSQI;
        private Button btnStartUp_ResetPrompts;
        private Button btnStartUp_ImportPrompts;
        private Button btnBarcode_Restore;
        private TabPage tabSymbology_CCD;
        private GroupBox gbxLaser_ReaderSettings;
        private Label lblLaser_TimeOutSec;
        private ComboBox cbxLaser_TimeOut;
        private Label lblLaser_TimeOut;
        private ComboBox cbxLaser_ScanMode;
        private Label lblLaser_ScanMode;
        private Button btnLaser_CodeID;
        /// <summary>
        /// lvwLaser has two columns, cohLaser_No and cohLaser_Item. A ListView keeps track of its
        /// selection through SelectedItems, which is empty rather than null when nothing is
        /// selected.
        /// </summary>
        private ListView lvwLaser;
        private ColumnHeader cohLaser_No;
        private ColumnHeader cohLaser_Item;
        private Label lblLaser_BarcodeSetting;
        /// <summary>
        /// panLaser_EAN is the first of seventeen internal panLaser_ panels: EAN, UPC, UE, C39,
        /// Codabar, ITF25, C128, C93, ChinaPost, MSI, S25, I25, RSS14, C11, Telepen, Preamble and
        /// Martix25. Most are followed by an enable CheckBox, a GroupBox and Min and Max combo
        /// boxes, and because they are internal, other types can show or hide them directly.
        /// </summary>
        internal Panel panLaser_EAN;
        private CheckBox chkLEAN8_Enable;
        private GroupBox gbxLEAN8;
        private Panel panLEAN8_Image;
        private PictureBox pcxLEAN8_AddOn;
        private Label lblLEAN8_3;
        private Label lblLEAN8_2;
        private Label lblLEAN8_1;
        private Label lblLaser_Title;
        private CheckBox chkLEAN8_SendCheckDigit;
        private GroupBox gbxLENA13;
        private Panel panLEAN13_Image;
        private PictureBox pcxLEAN13_AddOn;
        private Label lblLEAN13_3;
        private Label lblLEAN13_2;
        private Label lblLEAN13_1;
        private CheckBox chkLEAN13_SendCheckDigit;
        private CheckBox chkLEAN13_Enable;
        private ComboBox cbxInit_CursorMode;
        private Label lblInit_CursorMode;
        internal Panel panLaser_UPC;
        private CheckBox chkLUPCE_Enable;
        private GroupBox gbxLUPCE;
        private Panel panUPCE_Bar;
        private Label lblLUPCE_1;
        private Label lblLUPCE_3;
        private PictureBox pcxUPCE_25;
        private Label lblLUPCE_2;
        private CheckBox chkLUPCE_SendCheckDigit;
        private CheckBox chkLUPCE_LeadingZero;
        private CheckBox chkLUPCA_Enable;
        private GroupBox gbxLUPCA;
        private Panel panUPCA_Bar;
        private Label lblLUPCA_2;
        private Label lblLUPCA_5;
        private PictureBox pcxUPCA_25;
        private Label lblLUPCA_4;
        private Label lblLUPCA_3;
        private CheckBox chkLUPCA_SendCheckDigit;
        private CheckBox chkLUPCA_LeadingZero;
        internal Panel panLaser_UE;
        private CheckBox chkUE_2;
        private CheckBox chkUE_3;
        private CheckBox chkUE_1;
        private CheckBox chkUE_5;
        private CheckBox chkUE_4;
        private ComboBox cbxUE_AddOn;
        private Label lblUE_AddOn;
        private ComboBox cbxUE_FirstCode;
        private Label lblUE_FirstCode;
        internal Panel panLaser_C39;
        private CheckBox chkLC39_Enable;
        private GroupBox gbxLC39;
        private CheckBox chkC39_7;
        private CheckBox chkC39_3;
        private CheckBox chkC39_5;
        private Panel panel1;
        private Label lblLC39_4;
        private Label lblLC39_3;
        private Label lblLC39_2;
        private Label lblLC39_1;
        private CheckBox chkC39_6;
        private CheckBox chkC39_1;
        private CheckBox chkC39_4;
        private CheckBox chkC39_2;
        /// <summary>
        /// While nothing is selected, SelectedIndex is -1 and Text can be empty. A length read from
        /// cbxC39_Min or cbxC39_Max, or from any other _Min and _Max pair below, meets that case
        /// whenever no choice has been made.
        /// </summary>
        private ComboBox cbxC39_Min;
        private Label lblC39_Min;
        private ComboBox cbxC39_Max;
        private Label lblC39_Max;
        private GroupBox gbxC32;
        internal Panel panLaser_Codabar;
        private CheckBox chkLCodabar_Enable;
        private GroupBox gbxLCodabar;
        private ComboBox cbxLCodabar_STSP;
        private CheckBox chkLCodabar_2;
        private Panel panProc_Coda;
        private Label lblLCodabar_4;
        private Label lblLCodabar_3;
        private Label lblLCodabar_2;
        private Label lblLCodabar_1;
        private Label lblLCodabar_STSP;
        private CheckBox chkLCodabar_1;
        private CheckBox chkLCodabar_3;
        private ComboBox cbxLCodabar_Min;
        private Label lblLCodabar_Min;
        private ComboBox cbxLCodabar_Max;
        private Label lblLCodabar_Max;
        internal Panel panLaser_ITF25;
        private CheckBox chkLITF25_Enable;
        private GroupBox gbxLITF25;
        private ComboBox cbxLITF25_Max;
        private CheckBox chkLITF25_1;
        private Label lblLITF25_Max;
        private Panel panProc_ITF25;
        private Label lblLITF25_2;
        private Label lblLITF25_1;
        private ComboBox cbxLITF25_Min;
        private CheckBox chkLITF25_2;
        private Label lblLITF25_Min;
        /// <summary>
        /// ITF25 has Min and Max boxes plus two fixed-length boxes, cbxLITF25_Fix1 and
        /// cbxLITF25_Fix2, and gbxITF_CodeLength is declared after all four.
        /// </summary>
        private ComboBox cbxLITF25_Fix1;
        private Label lblLITF25_Fix1;
        private ComboBox cbxLITF25_Fix2;
        private Label lblLITF25_Fix2;
        private GroupBox gbxITF_CodeLength;
        internal Panel panLaser_C128;
        private CheckBox chkLC128_Enable;
        private GroupBox gbxLC128;
        private CheckBox chkLC128_3;
        private CheckBox chkLC128_2;
        private Panel panC128_Image;
        private Label lblLC128_2;
        private Label lblLC128_1;
        private CheckBox chkLC128_1;
        private ComboBox cbxLC128_Min;
        private Label lblLC128_Min;
        private ComboBox cbxLC128_Max;
        private Label lblLC128_Max;
        internal Panel panLaser_C93;
        private CheckBox chkLC93_Enable;
        private GroupBox gbxLC93;
        private CheckBox chkLC93_1;
        private Panel panC93_Image;
        private Label lblLC93_4;
        private Label lblLC93_3;
        private Label lblLC93_2;
        private Label lblLC93_1;
        private CheckBox chkLC93_2;
        private ComboBox cbxLC93_Min;
        private Label lblLC93_Min;
        private ComboBox cbxLC93_Max;
        private Label lblLC93_Max;
        internal Panel panLaser_ChinaPost;
        private CheckBox chkLCP_Enable;
        private GroupBox gbxLCP;
        private ComboBox cbxLCP_Min;
        private Label lblLCP_Min;
        private ComboBox cbxLCP_Max;
        private Label lblLCP_Max;
        private Panel panCP_Image;
        internal Panel panLaser_MSI;
        private CheckBox chkLMSI_Enable;
        private GroupBox gbxLMSI;
        private ComboBox cbxLMSI_Min;
        private Label lblLMSI_Min;
        private ComboBox cbxLMSI_Max;
        private Label lblLMSI_Max;
        private Panel panLMSI_Image;
        private Label lblLMSI_1;
        private Label lblLMSI_2;
        internal Panel panLaser_S25;
        private CheckBox chkLS25_Enable;
        private GroupBox gbxLS25;
        private CheckBox chkLS25_1;
        private ComboBox cbxLS25_Min;
        private Label lblLS25_Min;
        private ComboBox cbxLS25_Max;
        private Label lblLS25_Max;
        private Panel panLS25_Image;
        private Label lblLS25_1;
        private Label lblLS25_2;
        private CheckBox chkLS25_3;
        private CheckBox chkLS25_2;
        internal Panel panLaser_I25;
        private CheckBox chkLI25_Enable;
        private GroupBox gbxLI25;
        private CheckBox chkLI25_2;
        private CheckBox chkLI25_1;
        private ComboBox cbxLI25_Min;
        private Label lblLI25_Min;
        private ComboBox cbxLI25_Max;
        private Label lblLI25_Max;
        private Panel panLI25_Image;
        private Label lblLI25_2;
        private Label lblLI25_1;
        internal Panel panLaser_RSS14;
        private CheckBox chkLRSS14_Enable;
        private GroupBox gbxLRSS14E;
        private ComboBox cbxLRSS14E_Min;
        private Label lblLRSS14E_Min;
        private ComboBox cbxLRSS14E_Max;
        private Label lblLRSS14E_Max;
        private Panel panLRSS14E_Image;
        private CheckBox chkLRSS14E_Enable;
        private CheckBox chkLRSS14L_Enable;
        internal Panel panLaser_C11;
        private CheckBox chkLC11_Enable;
        private GroupBox gbxLC11;
        private CheckBox chkLC11_1;
        private ComboBox cbxLC11_Min;
        private Label lblLC11_Min;
        private ComboBox cbxLC11_Max;
        private Label lblLC11_Max;
        private Panel panLC11_Image;
        private Label lblLC11_2;
        private Label lblLC11_1;
        private ComboBox cbxLC11_nCheck;
        private Label lblLC11_nCheck;
        private Label lblLC11_3;
        internal Panel panLaser_Telepen;
        private Label lblLTelepen_Min;
        private ComboBox cbxLTelepen_Min;
        private Label lblLTelepen_Max;
        private ComboBox cbxLTelepen_Max;
        internal Panel panLaser_Preamble;
        /// <summary>
        /// btnLaser_UpdatePrePostamble is internal like the panLaser_ panels around it, while its
        /// two text boxes, txtLaser_Preambe and txtLaser_Postambe, stay private to this class.
        /// </summary>
        internal Button btnLaser_UpdatePrePostamble;
        private TextBox txtLaser_Postambe;
        private Label lblLaser_Postambe;
        private TextBox txtLaser_Preambe;
        private Label lblLaser_Preambe;
        private ToolStripMenuItem tsmTransfer_RecvApplication;
        private GroupBox gbxLTelepen;
        private ComboBox cbxTelepen_Mode;
        private Label lblLTelepen_Mode;
        private Panel panLTelepen_Image;
        private CheckBox chkLTelepen_Enable;
        internal Panel panLaser_Martix25;
        private CheckBox chkLMartix25_Enable;
        private GroupBox gbxLMatrix25;
        private Label lblLMartix25_Min;
        private ComboBox cbxLMartix25_Min;
        private Label lblLMartix25_Max;
        private ComboBox cbxLMartix25_Max;
        private Panel panLMartix25_Image;
        private CheckBox chkLMartix25_1;
        private CheckBox chkLMartix25_2;
        private Label lblLMartix25_2;
        private Label lblLMartix25_1;
        private Label lblLMSI_3;
        private PictureBox pcxTemplate;
        private CheckBox chkLaser_CodeID;
        private Label lblSecurity_Pwd_2;
        private Label lblSecurity_Pwd_1;
        private CheckBox chkLC11_2;
        private ComboBox cbxLMSI_1;
        private Label lblLMSI_0;
        /// <summary>
        /// Holds one ListViewItem apart from any list's SelectedItems and is null until assigned.
        /// It keeps referring to an item even after that item is removed from its ListView, and the
        /// item's ListView property is then null.
        /// </summary>
        private ListViewItem selectedItem;
        /// <summary>
        /// nodeMain and nodePrompt keep TreeNode references apart from each tree's SelectedNode. A
        /// node removed from its tree is still referenced here, and its TreeView property then
        /// returns null.
        /// </summary>
        private TreeNode nodeMain;
        /// <summary>
        /// X_Axis and langSet are plain ints with no range limit in these declarations. Both start
        /// at 0, so langSet reads as 0 until it is assigned, whatever cbxLanguage shows.
        /// </summary>
        private int X_Axis;
        private int langSet;
        /// <summary>
        /// txtStartup_UserPrompt matches lblStartup_UserPrompt and the cohPrompt_User column by
        /// name, and it is declared among the working fields rather than with the other startup
        /// controls.
        /// </summary>
        private TextBox txtStartup_UserPrompt;
        private TreeNode nodePrompt;
        private TextBox txtMenu_ItemName;
        private ComboBox cbxMenu_NextItem;
        /// <summary>
        /// NumericUpDown.Value is a decimal, and setting it outside Minimum and Maximum, which are
        /// 0 and 100 by default, throws ArgumentOutOfRangeException. An offset of 150 therefore
        /// fails unless Maximum is raised first.
        /// </summary>
        private NumericUpDown nudLookUp_Offset;
        private NumericUpDown nudLookUp_Length;
        /// <summary>
        /// cbxForm_DataType, txtForm_Prompt, cbxForm_InputType, cbxForm_Min, cbxForm_Max and
        /// cbxForm_Variables follow the lvwForm column order. Of the six, only txtForm_Prompt is a
        /// TextBox; the rest are ComboBoxes.
        /// </summary>
        private ComboBox cbxForm_DataType;
        private TextBox txtForm_Prompt;
        private ComboBox cbxForm_InputType;
        private ComboBox cbxForm_Min;
        private ComboBox cbxForm_Max;
        private ComboBox cbxForm_Variables;
    }
}
