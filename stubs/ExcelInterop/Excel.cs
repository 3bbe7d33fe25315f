// Stand-in for Microsoft Excel, a host program that can't be had on this platform. It keeps only
// the members ExcelLibrary.SpreadSheet.Execl calls: cells set through Application.Cells are kept
// in the active sheet, and _Workbook.SaveAs writes them to the target path as plain text, one row
// a line, the cells of a row separated by tabs (rows with no cells are empty lines).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlWorkbookNormal = -4143 }

    public enum XlSaveAsAccessMode { xlNoChange = 1 }

    public class Application
    {
        private Workbooks workbooks;
        internal _Workbook ActiveWorkbook;

        public Application()
        {
            workbooks = new Workbooks(this);
        }

        public bool Visible { get; set; }
        public bool DisplayAlerts { get; set; }
        public Workbooks Workbooks { get { return workbooks; } }

        /// <summary>The cells of the active workbook's active sheet.</summary>
        public Range Cells { get { return ActiveWorkbook.ActiveSheet.Cells; } }

        /// <summary>
        /// Quit only drops the active workbook in this stub, while Excel's Quit closes the
        /// application itself.
        /// </summary>
        public void Quit()
        {
            ActiveWorkbook = null;
        }
    }

    public class Workbooks
    {
        private Application app;
        private List<_Workbook> books = new List<_Workbook>();

        internal Workbooks(Application app)
        {
            this.app = app;
        }

        /// <summary>Adds a workbook with one empty sheet and makes it the active one.</summary>
        public _Workbook Add(object Template)
        {
            // The Template argument is ignored in this stub, unlike Excel, which uses it to decide
            // the new workbook's contents.
            _Workbook book = new _Workbook(app);
            books.Add(book);
            app.ActiveWorkbook = book;
            return book;
        }

        public _Workbook this[object Index] { get { return books[Convert.ToInt32(Index) - 1]; } }
    }

    public class _Workbook
    {
        private Application app;
        private List<_Worksheet> sheets = new List<_Worksheet>();
        internal _Worksheet ActiveSheet;

        internal _Workbook(Application app)
        {
            this.app = app;
            ActiveSheet = new _Worksheet(this);
            ActiveSheet.Name = "Sheet1";
            sheets.Add(ActiveSheet);
        }

        public Sheets Worksheets { get { return new Sheets(sheets); } }

        public void Activate()
        {
            app.ActiveWorkbook = this;
        }

        public void SaveAs(object Filename, object FileFormat, object Password, object WriteResPassword,
            object ReadOnlyRecommended, object CreateBackup, XlSaveAsAccessMode AccessMode,
            object ConflictResolution, object AddToMru, object TextCodepage, object TextVisualLayout, object Local)
        {
            File.WriteAllText((string)Filename, ActiveSheet.Cells.ToText());
        }

        /// <summary>
        /// SaveChanges and Filename are ignored in this stub, so closing never saves, unlike Excel,
        /// which saves when SaveChanges is true.
        /// </summary>
        public void Close(object SaveChanges, object Filename, object RouteWorkbook)
        {
            if (app.ActiveWorkbook == this)
                app.ActiveWorkbook = null;
        }
    }

    public class Sheets
    {
        private List<_Worksheet> sheets;

        internal Sheets(List<_Worksheet> sheets)
        {
            this.sheets = sheets;
        }

        public object this[object Index] { get { return sheets[Convert.ToInt32(Index) - 1]; } }
    }

    public class _Worksheet
    {
        private _Workbook book;
        private Range cells = new Range();

        internal _Worksheet(_Workbook book)
        {
            this.book = book;
        }

        public string Name { get; set; }
        public Range Cells { get { return cells; } }

        public void Activate()
        {
            book.ActiveSheet = this;
        }
    }

    public class Range
    {
        private SortedDictionary<int, SortedDictionary<int, object>> rows = new SortedDictionary<int, SortedDictionary<int, object>>();

        public object NumberFormat { get; set; }

        /// <summary>
        /// Cells[row, column] gives the stored value itself in this stub, or null for a cell never
        /// set, whereas Excel gives a Range for that cell.
        /// </summary>
        public object this[object RowIndex, object ColumnIndex]
        {
            get
            {
                SortedDictionary<int, object> row;
                object value;
                if (rows.TryGetValue(Convert.ToInt32(RowIndex), out row) && row.TryGetValue(Convert.ToInt32(ColumnIndex), out value))
                    return value;
                return null;
            }
            set
            {
                int r = Convert.ToInt32(RowIndex);
                if (!rows.ContainsKey(r))
                    rows[r] = new SortedDictionary<int, object>();
                rows[r][Convert.ToInt32(ColumnIndex)] = value;
            }
        }

        /// <summary>Rows 1 to the last one set, each up to its last cell set.</summary>
        internal string ToText()
        {
            StringBuilder text = new StringBuilder();
            int last = 0;
            foreach (int r in rows.Keys)
                last = r;
            for (int r = 1; r <= last; r++)
            {
                SortedDictionary<int, object> row;
                if (rows.TryGetValue(r, out row))
                {
                    int lastColumn = 0;
                    foreach (int c in row.Keys)
                        lastColumn = c;
                    for (int c = 1; c <= lastColumn; c++)
                    {
                        if (c > 1)
                            text.Append('\t');
                        text.Append(this[r, c]);
                    }
                }
                text.Append("\r\n");
            }
            return text.ToString();
        }
    }
}
