/*
 * Stand-in for SBSDK_API.DLL, the Windows library of a label printer's SDK, and for the printer it
 * drives (a device this platform can't have). It exports the calls 002_Project1's Form1 makes, with
 * the parameter types Form1 declares. The ports it offers and the printer's identity come from a
 * plain settings file (SBSDK_API.ini in the working directory, or the file $SBSDK_API_INI names);
 * every accepted call that prints or sets something is written as one text line to the output file
 * the settings name (the "printer"; printer.txt by default), so a run can be read. State lives for
 * the process and survives PortClose. Calls that need an open port return 0 when none is open.
 * BarDrawer_DatabaseSet/BarDrawer_Launch stand in for an outside label designer program: they record
 * the settings and check that the named files exist.
 */
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define DLL_VERSION 1.0

static const char *port_types[] = { "usb", "rs232", "lpt", "ethernet" };

static char open_port[64];          /* one port open at a time; "" when none */
static int serial[5], serial_set;   /* PortSetupSerial, kept for the next serial open */
static int unit, unit_dpi;          /* SetMeasurement: 0 dot, 1 inch, 2 cm, 3 mm */
static double media_len;            /* label length in dots, from the last SetMedia_* */
static double printed;              /* distance printed so far, in dots */
static int ref_x, ref_y, tph_y;
static char images[32][64], forms[32][64];
static char db_path[256], db_table[64];

/* The n-th value of key in the settings file; 1 if there is one. */
static int setting(const char *key, int n, char *val, size_t size)
{
	const char *path = getenv("SBSDK_API_INI");
	char line[256], k[64], v[192];
	FILE *f = fopen(path && *path ? path : "SBSDK_API.ini", "r");
	int found = 0;
	if (!f)
		return 0;
	while (!found && fgets(line, sizeof line, f))
		if (line[0] != '#' && sscanf(line, " %63[^= ] = %191[^\r\n]", k, v) == 2 && !strcmp(k, key) && n-- == 0) {
			snprintf(val, size, "%s", v);
			found = 1;
		}
	fclose(f);
	return found;
}

static int setting_int(const char *key)
{
	char v[32];
	return setting(key, 0, v, sizeof v) ? atoi(v) : 0;
}

static void out(const char *fmt, ...)
{
	char path[192] = "printer.txt";
	FILE *f;
	va_list ap;
	setting("output", 0, path, sizeof path);
	if (!(f = fopen(path, "a")))
		return;
	va_start(ap, fmt);
	vfprintf(f, fmt, ap);
	va_end(ap);
	fputc('\n', f);
	fclose(f);
}

/* Passes bytes through to the printer after a line naming the call. */
static void out_bytes(const char *call, const char *data, long len)
{
	char path[192] = "printer.txt";
	FILE *f;
	out("%s %ld", call, len);
	setting("output", 0, path, sizeof path);
	if (!(f = fopen(path, "a")))
		return;
	fwrite(data, 1, len, f);
	if (len > 0 && data[len - 1] != '\n')
		fputc('\n', f);
	fclose(f);
}

/* Size of a file, or -1 when it can't be read. */
static long file_size(const char *name)
{
	FILE *f = fopen(name, "rb");
	long n;
	if (!f)
		return -1;
	fseek(f, 0, SEEK_END);
	n = ftell(f);
	fclose(f);
	return n;
}

static int dpi(void)
{
	return unit_dpi > 0 ? unit_dpi : setting_int("resolution");
}

/* A length in the current measurement unit, in dots. */
static double dots(double v)
{
	static const double per_inch[] = { 0, 1, 2.54, 25.4 };
	return unit == 0 ? v : v * dpi() / per_inch[unit];
}

static int find(char list[][64], const char *name)
{
	int i;
	for (i = 0; i < 32; i++)
		if (list[i][0] && !strcmp(list[i], name))
			return i;
	return -1;
}

static int store(char list[][64], const char *name)
{
	int i;
	if (find(list, name) >= 0)
		return 1;
	for (i = 0; i < 32; i++)
		if (!list[i][0]) {
			snprintf(list[i], 64, "%s", name);
			return 1;
		}
	return 0;
}

#define NEED_PORT(r) do { if (!open_port[0]) return r; } while (0)

/* ---- ports ---- */

int PortEnumCount(int nPortType)
{
	char v[64];
	int n = 0;
	if (nPortType < 0 || nPortType > 3)
		return 0;
	while (setting(port_types[nPortType], n, v, sizeof v))
		n++;
	return n;
}

