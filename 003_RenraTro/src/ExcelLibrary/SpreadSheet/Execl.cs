/*
 * Turns a text file into a one-sheet Excel workbook through Excel automation, either by splitting
 * each line on a separator string (RunDelimiter) or by cutting it into fixed-width fields whose
 * widths come from a ListView (RunField). Both calls start a hidden Excel instance and keep it in
 * the excelApp, wBook and wSheet fields while filling cells. They then save to the target path and
 * close and release Excel in a finally block. The three fields are nulled at the end of every
 * call, so they hold objects only during a call, and two calls running at once on one instance
 * would share them.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Microsoft.Office.Interop.Excel;
using Excel = Microsoft.Office.Interop.Excel;


namespace ExcelLibrary.SpreadSheet
{
    /// <summary>
    /// Builds a one-sheet Excel workbook from a text file. Both methods return "" on success and
    /// "-1" when the text file is missing or an exception is caught.
    /// </summary>
    public class Execl
    {
        /// <summary>
        /// Save format passed to SaveAs by both methods: the classic binary workbook format.
        /// </summary>
        XlFileFormat xlf = Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal;
        Excel.Application excelApp;
        Excel._Workbook wBook;
        Excel._Worksheet wSheet;
        
        /// <summary>
        /// file is the workbook path to save to, fn the text file to read and mark the separator
        /// string; first set to true skips the first line. A missing fn, any caught exception or a
        /// failed save gives "-1", and only a run that reaches the end returns "".
        /// </summary>
        public string RunDelimiter(string file, string fn,String mark, bool first)
        {
            string ret = "-1";
            int i = 1;
            string s = "Data Sheet";
            // Excel is started before fn is checked, so even a missing file goes through the
            // finally block that quits it.
            excelApp = new Excel.Application();
            excelApp.Visible = false;
            excelApp.DisplayAlerts = false;
            excelApp.Workbooks.Add(Type.Missing);
            wBook = (Excel._Workbook)excelApp.Workbooks[1];
            wBook.Activate();
            wSheet = (Excel._Worksheet)wBook.Worksheets[i];
            wSheet.Name = s;
            wSheet.Activate();
            // Every cell is formatted as text, so values such as codes with leading zeros or long
            // digit strings are stored as read rather than turned into numbers.
            wSheet.Cells.NumberFormat = "@";
            System.IO.StreamReader dataReader = null;

            try
            {
                try
                {
                    String[] sp = new String[0];
                    int excel_row = 1;
                    
                    if (System.IO.File.Exists(fn))
                    {
                        dataReader = new System.IO.StreamReader(fn, Encoding.Default);
                        string streamStr = "";

                        streamStr = dataReader.ReadLine();
                        while (streamStr != null)
                        {
                            // When first is true the first line is not written but excel_row still
                            // advances, so row 1 stays empty and the second line lands in row 2.
                            if(!first)
                            {
                                // StringSplitOptions.None keeps empty fields, so with mark "," the
                                // line "a,,b" fills columns 1 to 3 with "a", "" and "b", and
                                // columns stay aligned across rows.
                                sp = streamStr.Split(new string[] { mark }, StringSplitOptions.None);
                                for (int k = 1; k <= sp.Length; k++)
                                {
                                    // Excel cells are 1-based, so element k-1 of the split array
                                    // goes to column k.
                                    excelApp.Cells[excel_row, k] = sp[k - 1];
                                }
                            }
                            excel_row++;
                            first = false;
                            streamStr = dataReader.ReadLine(); //上傳檔案讀取下一筆

                        }
                        // The reader is closed and set to null before saving, so the null check in
                        // the finally block does not close it a second time.
                        dataReader.Close();
                        dataReader.Dispose();
                        dataReader = null;

                    try
                    {
                        // If SaveAs throws, for example on a locked or invalid path, "-1" is
                        // returned, and the finally block still closes the workbook without saving
                        // and quits Excel.
                        wBook.SaveAs(file, xlf, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                    }
                    catch
                    {
                        return ret;
                    }
                    }
                    else
                    {
                        return ret;
                    }
                }
                catch
                {
                    return ret;
                }
            }
            catch
            {
                return ret;
            }
            finally
            {
                // The reader, the workbook and Excel are released on every way out.
                if (dataReader != null)
                    dataReader.Close();
                // Close(false) discards the workbook without another save, and Quit followed by
                // ReleaseComObject ends the Excel instance this call started.
                wBook.Close(false, Type.Missing, Type.Missing);
                excelApp.Quit();
                if (System.Runtime.InteropServices.Marshal.IsComObject(excelApp))
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp);
                wBook = null;
                wSheet = null;
                excelApp = null;
                GC.Collect();
            }
            // Reached only when no catch or early return fired, which means fn existed and SaveAs
            // succeeded.
            return ret = ""; //table 建立成功!!

        }
        
        /// <summary>
        /// The second column (SubItems[1]) of each ListView item holds a field width in characters,
        /// and items are taken in list order as columns. first skips the first line, and chkMerge
        /// writes any text left after the last field into the last column. Returns "" after a
        /// successful save and "-1" otherwise.
        /// </summary>
        public string RunField(string file, string fn ,System.Windows.Forms.ListView lvwField, bool first, bool chkMerge)
        {
            string ret = "-1";
            string stream = "";
            List<string> streamAry = new List<string>();

            // Excel is only started when fn exists. Otherwise nothing is written and "-1" is
            // returned.
            if (System.IO.File.Exists(fn))
            {
                // All lines are read before Excel starts. Trim strips leading and trailing blanks,
                // which shifts the field boundaries of a line that starts with spaces. A skipped
                // first line is never stored, so the data begins in row 1.
                System.IO.StreamReader dataReader = new System.IO.StreamReader(fn, Encoding.Default);
                stream = dataReader.ReadLine();
                while (stream != null)
                {
                    if (!first)
                    {
                        streamAry.Add(stream.Trim());
                    }
                    first = false;
                    stream = dataReader.ReadLine();
                }
                dataReader.Close();
                dataReader.Dispose();
                dataReader = null;
                    
                int i = 1;
                string s = "Data Sheet";
                // 開新一個 Excel
                excelApp = new Excel.Application();
                excelApp.Visible = false;
                excelApp.DisplayAlerts = false;
                excelApp.Workbooks.Add(Type.Missing);
                wBook = (Excel._Workbook)excelApp.Workbooks[1];
                wBook.Activate();
                wSheet = (Excel._Worksheet)wBook.Worksheets[i];
                wSheet.Name = s;
                wSheet.Activate();
                wSheet.Cells.NumberFormat = "@";

                try
                {
                    try
                    {
                        for (int i_row = 0; i_row < streamAry.Count; i_row++)
                        {
                            //save data
                            stream = streamAry[i_row];
                            for (int j_column = 0; j_column < lvwField.Items.Count; j_column++)
                            {
                                // int.Parse throws on a width that is not a number, and Substring
                                // throws on a negative one; either lands in a catch and returns
                                // "-1".
                                int length = int.Parse(lvwField.Items[j_column].SubItems[1].Text);
                                if (stream.Length > 0)
                                {
                                    // Fields are cut from the front of the remaining text: with
                                    // widths 3, 2 and 5 the line "ABCDEFG" gives "ABC", "DE" and
                                    // the short tail "FG", and once the text is used up the later
                                    // columns get "".
                                    if (stream.Length >= length)
                                    {
                                        excelApp.Cells[i_row + 1, j_column + 1] = stream.Substring(0, length);
                                        stream = stream.Substring(length, stream.Length - length);
                                    }
                                    else
                                    {
                                        excelApp.Cells[i_row + 1, j_column + 1] = stream;
                                        stream = "";
                                    }

                                }
                                else
                                {
                                    excelApp.Cells[i_row + 1, j_column + 1] = "";
                                }
                            }
                            // The remainder goes to column lvwField.Items.Count, the last field's
                            // column: with widths 3 and 2 and the line "ABCDEFG", "FG" is written
                            // to column 2 in place of "DE".
                            if (chkMerge && stream != "")
                            {
                                excelApp.Cells[i_row + 1, lvwField.Items.Count] = stream;
                            }
                        }

                        //跳出存檔
                        try
                        {
                            // As in RunDelimiter, a failed save returns "-1" while the finally
                            // block still quits Excel.
                            wBook.SaveAs(file, xlf, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                        }
                        catch
                        {
                            return ret;
                        }
                    }
                    catch
                    {
                        return ret;
                    }
                }
                catch
                {
                    return ret;
                }
                finally
                {
                    //自動關閉 Excel 介面
                    wBook.Close(false, Type.Missing, Type.Missing);
                    // Quit and ReleaseComObject end the Excel instance, and the fields are nulled
                    // so a later call starts with a new application.
                    excelApp.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject(excelApp))
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp);
                    wBook = null;
                    wSheet = null;
                    excelApp = null;
                    GC.Collect();
                }
            }
            else
            {
                return ret;
            }
            // Reached only when every row was written and SaveAs succeeded.
            return ret = ""; //table 建立成功!!
        }
    }
}
