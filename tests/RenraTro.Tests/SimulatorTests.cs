using System;
using System.Diagnostics;
using System.Drawing;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// Answers the message boxes a form shows (Mono's MessageBoxForm) from a WinForms timer.
    /// </summary>
    internal sealed class MessageBoxes : IDisposable
    {
        private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
        public string Text = "";

        /// <param name="answer">the button pressed; None closes the box</param>
        public MessageBoxes(DialogResult answer)
        {
            timer.Interval = 50;
            timer.Tick += delegate
            {
                foreach (Form f in Application.OpenForms)
                {
                    if (f.GetType().Name != "MessageBoxForm") continue;
                    Text += (string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f) + "\n";
                    MethodInfo click = f.GetType().GetMethod(answer + "Click", BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.IgnoreCase);
                    if (click != null)
                        click.Invoke(f, new object[] { null, EventArgs.Empty });
                    else
                        f.Close();
                    return;
                }
            };
            timer.Start();
        }

        public void Dispose()
        {
            timer.Stop();
            timer.Dispose();
        }

        /// <summary>Runs the message loop until done() or the timeout.</summary>
        public static bool Pump(Func<bool> done, int ms)
        {
            Stopwatch sw = Stopwatch.StartNew();
            while (!done())
            {
                if (sw.ElapsedMilliseconds > ms) return false;
                Application.DoEvents();
                Thread.Sleep(5);
            }
            return true;
        }
    }

    /// <summary>
    /// Tools › Simulator: frmSimulator as tsmTools_Simulator_Click opens it with the current
    /// design, keys pressed through their MouseDown handlers, the terminal screen read from its
    /// bitmap (a highlighted row is filled DimGray) and the worker's fields.
    /// </summary>
    [Collection("UI")]
    public class SimulatorTests : IDisposable
    {
        private ZAC.ZACFile design;
        private frmSimulator sim;

        public SimulatorTests()
        {
            design = new ZAC.ZACFile();
            design.Initialize("New File.ZAC");
            new ZAC().LoadZAC_FromResource(ref design);
        }

        public void Dispose()
        {
            if (sim != null && !sim.IsDisposed)
            {
                using (new MessageBoxes(DialogResult.Yes))
                {
                    sim.Close();
                }
                sim.Dispose();
            }
        }

        private static byte[] Text(string text, int length)
        {
            byte[] data = new byte[length];
            Encoding.ASCII.GetBytes(text, 0, text.Length, data, 0);
            return data;
        }

        private void Item(int form, int line, byte type, string prompt, byte min, byte max)
        {
            design.form[form].item[line].data_type = type;
            design.form[form].item[line].prompt = Text(prompt, 21);
            design.form[form].item[line].min = min;
            design.form[form].item[line].max = max;
        }

        private T Field<T>(string name)
        {
            return (T)typeof(frmSimulator).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(sim);
        }

        private void Open()
        {
            sim = new frmSimulator(design);
            sim.Show();
            Assert.True(MessageBoxes.Pump(() => Row() == 0, 5000));
            MessageBoxes.Pump(() => false, 300);
        }

        /// <summary>Presses a key (the PictureBox's name) and waits until the worker waits again.</summary>
        private void Press(string key)
        {
            typeof(frmSimulator).GetMethod(key + "_MouseDown", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(sim, new object[] { null, new MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0) });
            Assert.True(MessageBoxes.Pump(() => Field<char>("key") == ' ', 5000));
            MessageBoxes.Pump(() => false, 30);
        }

        private void Type(string keys)
        {
            foreach (char c in keys)
            {
                Press(c == '-' ? "pcxSymbol_1" : c == '.' ? "pcxSymbol_2" : "pcx_" + c);
            }
        }

        /// <summary>The highlighted row of the screen, or -1.</summary>
        private int Row()
        {
            Bitmap screen = (Bitmap)Field<Panel>("panScreen").BackgroundImage;
            for (int row = 0; row < 8; row++)
            {
                if (screen.GetPixel(screen.Width - 10, row * 17 + 14).ToArgb() == Color.DimGray.ToArgb()) return row;
            }
            return -1;
        }

        private string Value(int line)
        {
            Array data = Field<Array>("dataInfo");
            object info = data.GetValue(line);
            return (string)info.GetType().GetField("text").GetValue(info);
        }

        /// <summary>Pixels of a row that are neither background nor highlight: its text.</summary>
        private int Ink(int row)
        {
            Bitmap screen = (Bitmap)Field<Panel>("panScreen").BackgroundImage;
            int ink = 0;
            for (int y = row * 17 + 6; y < row * 17 + 23; y++)
            {
                for (int x = 6; x < screen.Width - 6; x++)
                {
                    int c = screen.GetPixel(x, y).ToArgb();
                    if (c != Color.Gainsboro.ToArgb() && c != Color.DimGray.ToArgb()) ink++;
                }
            }
            return ink;
        }

        [Fact]
        public void StartScreen_ArrowsMoveTheHighlight_OverItsThreeItems()
        {
            Open();
            Assert.True(Field<Panel>("panTime").Visible);
            Press("pcxRight");
            Assert.Equal(1, Row());
            Press("pcxRight");
            Press("pcxRight");
            Assert.Equal(2, Row());
            Press("pcxLeft");
            Assert.Equal(1, Row());
            Press("pcxEsc");
            Assert.Equal(0, Row());
        }

        [Fact]
        public void PowerKey_AsksBeforeClosing()
        {
            Open();
            using (MessageBoxes boxes = new MessageBoxes(DialogResult.No))
            {
                typeof(frmSimulator).GetMethod("pcxPower_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sim, new object[] { null, EventArgs.Empty });
                Assert.Equal("Are you sure to exit this simulator ?\n", boxes.Text);
            }
            Assert.True(sim.Visible);
            using (new MessageBoxes(DialogResult.Yes))
            {
                typeof(frmSimulator).GetMethod("pcxPower_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sim, new object[] { null, EventArgs.Empty });
            }
            Assert.True(sim.IsDisposed);
            Assert.True(Field<Thread>("m_thread").Join(2000));
        }

        [Fact]
        public void PowerKey_WhileAnInputErrorShows_ClosesOnceTheWorkerHasEnded()
        {
            Item(0, 0, 2, "QTY:", 0, 3);
            Open();
            Press("pcx_1");
            Type(".");                            // "Wrong data type!" waits for a key
            Assert.True(Ink(5) > 0);
            using (new MessageBoxes(DialogResult.Yes))
            {
                typeof(frmSimulator).GetMethod("pcxPower_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(sim, new object[] { null, EventArgs.Empty });
            }
            Assert.True(sim.IsDisposed);
            Assert.False(Field<Thread>("m_thread").IsAlive);
        }

        [Fact]
        public void RunTask_StartsAtMenu1_TwoPages_KeysLeadToTargets_EscToItsTarget()
        {
            design.startup.start_form = 1;
            design.menu[0].caption_enable = 1;
            design.menu[0].caption = Text("MAIN MENU", 21);
            for (int i = 0; i < 9; i++)
            {
                design.menu[0].item[i].prompt = Text((i + 1) + ".ITEM", 21);
            }
            design.menu[0].item[0].next = 1;      // form 1
            design.menu[0].item[8].next = 0x0c;   // menu 2
            design.menu[0].esc = 0;               // end of task
            for (int i = 0; i < 9; i++)
            {
                design.menu[1].item[i].prompt = Text((i + 1) + ".BACK", 21);
            }
            design.menu[1].item[7].next = 0x0b;   // menu 1
            design.menu[1].item[8].next = 0x0c;   // menu 2 again
            design.menu[1].esc = 0x0b;            // menu 1
            Item(0, 0, 2, "QTY:", 0, 5);
            Open();

            Press("pcx_1");
            Assert.False(Field<Panel>("panTime").Visible);
            Assert.Equal(1, Row());
            Assert.True(Ink(0) > 0);
            Assert.True(Ink(7) > 0);
            for (int i = 0; i < 8; i++) Press("pcxRight");
            // Page 2: the caption, then items 8 and 9; item 10 has no prompt.
            Assert.Equal(2, Row());
            Assert.True(Ink(0) > 0);
            Assert.True(Ink(1) > 0);
            Assert.Equal(0, Ink(3));
            Press("pcxEnter");
            Assert.Equal(0, Row());               // menu 2 has no caption
            for (int i = 0; i < 8; i++) Press("pcxRight");
            // Page 2 without a caption: item 9 on row 0 (item 10 has no prompt); key 1 picks it.
            Assert.Equal(0, Row());
            Assert.Equal(0, Ink(1));
            Press("pcx_1");
            Assert.Equal(0, Row());               // menu 2 again, on its first page
            Assert.True(Ink(1) > 0);
            Press("pcxEsc");
            Assert.Equal(1, Row());               // menu 1 again
            Press("pcx_1");
            Assert.Equal(-1, Row());              // form 1
            Assert.Equal("QTY:", (string)Field<Array>("dataInfo").GetValue(0).GetType().GetField("line").GetValue(Field<Array>("dataInfo").GetValue(0)));
            Press("pcxEsc");                      // the form's ESC target 0 ends the task
            Assert.Equal(0, Row());
            Assert.True(Field<Panel>("panTime").Visible);
            Press("pcx_1");
            Press("pcxEsc");                      // menu 1's ESC target 0 ends the task
            Assert.Equal(0, Row());
        }

        [Fact]
        public void RunTask_StartsAtForm1_ItemsTakeInputByTheirTypes_RecordCounted()
        {
            design.startup.start_form = 0;
            Item(0, 0, 2, "QTY:", 2, 3);          // Integer
            Item(0, 1, 4, "NAME:", 0, 4);         // Letter
            Item(0, 2, 6, "OK:", 0, 1);           // Boolean
            Item(0, 3, 10, "NO:", 0, 7);          // Counter
            Open();
            Press("pcx_1");

            Type(".");                            // not a digit: "Wrong data type!", removed
            Type("0");                            // any key closes the message
            Assert.Equal("", Value(0));
            Type("7");                            // shorter than min 2, but Enter is not pressed yet
            Assert.Equal(0, Ink(5));
            Press("pcxEnter");                    // "Data too short!!", and the item keeps the input
            Assert.True(Ink(5) > 0);
            Type("0");
            Assert.Equal("7", Value(0));
            Assert.Equal(0, Ink(5));
            Type("895");                          // max 3: the fourth digit is not taken
            Assert.Equal("789", Value(0));
            Press("pcxBS");
            Assert.Equal("78", Value(0));
            Press("pcxEnter");

            Type("2");                            // a digit in a Letter item
            Type("0");
            Assert.Equal("", Value(1));
            Press("pcxAlpha");                    // capitals: 2 twice within a second is B
            Type("22");
            MessageBoxes.Pump(() => Value(1) != "", 3000);
            MessageBoxes.Pump(() => false, 200);  // the worker waits for a key again
            Assert.Equal("B", Value(1));
            Press("pcxEnter");

            Assert.Equal("0", Value(2));          // Boolean starts at 0 and takes 0 or 1
            Type("1");
            Assert.Equal("1", Value(2));
            Press("pcxEnter");

            // The counter item shows the count and the filled form counts one record.
            Assert.Equal("0000000", Value(3));
            Assert.Equal(1, Field<int>("record_count"));
            Assert.Equal(0, Row());
        }

        [Fact]
        public void Upload_ShowsItsConnectScreen_EscReturns()
        {
            Open();
            Press("pcx_2");
            Assert.False(Field<Panel>("panTime").Visible);
            Assert.Equal(-1, Row());
            Assert.True(Ink(0) > 0);
            Press("pcxEsc");
            Assert.True(Field<Panel>("panTime").Visible);
            Assert.Equal(1, Row());
        }

        [Fact]
        public void Utilities_ShowsItsList_AndTheSettingsScreen()
        {
            Open();
            Press("pcx_3");
            Assert.False(Field<Panel>("panTime").Visible);
            Assert.Equal(0, Row());
            for (int row = 0; row < 8; row++) Assert.True(Ink(row) > 0);
            Press("pcxRight");
            Assert.Equal(1, Row());
            Press("pcx_1");                       // settings, second page after row 7
            Assert.Equal(7, Row());
            Press("pcxRight");
            Assert.Equal(0, Row());
            Assert.True(Ink(0) > 0);
            Press("pcxEsc");
            Assert.Equal(0, Row());
            Press("pcxEsc");
            Assert.True(Field<Panel>("panTime").Visible);
            Assert.Equal(2, Row());
        }
    }
}
