/*
 * Holds a cell's background color, which defaults to white, and its rich-text formatting.
 */
using System.Drawing;

namespace ExcelLibrary.SpreadSheet
{
    public class CellStyle
    {
        public Color BackColor = Color.White;
        public BinaryFileFormat.RichTextFormat RichTextFormat;
    }
}