int PortEnumGet(int nPortType, int nItem, char *pBuffer)
{
	char v[64];
	if (nPortType < 0 || nPortType > 3 || !setting(port_types[nPortType], nItem, v, sizeof v))
		return 0;
	/* Form1 passes a 24-character buffer for the name */
	snprintf(pBuffer, 24, "%.23s", v);
	return 1;
}

int PortSetupSerial(int nBaudRate, int nDataBits, int nParity, int nStopBits, int nFlowControl)
{
	serial[0] = nBaudRate, serial[1] = nDataBits, serial[2] = nParity, serial[3] = nStopBits, serial[4] = nFlowControl;
	serial_set = 1;
	out("PortSetupSerial %d %d %d %d %d", nBaudRate, nDataBits, nParity, nStopBits, nFlowControl);
	return 1;
}

int PortOpen(const char *pPortName)
{
	char v[64];
	int t, n;
	if (open_port[0] || !pPortName || !pPortName[0])
		return 0;
	for (t = 0; t < 4; t++)
		for (n = 0; setting(port_types[t], n, v, sizeof v); n++)
			if (!strcmp(v, pPortName)) {
				snprintf(open_port, sizeof open_port, "%s", pPortName);
				if (t == 1 && serial_set)
					out("PortOpen %s %d,%d,%d,%d,%d", open_port, serial[0], serial[1], serial[2], serial[3], serial[4]);
				else
					out("PortOpen %s", open_port);
				return 1;
			}
	return 0;
}

void PortClose(void)
{
	if (open_port[0])
		out("PortClose %s", open_port);
	open_port[0] = 0;
}

/* ---- settings ---- */

int SetMeasurement(int nMeasurement, int nResolution)
{
	NEED_PORT(0);
	if (nMeasurement < 0 || nMeasurement > 3)
		return 0;
	unit = nMeasurement, unit_dpi = nResolution;
	out("SetMeasurement %d %d", nMeasurement, nResolution);
	return 1;
}

int SetMedia_Continuous(float fLabelWidth, float fLabelLen, float fStopOffset)
{
	NEED_PORT(0);
	media_len = dots(fLabelLen);
	out("SetMedia_Continuous %g %g %g", fLabelWidth, fLabelLen, fStopOffset);
	return 1;
}

int SetMedia_LabelWithGaps(float nLabelWidth, float nLabelLen, float nGapLen, float nGapOffset)
{
	NEED_PORT(0);
	media_len = dots(nLabelLen);
	out("SetMedia_LabelWithGaps %g %g %g %g", nLabelWidth, nLabelLen, nGapLen, nGapOffset);
	return 1;
}

int SetMedia_LabelWithMarks(int fLabelWidth, int fLabelLen, int fBlackLineLen, int fThicknessOffset)
{
	NEED_PORT(0);
	media_len = dots(fLabelLen);
	out("SetMedia_LabelWithMarks %d %d %d %d", fLabelWidth, fLabelLen, fBlackLineLen, fThicknessOffset);
	return 1;
}

int SetPrinter(int nSpeed, int nDarkness, int bDirectThermal)
{
	NEED_PORT(0);
	out("SetPrinter %d %d %d", nSpeed, nDarkness, bDirectThermal);
	return 1;
}

int SetReferencePoint(int nHoriDot, int nVertDot)
{
	NEED_PORT(0);
	ref_x = nHoriDot, ref_y = nVertDot;
	out("SetReferencePoint %d %d", nHoriDot, nVertDot);
	return 1;
}

int SetTPH_YOffset(int nOffsetDot)
{
	NEED_PORT(0);
	tph_y = nOffsetDot;
	out("SetTPH_YOffset %d", nOffsetDot);
	return 1;
}

int SetAfterPrint(int nType, int nCutPiece)
{
	NEED_PORT(0);
	out("SetAfterPrint %d %d", nType, nCutPiece);
	return 1;
}

int SetFontCharacterSet(int nNumberBit, int nCharacterSet)
{
	NEED_PORT(0);
	out("SetFontCharacterSet %d %d", nNumberBit, nCharacterSet);
	return 1;
}

/* ---- printing ---- */

int PrintText(float fX, float fY, int nRotation, int nFontID, int nFontHor, int nFontVer, int bReverse, int nDataLen, const char *pData)
{
	NEED_PORT(0);
	out("PrintText %g %g %d %d %d %d %d \"%.*s\"", fX, fY, nRotation, nFontID, nFontHor, nFontVer, bReverse, nDataLen, pData);
	return 1;
}

int PrintTrueTypeFontA(float fX, float fY, int nFontH, int nFontW, int nRotation, int nStyle, int bUnderline, int bWhitOnBlack, const char *pFaceName, const char *pText)
{
	NEED_PORT(0);
	out("PrintTrueTypeFontA %g %g %d %d %d %d %d %d \"%s\" \"%s\"", fX, fY, nFontH, nFontW, nRotation, nStyle, bUnderline, bWhitOnBlack, pFaceName, pText);
	return 1;
}

