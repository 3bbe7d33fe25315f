Imports Microsoft.VisualBasic.Compatibility
Imports System.Runtime.InteropServices
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form


#Region "function reference & declare"

    '=========================================Reference===============================================

    '===================Getting====================

    '=============================================================================================
    'topic                            ID      docucment?    imlement?
    'Getting                                                  V
    'Port Functions              
    '   Enumerate USB Port            0          V             V
    '   Enumerate LPT Port            2          V             V
    '   Enumerate RS232 Port          1          V             V
    '   Enumerate ETHERNET Port       3          V             V
    '   Enumerate PARALLEL Port       4
    'Printer Description
    '   Get Printer Status                       V             V
    '   Get Serial Number                        V             V
    '   Get Firmware Version                     V             V
    '   Get Emulation Type                       V             V                           
    '   Get Printer Resolution                   V             V
    '   Get Future Feature String       
    '   Get Printer Collating
    'Current Definition
    '   Get Media Information           
    '   Get Ribbon Information
    '   Get Print Descriptor
    '   Get TPH Y Offset                         V             V
    'Measurement
    '   Get Printing Distance                    V             V
    'Reference Point
    '   Get Reference Point                      V             V
    '=============================================================================================

    'commands cannot be used simultaneously
	Private Declare Function PortOpen Lib "SBSDK_API.DLL" (ByVal pPortName As String) As Integer
	''' <summary>
	''' PortClose takes no name, so only one port is open at a time. Each handler pairs its PortOpen
	''' with this call on every path where the open succeeded.
	''' </summary>
	Private Declare Sub PortClose Lib "SBSDK_API.DLL" ()
	Private Declare Function PortEnumCount Lib "SBSDK_API.DLL" (ByVal nPortType As Integer) As Integer
	''' <summary>
	''' pBuffer is written into by the DLL, so the caller must pass a string already sized for the
	''' port name. nItem 0 is the first port of the given type.
	''' </summary>
	Private Declare Function PortEnumGet Lib "SBSDK_API.DLL" (ByVal nPortType As Integer, ByVal nItem As Integer, ByVal pBuffer As String) As Integer
	Private Declare Function PortSetupSerial Lib "SBSDK_API.DLL" (ByVal nBaudRate As Integer, ByVal nDataBits As Integer, ByVal nParity As Integer, ByVal nStopBits As Integer, ByVal nFlowControl As Integer) As Integer
	Private Declare Function SetAfterPrint Lib "SBSDK_API.DLL" (ByVal nType As Integer, ByVal nCutPiece As Integer) As Integer
	Private Declare Function SetFontCharacterSet Lib "SBSDK_API.DLL" (ByVal nNumberBit As Integer, ByVal nCharacterSet As Integer) As Integer
	Private Declare Function SetMeasurement Lib "SBSDK_API.DLL" (ByVal nMeasurement As Integer, ByVal nResolution As Integer) As Integer
	Private Declare Function SetMedia_Continuous Lib "SBSDK_API.DLL" (ByVal fLabelWidth As Single, ByVal fLabelLen As Single, ByVal fStopOffset As Single) As Integer
	Private Declare Function SetMedia_LabelWithGaps Lib "SBSDK_API.DLL" (ByVal nLabelWidth As Single, ByVal nLabelLen As Single, ByVal nGapLen As Single, ByVal nGapOffset As Single) As Integer
	''' <summary>
	''' Unlike the other SetMedia calls, this one takes Integer sizes, so only whole values in the
	''' current unit can be passed. VB rounds a fractional argument before the call.
	''' </summary>
	Private Declare Function SetMedia_LabelWithMarks Lib "SBSDK_API.DLL" (ByVal fLabelWidth As Integer, ByVal fLabelLen As Integer, ByVal fBlackLineLen As Integer, ByVal fThicknessOffset As Integer) As Integer
	Private Declare Function SetPrinter Lib "SBSDK_API.DLL" (ByVal nSpeed As Integer, ByVal nDarkness As Integer, ByVal bDirectThermal As Integer) As Integer
	Private Declare Function SetReferencePoint Lib "SBSDK_API.DLL" (ByVal nHoriDot As Integer, ByVal nVertDot As Integer) As Integer
	Private Declare Function SetTPH_YOffset Lib "SBSDK_API.DLL" (ByVal nOffsetDot As Integer) As Integer
	Private Declare Function PrintText Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal nRotation As Integer, ByVal nFontID As Integer, ByVal nFontHor As Integer, ByVal nFontVer As Integer, ByVal bReverse As Integer, ByVal nDataLen As Integer, ByVal pData As String) As Integer
	Private Declare Function PrintBarcode Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal fBarHeight As Single, ByVal nRotation As Integer, ByVal nBarType As Integer, ByVal nNarrowBar As Integer, ByVal nWideBar As Integer, ByVal bHuman As Integer, ByVal nDataLen As Integer, ByVal pData As String) As Integer
	Private Declare Function PrintPDF417 Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal nRotation As Integer, ByVal nCorrectionLevel As Integer, ByVal bCompression As Integer, ByVal nModuleWidth As Integer, ByVal nBarHeight As Integer, ByVal nMaxColumns As Integer, ByVal nMaxRows As Integer, ByVal nTruncated As Integer, ByVal nDataLen As Integer, ByVal pData As String) As Integer
	Private Declare Function PrintDataMatrix Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal nRotation As Integer, ByVal nColumns As Integer, ByVal nRows As Integer, ByVal nSquare As Integer, ByVal bInverseImage As Integer, ByVal nDataLen As Integer, ByVal pData As String) As Integer
	Private Declare Function PrintMaxiCode Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal nRotation As Integer, ByVal nMode As Integer, ByVal nDataLen As Integer, ByVal pData As String) As Integer
	Private Declare Function PrintLine Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal fHoriLength As Single, ByVal fVertLength As Single, ByVal nDrawMethod As Integer) As Integer
	Private Declare Function PrintBox Lib "SBSDK_API.DLL" (ByVal fX1 As Single, ByVal fY1 As Single, ByVal nThickness As Integer, ByVal fX2 As Single, ByVal fY2 As Single) As Integer
	Private Declare Function PrintImage Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal fWidth As Single, ByVal fHeight As Single, ByVal nRotation As Integer, ByVal bErrorDiffusion As Integer, ByVal pFileName As String) As Integer
	''' <summary>
	''' With Declare's default ANSI marshaling, both the face name and the text are converted to the
	''' system code page.
	''' </summary>
	Private Declare Function PrintTrueTypeFontA Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal nFontH As Integer, ByVal nFontW As Integer, ByVal nRotation As Integer, ByVal nStyle As Integer, ByVal bUnderline As Integer, ByVal bWhitOnBlack As Integer, ByVal pFaceName As String, ByVal pText As String) As Integer
	Private Declare Function PrintLabel Lib "SBSDK_API.DLL" (ByVal nSet As Integer, ByVal nCopy As Integer, ByVal bReverse As Integer) As Integer
	Private Declare Function Image_Save Lib "SBSDK_API.DLL" (ByVal fWidth As Single, ByVal fHeight As Single, ByVal nRotation As Integer, ByVal bErrorDiffusion As Integer, ByVal pFileName As String, ByVal pIDString As String) As Integer
	Private Declare Function Image_Print Lib "SBSDK_API.DLL" (ByVal fX As Single, ByVal fY As Single, ByVal pIDString As String) As Integer
	Private Declare Function Image_Delete Lib "SBSDK_API.DLL" (ByVal pIDString As String) As Integer
	Private Declare Function FormSaveByFileA Lib "SBSDK_API.DLL" (ByVal pFileName As String) As Integer
	Private Declare Function FormSaveByFileW Lib "SBSDK_API.DLL" (ByVal ptcFileName As String) As Integer
	Private Declare Function FormCheck Lib "SBSDK_API.DLL" (ByVal pFormName As String) As Integer
	Private Declare Function FormExecute Lib "SBSDK_API.DLL" (ByVal pFormName As String) As Integer
	Private Declare Function FormParameterData Lib "SBSDK_API.DLL" (ByVal pData As String) As Integer
	Private Declare Function FormPrint Lib "SBSDK_API.DLL" (ByVal nSet As Integer, ByVal nCopy As Integer) As Integer
	Private Declare Sub DemandCalibrationTest Lib "SBSDK_API.DLL" ()
	Private Declare Sub DemandFactoryDefaults Lib "SBSDK_API.DLL" ()
	Private Declare Sub DemandLabelFeed Lib "SBSDK_API.DLL" ()
	Private Declare Sub DemandPrintConfiguration Lib "SBSDK_API.DLL" ()
	Private Declare Sub DemandResetPrinter Lib "SBSDK_API.DLL" ()
	Private Declare Function GetEmulationType Lib "SBSDK_API.DLL" () As Integer
	Private Declare Function GetFirmwareVersion Lib "SBSDK_API.DLL" (ByVal pBuffer As String) As Integer
	Private Declare Function GetPrintDistance Lib "SBSDK_API.DLL" (ByVal nMeasurement As Integer) As Integer
	Private Declare Function GetPrinterStatus Lib "SBSDK_API.DLL" () As Integer
	Private Declare Function GetReferencePoint Lib "SBSDK_API.DLL" (ByVal nAxisType As Integer) As Integer
	Private Declare Function GetResolution Lib "SBSDK_API.DLL" () As Integer
	Private Declare Function GetSerialNumber Lib "SBSDK_API.DLL" (ByVal pBuffer As String) As Integer
	Private Declare Function GetTPH_YOffset Lib "SBSDK_API.DLL" () As Integer
	''' <summary>
	''' This returns a Double, unlike every other call here.
	''' </summary>
	Private Declare Function DllAbout Lib "SBSDK_API.DLL" (ByVal bDisplay As Integer) As Double
	Private Declare Function SendCmd Lib "SBSDK_API.DLL" (ByVal nDataLen As Integer, ByVal lpData As String) As Integer
	Private Declare Function SendFileA Lib "SBSDK_API.DLL" (ByVal pFileName As String) As Integer
	Private Declare Function BarDrawer_DatabaseSet Lib "SBSDK_API.DLL" (ByVal nType As Integer, ByVal nSaveInfos As Integer, ByVal pstrFilePath As String, ByVal pstrUserName As String, ByVal pstrPassword As String, ByVal pstrTable As String) As Integer
	Private Declare Function BarDrawer_Launch Lib "SBSDK_API.DLL" (ByVal pFileName As String) As Integer
	Private Declare Function BarDrawer_LaunchNew Lib "SBSDK_API.DLL" (ByVal pFileName As String) As Integer

#End Region


	Private Sub _But_BarDrawerLaunch_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_BarDrawerLaunch_0.Click

		'-------------------------------------------------------------------------------------------------
		' Before launch barDrawer, set the database by API or Barwarewthe barDrawer, please notic the path
		' and the class of database, MS-Access, MS-SQL, Excel, or Text
		'------------------------------------------------------------------------------------------------
		Dim vType, vSaveInfo, vResult As Integer
		vType = 1
		vSaveInfo = 1
		Dim FilePath As String = "Excel database.xls"
		Dim UserName, PassWord, TableName As String
		UserName = "Admin"
		PassWord = ""
		' The trailing $ follows the Excel convention for naming a worksheet as a table.
		TableName = "Sheet1$"

		vResult = BarDrawer_DatabaseSet(vType, vSaveInfo, FilePath, UserName, PassWord, TableName)

		'----- launch the barDrawer with the *.bdw file
		Dim mResult2 As Integer
		Dim filename As String = "DLLTest.bdw"
		mResult2 = BarDrawer_Launch(filename)
		' Neither result is checked. The message appears whatever DatabaseSet and Launch returned.
		mResult2 = MsgBox("Launch BarDrawer Completely", , "Solution VB")

	End Sub

	Private Sub _But_Text_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_Text_0.Click

		'--------------------------------------------------------------------------------
		'Print Text
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		' This fills the string with 24 NUL characters so PortEnumGet has a buffer to write the
		' port name into. A name plus its terminator must fit in 24 characters. The unused tail
		' stays NUL, so the name passed to PortOpen ends at the first NUL.
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		' PortNum is read but not tested here. USB item 0 is fetched whatever the count, and the
		' open result below is the only check made.
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)

		' A return of 0 from PortOpen means the port did not open. Nothing is sent, and PortClose
		' is not called on this path.
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			Result = SetMeasurement(1, 0)
			Dim fX As Single = 1.1
			Dim fY As Single = 1.1
			Dim nRotation As Integer = 0
			Dim nFontID As Integer = 1
			Dim nFontHor As Integer = 1
			Dim nFontVer As Integer = 1
			Dim bReverse As Integer = 0
			' This must equal the length of pData (8 for "AaBbCcDd"). It is not derived from the
			' string, so changing one means changing the other.
			Dim nDataLen As Integer = 8

			Dim pData As String = "AaBbCcDd"
			Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData)


			'-----Complete printing and start
			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()

		End If

	End Sub

	Private Sub _But_TrueTypeFont_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_TrueTypeFont_1.Click


		'--------------------------------------------------------------------------------
		'Print TrueTypeFont
		'you can use ANSI string as below or use UNICODE string
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			Result = SetMeasurement(1, 0)
			Dim fX As Single = 1.0
			Dim fY As Single = 1.0
			Dim nFontH As Integer = 12
			Dim nFontW As Integer = -1
			Dim nRotation As Integer = 0
			Dim nStyle As Integer = 3
			Dim bUnderline As Integer = 0
			Dim bWhitOnBlack As Integer = 1
			Dim pFaceName As String = "Times New Roman"
			Dim pData As String = "AaBbCcDd"
			Result = PrintTrueTypeFontA(fX, fY, nFontH, nFontW, nRotation, nStyle, bUnderline, bWhitOnBlack, pFaceName, pData)

			' PrintTrueTypeFontA receives an ANSI string. These Chinese characters survive the
			' conversion only if the system ANSI code page contains them.
			Dim pData1 As String = "SBARCO印表機SDK"

			' This is the second line, one inch below the first, underlined and not inverted, with
			' the same height and face.
			fX = 1.0
			fY = 2.0
			nFontH = 12
			nFontW = -1
			nRotation = 0
			nStyle = 3
			bUnderline = 1
			bWhitOnBlack = 0
			pFaceName = "Times New Roman"
			Result = PrintTrueTypeFontA(fX, fY, nFontH, nFontW, nRotation, nStyle, bUnderline, bWhitOnBlack, pFaceName, pData1)

			'-----Complete printing and start
			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_Barcode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Barcode.Click

		'--------------------------------------------------------------------------------
		'Print Barcode
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			Result = SetMeasurement(1, 0)
			Dim fX As Single = 1.0
			Dim fY As Single = 1.0
			Dim fBarHeight As Single = 0.3
			Dim nRotation As Integer = 0
			Dim nBarType As Integer = 1
			Dim nNarrowBar As Integer = 1
			Dim nWideBar As Integer = 2
			Dim bHuman As Integer = 1
			' 5 is the length of "12345".
			Dim nDataLen As Integer = 5
			Dim pData As String = "12345"
			Result = PrintBarcode(fX, fY, fBarHeight, nRotation, nBarType, nNarrowBar, nWideBar, bHuman, nDataLen, pData)

			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()

		End If

	End Sub

	Private Sub But_PDF417_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_PDF417.Click

		'--------------------------------------------------------------------------------
		'Print Two-Dimensional barcode
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)

		Dim nCorrectionLevel, nDataLen, bCompression, nModuleWidth, nMaxColumns, nMaxRows, nBarHeight, nTruncated As Integer
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			nCorrectionLevel = 1
			bCompression = 0
			nModuleWidth = 1
			nBarHeight = 4
			nMaxColumns = 1
			nMaxRows = 10
			nTruncated = 1
			nDataLen = 5

			Dim pData As String = "12345"

			' The unit is set after the variables but still before PrintPDF417. It only has to
			' precede the print call.
			Result = SetMeasurement(1, 0)

			' The position 0.2, 0.2 is in inches. nDataLen 5 matches "12345".
			Result = PrintPDF417(0.2, 0.2, 0, nCorrectionLevel, bCompression, nModuleWidth, nBarHeight, nMaxColumns, nMaxRows, nTruncated, nDataLen, pData)

			Result = PrintLabel(1, 1, 0)
            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_DataMatrix_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_DataMatrix.Click

		'--------------------------------------------------------------------------------
		'Print DataMatrix
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim nColumns, nRows, nSquare, bInverseImage, nDataLen As Integer
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start 
			nColumns = 10
			nRows = 10
			nSquare = 4
			bInverseImage = 0
			nDataLen = 5
			Dim pData As String = "12345"
			Dim nRotation As Integer = 0

			Result = SetMeasurement(1, 0)

			' The position 0.8, 0.8 is in inches. nDataLen 5 matches "12345".
			Result = PrintDataMatrix(0.8, 0.8, nRotation, nColumns, nRows, nSquare, bInverseImage, nDataLen, pData)

			Result = PrintLabel(1, 1, 0)
            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_MaxiCode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_MaxiCode.Click

		'--------------------------------------------------------------------------------
		'Print Two-Dimensional Barcode, but not MaxiCode Format.
		'it uses an arbitrary sequence of letters and numbers to be encoded
		'You should look up the ANSI specification to learn how to encode properly
		'the information for use with UPS or the USPS.
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		Dim nDataLen, nRotation, nMode As Integer

		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else

			'-----Start printing
			nRotation = 0
			nMode = 0
			Dim pData As String = "300,840,93065,1692,This is MaxiCode,but not MaxiCode formatted data"

			Result = SetMeasurement(1, 0)

			' The length is taken from the string itself, so the text can change without a
			' separate count to keep in step.
			nDataLen = Len(pData)
			Result = PrintMaxiCode(0.8, 0.8, nRotation, nMode, nDataLen, pData)
			Result = PrintLabel(1, 1, 0)
            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_Image_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Image.Click

		'--------------------------------------------------------------------------------
		'Print Image
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer = PortEnumCount(0)
        Result = PortEnumGet(0, 0, Port)
        Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else

			'==========Start Example 1
			Dim fX As Single = 0.5
			Dim fY As Single = 0.2
			Dim fWidth As Single = -1.0
			Dim fHeight As Single = -1.0
			Dim nRotation As Integer = 0
			Dim bErrorDiffusion As Integer = 1
        Dim pFileName As String = "TestImage.jpg"    'need restart printer again, if you change output size from  1 X 1 inch to 4 X 3 inch and load the same image

			'-----Start printing
			Result = SetMeasurement(1, 0)

			Result = PrintImage(fX, fY, fWidth, fHeight, nRotation, bErrorDiffusion, pFileName)


			'=========Start Example 2
			fX = 3.0
			fY = 0.2
			fWidth = 1.0
			fHeight = 1.0
			nRotation = 0
			bErrorDiffusion = 0
			pFileName = "TestImage.jpg"

			'-----Start printing
			Result = PrintImage(fX, fY, fWidth, fHeight, nRotation, bErrorDiffusion, pFileName)
			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub ButtonSavePrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSavePrintImage.Click

		'--------------------------------------------------------------------------------
		'Save Image and Print for further print
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)

		If (Result = 0) Then

			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			Result = SetMeasurement(1, 0)
			' SetMeasurement(1, 0) is in force, so these are inches: a 4 x 3 label with a 0.16
			' gap. The image sizes and positions below are read in the same unit.
			Result = SetMedia_LabelWithGaps(4, 3, 0.16, 0)
			'==========Example 1
			Dim fWidth As Single = 1.0
			Dim fHeight As Single = 1.0
			Dim nRotation As Integer = 0
			Dim bErrorDiffusion As Integer = 0
			Dim pFileName As String = "TestImage.jpg"
			' The ID names the stored copy. Image_Print and Image_Delete must pass exactly the
			' same string.
			Dim pIDString As String = "IMAGE_01"

			'-----Store the image file in the printer's internal memory 
			Result = Image_Save(fWidth, fHeight, nRotation, bErrorDiffusion, pFileName, pIDString)

			'-----Start printing
			Dim fX As Single = 3.0
			Dim fY As Single = 0.2
			pIDString = "IMAGE_01"
			' One upload, printed twice on the same label at x 3.0 and x 1.0.
			Result = Image_Print(fX, fY, pIDString)

			'-----Start printing
			fX = 1.0
			fY = 0.2
			pIDString = "IMAGE_01"
			Result = Image_Print(fX, fY, pIDString)

			'-----Complete printing and start
			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()

			'---------------------------------
			Result = PortOpen(Port)

			' The port was closed above, and IMAGE_01 is printed again from a new session, so the
			' saved image is expected to stay in printer memory across PortClose. If this reopen
			' fails, Image_Delete is never reached and the image stays stored.
			If (Result = 0) Then

				'-----if can't open the port, it shows a message dialog on the screen
				Result = MsgBox("Can't open port!", , "Solution VB")
			Else

				'==========Example 2
				fX = 0.0
				fY = 0.2
				pIDString = "IMAGE_01"
				Result = Image_Print(fX, fY, pIDString)

				'-----Start printing
				fX = 2
				fY = 0.2
				pIDString = "IMAGE_01"
                Result = Image_Print(fX, fY, pIDString)


                '-----Complete printing and start
                Result = PrintLabel(1, 1, 0)

                '----- Delete the image file from the printer's internal memory 
                pIDString = "IMAGE_01"
                ' This must follow the last Image_Print that uses this ID. Moved earlier, those
                ' calls would refer to an image no longer stored.
                Result = Image_Delete(pIDString)

                '-----Close the port
                PortClose()
			End If
		End If

	End Sub

	Private Sub But_Line_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Line.Click

		'--------------------------------------------------------------------------------
		' Print Line
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			Result = SetMeasurement(0, 0)

			' SetMeasurement(0, 0) makes these dots: a 200 x 5 horizontal line at (50, 100), then
			' a 5 x 200 vertical line at x = 100.
			Result = PrintLine(50, 100, 200, 5, 0)
			Result = PrintLine(100, 50, 5, 200, 0)

			' The vertical lines at x = 100, 150 and 200 differ only in nDrawMethod (0, 1, 2), so
			' the methods can be compared side by side.
			Result = PrintLine(150, 50, 5, 200, 1)

			Result = PrintLine(200, 50, 5, 200, 2)

			Result = PrintLabel(1, 1, 0)

            ' ----- Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_Box_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Box.Click

		'--------------------------------------------------------------------------------
		'Print Box
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start printing
			Result = SetMeasurement(1, 0)

			' In inches, this is a box from (0.5, 0.5) to (1, 1), half an inch on each side. The
			' thickness is an Integer and takes no fraction.
			Result = PrintBox(0.5, 0.5, 12, 1, 1)

			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_EnumerateUSBPort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_EnumerateUSBPort.Click

		'--------------------------------------------------------------------------------
		'Printing text with USB
		'Before printing,you should use getting functions to enumerate and get port name
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		' With no USB port found, the handler does nothing and shows no message.
		If (PortNum > 0) Then
			'-----Get port name
			Result = PortEnumGet(0, 0, Port)
			Result = PortOpen(Port)
			If (Result = 0) Then
				Result = MsgBox("Can't open port!", , "Solution VB")
				Exit Sub
			End If

			'-----Start printing
			Result = SetMeasurement(1, 0)

			Dim fX As Single = 1.1
			Dim fY As Single = 0.2
			Dim nRotation As Integer = 0
			Dim nFontID As Integer = 1
			Dim nFontHor As Integer = 1
			Dim nFontVer As Integer = 1
			Dim bReverse As Integer = 0
			' 14 is the length of "Print from USB".
			Dim nDataLen As Integer = 14
			Dim pData As String = "Print from USB"

			Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData)

			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub SendToEthernet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToEthernet.Click
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
        PortNum = PortEnumCount(3)      ' 3--ETHERNET port              
        ' Only type 3 entries are used. With none found, nothing is sent and no message is shown.
        If (PortNum > 0) Then
            Result = PortEnumGet(3, 0, Port)
            Result = PortOpen(Port)
            If (Result = 0) Then
                Result = MsgBox("Can't open port!", , "Solution VB")
                Exit Sub
            End If

            '-----Start printing
            Result = SetMeasurement(1, 0)

            Dim fX As Single = 1.1
            Dim fY As Single = 0.2
            Dim nRotation As Integer = 0
            Dim nFontID As Integer = 1
            Dim nFontHor As Integer = 1
            Dim nFontVer As Integer = 1
            Dim bReverse As Integer = 0
            ' 19 is the length of "Print from Ethernet".
            Dim nDataLen As Integer = 19
            Dim pData As String = "Print from Ethernet"

            Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData)

            Result = PrintLabel(1, 1, 0)

            '-----Close the port
            PortClose()
        End If
    End Sub

    Private Sub SendToLpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendToLpt.Click
        Dim Result As Integer
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(2)      ' 2--LPT port

        ' Type 2 is LPT. With no LPT port found, the handler returns silently.
        If (PortNum > 0) Then
            Result = PortEnumGet(2, 0, Port)
            Result = PortOpen(Port)
            If (Result = 0) Then
                Result = MsgBox("Can't open port!", , "Solution VB")
                Exit Sub
            End If

            '-----Start printing
            Result = SetMeasurement(1, 0)

            Dim fX As Single = 1.1
            Dim fY As Single = 0.2
            Dim nRotation As Integer = 0
            Dim nFontID As Integer = 1
            Dim nFontHor As Integer = 1
            Dim nFontVer As Integer = 1
            Dim bReverse As Integer = 0
            ' 14 is the length of "Print from LPT".
            Dim nDataLen As Integer = 14
            Dim pData As String = "Print from LPT"

            Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData)

            Result = PrintLabel(1, 1, 0)

            '-----Close the port
            PortClose()
        End If
    End Sub


    Private Sub But_EnumerateRS232Port_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_EnumerateRS232Port.Click

		'--------------------------------------------------------------------------------
		'Printing text with RS232
		'Before printing,you should use getting functions to enumerate and get port name
		'If you connect the port with Cable to printer, you may use next function
		'but the setting should be as same as the printer's default setting
		'--------------------------------------------------------------------------------
		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		' Type 1 is the RS232 entry in the reference table. With no RS232 port found, the handler
		' does nothing and shows no message.
		PortNum = PortEnumCount(1)
		If (PortNum > 0) Then
			'-----Get port name
			Result = PortEnumGet(1, 0, Port)

			'-----Use function to setting the com port's hand shake
			'-----If the setting is not same as the printer's, you will get nothing
			Result = PortSetupSerial(115200, 8, 0, 1, 1)

			' PortSetupSerial runs before PortOpen so that 115200 baud, 8 data bits, parity 0, 1
			' stop bit and flow control 1 are in place when the port opens.
			Result = PortOpen(Port)
			If (Result = 0) Then
				Result = MsgBox("Can't open port!", , "Solution VB")
				Exit Sub
			End If

			'-----Start printing
			Result = SetMeasurement(1, 0)

			Dim fX As Single = 1.1
			Dim fY As Single = 0.2
			Dim nRotation As Integer = 0
			Dim nFontID As Integer = 1
			Dim nFontHor As Integer = 1
			Dim nFontVer As Integer = 1
			Dim bReverse As Integer = 0
			Dim nDataLen As Integer = 16
			Dim pData As String = "Print from RS232"

			Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData)

			Result = PrintLabel(1, 1, 0)

            '-----Close the port
			PortClose()
		End If

	End Sub

	Private Sub But_SetRS232Port_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_SetRS232Port.Click


		'--------------------------------------------------------------------------------
		' Printing text with RS232  different with RS232, you open the port, not printer
		'Before printing,you'd better use getting functions to enumerate and get port name
		'--------------------------------------------------------------------------------
		Dim Result As Integer

		'-----Use function to setting the com port's hand shake
		'-----If the setting is not same as the printer's, you will get nothing
		Result = PortSetupSerial(115200, 8, 0, 1, 1)

		' COM1 is opened by name with no enumeration, after the serial setup above.
		Dim Port As String = "COM1"
		Result = PortOpen(Port)

		'-----Start printing
		Result = SetMeasurement(1, 0)
		Dim fX As Single = 1.1
		Dim fY As Single = 0.2
		Dim nRotation As Integer = 0
		Dim nFontID As Integer = 1
		Dim nFontHor As Integer = 1
		Dim nFontVer As Integer = 1
		Dim bReverse As Integer = 0
        Dim nDataLen As Integer = 16
        ' The variable is reused for the print text. PortOpen has already taken the port name, so
        ' overwriting it does not change the open port.
        Port = "Print from RS232"

        Result = PrintText(fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, Port)
        Result = PrintLabel(1, 1, 0)

        '-----Close the port
        PortClose()

	End Sub

	Private Sub _But_Demand_CalTest_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_Demand_CalTest_0.Click

        Dim Result As Integer
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(0)
        Result = PortEnumGet(0, 0, Port)
        Result = PortOpen(Port)
        If Result = 0 Then
            '-----if can't open the port, it shows a message dialog on the screen
            Result = MsgBox("Can't open port!", , "Solution VB")
        Else

            '-----Start function
            DemandCalibrationTest()
            ' The port is closed before the blocking message so it is not held open while the
            ' dialog waits.
            PortClose()
            Result = MsgBox("Finish DemandCalibrationTest", , "Solution VB")
        End If

	End Sub

	Private Sub _But_Demand_FacDef_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_Demand_FacDef_1.Click

        Dim Result As Integer
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(0)
        Result = PortEnumGet(0, 0, Port)
        Result = PortOpen(Port)
        If Result = 0 Then
            '-----if can't open the port, it shows a message dialog on the screen
            Result = MsgBox("Can't open port!", , "Solution VB")
        Else

            '-----Start function
            DemandFactoryDefaults()
            ' The port is closed before the message, the same ordering as the calibration test.
            PortClose()
            Result = MsgBox("Finish DemandFactoryDefaults", , "Solution VB")
        End If

	End Sub

    Private Sub _But_Demand_LabFeed_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_Demand_LabFeed_2.Click

        Dim Result As Integer
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(0)
        Result = PortEnumGet(0, 0, Port)
        Result = PortOpen(Port)
        If Result = 0 Then
            '-----if can't open the port, it shows a message dialog on the screen
            Result = MsgBox("Can't open port!", , "Solution VB")
        Else

            '-----Start function
            DemandLabelFeed()
            ' The port is closed before the message, the same ordering as the calibration test.
            PortClose()
            Result = MsgBox("Finish DemandLabelFeed", , "Solution VB")
        End If

	End Sub

    Private Sub _But_Demand_PrnCon_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_Demand_PrnCon_3.Click

        Dim Result As Integer
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(0)
        Result = PortEnumGet(0, 0, Port)
        Result = PortOpen(Port)
        If Result = 0 Then
            '-----if can't open the port, it shows a message dialog on the screen
            Result = MsgBox("Can't open port!", , "Solution VB")
        Else

            '-----Start function
            DemandPrintConfiguration()
            ' The port is closed before the message, the same ordering as the calibration test.
            PortClose()
            Result = MsgBox("Finish DemandPrintConfiguration", , "Solution VB")
        End If

	End Sub

	Private Sub But_Setting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Setting.Click

		Dim Result As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			'-----Start Setting
			Result = SetMeasurement(1, 0)
			' Each SetMeasurement changes how the next media call's numbers are read. Here 4, 3
			' and 0.1 follow unit 1. After SetMeasurement(0, 0), 800, 600 and 32 at 200 dpi
			' describe the same 4 x 3 label with a 0.16 gap (4 x 200 = 800, 0.16 x 200 = 32).
			' After SetMeasurement(2, 0), the values are 10 and 6.
			Result = SetMedia_Continuous(4, 3, 0.1)

            '-----Set a specific measurement system, negative coordinates or different DPI printer
			Result = SetMeasurement(0, 0)
			'----- Set other size label 
			Result = SetMedia_LabelWithGaps(800, 600, 32, 0)
			'----- Set labels with black-line
			Result = SetMeasurement(2, 0)
			' 10 and 6 are whole numbers, which this Integer-only call requires.
			Result = SetMedia_LabelWithMarks(10, 6, 0, 0)

			'----- Set the printing speed and darkness
			Result = SetPrinter(3, 10, 1)

			'----- Set the reference point
			Result = SetReferencePoint(0, 0)

			'----- Set the TPH Y offset
			Result = SetTPH_YOffset(0)

            Result = SetAfterPrint(1, 0)

            '----- Set Font Character Set 
            Result = SetFontCharacterSet(7, 0)

            'free port
            Result = PrintLabel(0, 0, 0)

            'close port
            PortClose()

        End If

	End Sub

	Private Sub But_Getting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles But_Getting.Click

		'-----open port
		Dim Result, nPrinterStatus, emulation, ResolutionX, DistanceDots, DistanceInches, DistanceCm, DistanceMm As Integer
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			' This 80-character buffer is filled by GetFirmwareVersion and then reused by
			' GetSerialNumber. It must stay large enough for the longer of the two replies.
			Dim pBuffer As String = New String(Chr(0), 80)

			'---------------------------------------------------------
			'Get emulation type, only support PEPL, please get the return, or you can send command of "UQ" also
			'---------------------------------------------------------

			emulation = GetEmulationType()
			' 100 is the only value this tool recognises. Any other return is reported as no
			' emulation.
			If (emulation = 100) Then
				Result = MsgBox("PEPL Emulation", , "Solution VB")
			Else
				Result = MsgBox("Can't get emulation from printer", , "Solution VB")
			End If
            '---------------------------------------------------------
            '----- Get frimware version of printer
            '---------------------------------------------------------
            Result = GetFirmwareVersion(pBuffer)
            Result = MsgBox(pBuffer, , "Solution VB")

            '---------------------------------------------------------
			'Get printing distance in unit of dot/inch/cm/mm/km
			'---------------------------------------------------------

			DistanceDots = GetPrintDistance(0)
			DistanceInches = GetPrintDistance(1)
			DistanceCm = GetPrintDistance(2)
			DistanceMm = GetPrintDistance(3)
			Dim str As String = DistanceDots & " dots, " & DistanceInches & " inchs, " & DistanceCm & " cm, " & DistanceMm & " mm, " & DistanceCm / 100 / 1000 & " km"
			Result = MsgBox(str, , "Solution VB")

			'---------------------------------------------------------
			'Get printer's status
			'---------------------------------------------------------
			nPrinterStatus = GetPrinterStatus()
			' 0 means ready. Any other value is shown as a raw error code without decoding.
			If (nPrinterStatus = 0) Then
				Result = MsgBox("Printr Status: Ready", , "Solution VB")
			Else
				str = "Printr Status: Error Code " & nPrinterStatus
				Result = MsgBox(str, , "Solution VB")
			End If

            '---------------------------------------------------------
            '----- Get printer's resolution
            '---------------------------------------------------------
            ResolutionX = GetResolution()
            Dim ResolutionStr As String
            ResolutionStr = ResolutionX & " dpi"

            Result = MsgBox(ResolutionStr, , "Solution VB")

            '---------------------------------------------------------
            '----- Get printer's Serial Number
            '---------------------------------------------------------
            If GetSerialNumber(pBuffer) > 0 Then
                ' Only a positive return from GetSerialNumber counts as success, and pBuffer then
                ' holds the number.
                str = "Serial Number: " & pBuffer
                Result = MsgBox(str, , "Solution VB")
            Else
                Result = MsgBox("Can't get serial number", , "Solution VB")
            End If

            '---------------------------------------------------------
            '----- Get printer's current reference point
            '---------------------------------------------------------
            Dim PointX, PointY As Integer

            ' Axis 0 is X and axis 1 is Y. The message labels both as dots.
            PointX = GetReferencePoint(0)
            PointY = GetReferencePoint(1)
            str = "X axis = " & PointX & ",  Y axis = " & PointY & "  (dots)"
            Result = MsgBox(str, , "Solution VB")

            '---------------------------------------------------------
            '----- Get Printer's Y offset 
            '---------------------------------------------------------
            Dim tphOffset As Integer
            tphOffset = GetTPH_YOffset()
            str = "TPH Y Offset = " & tphOffset & "  (dots)"
            Result = MsgBox(str, , "Solution VB")

            ' The port stays open while each of the dialogs above waits and is closed only here.
            PortClose()
        End If
	End Sub

	Private Sub _But_AboutDLL_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_AboutDLL_1.Click

        Dim Result As Integer
        Dim DLLVersion As Double
        DLLVersion = DllAbout(1)
        Dim str As String = "DLL Version: " & DLLVersion
        Result = MsgBox(str, , "Solution VB")

    End Sub

	Private Sub _But_AboutSolutionVB_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_AboutSolutionVB_2.Click

        Dim Result As Integer
        Result = MsgBox("Solution_VB Version: 1.7", , "Solution VB")

    End Sub

	Private Sub _But_SendCommands1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_SendCommands1_0.Click

		Dim Result As Integer
		'=======================================================================
		'1. Use sendcmd to Printing direct
		'=======================================================================

		'Open the port
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)
		If (Result = 0) Then
			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else

			' The count sent must be the character length of this string, with each doubled quote
			' counted once: 2 for the leading CRLF, 2 for ZT, 2, 29 for the B line, 2, 2 for P1
			' and 2, giving 41.
			Dim lpData As String = vbCrLf + "ZT" + vbCrLf + "B200,200,0,3,1,2,60,B,""12345""" + vbCrLf + "P1" + vbCrLf
			Dim nDataLen As Integer
			nDataLen = Len(lpData)
            ' SendCmd returns how many characters it sent. Any value other than nDataLen, a short
            ' write included, reaches the message below.
            Dim SentLen As Integer = SendCmd(nDataLen, lpData)

            'if data length is correct, the data is sent successfully
            If nDataLen = SentLen Then

            Else
                Result = MsgBox("The data length is not correct.", , "Solution VB")
            End If

            'close the port
            PortClose()
        End If

	End Sub

	Private Sub _But_SendCommands2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_SendCommands2_1.Click

		Dim Result As Integer
		'=======================================================================
		'2. Use sendcmd to download image, store the font or barcode into buffer of printer
		'=======================================================================

		'Open the port
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)

		If (Result = 0) Then

			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")

		Else
			Dim lpData As String = "0"
			Dim fLen As Integer = -1
			Dim SentLen As Integer
			Dim str As String
			' Unlike Send Commands 1, the length is not taken from lpData. SendCmd's return is
			' only displayed, not compared.
			SentLen = SendCmd(fLen, lpData)
			str = "Data length = " + CStr(SentLen)
			Result = MsgBox(str, , "Solution VB")
            'close the port
            PortClose()
		End If

	End Sub

	Private Sub _But_SendFile1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_SendFile1_3.Click

		'=======================================================================
		'3. Use sendfile to print
		'=======================================================================
		Dim Result As Integer

		'-----open port
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)

		If (Result = 0) Then

			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			Dim str As String
			Dim DataLen As Integer
			Dim Filename As String = "testcmd.txt"

			' SendFileA opens the file itself. Its return is shown as the data length without
			' further checks.
			DataLen = SendFileA(Filename)
			str = "Data length = " + CStr(DataLen)
			Result = MsgBox(str, , "Solution VB")

            '-----Close the port
            PortClose()
		End If

	End Sub

	Private Sub _But_SendFile2_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _But_SendFile2_0.Click


		Dim Result As Integer

		'-----open port
		Dim Port As String = New String(Chr(0), 24)
		Dim PortNum As Integer
		PortNum = PortEnumCount(0)
		Result = PortEnumGet(0, 0, Port)
		Result = PortOpen(Port)

		If (Result = 0) Then

			'-----if can't open the port, it shows a message dialog on the screen
			Result = MsgBox("Can't open port!", , "Solution VB")
		Else
			Dim str As String
			Dim DataLen As Integer
			Dim Filename As String = "open"

			' This follows the same flow as Send File 1 with a different file name. The return is
			' displayed whatever it is.
			DataLen = SendFileA(Filename)
			str = "Data length = " + CStr(DataLen)

			Result = MsgBox(str, , "Solution VB")
            '-----Close the port
            PortClose()
        End If

	End Sub
    Private Sub But_FormTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_FormTest.Click

        Dim filename As String
        Dim vResult, vResult2 As Integer

        '-----open port
        Dim Port As String = New String(Chr(0), 24)
        Dim PortNum As Integer
        PortNum = PortEnumCount(0)
        vResult = PortEnumGet(0, 0, Port)
        vResult = PortOpen(Port)

        If (vResult = 0) Then

            '-----if can't open the port, it shows a message dialog on the screen
            vResult = MsgBox("Can't open port!", , "Solution VB")
        Else
            ' FormCheck and FormExecute below must use this same form name.
            filename = "TRUNCATION"
            vResult = FormCheck(filename)
            If (vResult = 0) Then 'i.e. , same form has been successfully sended before , so needn't send again .

                'Read a file and send it to  printer. for the printer will use flash memory and compress flash memory,so, if sended same form before , them this form does not send again.
                filename = "Sample_Truncation_Form.prn"
                vResult2 = FormSaveByFileA(filename)
                ' 0 means the form file could not be sent. The port is closed before leaving so
                ' the next handler can open it.
                If (vResult2 = 0) Then
                    vResult = MsgBox("Can't open file!", , "Solution VB")
                    '-----Close the port
                    PortClose()
                    Exit Sub
                End If
            End If

            'When Port and Printer has no form in/out Command Sequence conditions, it should execute a form, and send fixed data to execute command according Form declare

            '    	1)One Label print				( x Label sets, n Label copys )
            '         			2)CTRL-N+!				( 4 bytes data sent from printer to host computer)
            '		3)CTRL-S char1 char2 char3 char4 CTRL-Q			( ?bytes data sent from printer to host computer)
            '    	
            '   For Example:(contains actual command sequence)
            '   									( x Label sets, n Label copys )
            '			R0000,0000,0009,0006,0001					Set Label 1 offset.
            '			L0000,0000,0009,0006,0001,"Solution_VB_SDK DLL Test !"	Print Label 1 Offset.
            '			R0000,0000,0036,0006,0001					Set Label 2 offset.
            '			L0000,0000,0036,0006,0001,"Truncated data Sample!"		Print Label 2 Offset.
            '			E
            '			N
            'Hi, printmaster & programmer
            'I' like to explain the Form Function of API SDK Function for you two truth utility persons.
            'Form is used for one part of Port command Sequence processing. i.e., for every Port or Printer current condition is executed or
            'attains some execute condition limit need execute sequence print or something  user defined (described as above), this function will execute.
            'because form function need not frequently download to Flash memory, and form function tanslated code is stored on printer Microporcessor SRAM in PEPL code language.
            'So form function will execute fast, and reduce port and memory traffic.

            'For example, Port and Printer has no form in/out Command Sequence conditions, it should execute a form, and send fixed data to execute command according Form declare

            '    	1)One Label print				( x Label sets, n Label copys )
            '         			2)CTRL-N+!				( 4 bytes data sent from printer to host computer)
            '		3)CTRL-S char1 char2 char3 char4 CTRL-Q			( ?bytes data sent from printer to host computer)
            '    	
            '   For Example:(contains actual command sequence)
            '   									( x Label sets, n Label copys )
            '			R0000,0000,0009,0006,0001					Set Label 1 offset.
            '			L0000,0000,0009,0006,0001,"Solution_VB_SDK DLL Test !"	Print Label 1 Offset.
            '			R0000,0000,0036,0006,0001					Set Label 2 offset.
            '			L0000,0000,0036,0006,0001,"Truncated data Sample!"		Print Label 2 Offset.
            '			E
            '			N

            '  a)  1)
            '		Function Declare:
            '				  int FormPrint(int nSet, int nCopy);

            '      b)  2)
            '			Function Declare:
            '				    int FormParameterData(char *pData);

            '      c)   3)
            '             			Function Declare:
            '				   int FormExecute(char* pFormName);

            'So If want to execute this programe command, One must  execute following steps as followings :

            filename = "TRUNCATION"       ' this is form name, you can defined a specific form for specific command execute feature.
            ' Order matters. FormExecute selects the form, the two FormParameterData calls supply
            ' its data, and only then does FormPrint print. None of these returns is checked.
            FormExecute(filename)
            filename = "FF12345678"
            FormParameterData(filename)
            filename = "RR87654321"
            FormParameterData(filename)
            FormPrint(1, 1)      ' Such as Set first label only print two label copys 

            'GROUP 3 command sequence is follow:
            'CTRL-S char0   char1     char2     char3   CTRL-Q

            '  CTRL-S  -  this the  Conrol Segment start mark.
            '    char0-char3 four ASCII characters.  
            '    
            '  CTRL-Q  -  this the  Conrol Segment end mark. 

            'for one print program command must send following command sequence execute !
            '       FF12345678
            '       RR87654321
            'for one print program command can send following command sequence execute ! user define command sequence paragraph execute 
            '     CTRL-S  FF12345678 CTRL-Q                                                            
            '     CTRL-S  RR87654321 CTRL-Q

            '-----Close the port
            PortClose()

            vResult = MsgBox("--- Test End ---", , "Solution VB")
        End If

	End Sub
End Class
