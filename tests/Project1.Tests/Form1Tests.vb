' Jobs of 002_Project1 through Form1 as the program builds it, with the SBSDK_API.DLL stand-in beside
' it: a button is pressed, its message boxes are read and answered, and the lines the stand-in's
' printer output (printer.txt) got meanwhile are checked.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests in this class run one at a time, because they share the working directory, printer.txt and
''' the SBSDK_API_INI variable; running side by side would mix one test's printer lines into
''' another's.
''' </summary>
<Collection("UI")>
Public Class Form1Tests
	Implements IDisposable

	''' <summary>
	''' xUnit builds a new class instance for each test, so each test gets its own freshly shown
	''' Form1.
	''' </summary>
	Private ReadOnly form As Form

	Public Sub New()
		' Relative paths such as printer.txt and Sample_Truncation_Form.prn resolve against this
		' directory, so it must be set before the form is created.
		Environment.CurrentDirectory = Path.GetDirectoryName(GetType(Form1Tests).Assembly.Location)
		' Project1 is loaded by name and Form1 is made by reflection; if the type name doesn't
		' match, GetType gives Nothing and CreateInstance throws.
		form = CType(Activator.CreateInstance(Assembly.Load("Project1").GetType("Project1.Form1")), Form)
		form.Show()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		form.Close()
	End Sub

	' Presses the button; returns the messages it showed and the printer lines it wrote.
	Private Function Press(ByVal name As String) As Tuple(Of List(Of String), List(Of String))
		' Lines already in the file are counted so that only lines written during this press are
		' returned; a missing file counts as 0.
		Dim before As Integer = If(File.Exists("printer.txt"), File.ReadAllLines("printer.txt").Length, 0)
		Dim messages As New List(Of String)
		' This WinForms timer ticks on the UI thread; a message box shown by the click runs a
		' modal loop that still delivers ticks, so the handler can read and close each box and the
		' click can continue.
		Dim t As New Timer With {.Interval = 50}
		AddHandler t.Tick, Sub()
							   ' OpenForms is copied first because closing a form changes the
							   ' collection while it is being enumerated.
							   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
								   If f.GetType().Name = "MessageBoxForm" Then
									   ' The text field is read by reflection and trailing NUL
									   ' characters are trimmed.
									   messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)).TrimEnd(ChrW(0)))
									   f.Close()
								   End If
							   Next
						   End Sub
		t.Start()
		' Find with searchAll True also searches nested containers; indexing (0) throws if no
		' control has the name.
		CType(form.Controls.Find(name, True)(0), Button).PerformClick()
		' PerformClick returns only after the handler ends, and every message box was closed by
		' then, so stopping here misses nothing.
		t.Stop()
		t.Dispose()
		Dim lines As List(Of String) = If(File.Exists("printer.txt"), File.ReadAllLines("printer.txt").Skip(before).ToList(), New List(Of String))
		Return Tuple.Create(messages, lines)
	End Function

	Private Shared Function Items(ByVal s As String) As String()
		' An empty string gives no items, because splitting "" would give one empty item; "a|b"
		' gives {"a", "b"}.
		Return If(s = "", New String() {}, s.Split("|"c))
	End Function

	' Each printer line must start with the expected one.
	Private Sub Check(ByVal name As String, ByVal messages As String, ByVal lines As String)
		Dim r = Press(name)
		Assert.Equal(Items(messages), r.Item1)
		Dim expected = Items(lines)
		' An actual line that starts with the expected item at the same index is replaced by that
		' item, so only prefixes are compared. A failing line keeps its full text in the assertion
		' message, and extra or missing lines change the count. An empty item, as in "SendCmd
		' 41||ZT", matches any line.
		Assert.Equal(expected, r.Item2.Select(Function(l, i) If(i < expected.Length AndAlso l.StartsWith(expected(i)), expected(i), l)))
	End Sub

	''' <summary>
	''' These are the opening and closing lines shared by most USB jobs; they are joined around each
	''' job's own lines.
	''' </summary>
	Private Const Usb As String = "PortOpen USB001|SetMeasurement 1 0|"
	Private Const Label As String = "|PrintLabel 1 1 0|PortClose USB001"

	<Theory>
	<InlineData("_But_Text_0", "", Usb & "PrintText 1.1 1.1 0 1 1 1 0 ""AaBbCcDd""" & Label)>
	<InlineData("_But_TrueTypeFont_1", "", Usb & "PrintTrueTypeFontA 1 1 12 -1 0 3 0 1 ""Times New Roman"" ""AaBbCcDd""|PrintTrueTypeFontA 1 2 12 -1 0 3 1 0 ""Times New Roman"" """ & Label)>
	<InlineData("But_Barcode", "", Usb & "PrintBarcode 1 1 0.3 0 1 1 2 1 ""12345""" & Label)>
	<InlineData("But_PDF417", "", Usb & "PrintPDF417 0.2 0.2 0 1 0 1 4 1 10 1 ""12345""" & Label)>
	<InlineData("But_DataMatrix", "", Usb & "PrintDataMatrix 0.8 0.8 0 10 10 4 0 ""12345""" & Label)>
	<InlineData("But_MaxiCode", "", Usb & "PrintMaxiCode 0.8 0.8 0 0 ""300,840,93065,1692,This is MaxiCode,but not MaxiCode formatted data""" & Label)>
	<InlineData("But_Image", "", Usb & "PrintImage 0.5 0.2 -1 -1 0 1 ""TestImage.jpg"" 823 bytes|PrintImage 3 0.2 1 1 0 0 ""TestImage.jpg"" 823 bytes" & Label)>
	<InlineData("ButtonSavePrintImage", "", Usb & "SetMedia_LabelWithGaps 4 3 0.16 0|Image_Save 1 1 0 0 ""TestImage.jpg"" 823 bytes as ""IMAGE_01""|Image_Print 3 0.2 ""IMAGE_01""|Image_Print 1 0.2 ""IMAGE_01""" & Label &
		"|PortOpen USB001|Image_Print 0 0.2 ""IMAGE_01""|Image_Print 2 0.2 ""IMAGE_01""|PrintLabel 1 1 0|Image_Delete ""IMAGE_01""|PortClose USB001")>
	<InlineData("But_Line", "", "PortOpen USB001|SetMeasurement 0 0|PrintLine 50 100 200 5 0|PrintLine 100 50 5 200 0|PrintLine 150 50 5 200 1|PrintLine 200 50 5 200 2" & Label)>
	<InlineData("But_Box", "", Usb & "PrintBox 0.5 0.5 12 1 1" & Label)>
	<InlineData("But_EnumerateUSBPort", "", Usb & "PrintText 1.1 0.2 0 1 1 1 0 ""Print from USB""" & Label)>
	<InlineData("SendToEthernet", "", "PortOpen 127.0.0.1|SetMeasurement 1 0|PrintText 1.1 0.2 0 1 1 1 0 ""Print from Ethernet""|PrintLabel 1 1 0|PortClose 127.0.0.1")>
	<InlineData("SendToLpt", "", "PortOpen LPT1|SetMeasurement 1 0|PrintText 1.1 0.2 0 1 1 1 0 ""Print from LPT""|PrintLabel 1 1 0|PortClose LPT1")>
	<InlineData("But_EnumerateRS232Port", "", "PortSetupSerial 115200 8 0 1 1|PortOpen COM1 115200,8,0,1,1|SetMeasurement 1 0|PrintText 1.1 0.2 0 1 1 1 0 ""Print from RS232""|PrintLabel 1 1 0|PortClose COM1")>
	<InlineData("But_SetRS232Port", "", "PortSetupSerial 115200 8 0 1 1|PortOpen COM1 115200,8,0,1,1|SetMeasurement 1 0|PrintText 1.1 0.2 0 1 1 1 0 ""Print from RS232""|PrintLabel 1 1 0|PortClose COM1")>
	<InlineData("_But_Demand_CalTest_0", "Finish DemandCalibrationTest", "PortOpen USB001|DemandCalibrationTest|PortClose USB001")>
	<InlineData("_But_Demand_FacDef_1", "Finish DemandFactoryDefaults", "PortOpen USB001|DemandFactoryDefaults|PortClose USB001")>
	<InlineData("_But_Demand_LabFeed_2", "Finish DemandLabelFeed", "PortOpen USB001|DemandLabelFeed|PortClose USB001")>
	<InlineData("_But_Demand_PrnCon_3", "Finish DemandPrintConfiguration", "PortOpen USB001|DemandPrintConfiguration|PortClose USB001")>
	<InlineData("But_Setting", "", Usb & "SetMedia_Continuous 4 3 0.1|SetMeasurement 0 0|SetMedia_LabelWithGaps 800 600 32 0|SetMeasurement 2 0|SetMedia_LabelWithMarks 10 6 0 0|SetPrinter 3 10 1|SetReferencePoint 0 0|SetTPH_YOffset 0|SetAfterPrint 1 0|SetFontCharacterSet 7 0|PrintLabel 0 0 0|PortClose USB001")>
	<InlineData("_But_AboutDLL_1", "DLL Version: 1", "")>
	<InlineData("_But_AboutSolutionVB_2", "Solution_VB Version: 1.7", "")>
	<InlineData("_But_SendCommands1_0", "", "PortOpen USB001|SendCmd 41||ZT|B200,200,0,3,1,2,60,B,""12345""|P1|PortClose USB001")>
	<InlineData("_But_SendCommands2_1", "Data length = 1", "PortOpen USB001|SendCmd 1|0|PortClose USB001")>
	<InlineData("_But_SendFile1_3", "Data length = 41", "PortOpen USB001|SendFileA 41||N|A50,50,0,3,1,1,N,""testcmd.txt""|P1|PortClose USB001")>
	<InlineData("_But_SendFile2_0", "Data length = 38", "PortOpen USB001|SendFileA 38||N|B50,50,0,3,1,2,60,B,""12345""|P1|PortClose USB001")>
	<InlineData("_But_BarDrawerLaunch_0", "Launch BarDrawer Completely", "BarDrawer_DatabaseSet 1 1 ""Excel database.xls"" ""Admin"" ""Sheet1$""|BarDrawer_Launch ""DLLTest.bdw"" database ""Excel database.xls"" table ""Sheet1$""")>
	Public Sub ButtonRunsItsJob(ByVal name As String, ByVal messages As String, ByVal lines As String)
		' Each InlineData row presses one button and lists its messages and its printer lines,
		' separated by "|".
		Check(name, messages, lines)
	End Sub

	' Getting shows the printer's identity from the stand-in's settings and the distance printed so
	' far, which grows by the label length Setting chose (6 cm at 200 dpi) when a label is printed.
	<Fact>
	Public Sub GettingShowsWhatThePrinterHolds()
		' Setting runs first so the label length is known. Getting then gives a baseline, Text
		' prints one label, and Getting runs again.
		Press("But_Setting")
		Dim first = Press("But_Getting")
		Press("_But_Text_0")
		Dim second = Press("But_Getting").Item1
		Dim fixedOnes = {"PEPL Emulation", "1.00", "Printr Status: Ready", "200 dpi", "Serial Number: 00000001", "X axis = 0,  Y axis = 0  (dots)", "TPH Y Offset = 0  (dots)"}
		' Message 2 holds the running distance, which changes between calls, so it is left out of
		' the fixed comparison.
		Assert.Equal(fixedOnes, first.Item1.Where(Function(m, i) i <> 2))
		Assert.Equal(fixedOnes, second.Where(Function(m, i) i <> 2))
		' Getting only opens and closes the port; it writes nothing else to the printer output.
		Assert.Equal({"PortOpen USB001", "PortClose USB001"}, first.Item2)
		' 6 cm at 200 dpi is 6 / 2.54 × 200 ≈ 472.4 dots, so the leading dot counts differ by 472
		' or 473 depending on rounding.
		Dim grown = CInt(second(2).Split(" "c)(0)) - CInt(first.Item1(2).Split(" "c)(0))
		Assert.InRange(grown, 472, 473)
		Assert.Matches("^\d+ dots, \d+ inchs, \d+ cm, \d+ mm, [\d.E-]+ km$", second(2))
	End Sub

	' Form Test sends the form only when the printer doesn't hold it yet, and closes the port when
	' the form file can't be read.
	<Fact>
	Public Sub FormTestSendsTheFormOnlyOnce()
		' The form file is renamed so it can't be read; Finally restores it even if the check
		' fails, so later runs find it.
		File.Move("Sample_Truncation_Form.prn", "Sample_Truncation_Form.bak")
		Try
			Check("But_FormTest", "Can't open file!", "PortOpen USB001|PortClose USB001")
		Finally
			File.Move("Sample_Truncation_Form.bak", "Sample_Truncation_Form.prn")
		End Try
		Const run As String = "FormExecute ""TRUNCATION""|FormParameterData ""FF12345678""|FormParameterData ""RR87654321""|FormPrint 1 1|PortClose USB001"
		' The second press saves the form before running it. The third press expects no save, so
		' these checks must run in this order.
		Check("But_FormTest", "--- Test End ---", "PortOpen USB001|FormSaveByFileA ""Sample_Truncation_Form.prn"" form ""TRUNCATION""|" & run)
		Check("But_FormTest", "--- Test End ---", "PortOpen USB001|" & run)
	End Sub

	' With no port configured nothing opens: the USB jobs say so, the Send to jobs stay silent.
	<Fact>
	Public Sub NoPortConfigured()
		' GetTempFileName creates an empty file; pointing SBSDK_API_INI at it gives settings with
		' no port in them.
		Dim ini = Path.GetTempFileName()
		Environment.SetEnvironmentVariable("SBSDK_API_INI", ini)
		Try
			Check("_But_Text_0", "Can't open port!", "")
			Check("ButtonSavePrintImage", "Can't open port!", "")
			Check("But_EnumerateUSBPort", "", "")
		Finally
			' The variable is cleared and the file deleted so later tests use the default settings
			' again.
			Environment.SetEnvironmentVariable("SBSDK_API_INI", Nothing)
			File.Delete(ini)
		End Try
	End Sub

End Class