int PrintBarcode(float fX, float fY, float fBarHeight, int nRotation, int nBarType, int nNarrowBar, int nWideBar, int bHuman, int nDataLen, const char *pData)
{
	NEED_PORT(0);
	out("PrintBarcode %g %g %g %d %d %d %d %d \"%.*s\"", fX, fY, fBarHeight, nRotation, nBarType, nNarrowBar, nWideBar, bHuman, nDataLen, pData);
	return 1;
}

int PrintPDF417(float fX, float fY, int nRotation, int nCorrectionLevel, int bCompression, int nModuleWidth, int nBarHeight, int nMaxColumns, int nMaxRows, int nTruncated, int nDataLen, const char *pData)
{
	NEED_PORT(0);
	out("PrintPDF417 %g %g %d %d %d %d %d %d %d %d \"%.*s\"", fX, fY, nRotation, nCorrectionLevel, bCompression, nModuleWidth, nBarHeight, nMaxColumns, nMaxRows, nTruncated, nDataLen, pData);
	return 1;
}

int PrintDataMatrix(float fX, float fY, int nRotation, int nColumns, int nRows, int nSquare, int bInverseImage, int nDataLen, const char *pData)
{
	NEED_PORT(0);
	out("PrintDataMatrix %g %g %d %d %d %d %d \"%.*s\"", fX, fY, nRotation, nColumns, nRows, nSquare, bInverseImage, nDataLen, pData);
	return 1;
}

int PrintMaxiCode(float fX, float fY, int nRotation, int nMode, int nDataLen, const char *pData)
{
	NEED_PORT(0);
	out("PrintMaxiCode %g %g %d %d \"%.*s\"", fX, fY, nRotation, nMode, nDataLen, pData);
	return 1;
}

int PrintLine(float fX, float fY, float fHoriLength, float fVertLength, int nDrawMethod)
{
	NEED_PORT(0);
	out("PrintLine %g %g %g %g %d", fX, fY, fHoriLength, fVertLength, nDrawMethod);
	return 1;
}

int PrintBox(float fX1, float fY1, int nThickness, float fX2, float fY2)
{
	NEED_PORT(0);
	out("PrintBox %g %g %d %g %g", fX1, fY1, nThickness, fX2, fY2);
	return 1;
}

int PrintImage(float fX, float fY, float fWidth, float fHeight, int nRotation, int bErrorDiffusion, const char *pFileName)
{
	long n;
	NEED_PORT(0);
	if ((n = file_size(pFileName)) < 0)
		return 0;
	out("PrintImage %g %g %g %g %d %d \"%s\" %ld bytes", fX, fY, fWidth, fHeight, nRotation, bErrorDiffusion, pFileName, n);
	return 1;
}

int PrintLabel(int nSet, int nCopy, int bReverse)
{
	NEED_PORT(0);
	printed += media_len * nSet * nCopy;
	out("PrintLabel %d %d %d", nSet, nCopy, bReverse);
	return 1;
}

/* ---- images kept in the printer's memory ---- */

int Image_Save(float fWidth, float fHeight, int nRotation, int bErrorDiffusion, const char *pFileName, const char *pIDString)
{
	long n;
	NEED_PORT(0);
	if ((n = file_size(pFileName)) < 0 || !store(images, pIDString))
		return 0;
	out("Image_Save %g %g %d %d \"%s\" %ld bytes as \"%s\"", fWidth, fHeight, nRotation, bErrorDiffusion, pFileName, n, pIDString);
	return 1;
}

int Image_Print(float fX, float fY, const char *pIDString)
{
	NEED_PORT(0);
	if (find(images, pIDString) < 0)
		return 0;
	out("Image_Print %g %g \"%s\"", fX, fY, pIDString);
	return 1;
}

int Image_Delete(const char *pIDString)
{
	int i;
	NEED_PORT(0);
	if ((i = find(images, pIDString)) < 0)
		return 0;
	images[i][0] = 0;
	out("Image_Delete \"%s\"", pIDString);
	return 1;
}

/* ---- forms kept in the printer's memory ---- */

int FormCheck(const char *pFormName)
{
	NEED_PORT(0);
	return find(forms, pFormName) >= 0;
}

