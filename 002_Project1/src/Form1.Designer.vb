Imports System.Runtime.CompilerServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _But_BarDrawerLaunch_0 As System.Windows.Forms.Button
	Public WithEvents _But_SendFile2_0 As System.Windows.Forms.Button
	Public WithEvents _But_SendFile1_3 As System.Windows.Forms.Button
	Public WithEvents _But_SendCommands2_1 As System.Windows.Forms.Button
	Public WithEvents _But_SendCommands1_0 As System.Windows.Forms.Button
	Public WithEvents _But_AboutSolutionVB_2 As System.Windows.Forms.Button
	Public WithEvents _But_AboutDLL_1 As System.Windows.Forms.Button
	Public WithEvents But_MaxiCode As System.Windows.Forms.Button
	Public WithEvents But_DataMatrix As System.Windows.Forms.Button
	Public WithEvents But_PDF417 As System.Windows.Forms.Button
	Public WithEvents But_Getting As System.Windows.Forms.Button
	Public WithEvents But_SetRS232Port As System.Windows.Forms.Button
	Public WithEvents But_EnumerateRS232Port As System.Windows.Forms.Button
	Public WithEvents But_EnumerateUSBPort As System.Windows.Forms.Button
	Public WithEvents But_Line As System.Windows.Forms.Button
	Public WithEvents But_Box As System.Windows.Forms.Button
	Public WithEvents But_Image As System.Windows.Forms.Button
	Public WithEvents _But_TrueTypeFont_1 As System.Windows.Forms.Button
	Public WithEvents _But_Text_0 As System.Windows.Forms.Button
	Public WithEvents But_Barcode As System.Windows.Forms.Button
	Public WithEvents But_Setting As System.Windows.Forms.Button
	Public WithEvents _But_Demand_PrnCon_3 As System.Windows.Forms.Button
	Public WithEvents _But_Demand_LabFeed_2 As System.Windows.Forms.Button
	Public WithEvents _But_Demand_FacDef_1 As System.Windows.Forms.Button
	Public WithEvents _But_Demand_CalTest_0 As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents But_AboutDLL As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_AboutSolutionVB As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_BarDrawerLaunch As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_Demand_CalTest As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_Demand_FacDef As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_Demand_LabFeed As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_Demand_PrnCon As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_SendCommands1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_SendCommands2 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_SendFile1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_SendFile2 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_Text As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents But_TrueTypeFont As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._But_BarDrawerLaunch_0 = New System.Windows.Forms.Button
		Me._But_SendFile2_0 = New System.Windows.Forms.Button
		Me._But_SendFile1_3 = New System.Windows.Forms.Button
		Me._But_SendCommands2_1 = New System.Windows.Forms.Button
		Me._But_SendCommands1_0 = New System.Windows.Forms.Button
		Me._But_AboutSolutionVB_2 = New System.Windows.Forms.Button
		Me._But_AboutDLL_1 = New System.Windows.Forms.Button
		Me.But_MaxiCode = New System.Windows.Forms.Button
		Me.But_DataMatrix = New System.Windows.Forms.Button
		Me.But_PDF417 = New System.Windows.Forms.Button
		Me.But_Getting = New System.Windows.Forms.Button
		Me.But_SetRS232Port = New System.Windows.Forms.Button
		Me.But_EnumerateRS232Port = New System.Windows.Forms.Button
		Me.But_EnumerateUSBPort = New System.Windows.Forms.Button
		Me.But_Line = New System.Windows.Forms.Button
		Me.But_Box = New System.Windows.Forms.Button
		Me.But_Image = New System.Windows.Forms.Button
		Me._But_TrueTypeFont_1 = New System.Windows.Forms.Button
		Me._But_Text_0 = New System.Windows.Forms.Button
		Me.But_Barcode = New System.Windows.Forms.Button
		Me.But_Setting = New System.Windows.Forms.Button
		Me._But_Demand_PrnCon_3 = New System.Windows.Forms.Button
		Me._But_Demand_LabFeed_2 = New System.Windows.Forms.Button
		Me._But_Demand_FacDef_1 = New System.Windows.Forms.Button
		Me._But_Demand_CalTest_0 = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.ButtonSavePrintImage = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.SendToLpt = New System.Windows.Forms.Button
		Me.SendToEthernet = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.But_AboutDLL = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_AboutSolutionVB = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_BarDrawerLaunch = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_Demand_CalTest = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_Demand_FacDef = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_Demand_LabFeed = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_Demand_PrnCon = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_SendCommands1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_SendCommands2 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_SendFile1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_SendFile2 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_Text = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_TrueTypeFont = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.But_FormTest = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.But_AboutDLL, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_AboutSolutionVB, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_BarDrawerLaunch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_Demand_CalTest, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_Demand_FacDef, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_Demand_LabFeed, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_Demand_PrnCon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_SendCommands1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_SendCommands2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_SendFile1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_SendFile2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_Text, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.But_TrueTypeFont, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.SuspendLayout()
		'
		'_But_BarDrawerLaunch_0
		'
		Me._But_BarDrawerLaunch_0.BackColor = System.Drawing.SystemColors.Control
		Me._But_BarDrawerLaunch_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_BarDrawerLaunch_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_BarDrawerLaunch.SetIndex(Me._But_BarDrawerLaunch_0, CType(0, Short))
		Me._But_BarDrawerLaunch_0.Location = New System.Drawing.Point(6, 136)
		Me._But_BarDrawerLaunch_0.Name = "_But_BarDrawerLaunch_0"
		Me._But_BarDrawerLaunch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_BarDrawerLaunch_0.Size = New System.Drawing.Size(131, 23)
		Me._But_BarDrawerLaunch_0.TabIndex = 28
		Me._But_BarDrawerLaunch_0.Text = "BarDrawerLaunch"
		Me._But_BarDrawerLaunch_0.UseVisualStyleBackColor = False
		'
		'_But_SendFile2_0
		'
		Me._But_SendFile2_0.BackColor = System.Drawing.SystemColors.Control
		Me._But_SendFile2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_SendFile2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_SendFile2.SetIndex(Me._But_SendFile2_0, CType(0, Short))
		Me._But_SendFile2_0.Location = New System.Drawing.Point(6, 107)
		Me._But_SendFile2_0.Name = "_But_SendFile2_0"
		Me._But_SendFile2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_SendFile2_0.Size = New System.Drawing.Size(131, 23)
		Me._But_SendFile2_0.TabIndex = 27
		Me._But_SendFile2_0.Text = "Send File 2"
		Me._But_SendFile2_0.UseVisualStyleBackColor = False
		'
		'_But_SendFile1_3
		'
		Me._But_SendFile1_3.BackColor = System.Drawing.SystemColors.Control
		Me._But_SendFile1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_SendFile1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_SendFile1.SetIndex(Me._But_SendFile1_3, CType(3, Short))
		Me._But_SendFile1_3.Location = New System.Drawing.Point(6, 78)
		Me._But_SendFile1_3.Name = "_But_SendFile1_3"
		Me._But_SendFile1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_SendFile1_3.Size = New System.Drawing.Size(131, 23)
		Me._But_SendFile1_3.TabIndex = 26
		Me._But_SendFile1_3.Text = "Send File1"
		Me._But_SendFile1_3.UseVisualStyleBackColor = False
		'
		'_But_SendCommands2_1
		'
		Me._But_SendCommands2_1.BackColor = System.Drawing.SystemColors.Control
		Me._But_SendCommands2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_SendCommands2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_SendCommands2.SetIndex(Me._But_SendCommands2_1, CType(1, Short))
		Me._But_SendCommands2_1.Location = New System.Drawing.Point(6, 49)
		Me._But_SendCommands2_1.Name = "_But_SendCommands2_1"
		Me._But_SendCommands2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_SendCommands2_1.Size = New System.Drawing.Size(131, 23)
		Me._But_SendCommands2_1.TabIndex = 25
		Me._But_SendCommands2_1.Text = "Send Commands 2"
		Me._But_SendCommands2_1.UseVisualStyleBackColor = False
		'
		'_But_SendCommands1_0
		'
		Me._But_SendCommands1_0.BackColor = System.Drawing.SystemColors.Control
		Me._But_SendCommands1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_SendCommands1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_SendCommands1.SetIndex(Me._But_SendCommands1_0, CType(0, Short))
		Me._But_SendCommands1_0.Location = New System.Drawing.Point(191, 37)
		Me._But_SendCommands1_0.Name = "_But_SendCommands1_0"
		Me._But_SendCommands1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_SendCommands1_0.Size = New System.Drawing.Size(131, 23)
		Me._But_SendCommands1_0.TabIndex = 24
		Me._But_SendCommands1_0.Text = "Send Commands 1"
		Me._But_SendCommands1_0.UseVisualStyleBackColor = False
		'
		'_But_AboutSolutionVB_2
		'
		Me._But_AboutSolutionVB_2.BackColor = System.Drawing.SystemColors.Control
		Me._But_AboutSolutionVB_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_AboutSolutionVB_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_AboutSolutionVB.SetIndex(Me._But_AboutSolutionVB_2, CType(2, Short))
		Me._But_AboutSolutionVB_2.Location = New System.Drawing.Point(6, 107)
		Me._But_AboutSolutionVB_2.Name = "_But_AboutSolutionVB_2"
		Me._But_AboutSolutionVB_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_AboutSolutionVB_2.Size = New System.Drawing.Size(131, 23)
		Me._But_AboutSolutionVB_2.TabIndex = 20
		Me._But_AboutSolutionVB_2.Text = "About SolutionVB"
		Me._But_AboutSolutionVB_2.UseVisualStyleBackColor = False
		'
		'_But_AboutDLL_1
		'
		Me._But_AboutDLL_1.BackColor = System.Drawing.SystemColors.Control
		Me._But_AboutDLL_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_AboutDLL_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_AboutDLL.SetIndex(Me._But_AboutDLL_1, CType(1, Short))
		Me._But_AboutDLL_1.Location = New System.Drawing.Point(6, 78)
		Me._But_AboutDLL_1.Name = "_But_AboutDLL_1"
		Me._But_AboutDLL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_AboutDLL_1.Size = New System.Drawing.Size(131, 23)
		Me._But_AboutDLL_1.TabIndex = 19
		Me._But_AboutDLL_1.Text = "About DLL"
		Me._But_AboutDLL_1.UseVisualStyleBackColor = False
		'
		'But_MaxiCode
		'
		Me.But_MaxiCode.BackColor = System.Drawing.SystemColors.Control
		Me.But_MaxiCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_MaxiCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_MaxiCode.Location = New System.Drawing.Point(15, 165)
		Me.But_MaxiCode.Name = "But_MaxiCode"
		Me.But_MaxiCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_MaxiCode.Size = New System.Drawing.Size(131, 23)
		Me.But_MaxiCode.TabIndex = 17
		Me.But_MaxiCode.Text = "Print MaxiCode"
		Me.But_MaxiCode.UseVisualStyleBackColor = False
		'
		'But_DataMatrix
		'
		Me.But_DataMatrix.BackColor = System.Drawing.SystemColors.Control
		Me.But_DataMatrix.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_DataMatrix.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_DataMatrix.Location = New System.Drawing.Point(15, 136)
		Me.But_DataMatrix.Name = "But_DataMatrix"
		Me.But_DataMatrix.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_DataMatrix.Size = New System.Drawing.Size(131, 23)
		Me.But_DataMatrix.TabIndex = 16
		Me.But_DataMatrix.Text = "Print DataMatrix"
		Me.But_DataMatrix.UseVisualStyleBackColor = False
		'
		'But_PDF417
		'
		Me.But_PDF417.BackColor = System.Drawing.SystemColors.Control
		Me.But_PDF417.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_PDF417.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_PDF417.Location = New System.Drawing.Point(15, 107)
		Me.But_PDF417.Name = "But_PDF417"
		Me.But_PDF417.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_PDF417.Size = New System.Drawing.Size(131, 23)
		Me.But_PDF417.TabIndex = 15
		Me.But_PDF417.Text = "Print PDF417"
		Me.But_PDF417.UseVisualStyleBackColor = False
		'
		'But_Getting
		'
		Me.But_Getting.BackColor = System.Drawing.SystemColors.Control
		Me.But_Getting.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Getting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Getting.Location = New System.Drawing.Point(6, 49)
		Me.But_Getting.Name = "But_Getting"
		Me.But_Getting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Getting.Size = New System.Drawing.Size(131, 23)
		Me.But_Getting.TabIndex = 14
		Me.But_Getting.Text = "Getting"
		Me.But_Getting.UseVisualStyleBackColor = False
		'
		'But_SetRS232Port
		'
		Me.But_SetRS232Port.BackColor = System.Drawing.SystemColors.Control
		Me.But_SetRS232Port.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_SetRS232Port.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_SetRS232Port.Location = New System.Drawing.Point(6, 136)
		Me.But_SetRS232Port.Name = "But_SetRS232Port"
		Me.But_SetRS232Port.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_SetRS232Port.Size = New System.Drawing.Size(131, 23)
		Me.But_SetRS232Port.TabIndex = 13
		Me.But_SetRS232Port.Text = "Set RS232 Port"
		Me.But_SetRS232Port.UseVisualStyleBackColor = False
		'
		'But_EnumerateRS232Port
		'
		Me.But_EnumerateRS232Port.BackColor = System.Drawing.SystemColors.Control
		Me.But_EnumerateRS232Port.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_EnumerateRS232Port.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_EnumerateRS232Port.Location = New System.Drawing.Point(6, 107)
		Me.But_EnumerateRS232Port.Name = "But_EnumerateRS232Port"
		Me.But_EnumerateRS232Port.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_EnumerateRS232Port.Size = New System.Drawing.Size(131, 23)
		Me.But_EnumerateRS232Port.TabIndex = 12
		Me.But_EnumerateRS232Port.Text = "Send to RS232"
		Me.But_EnumerateRS232Port.UseVisualStyleBackColor = False
		'
		'But_EnumerateUSBPort
		'
		Me.But_EnumerateUSBPort.BackColor = System.Drawing.SystemColors.Control
		Me.But_EnumerateUSBPort.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_EnumerateUSBPort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_EnumerateUSBPort.Location = New System.Drawing.Point(6, 20)
		Me.But_EnumerateUSBPort.Name = "But_EnumerateUSBPort"
		Me.But_EnumerateUSBPort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_EnumerateUSBPort.Size = New System.Drawing.Size(131, 23)
		Me.But_EnumerateUSBPort.TabIndex = 11
		Me.But_EnumerateUSBPort.Text = "Send to USB"
		Me.But_EnumerateUSBPort.UseVisualStyleBackColor = False
		'
		'But_Line
		'
		Me.But_Line.BackColor = System.Drawing.SystemColors.Control
		Me.But_Line.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Line.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Line.Location = New System.Drawing.Point(15, 223)
		Me.But_Line.Name = "But_Line"
		Me.But_Line.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Line.Size = New System.Drawing.Size(131, 23)
		Me.But_Line.TabIndex = 10
		Me.But_Line.Text = "Print Line"
		Me.But_Line.UseVisualStyleBackColor = False
		'
		'But_Box
		'
		Me.But_Box.BackColor = System.Drawing.SystemColors.Control
		Me.But_Box.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Box.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Box.Location = New System.Drawing.Point(15, 252)
		Me.But_Box.Name = "But_Box"
		Me.But_Box.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Box.Size = New System.Drawing.Size(131, 23)
		Me.But_Box.TabIndex = 9
		Me.But_Box.Text = "Print Box"
		Me.But_Box.UseVisualStyleBackColor = False
		'
		'But_Image
		'
		Me.But_Image.BackColor = System.Drawing.SystemColors.Control
		Me.But_Image.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Image.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Image.Location = New System.Drawing.Point(15, 194)
		Me.But_Image.Name = "But_Image"
		Me.But_Image.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Image.Size = New System.Drawing.Size(131, 23)
		Me.But_Image.TabIndex = 8
		Me.But_Image.Text = "Print Image"
		Me.But_Image.UseVisualStyleBackColor = False
		'
		'_But_TrueTypeFont_1
		'
		Me._But_TrueTypeFont_1.BackColor = System.Drawing.SystemColors.Control
		Me._But_TrueTypeFont_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_TrueTypeFont_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_TrueTypeFont.SetIndex(Me._But_TrueTypeFont_1, CType(1, Short))
		Me._But_TrueTypeFont_1.Location = New System.Drawing.Point(14, 49)
		Me._But_TrueTypeFont_1.Name = "_But_TrueTypeFont_1"
		Me._But_TrueTypeFont_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_TrueTypeFont_1.Size = New System.Drawing.Size(131, 23)
		Me._But_TrueTypeFont_1.TabIndex = 7
		Me._But_TrueTypeFont_1.Text = "Print True Type Font"
		Me._But_TrueTypeFont_1.UseVisualStyleBackColor = False
		'
		'_But_Text_0
		'
		Me._But_Text_0.BackColor = System.Drawing.SystemColors.Control
		Me._But_Text_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_Text_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Text.SetIndex(Me._But_Text_0, CType(0, Short))
		Me._But_Text_0.Location = New System.Drawing.Point(15, 20)
		Me._But_Text_0.Name = "_But_Text_0"
		Me._But_Text_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_Text_0.Size = New System.Drawing.Size(131, 23)
		Me._But_Text_0.TabIndex = 6
		Me._But_Text_0.Text = "Print Text"
		Me._But_Text_0.UseVisualStyleBackColor = False
		'
		'But_Barcode
		'
		Me.But_Barcode.BackColor = System.Drawing.SystemColors.Control
		Me.But_Barcode.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Barcode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Barcode.Location = New System.Drawing.Point(14, 78)
		Me.But_Barcode.Name = "But_Barcode"
		Me.But_Barcode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Barcode.Size = New System.Drawing.Size(131, 23)
		Me.But_Barcode.TabIndex = 5
		Me.But_Barcode.Text = "Print Barcode"
		Me.But_Barcode.UseVisualStyleBackColor = False
		'
		'But_Setting
		'
		Me.But_Setting.BackColor = System.Drawing.SystemColors.Control
		Me.But_Setting.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_Setting.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Setting.Location = New System.Drawing.Point(6, 20)
		Me.But_Setting.Name = "But_Setting"
		Me.But_Setting.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_Setting.Size = New System.Drawing.Size(131, 23)
		Me.But_Setting.TabIndex = 4
		Me.But_Setting.Text = "Setting"
		Me.But_Setting.UseVisualStyleBackColor = False
		'
		'_But_Demand_PrnCon_3
		'
		Me._But_Demand_PrnCon_3.BackColor = System.Drawing.SystemColors.Control
		Me._But_Demand_PrnCon_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_Demand_PrnCon_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Demand_PrnCon.SetIndex(Me._But_Demand_PrnCon_3, CType(3, Short))
		Me._But_Demand_PrnCon_3.Location = New System.Drawing.Point(6, 107)
		Me._But_Demand_PrnCon_3.Name = "_But_Demand_PrnCon_3"
		Me._But_Demand_PrnCon_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_Demand_PrnCon_3.Size = New System.Drawing.Size(131, 23)
		Me._But_Demand_PrnCon_3.TabIndex = 3
		Me._But_Demand_PrnCon_3.Text = "DemandPrintConfiguration"
		Me._But_Demand_PrnCon_3.UseVisualStyleBackColor = False
		'
		'_But_Demand_LabFeed_2
		'
		Me._But_Demand_LabFeed_2.BackColor = System.Drawing.SystemColors.Control
		Me._But_Demand_LabFeed_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_Demand_LabFeed_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Demand_LabFeed.SetIndex(Me._But_Demand_LabFeed_2, CType(2, Short))
		Me._But_Demand_LabFeed_2.Location = New System.Drawing.Point(6, 78)
		Me._But_Demand_LabFeed_2.Name = "_But_Demand_LabFeed_2"
		Me._But_Demand_LabFeed_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_Demand_LabFeed_2.Size = New System.Drawing.Size(131, 23)
		Me._But_Demand_LabFeed_2.TabIndex = 2
		Me._But_Demand_LabFeed_2.Text = "DemandLabelFeed"
		Me._But_Demand_LabFeed_2.UseVisualStyleBackColor = False
		'
		'_But_Demand_FacDef_1
		'
		Me._But_Demand_FacDef_1.BackColor = System.Drawing.SystemColors.Control
		Me._But_Demand_FacDef_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_Demand_FacDef_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Demand_FacDef.SetIndex(Me._But_Demand_FacDef_1, CType(1, Short))
		Me._But_Demand_FacDef_1.Location = New System.Drawing.Point(6, 49)
		Me._But_Demand_FacDef_1.Name = "_But_Demand_FacDef_1"
		Me._But_Demand_FacDef_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_Demand_FacDef_1.Size = New System.Drawing.Size(131, 23)
		Me._But_Demand_FacDef_1.TabIndex = 1
		Me._But_Demand_FacDef_1.Text = "DemandFactoryDefaults"
		Me._But_Demand_FacDef_1.UseVisualStyleBackColor = False
		'
		'_But_Demand_CalTest_0
		'
		Me._But_Demand_CalTest_0.BackColor = System.Drawing.SystemColors.Control
		Me._But_Demand_CalTest_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._But_Demand_CalTest_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_Demand_CalTest.SetIndex(Me._But_Demand_CalTest_0, CType(0, Short))
		Me._But_Demand_CalTest_0.Location = New System.Drawing.Point(6, 20)
		Me._But_Demand_CalTest_0.Name = "_But_Demand_CalTest_0"
		Me._But_Demand_CalTest_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._But_Demand_CalTest_0.Size = New System.Drawing.Size(131, 23)
		Me._But_Demand_CalTest_0.TabIndex = 0
		Me._But_Demand_CalTest_0.Text = "DemandCalibrationTest"
		Me._But_Demand_CalTest_0.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.ButtonSavePrintImage)
		Me.Frame1.Controls.Add(Me._But_Text_0)
		Me.Frame1.Controls.Add(Me._But_TrueTypeFont_1)
		Me.Frame1.Controls.Add(Me.But_Barcode)
		Me.Frame1.Controls.Add(Me.But_PDF417)
		Me.Frame1.Controls.Add(Me.But_DataMatrix)
		Me.Frame1.Controls.Add(Me.But_MaxiCode)
		Me.Frame1.Controls.Add(Me.But_Image)
		Me.Frame1.Controls.Add(Me.But_Box)
		Me.Frame1.Controls.Add(Me.But_Line)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 15)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(162, 431)
		Me.Frame1.TabIndex = 18
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Printing Functions via USB"
		'
		'ButtonSavePrintImage
		'
		Me.ButtonSavePrintImage.BackColor = System.Drawing.SystemColors.Control
		Me.ButtonSavePrintImage.Cursor = System.Windows.Forms.Cursors.Default
		Me.ButtonSavePrintImage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ButtonSavePrintImage.Location = New System.Drawing.Point(16, 281)
		Me.ButtonSavePrintImage.Name = "ButtonSavePrintImage"
		Me.ButtonSavePrintImage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ButtonSavePrintImage.Size = New System.Drawing.Size(131, 23)
		Me.ButtonSavePrintImage.TabIndex = 18
		Me.ButtonSavePrintImage.Text = "Save Image && Print"
		Me.ButtonSavePrintImage.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.SendToLpt)
		Me.Frame2.Controls.Add(Me.But_EnumerateUSBPort)
		Me.Frame2.Controls.Add(Me.SendToEthernet)
		Me.Frame2.Controls.Add(Me.But_EnumerateRS232Port)
		Me.Frame2.Controls.Add(Me.But_SetRS232Port)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(349, 15)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(147, 206)
		Me.Frame2.TabIndex = 21
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Port Functions"
		'
		'SendToLpt
		'
		Me.SendToLpt.Location = New System.Drawing.Point(6, 78)
		Me.SendToLpt.Name = "SendToLpt"
		Me.SendToLpt.Size = New System.Drawing.Size(131, 23)
		Me.SendToLpt.TabIndex = 32
		Me.SendToLpt.Text = "Send to LPT"
		Me.SendToLpt.UseVisualStyleBackColor = True
		'
		'SendToEthernet
		'
		Me.SendToEthernet.Location = New System.Drawing.Point(6, 49)
		Me.SendToEthernet.Name = "SendToEthernet"
		Me.SendToEthernet.Size = New System.Drawing.Size(131, 23)
		Me.SendToEthernet.TabIndex = 31
		Me.SendToEthernet.Text = "Send to Ethernet"
		Me.SendToEthernet.UseVisualStyleBackColor = True
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me._But_Demand_CalTest_0)
		Me.Frame3.Controls.Add(Me._But_Demand_FacDef_1)
		Me.Frame3.Controls.Add(Me._But_Demand_LabFeed_2)
		Me.Frame3.Controls.Add(Me._But_Demand_PrnCon_3)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(185, 240)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(147, 206)
		Me.Frame3.TabIndex = 22
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Demand Functions via USB"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 492)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(250, 18)
		Me.Label1.TabIndex = 23
		Me.Label1.Text = "SBSDK_API Test Functions"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'But_FormTest
		'
		Me.But_FormTest.BackColor = System.Drawing.SystemColors.Control
		Me.But_FormTest.Cursor = System.Windows.Forms.Cursors.Default
		Me.But_FormTest.ForeColor = System.Drawing.SystemColors.ControlText
		Me.But_FormTest.Location = New System.Drawing.Point(6, 22)
		Me.But_FormTest.Name = "But_FormTest"
		Me.But_FormTest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.But_FormTest.Size = New System.Drawing.Size(131, 23)
		Me.But_FormTest.TabIndex = 29
		Me.But_FormTest.Text = "Form Test"
		Me.But_FormTest.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.But_FormTest)
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(502, 15)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(147, 431)
		Me.GroupBox1.TabIndex = 28
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Samples via USB"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me._But_SendCommands2_1)
		Me.GroupBox2.Controls.Add(Me._But_SendFile1_3)
		Me.GroupBox2.Controls.Add(Me._But_SendFile2_0)
		Me.GroupBox2.Location = New System.Drawing.Point(185, 15)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(147, 206)
		Me.GroupBox2.TabIndex = 29
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Send Functions via USB"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.But_Setting)
		Me.GroupBox3.Controls.Add(Me.But_Getting)
		Me.GroupBox3.Controls.Add(Me._But_BarDrawerLaunch_0)
		Me.GroupBox3.Controls.Add(Me._But_AboutDLL_1)
		Me.GroupBox3.Controls.Add(Me._But_AboutSolutionVB_2)
		Me.GroupBox3.Location = New System.Drawing.Point(349, 240)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(147, 206)
		Me.GroupBox3.TabIndex = 30
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Other Functions via USB"
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(884, 519)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me._But_SendCommands1_0)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.GroupBox2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Solution_VB 1.7"
		Me.Frame1.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		CType(Me.But_AboutDLL, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_AboutSolutionVB, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_BarDrawerLaunch, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_Demand_CalTest, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_Demand_FacDef, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_Demand_LabFeed, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_Demand_PrnCon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_SendCommands1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_SendCommands2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_SendFile1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_SendFile2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_Text, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.But_TrueTypeFont, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Public WithEvents But_FormTest As System.Windows.Forms.Button
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SendToLpt As System.Windows.Forms.Button
    Friend WithEvents SendToEthernet As System.Windows.Forms.Button
    Public WithEvents ButtonSavePrintImage As System.Windows.Forms.Button
#End Region
End Class
