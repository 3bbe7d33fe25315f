/*
 * Tests frmDataConvert by setting its private controls through reflection, pressing its buttons,
 * and checking the message-box text and the rows written to the target file. It also calls Execl's
 * RunField and RunDelimiter directly. Each test gets its own shown form and its own temporary
 * folder, and Dispose removes both. Convert fills the source and target boxes, then presses the
 * convert button through Press. Press answers the modal message box with a timer, because the
 * click does not return while that box is open.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using ExcelLibrary.SpreadSheet;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// Transfer › Direct Link Data › Data Convert: frmDataConvert as frmDataTransfer's button opens
    /// it, and the Execl rules it rests on. The Excel stand-in saves a sheet as tab-separated text.
    /// </summary>
    [Collection("UI")]
    public class DataConvertTests : IDisposable
    {
        /// <summary>
        /// xUnit makes a new instance for each test, so every test writes into its own folder.
        /// </summary>
        private readonly string dir = Path.Combine(Path.GetTempPath(), "convert-" + Guid.NewGuid().ToString("N"));
        private readonly frmDataConvert form = new frmDataConvert();

        public DataConvertTests()
        {
            Directory.CreateDirectory(dir);
            form.Show();
        }

        public void Dispose()
        {
            form.Close();
            form.Dispose();
            // The recursive delete also removes data.txt and any workbook a test wrote.
            Directory.Delete(dir, true);
        }

        private T Ctl<T>(string name)
        {
            // Looks up a private instance field of the form by name; a misspelt name makes
            // GetField return null and GetValue then throws a NullReferenceException.
            return (T)typeof(frmDataConvert).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
        }

        private string Source(string text)
        {
            // Every call overwrites the same data.txt, so a test's later source replaces its
            // earlier one.
            string fn = Path.Combine(dir, "data.txt");
            File.WriteAllText(fn, text);
            return fn;
        }

        // Presses the button; returns the text of the message box it shows (closed by a timer).
        private static string Press(Button button)
        {
            // Stays null when no message box appears during the click.
            string text = null;
            Timer timer = new Timer();
            timer.Interval = 50;
            // The timer ticks on the UI thread inside the message box's modal loop, every 50 ms,
            // until it finds the box.
            timer.Tick += delegate
            {
                foreach (Form f in Application.OpenForms)
                {
                    if (f.GetType().Name != "MessageBoxForm") continue;
                    text = (string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f);
                    // Stopping here means only the first message box of a click is read and
                    // closed.
                    timer.Stop();
                    f.Close();
                    return;
                }
            };
            timer.Start();
            button.PerformClick();
            // Stopped and disposed after the click so it cannot tick into a later test.
            timer.Stop();
            timer.Dispose();
            return text;
        }

        private string Convert(string source, string target)
        {
            Ctl<TextBox>("txtSource").Text = source;
            Ctl<TextBox>("txtTarget").Text = target;
            return Press(Ctl<Button>("btnConvert"));
        }

        /// <summary>
        /// The width goes in as text, so the list keeps whatever is typed, including a non-number.
        /// </summary>
        private void AddField(string name, string width)
        {
            Ctl<TextBox>("txtFieldName").Text = name;
            Ctl<TextBox>("txtFieldLength").Text = width;
            Ctl<Button>("btnFieldAdd").PerformClick();
        }

        [Fact]
        public void Delimiter_OneFieldACell_EmptyFieldsKept_FirstLineSkipped()
        {
            string xls = Path.Combine(dir, "out.xls");
            Ctl<TextBox>("txtDelimiter").Text = ";";
            Ctl<CheckBox>("chkFirst").Checked = true;

            // With ";" as the delimiter, "001;;5" becomes the cells 001, empty and 5, shown as
            // "001\t\t5"; a trailing ";" leaves an empty last cell.
            Assert.Equal("Data conversion completed!!", Convert(Source("No;Name;Qty\n001;;5\n002;Pen;\n"), xls));
            // The skipped line still takes row 1.
            Assert.Equal(new[] { "", "001\t\t5", "002\tPen\t" }, File.ReadAllLines(xls));
        }

        [Fact]
        public void FixedField_WidthsCut_WithAndWithoutMerge()
        {
            string xls = Path.Combine(dir, "out.xls");
            string fn = Source("  ABCDEFG\nXY\n");
            Ctl<RadioButton>("rdoField").Checked = true;
            AddField("Code", "3");
            AddField("Qty", "2");

            // "  ABCDEFG" trims to "ABCDEFG": Code takes "ABC", Qty takes "DE", and "FG" is left
            // over; "XY" fills only Code.
            Assert.Equal("Data conversion completed!!", Convert(fn, xls));
            // Lines are trimmed; a short rest fills its column and leaves the later ones empty.
            Assert.Equal(new[] { "ABC\tDE", "XY\t" }, File.ReadAllLines(xls));

            Ctl<CheckBox>("chkMerge").Checked = true;
            Assert.Equal("Data conversion completed!!", Convert(fn, xls));
            // The leftover replaces the last field's cell.
            Assert.Equal(new[] { "ABC\tFG", "XY\t" }, File.ReadAllLines(xls));
        }

        [Fact]
        public void FixedField_BadWidth_ReportsFailure_UntilTheFieldIsRemoved()
        {
            string xls = Path.Combine(dir, "out.xls");
            string fn = Source("ABCDE\n");
            ListView lvwField = Ctl<ListView>("lvwField");
            Ctl<RadioButton>("rdoField").Checked = true;
            AddField("Code", "3");
            AddField("Qty", "2");

            // The selected row is the one btnFieldEdit changes; "two" is stored unchecked and only
            // makes the later conversion fail.
            lvwField.Items[1].Selected = true;
            Ctl<TextBox>("txtFieldLength").Text = "two";
            Ctl<Button>("btnFieldEdit").PerformClick();
            Assert.Equal("two", lvwField.Items[1].SubItems[1].Text);
            Assert.Equal("Data conversion failed!!", Convert(fn, xls));

            // Remove acts on the row still selected, which leaves only Code with width 3, so
            // "ABCDE" gives "ABC".
            Ctl<Button>("btnFieldRemove").PerformClick();
            Assert.Equal("Data conversion completed!!", Convert(fn, xls));
            Assert.Equal(new[] { "ABC" }, File.ReadAllLines(xls));
        }

        [Fact]
        public void Execl_Rules_SkippedLineLeavesNoRowInFieldMode_UnsavableWorkbookFails_MissingSourceWarns()
        {
            string fn = Source("head\nABCD\n");
            string xls = Path.Combine(dir, "out.xls");
            ListView fields = new ListView();
            fields.Items.Add("Code").SubItems.Add("2");

            // Skip-first is on; an empty string means success, and with one field of width 2,
            // "ABCD" gives the single row "AB".
            Assert.Equal("", new Execl().RunField(xls, fn, fields, true, false));
            Assert.Equal(new[] { "AB" }, File.ReadAllLines(xls));

            // A folder that does not exist makes the save fail, and both run methods report it as
            // "-1".
            string nowhere = Path.Combine(dir, "no-such-folder", "out.xls");
            Assert.Equal("-1", new Execl().RunField(nowhere, fn, fields, false, false));
            Assert.Equal("-1", new Execl().RunDelimiter(nowhere, fn, ",", false));
            // A missing text file writes nothing and is reported as a failure.
            string none = Path.Combine(dir, "missing.txt");
            Assert.Equal("-1", new Execl().RunDelimiter(xls, none, ",", false));
            Assert.Equal("-1", new Execl().RunField(xls, none, fields, false, false));

            // Through the form, a missing source gets a warning instead of the failure message,
            // and no workbook is created.
            Assert.Equal("Please select the text file and the Excel file!!", Convert(Path.Combine(dir, "missing.txt"), Path.Combine(dir, "new.xls")));
            Assert.False(File.Exists(Path.Combine(dir, "new.xls")));
        }
    }
}