/* Stores the form the file defines; its name is on the line FS"name". */
int FormSaveByFileA(const char *pFileName)
{
	char line[256], name[64] = "";
	FILE *f;
	NEED_PORT(0);
	if (!(f = fopen(pFileName, "r")))
		return 0;
	while (!name[0] && fgets(line, sizeof line, f))
		sscanf(line, " FS\"%63[^\"]\"", name);
	fclose(f);
	if (!name[0] || !store(forms, name))
		return 0;
	out("FormSaveByFileA \"%s\" form \"%s\"", pFileName, name);
	return 1;
}

int FormExecute(const char *pFormName)
{
	NEED_PORT(0);
	if (find(forms, pFormName) < 0)
		return 0;
	out("FormExecute \"%s\"", pFormName);
	return 1;
}

int FormParameterData(const char *pData)
{
	NEED_PORT(0);
	out("FormParameterData \"%s\"", pData);
	return 1;
}

int FormPrint(int nSet, int nCopy)
{
	NEED_PORT(0);
	printed += media_len * nSet * nCopy;
	out("FormPrint %d %d", nSet, nCopy);
	return 1;
}

/* ---- demands ---- */

void DemandCalibrationTest(void) { if (open_port[0]) out("DemandCalibrationTest"); }
void DemandFactoryDefaults(void) { if (open_port[0]) out("DemandFactoryDefaults"); }
void DemandLabelFeed(void) { if (open_port[0]) out("DemandLabelFeed"); }
void DemandPrintConfiguration(void) { if (open_port[0]) out("DemandPrintConfiguration"); }

/* ---- getting ---- */

int GetEmulationType(void)
{
	NEED_PORT(0);
	return setting_int("emulation");
}

int GetFirmwareVersion(char *pBuffer)
{
	char v[80];
	NEED_PORT(0);
	if (!setting("firmware", 0, v, sizeof v))
		return 0;
	strcpy(pBuffer, v);
	return strlen(v);
}

int GetSerialNumber(char *pBuffer)
{
	char v[80];
	NEED_PORT(0);
	if (!setting("serial", 0, v, sizeof v))
		return 0;
	strcpy(pBuffer, v);
	return strlen(v);
}

int GetPrinterStatus(void)
{
	NEED_PORT(0);
	return setting_int("status");
}

int GetResolution(void)
{
	NEED_PORT(0);
	return setting_int("resolution");
}

/* nMeasurement: 0 dot, 1 inch, 2 cm, 3 mm */
int GetPrintDistance(int nMeasurement)
{
	static const double per_inch[] = { 0, 1, 2.54, 25.4 };
	int res = setting_int("resolution");
	NEED_PORT(0);
	if (nMeasurement == 0)
		return (int)printed;
	if (nMeasurement < 0 || nMeasurement > 3 || res <= 0)
		return 0;
	return (int)(printed / res * per_inch[nMeasurement]);
}

int GetReferencePoint(int nAxisType)
{
	NEED_PORT(0);
	return nAxisType == 0 ? ref_x : nAxisType == 1 ? ref_y : 0;
}

int GetTPH_YOffset(void)
{
	NEED_PORT(0);
	return tph_y;
}

double DllAbout(int bDisplay)
{
	return DLL_VERSION;
}

/* ---- pass-through ---- */

int SendCmd(int nDataLen, const char *lpData)
{
	int n = strlen(lpData);
	NEED_PORT(0);
	if (nDataLen >= 0 && nDataLen < n)
		n = nDataLen;
	out_bytes("SendCmd", lpData, n);
	return n;
}

int SendFileA(const char *pFileName)
{
	long n = file_size(pFileName);
	char *buf;
	FILE *f;
	NEED_PORT(0);
	if (n < 0 || !(f = fopen(pFileName, "rb")))
		return 0;
	if (!(buf = malloc(n + 1))) {
		fclose(f);
		return 0;
	}
	n = fread(buf, 1, n, f);
	fclose(f);
	out_bytes("SendFileA", buf, n);
	free(buf);
	return n;
}

/* ---- the outside label designer ---- */

int BarDrawer_DatabaseSet(int nType, int nSaveInfos, const char *pstrFilePath, const char *pstrUserName, const char *pstrPassword, const char *pstrTable)
{
	if (file_size(pstrFilePath) < 0)
		return 0;
	snprintf(db_path, sizeof db_path, "%s", pstrFilePath);
	snprintf(db_table, sizeof db_table, "%s", pstrTable);
	out("BarDrawer_DatabaseSet %d %d \"%s\" \"%s\" \"%s\"", nType, nSaveInfos, pstrFilePath, pstrUserName, pstrTable);
	return 1;
}

int BarDrawer_Launch(const char *pFileName)
{
	if (file_size(pFileName) < 0)
		return 0;
	out("BarDrawer_Launch \"%s\" database \"%s\" table \"%s\"", pFileName, db_path, db_table);
	return 1;
}
