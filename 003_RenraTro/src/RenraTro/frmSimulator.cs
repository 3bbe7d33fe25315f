/*
 * Simulates a handheld scanner in a borderless window. Mouse presses on the key images store a key
 * code, and a worker thread started on Load runs the device screens, drawing them through Invoke
 * calls onto bitmaps behind three panels. Run_Simulator shows a home list and branches to RunTask,
 * Upload or Utilities. RunTask walks the forms and menus of the loaded ZAC.ZACFile by a "next"
 * number, with RunForm collecting values through InputData and CheckInput into dataInfo. Every
 * screen waits in WaitKey, which spins until a key arrives or exitThread is set, while a 500 ms
 * timer draws date, time and record count and DrawStrip shows and stores the entry mode in Alpha.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Threading;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace RenraTro
{
    public partial class frmSimulator : Form
    {
        /// <summary>
        /// Last key code pressed, written by the MouseDown handlers on the UI thread and read and
        /// reset to ' ' by WaitKey on the worker; ' ' means no key yet, so a second press before
        /// the worker reads the first replaces it.
        /// </summary>
        char key = ' ';
        /// <summary>
        /// Worker that runs Run_Simulator; it is started in frmSimulator_Load, and FormClosing
        /// keeps pumping messages until it is no longer alive.
        /// </summary>
        Thread m_thread;
        /// <summary>
        /// Stop request for the worker: set by FormClosing, checked by WaitKey and after every key
        /// in each screen loop, and put back to false at the start of Run_Simulator.
        /// </summary>
        bool exitThread = false;
        /// <summary>
        /// True between a left press and the release on the title image; while true, MouseMove
        /// drags the window.
        /// </summary>
        bool isWndMove = false;
        /// <summary>
        /// Only the constructor that takes a file sets this; Run_Simulator reads its startup
        /// prompts as soon as the worker starts, so the form needs to be built with that
        /// constructor.
        /// </summary>
        ZAC.ZACFile zacFile;
        /// <summary>
        /// Point inside the title image where the drag began (with curr_y), used as the fixed grab
        /// offset while the window follows the mouse.
        /// </summary>
        int curr_x;
        int curr_y;
        // strip icon
        int Alpha = 0x01;
        // show time
        bool nowShowTime;
        /// <summary>
        /// While true, each timer tick draws on the time row; nowShowTime asks the next tick for
        /// the full date, time and counter instead of only the blinking colon. TimeEnable sets both
        /// flags together.
        /// </summary>
        bool showTime;
        /// <summary>
        /// Flipped on every 500 ms tick; DrawColon draws ':' when true and blanks the cell when
        /// false, so the colon blinks with a one-second period.
        /// </summary>
        bool colon;

        /// <summary>
        /// Leaves zacFile null, so the simulator screens cannot run on a form built this way.
        /// </summary>
        public frmSimulator()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Stores the file that every screen reads; nothing is drawn until Load starts the worker.
        /// </summary>
        public frmSimulator(ZAC.ZACFile zf)
        {
            InitializeComponent();
            this.zacFile = zf;
        }
        /// <summary>
        /// State of one form row: line is the prompt shown at the left, text the value typed so
        /// far, max and min the length limits copied from the form item.
        /// </summary>
        private struct _LENGTH
        {
            public string line;
            public string text;
            public int max;
            public int min;
        }
        /// <summary>
        /// One slot per screen row of a form, eight rows in all; RunForm, InputData and CheckInput
        /// index it with the item number, so a form needs no more than eight items.
        /// </summary>
        _LENGTH[] dataInfo = new _LENGTH[8];
        /// <summary>
        /// Counter shown on the time row with four digits and in type 0x0a fields with seven;
        /// RunForm increments it when a pass through a form ends.
        /// </summary>
        int record_count = 0;
        #region --- Form Event ---
        /// <summary>
        /// Picks the title image, builds the three panel bitmaps on the UI thread, then starts the
        /// worker and the clock, so the worker's first drawing calls find the bitmaps already in
        /// place.
        /// </summary>
        private void frmSimulator_Load(object sender, EventArgs e)
        {
            // A title equal to this fixed string keeps the first title image; any other value gets
            // the second one.
            if (frmMain.title == "CALVERIO")
            {
                this.pcxTitle.BackgroundImage = Properties.Resources.Z_9000_Title;
            }
            else
            {
                this.pcxTitle.BackgroundImage = Properties.Resources.Z_9001_Title;
            }
            this.CreateBackgroundImage();
            this.CreateStripImage();
            this.CreateTimeImage();
            // A new Thread is a foreground thread by default, which is why FormClosing waits for
            // it to end before the form closes.
            this.m_thread = new Thread(this.Run_Simulator);
            this.m_thread.Start();
            // Turned on after the worker starts; ticks only draw once Run_Simulator has set
            // showTime through TimeEnable.
            this.tmrClock.Enabled = true;
        }
        private void frmSimulator_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Any answer other than Yes cancels the close, so the worker keeps running and
            // exitThread stays false.
            DialogResult re = MessageBox.Show("Are you sure to exit this simulator ?", "System Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (re != DialogResult.Yes)
            {
                e.Cancel = true;
                return;
            }
            // WaitKey and every screen loop check exitThread, so the worker leaves its current
            // screen. Messages are pumped until it has ended, so its last drawing calls still
            // reach the form.
            exitThread = true; // Notify thread to exit
            while (m_thread.IsAlive) Application.DoEvents();  // Waiting for Thread to exit
        }
        #endregion
        #region --- Title Window move ---
        /// <summary>
        /// Only the left button starts a drag; the press point inside the title image becomes the
        /// grab offset.
        /// </summary>
        private void pcxTitle_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                curr_x = e.X;
                curr_y = e.Y;
                isWndMove = true;
            }
        }
        /// <summary>
        /// Any button release ends the drag, even one that did not start it.
        /// </summary>
        private void pcxTitle_MouseUp(object sender, MouseEventArgs e)
        {
            isWndMove = false;
        }
        /// <summary>
        /// Moves the window by the distance the pointer moved from the grab point. Example: grab at
        /// (50,10), pointer event at (60,12) moves the window 10 right and 2 down; the image moves
        /// with the window, so the next event is measured against the same grab point again.
        /// </summary>
        private void pcxTitle_MouseMove(object sender, MouseEventArgs e)
        {
            if (isWndMove)
            {
                this.Location = new Point(
                    this.Left + e.X - curr_x, 
                    this.Top + e.Y - curr_y);
            }
        }
        #endregion
        #region --- Scanner Keyboard Event ---
        /// <summary>
        /// Closing goes through frmSimulator_FormClosing, so the confirm dialog and the wait for
        /// the worker still apply.
        /// </summary>
        private void pcxPower_Click(object sender, EventArgs e)
        {
            this.Close();
        }
        /// <summary>
        /// Each key image has three pictures: the _a one while hovered and after release, _b while
        /// pressed, _c when the pointer leaves; all the key handlers below follow this pattern.
        /// </summary>
        private void pcxPower_MouseEnter(object sender, EventArgs e)
        {
            this.pcxPower.BackgroundImage = Properties.Resources.power_a;
        }
        private void pcxPower_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxPower.BackgroundImage = Properties.Resources.power_a;
        }
        private void pcxPower_MouseDown(object sender, MouseEventArgs e)
        {
            this.pcxPower.BackgroundImage = Properties.Resources.power_b;
        }
        private void pcxPower_MouseLeave(object sender, EventArgs e)
        {
            this.pcxPower.BackgroundImage = Properties.Resources.power_c;
        }
        private void pcxRight_MouseEnter(object sender, EventArgs e)
        {
            this.pcxRight.BackgroundImage = Properties.Resources.right_down_a;
        }
        private void pcxRight_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxRight.BackgroundImage = Properties.Resources.right_down_a;
        }
        /// <summary>
        /// Only MouseDown produces a key code; the code is picked up by whichever screen loop is
        /// waiting in WaitKey.
        /// </summary>
        private void pcxRight_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = 'R';
            this.pcxRight.BackgroundImage = Properties.Resources.right_down_b;
        }
        private void pcxRight_MouseLeave(object sender, EventArgs e)
        {
            this.pcxRight.BackgroundImage = Properties.Resources.right_down_c;
        }
        private void pcxLeft_MouseEnter(object sender, EventArgs e)
        {
            this.pcxLeft.BackgroundImage = Properties.Resources.left_up_a;
        }
        private void pcxLeft_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxLeft.BackgroundImage = Properties.Resources.left_up_a;
        }
        /// <summary>
        /// 'L' and 'R' move the selection or field backwards and forwards in every screen loop.
        /// </summary>
        private void pcxLeft_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = 'L';
            this.pcxLeft.BackgroundImage = Properties.Resources.left_up_b;
        }
        private void pcxLeft_MouseLeave(object sender, EventArgs e)
        {
            this.pcxLeft.BackgroundImage = Properties.Resources.left_up_c;
        }
        private void pcxScan_MouseEnter(object sender, EventArgs e)
        {
            this.pcxScan.BackgroundImage = Properties.Resources.scan_a;
        }
        private void pcxScan_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxScan.BackgroundImage = Properties.Resources.scan_a;
        }
        private void pcxScan_MouseDown(object sender, MouseEventArgs e)
        {
            // No screen loop has a case for 'S', so this key reaches their default branches, which
            // at most skip a redraw.
            this.key = 'S';
            this.pcxScan.BackgroundImage = Properties.Resources.scan_b;
        }
        private void pcxScan_MouseLeave(object sender, EventArgs e)
        {
            this.pcxScan.BackgroundImage = Properties.Resources.scan_c;
        }
        private void pcxEsc_MouseEnter(object sender, EventArgs e)
        {
            this.pcxEsc.BackgroundImage = Properties.Resources.esc_a;
        }
        private void pcxEsc_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxEsc.BackgroundImage = Properties.Resources.esc_a;
        }
        private void pcxEsc_MouseDown(object sender, MouseEventArgs e)
        {
            // 'E' leaves the current screen or item; forms and menus return their esc value as the
            // next step.
            this.key = 'E';
            this.pcxEsc.BackgroundImage = Properties.Resources.esc_b;
        }
        private void pcxEsc_MouseLeave(object sender, EventArgs e)
        {
            this.pcxEsc.BackgroundImage = Properties.Resources.esc_c;
        }
        private void pcxBS_MouseEnter(object sender, EventArgs e)
        {
            this.pcxBS.BackgroundImage = Properties.Resources.bs_a;
        }
        private void pcxBS_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxBS.BackgroundImage = Properties.Resources.bs_a;
        }
        private void pcxBS_MouseDown(object sender, MouseEventArgs e)
        {
            // 'B' is handled only by InputData, where it deletes the last typed character.
            this.key = 'B';
            this.pcxBS.BackgroundImage = Properties.Resources.bs_b;
        }
        private void pcxBS_MouseLeave(object sender, EventArgs e)
        {
            this.pcxBS.BackgroundImage = Properties.Resources.bs_c;
        }
        private void pcxSymbol_1_MouseEnter(object sender, EventArgs e)
        {
            this.pcxSymbol_1.BackgroundImage = Properties.Resources.symbol_1_a;
        }
        private void pcxSymbol_1_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxSymbol_1.BackgroundImage = Properties.Resources.symbol_1_a;
        }
        private void pcxSymbol_1_MouseDown(object sender, MouseEventArgs e)
        {
            // '-' and '.' count as keypad keys in InputData; in the alpha modes they give the
            // symbol groups of the multi-tap table.
            this.key = '-';
            this.pcxSymbol_1.BackgroundImage = Properties.Resources.symbol_1_b;
        }
        private void pcxSymbol_1_MouseLeave(object sender, EventArgs e)
        {
            this.pcxSymbol_1.BackgroundImage = Properties.Resources.symbol_1_c;
        }
        private void pcxEnter_MouseEnter(object sender, EventArgs e)
        {
            this.pcxEnter.BackgroundImage = Properties.Resources.enter_a;
        }
        private void pcxEnter_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxEnter.BackgroundImage = Properties.Resources.enter_a;
        }
        private void pcxEnter_MouseDown(object sender, MouseEventArgs e)
        {
            // 'F' acts as Enter: it confirms a field, a menu choice or a home screen entry.
            this.key = 'F';
            this.pcxEnter.BackgroundImage = Properties.Resources.enter_b;
        }
        private void pcxEnter_MouseLeave(object sender, EventArgs e)
        {
            this.pcxEnter.BackgroundImage = Properties.Resources.enter_c;
        }
        private void pcxSymbol_2_MouseEnter(object sender, EventArgs e)
        {
            this.pcxSymbol_2.BackgroundImage = Properties.Resources.symbol_2_a;
        }
        private void pcxSymbol_2_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxSymbol_2.BackgroundImage = Properties.Resources.symbol_2_a;
        }
        private void pcxSymbol_2_MouseDown(object sender, MouseEventArgs e)
        {
            // Sends '.', the key for the second symbol group in alpha entry.
            this.key = '.';
            this.pcxSymbol_2.BackgroundImage = Properties.Resources.symbol_2_b;
        }
        private void pcxSymbol_2_MouseLeave(object sender, EventArgs e)
        {
            this.pcxSymbol_2.BackgroundImage = Properties.Resources.symbol_2_c;
        }
        private void pcx_1_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_1.BackgroundImage = Properties.Resources._1_a;
        }
        private void pcx_1_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_1.BackgroundImage = Properties.Resources._1_a;
        }
        private void pcx_1_MouseDown(object sender, MouseEventArgs e)
        {
            // In function mode (Alpha 0) WaitKey turns the digit codes into letters, so digit keys
            // lose their digit meaning there.
            this.key = '1';
            this.pcx_1.BackgroundImage = Properties.Resources._1_b;
        }
        private void pcx_1_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_1.BackgroundImage = Properties.Resources._1_c;
        }
        private void pcx_2_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_2.BackgroundImage = Properties.Resources._2_a;
        }
        private void pcx_2_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_2.BackgroundImage = Properties.Resources._2_a;
        }
        private void pcx_2_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '2';
            this.pcx_2.BackgroundImage = Properties.Resources._2_b;
        }
        private void pcx_2_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_2.BackgroundImage = Properties.Resources._2_c;
        }
        private void pcx_3_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_3.BackgroundImage = Properties.Resources._3_a;
        }
        private void pcx_3_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_3.BackgroundImage = Properties.Resources._3_a;
        }
        private void pcx_3_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '3';
            this.pcx_3.BackgroundImage = Properties.Resources._3_b;
        }
        private void pcx_3_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_3.BackgroundImage = Properties.Resources._3_c;
        }
        private void pcx_4_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_4.BackgroundImage = Properties.Resources._4_a;
        }
        private void pcx_4_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_4.BackgroundImage = Properties.Resources._4_a;
        }
        private void pcx_4_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '4';
            this.pcx_4.BackgroundImage = Properties.Resources._4_b;
        }
        private void pcx_4_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_4.BackgroundImage = Properties.Resources._4_c;
        }
        private void pcx_5_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_5.BackgroundImage = Properties.Resources._5_a;
        }
        private void pcx_5_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_5.BackgroundImage = Properties.Resources._5_a;
        }
        private void pcx_5_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '5';
            this.pcx_5.BackgroundImage = Properties.Resources._5_b;
        }
        private void pcx_5_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_5.BackgroundImage = Properties.Resources._5_c;
        }
        private void pcx_6_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_6.BackgroundImage = Properties.Resources._6_a;
        }
        private void pcx_6_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_6.BackgroundImage = Properties.Resources._6_a;
        }
        private void pcx_6_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '6';
            this.pcx_6.BackgroundImage = Properties.Resources._6_b;
        }
        private void pcx_6_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_6.BackgroundImage = Properties.Resources._6_c;
        }
        private void pcx_7_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_7.BackgroundImage = Properties.Resources._7_a;
        }
        private void pcx_7_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_7.BackgroundImage = Properties.Resources._7_a;
        }
        private void pcx_7_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '7';
            this.pcx_7.BackgroundImage = Properties.Resources._7_b;
        }
        private void pcx_7_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_7.BackgroundImage = Properties.Resources._7_c;
        }
        private void pcx_8_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_8.BackgroundImage = Properties.Resources._8_a;
        }
        private void pcx_8_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_8.BackgroundImage = Properties.Resources._8_a;
        }
        private void pcx_8_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '8';
            this.pcx_8.BackgroundImage = Properties.Resources._8_b;
        }
        private void pcx_8_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_8.BackgroundImage = Properties.Resources._8_c;
        }
        private void pcx_9_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_9.BackgroundImage = Properties.Resources._9_a;
        }
        private void pcx_9_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_9.BackgroundImage = Properties.Resources._9_a;
        }
        private void pcx_9_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '9';
            this.pcx_9.BackgroundImage = Properties.Resources._9_b;
        }
        private void pcx_9_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_9.BackgroundImage = Properties.Resources._9_c;
        }
        private void pcxFn_MouseEnter(object sender, EventArgs e)
        {
            this.pcxFn.BackgroundImage = Properties.Resources.fn_a;
        }
        private void pcxFn_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxFn.BackgroundImage = Properties.Resources.fn_a;
        }
        private void pcxFn_MouseDown(object sender, MouseEventArgs e)
        {
            // 'a' toggles the strip between function mode (0) and numeric mode (1) in every screen
            // loop.
            this.key = 'a';
            this.pcxFn.BackgroundImage = Properties.Resources.fn_b;
        }
        private void pcxFn_MouseLeave(object sender, EventArgs e)
        {
            this.pcxFn.BackgroundImage = Properties.Resources.fn_c;
        }
        private void pcx_0_MouseEnter(object sender, EventArgs e)
        {
            this.pcx_0.BackgroundImage = Properties.Resources._0_a;
        }
        private void pcx_0_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcx_0.BackgroundImage = Properties.Resources._0_a;
        }
        private void pcx_0_MouseDown(object sender, MouseEventArgs e)
        {
            this.key = '0';
            this.pcx_0.BackgroundImage = Properties.Resources._0_b;
        }
        private void pcx_0_MouseLeave(object sender, EventArgs e)
        {
            this.pcx_0.BackgroundImage = Properties.Resources._0_c;
        }
        private void pcxAlpha_MouseEnter(object sender, EventArgs e)
        {
            this.pcxAlpha.BackgroundImage = Properties.Resources.alpha_a;
        }
        private void pcxAlpha_MouseUp(object sender, MouseEventArgs e)
        {
            this.pcxAlpha.BackgroundImage = Properties.Resources.alpha_a;
        }
        private void pcxAlpha_MouseDown(object sender, MouseEventArgs e)
        {
            // 'b' is handled only by InputData, where it cycles numeric, capital and lower-case
            // entry.
            this.key = 'b';
            this.pcxAlpha.BackgroundImage = Properties.Resources.alpha_b;
        }
        private void pcxAlpha_MouseLeave(object sender, EventArgs e)
        {
            this.pcxAlpha.BackgroundImage = Properties.Resources.alpha_c;
        }
        #endregion
        #region --- ZACFile loader ---
        /// <summary>
        /// Converts the whole byte array from the system default code page to UTF-8, decodes it,
        /// and cuts the text at the first NUL, so a fixed-size zero-padded field becomes its text;
        /// a buffer starting with 0 gives an empty string.
        /// </summary>
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            byte[] dataBytes = System.Text.Encoding.Convert(System.Text.Encoding.Default, System.Text.Encoding.UTF8, data);
            string strPrompt = System.Text.Encoding.UTF8.GetString(dataBytes);

            int pos = strPrompt.IndexOf("\0");
            if (pos >= 0)
            {
                strPrompt = strPrompt.Substring(0, pos);
            }
            return strPrompt;
        }
        /// <summary>
        /// True when the value, turned into a string, parses as a double with any number style
        /// under invariant culture; a single digit passes, a letter fails.
        /// </summary>
        private bool IsNumeric(object Expression)
        {
            bool isNum;
            double retNum;

            isNum = Double.TryParse(Convert.ToString(Expression), NumberStyles.Any, NumberFormatInfo.InvariantInfo, out retNum);
            return isNum;
        }

        #endregion
        #region --- 9000 Keyboard Message API ---
        /// <summary>
        /// Replaces the screen panel's background with a new panel-sized bitmap filled with the
        /// screen colour; every screen drawing method paints into this bitmap and then refreshes
        /// the panel.
        /// </summary>
        private void CreateBackgroundImage()
        {
            // Called from the worker, the method re-runs itself on the UI thread through Invoke
            // and returns; Invoke waits until that call finishes, so drawing stays in step with
            // the worker. The other drawing methods use the same pattern.
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeCreateBackgroundImage(this.CreateBackgroundImage));
                return;
            }

            Bitmap bmp = new Bitmap(this.panScreen.Width, this.panScreen.Height);
            Graphics g = Graphics.FromImage(bmp);
            Color clr = Color.Gainsboro;
            g.FillRectangle(new SolidBrush(clr), 0, 0, bmp.Width, bmp.Height);
            g.Save();
            this.panScreen.BackgroundImage = bmp;
            this.panScreen.Refresh();
        }
        /// <summary>
        /// Writes text on character row y from column x, highlighting the whole row when reverse is
        /// set. Rows are 17 pixels high and columns 8 pixels wide, with a 6-pixel margin: row 3
        /// starts at pixel 57, column 2 at pixel 22.
        /// </summary>
        private void DrawLine(int x, int y, string text, bool reverse)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeDrawLine(this.DrawLine), new Object[] { x, y, text, reverse });
                return;
            }
            Color clrRv = Color.DimGray;
            if (this.panScreen.BackgroundImage == null) this.CreateBackgroundImage();
            Graphics g = Graphics.FromImage(this.panScreen.BackgroundImage);
            if (reverse)
            {
                // The highlight bar runs from the left margin to 6 pixels short of the right edge,
                // and the text is then drawn in white over it.
                g.FillRectangle(new SolidBrush(clrRv), 6, y * 17 + 6, this.panScreen.Width - 12, 17);
            }
            // Pixel x of the first character; for x = 4 it is 4 * 8 + 6 = 38.
            int start_x = x * 8 + 6;
            int pos_x = x;
            for (int i = 0; i < text.Length; i++)
            {
                // A character taking two bytes in the system default encoding is drawn in a
                // double-width font and uses two columns and 16 pixels; other characters use one
                // column and 8 pixels.
                if (Encoding.Default.GetByteCount(text.Substring(i, 1)) == 2)
                {
                    g.DrawString(text.Substring(i, 1), new System.Drawing.Font("PMingLiU", 11.0f, FontStyle.Regular), new SolidBrush(reverse ? Color.White : Color.Black), new PointF(start_x, (y * 17 + 6)));
                    pos_x = pos_x + 2;
                    start_x = start_x + 16;
                }
                else
                {
                    g.DrawString(text.Substring(i, 1), new Font("Courier New", 10.0f, FontStyle.Bold), new SolidBrush(reverse ? Color.White : Color.Black), new PointF(start_x, (y * 17 + 6)));
                    pos_x++;
                    start_x = start_x + 8;
                }
                // Stops once 16 columns are used, counting from x, so longer text is cut at the
                // row's end.
                if (pos_x >= 16)
                {
                    break;
                }
            }
            g.Save();
            // The Graphics is released here, but the bitmap stays the panel's background, so the
            // drawing remains until the row is cleared.
            g.Dispose();
            g = null;
            this.panScreen.Refresh();
        }
        /// <summary>
        /// Draws an entry field starting at column x on row y, erasing to the right first, and
        /// marks the cursor cell reversePos (counted from 1) with a grey block and the character in
        /// white.
        /// </summary>
        private void DrawString(int x, int y, string text, int reversePos)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeDrawString(this.DrawString), new Object[] { x, y, text, reversePos });
                return;
            }
            Color clrSt = Color.Gainsboro;
            Color clrRv = Color.DimGray;
            int start_x = x * 8 + 6;
            if (this.panScreen.BackgroundImage == null) this.CreateBackgroundImage();
            Graphics g = Graphics.FromImage(this.panScreen.BackgroundImage);
            // Clears from the field's start to the panel's right edge, so characters left from a
            // longer previous value disappear.
            g.FillRectangle(new SolidBrush(clrSt), start_x, y * 17 + 6, this.panScreen.Width, 17);
            // Grey cursor cell at pixel (reversePos + x) * 8. With x = 4 and reversePos = 100, as
            // callers pass to hide the cursor, it lands at pixel 832, beyond the 166-pixel panel,
            // so no cursor shows.
            g.FillRectangle(new SolidBrush(clrRv), (reversePos + x) * 8, y * 17 + 6, 9, 17);
            g.DrawString(text, new Font("Courier New", 10.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF(start_x, (y * 17 + 6)));
            // The white redraw only happens for non-empty text with the cursor on an existing
            // character; a cursor one past the end, as while typing, shows only the empty grey
            // block.
            if (text.Length != 0 && reversePos <= text.Length)
            {
                g.DrawString(text.Substring(reversePos - 1, 1), new Font("Courier New", 10.0f, FontStyle.Bold), new SolidBrush(Color.White), new PointF(start_x + ((reversePos - 1) * 8) + (reversePos == 1 ? 0 : 1), (y * 17 + 6)));
            }
            g.Save();
            g.Dispose();
            g = null;
            this.panScreen.Refresh();
        }
        /// <summary>
        /// Delegate types let Invoke call the drawing methods with their arguments when marshalling
        /// from the worker.
        /// </summary>
        private delegate void InvokeDrawLine(int x, int y, string text, bool reverse);
        private delegate void InvokeDrawString(int x, int y, string text, int reversePos);
        /// <summary>
        /// Fills the 17-pixel band of row y across the full panel width with the screen colour,
        /// margins included.
        /// </summary>
        private void ClearLine(int y)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeClearLine(this.ClearLine), new Object[] { y });
                return;
            }
            Color clr = Color.Gainsboro;
            if (this.panScreen.BackgroundImage == null) this.CreateBackgroundImage();
            Graphics g = Graphics.FromImage(this.panScreen.BackgroundImage);
            g.FillRectangle(new SolidBrush(clr), 0, y * 17 + 6, this.panScreen.Width, 17);
            g.Save();
            g.Dispose();
            g = null;
            this.panScreen.Refresh();
        }
        private delegate void InvokeClearLine(int y);
        /// <summary>
        /// Paints the whole screen bitmap in the screen colour; the screen loops call it before
        /// drawing a full page.
        /// </summary>
        private void ClearScreen()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeClearScreen(this.ClearScreen));
                return;
            }
            Color clr = Color.Gainsboro;
            if (this.panScreen.BackgroundImage == null) this.CreateBackgroundImage();
            Graphics g = Graphics.FromImage(this.panScreen.BackgroundImage);
            g.FillRectangle(new SolidBrush(clr), 0, 0, this.panScreen.Width, this.panScreen.Height);
            g.Save();
            g.Dispose();
            g = null;
            this.panScreen.Refresh();
        }
        private delegate void InvokeClearScreen();
        /// <summary>
        /// Creates the time row's bitmap the same way as the screen bitmap; DrawTime, ClearTime and
        /// DrawColon create it on demand when it is missing.
        /// </summary>
        private void CreateTimeImage()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeCreateTimeImage(this.CreateTimeImage));
                return;
            }

            Bitmap bmp = new Bitmap(this.panTime.Width, this.panTime.Height);
            Graphics g = Graphics.FromImage(bmp);
            Color clr = Color.Gainsboro;
            g.FillRectangle(new SolidBrush(clr), 0, 0, bmp.Width, bmp.Height);
            g.Save();
            this.panTime.BackgroundImage = bmp;
            this.panTime.Refresh();
        }
        /// <summary>
        /// Blanks the whole time row, so DrawTime can write a fresh string without old characters
        /// showing.
        /// </summary>
        private void ClearTime()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeClearTime(this.ClearTime));
                return;
            }
            Color clr = Color.Gainsboro;
            if (this.panTime.BackgroundImage == null) this.CreateTimeImage();
            Graphics g = Graphics.FromImage(this.panTime.BackgroundImage);
            g.FillRectangle(new SolidBrush(clr), 0, 0, this.panTime.Width, this.panTime.Height);
            g.Save();
            g.Dispose();
            g = null;
            this.panTime.Refresh();
        }
        /// <summary>
        /// Writes text on the time row from pixel 7, with the same single- and double-width rules
        /// and 16-column limit as DrawLine.
        /// </summary>
        private void DrawTime(string text)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeDrawTime(this.DrawTime), new Object[] { text });
                return;
            }
            if (this.panTime.BackgroundImage == null) this.CreateTimeImage();
            Graphics g = Graphics.FromImage(this.panTime.BackgroundImage);
            // Already on the UI thread here, so ClearTime runs directly and paints the same bitmap
            // before this Graphics draws on it.
            this.ClearTime();
            int start_x = 7;
            int pos_x = 0;
            for (int i = 0; i < text.Length; i++)
            {
                if (Encoding.Default.GetByteCount(text.Substring(i, 1)) == 2)
                {
                    g.DrawString(text.Substring(i, 1), new System.Drawing.Font("PMingLiU", 11.0f, FontStyle.Regular), new SolidBrush(Color.Black), new PointF(start_x, 0));
                    pos_x = pos_x + 2;
                    start_x = start_x + 16;
                }
                else
                {
                    g.DrawString(text.Substring(i, 1), new Font("Courier New", 10.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF(start_x, 0));
                    pos_x++;
                    start_x = start_x + 8;
                }
                if (pos_x >= 16)
                {
                    break;
                }
            }
            g.Save();
            g.Dispose();
            g = null;
            this.panTime.Refresh();
        }
        /// <summary>
        /// Draws or blanks the colon cell at pixel 71, which is column 8 of the time text (7 + 8 *
        /// 8 = 71): the space between hour and minute in the string built by tmrClock_Tick.
        /// </summary>
        private void DrawColon()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeDrawColon(this.DrawColon));
                return;
            }
            string text = (colon == true ? ":" : " ");
            Color clrSt = Color.Gainsboro;
            if (this.panTime.BackgroundImage == null) this.CreateTimeImage();
            Graphics g = Graphics.FromImage(this.panTime.BackgroundImage);
            if (colon == false)
            {
                // The blanking rectangle starts at 73 and is 8 wide, covering the drawn colon
                // without touching the digits on either side.
                g.FillRectangle(new SolidBrush(clrSt), 72 + 1, 0, 8, 20);
            }
            else
            {
                g.DrawString(text, new Font("Courier New", 10.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF(72 - 1, 0));
            }
            g.Save();
            g.Dispose();
            g = null;
            this.panTime.Refresh();
        }
        /// <summary>
        /// Shows or hides the time row and sets showTime and nowShowTime together; enabling it
        /// makes the very next tick draw the full string.
        /// </summary>
        private void TimeEnable(bool enable)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeTimeEnable(this.TimeEnable), new Object[] { enable });
                return;
            }

            panTime.Visible = enable;
            showTime = enable;
            nowShowTime = enable;
        }
        private delegate void InvokeCreateBackgroundImage();
        private delegate void InvokeClearTime();
        private delegate void InvokeDrawTime(string text);
        private delegate void InvokeDrawColon();
        private delegate void InvokeTimeEnable(bool enable);
        private delegate void InvokeCreateTimeImage();
        /// <summary>
        /// Runs on the UI thread every 500 ms. It blinks the colon every tick and redraws the whole
        /// time string only when asked to or once a minute.
        /// </summary>
        private void tmrClock_Tick(object sender, EventArgs e)
        {
            string[] month = { "JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC" };
            DateTime timer = DateTime.Now;
            string txtTime = "";
            // Toggled even while the time is hidden, so the blink phase keeps running between
            // screens.
            colon = !colon;
            if (showTime)
            {
                // Full redraw when nowShowTime is set, or on the tick in the second half of second
                // 0 of a minute, so the minute shown normally changes about once a minute; other
                // ticks only redraw the colon.
                if (nowShowTime || (timer.Second == 0 && timer.Millisecond >= 500))
                {
                    // Example: 5 January at 09:30 with 12 records gives "JAN05 09 30 0012",
                    // exactly 16 characters, the width of the row.
                    txtTime = month[timer.Month - 1] + timer.Day.ToString("00") + " " + timer.Hour.ToString("00") + " " + timer.Minute.ToString("00") + " " + record_count.ToString("0000");
                    this.DrawTime(txtTime);
                    nowShowTime = false;
                }
                else
                {
                    this.DrawColon();
                }
            }
        }
        #endregion
        #region --- 9000 Strip Message API ---
        /// <summary>
        /// Creates the bitmap behind the strip panel, which shows the arrows and the current
        /// entry-mode icon.
        /// </summary>
        private void CreateStripImage()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeCreateStripImage(this.CreateStripImage));
                return;
            }

            Bitmap bmp = new Bitmap(this.panStrip.Width, this.panStrip.Height);
            Graphics g = Graphics.FromImage(bmp);
            Color clr = Color.Gainsboro;
            g.FillRectangle(new SolidBrush(clr), 0, 0, bmp.Width, bmp.Height);
            g.Save();
            this.panStrip.BackgroundImage = bmp;
            this.panStrip.Refresh();
        }
        private void ClearStrip()
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeClearStrip(this.ClearStrip));
                return;
            }
            Color clr = Color.Gainsboro;
            if (this.panStrip.BackgroundImage == null) this.CreateStripImage();
            Graphics g = Graphics.FromImage(this.panStrip.BackgroundImage);
            g.FillRectangle(new SolidBrush(clr), 0, 0, this.panStrip.Width, this.panStrip.Height);
            g.Save();
            g.Dispose();
            g = null;
            this.panStrip.Refresh();
        }
        /// <summary>
        /// Draws the arrows and the mode icon for method and stores method in Alpha, so calling it
        /// is also how the entry mode changes; WaitKey and InputData then read Alpha on the worker.
        /// </summary>
        private void DrawStrip(int method)
        {
            if (InvokeRequired == true)
            {
                this.Invoke(new InvokeDrawStrip(this.DrawStrip), new Object[] { method });
                return;
            }
            int start_x = 7;
            if (this.panStrip.BackgroundImage == null) this.CreateStripImage();
            // Set before drawing, so the icon always matches the stored mode.
            this.Alpha = method;
            this.ClearStrip();
            Graphics g = Graphics.FromImage(this.panStrip.BackgroundImage);
            g.DrawString("↑", new System.Drawing.Font("Arial Unicode MS", 10.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF(start_x, 0));
            g.DrawString("↓", new Font("Arial Unicode MS", 10.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF((8 + start_x), 0));
            // Each mode puts a filled circle with a white letter at its own spot: 0 gives "F" at
            // pixel 37, 2 "A" at 67, 3 "a" at 82, and 1 or any other value "1" at 52.
            switch (this.Alpha)
            {
                case 0x00:
                    g.DrawString("\u25CF", new Font("Arial Unicode MS", 24.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF((30 + start_x), -11));
                    g.DrawString("F", new Font("Arial Unicode MS", 8.0f, FontStyle.Bold), new SolidBrush(Color.White), new PointF(40 + start_x, 4));
                    break;
                case 0x02:
                    g.DrawString("\u25CF", new Font("Arial Unicode MS", 24.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF((60 + start_x), -11));
                    g.DrawString("A", new Font("Arial Unicode MS", 8.0f, FontStyle.Bold), new SolidBrush(Color.White), new PointF(70 + start_x, 4)); // ALPHA, CAPS
                    break;
                case 0x03:
                    g.DrawString("\u25CF", new Font("Arial Unicode MS", 24.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF((75 + start_x), -11));
                    g.DrawString("a", new Font("Arial Unicode MS", 8.0f, FontStyle.Bold), new SolidBrush(Color.White), new PointF(86 + start_x, 4)); // alpha
                    break;
                default:
                    g.DrawString("\u25CF", new Font("Arial Unicode MS", 24.0f, FontStyle.Bold), new SolidBrush(Color.Black), new PointF((45 + start_x), -11));
                    g.DrawString("1", new Font("Arial Unicode MS", 8.0f, FontStyle.Bold), new SolidBrush(Color.White), new PointF(56 + start_x, 4)); // Num
                    break;
            }
            g.Save();
            g.Dispose();
            g = null;
            this.panStrip.Refresh();
        }
        private delegate void InvokeCreateStripImage();
        private delegate void InvokeClearStrip();
        private delegate void InvokeDrawStrip(int method);
        #endregion
        #region --- 9000 Simulator ---
        /// <summary>
        /// True when the first step of the task has something to show: at least one item with a
        /// data type for a start form, or a non-empty first prompt for a start menu.
        /// </summary>
        private bool AllowToRunTask()
        {
            int next;
            int count = 0;

            // Same choice as RunTask: start_form 0 starts with step 1 (form[0]), anything else
            // with step 0x0b (menu[0]).
            next = (zacFile.startup.start_form == 0x00 ? 0x01 : 0x0b);

            if (next == 0x01)
            {
                for (int i = 0; i < zacFile.form[0x00].item.Length; i++)
                {
                    if (zacFile.form[0x00].item[i].data_type != 0)
                    {
                        count++;
                    }
                }
            }
            else
            {
                for (int i = 0; i < zacFile.menu[0x00].item.Length; i++)
                {
                    // Menu items end at the first prompt whose first byte is 0, so count is the
                    // number of leading items.
                    if (zacFile.menu[0x00].item[i].prompt[0] == 0)
                    {
                        break;
                    }
                    else
                    {
                        count++;
                    }
                }
            }

            return (count > 0);
        }
        /// <summary>
        /// Shows a connecting message without the clock and stays until ESC or a stop request; 'a'
        /// still switches the strip icon, and all other keys are ignored.
        /// </summary>
        private void Upload()
        {
            bool escPressed = false;

            this.TimeEnable(false);
            this.ClearScreen();

            this.DrawLine(0, 0, "Connecting...", false);
            this.DrawLine(0, 2, "press ESC to", false);
            this.DrawLine(0, 3, "cancel", false);
            this.DrawStrip(0x01);

            while (true)
            {
                char keypad = this.WaitKey();
                switch (keypad)
                {
                    case 'E':   // ESC
                        escPressed = true;
                        break;
                    case 'a':   // strip alpha mode
                        // Toggle rule used by every screen: from any non-zero mode go to function
                        // mode 0, from 0 back to numeric 1. Example: capital mode 2 goes to 0, not
                        // to 1.
                        int iconMode = this.Alpha != 0x00 ? 0x00 : 0x01;
                        this.DrawStrip(iconMode);
                        break;
                    default:
                        break;
                }

                if (this.exitThread || escPressed)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            // On a stop request the screen is left as it is; otherwise the clock row and numeric
            // icon come back for the home screen.
            if (!this.exitThread)
            {
                this.TimeEnable(true);
                this.DrawStrip(0x01);
            }
        }
        /// <summary>
        /// Worker body: builds the home screen text once, then loops showing it with one of its
        /// first three rows highlighted and running the chosen screen, until exitThread is set.
        /// </summary>
        private void Run_Simulator()
        {
            List<string> msg_list = new List<string>();
            bool reDraw = false;
            int index = 0;

            // copy welcome massage
            for (int i = 0; i < zacFile.startup.prompt[0].data.Count; i++)
            {
                // Home text starts with the lines of startup prompt 0, decoded and cut at NUL.
                msg_list.Add(ArrayToPrompting(zacFile.startup.prompt[0].data[i], 0, zacFile.startup.prompt[0].data[i].Length));
            }
            // Three blank rows separate the prompt lines from the serial-number line.
            for (int i = 0; i < 3; i++)
            {
                msg_list.Add("");
            }
            // The serial-number line follows the same title test as the title image in Load.
            if (frmMain.title == "CALVERIO")
            {
                msg_list.Add("SN: Z9000-BETA");
            }
            else
            {
                msg_list.Add("SN: SIM-BETA  ");
            }

            // Reset so the screen loops do not leave at once on their first check.
            exitThread = false;
            TimeEnable(true);

            DrawStrip(0x01);
            while (true)
            {
                // reDraw marks keys that changed nothing, so the screen is not cleared and drawn
                // again; it is used once and reset.
                if (!reDraw)
                {
                    ClearScreen();
                    for (int i = 0; i < msg_list.Count; i++)
                    {
                        DrawLine(0, i, msg_list[i], (index == i ? true : false));
                    }
                    // Sub-screens switch the clock off through TimeEnable, so each full redraw of
                    // the home screen switches showing back on.
                    showTime = true;
                }
                else
                {
                    reDraw = false;
                }

                // Returns ' ' when the stop request arrives while waiting; that reaches the
                // default branch and then the exitThread check below.
                char keypad = WaitKey();
                switch (keypad)
                {
                    case 'L':   // left
                        if (index > 0)
                        {
                            index--;
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    case 'R':   // right
                        // Only the first three rows are choices, so the selection runs 0 to 2.
                        if (index < 2)
                        {
                            index++;
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    // Key '1' runs the task only if AllowToRunTask finds something to show; Enter
                    // on row 0 calls RunTask without that check.
                    case '1':   // run task
                        if (AllowToRunTask())
                        {
                            RunTask();
                            index = 0;
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    case '2':   // upload
                        Upload();
                        index = 1;
                        break;
                    case '3':   // utilities
                        Utilities();
                        index = 2;
                        break;
                    case 'E':   // ESC
                        if (index != 0)
                        {
                            index = 0;
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    // The icon changes on the strip panel only, so the home screen itself is not
                    // redrawn.
                    case 'a':   // strip alpha mode
                        int iconMode = this.Alpha != 0x00 ? 0x00 : 0x01;
                        DrawStrip(iconMode);
                        reDraw = true;
                        break;
                    case 'F':   // Enter
                        switch (index)
                        {
                            case 0x00:   // run task
                                RunTask();
                                index = 0;
                                break;
                            case 0x01:   // upload
                                Upload();
                                index = 1;
                                break;
                            case 0x02:   // utilities
                                Utilities();
                                index = 2;
                                break;
                            default:
                                reDraw = true;
                                break;
                        }
                        break;
                    default:
                        reDraw = true;
                        break;
                }

                if (exitThread)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            // Hides the clock for good and marks a full time redraw for any later enabling.
            showTime = false;
            nowShowTime = true;
        }
        /// <summary>
        /// Utilities screen: eight rows from startup prompt 3, the last row chosen by the lookup
        /// tables. Only choice 1 opens a deeper screen (Settings); ESC returns to the home screen.
        /// </summary>
        private void Utilities()
        {
            List<string> msg_list = new List<string>();
            bool lookupTest = false;
            bool reDraw = false;
            string firmware = "";
            int index = 0;

            this.TimeEnable(false);

            // Looks for any lookup table with at least one field; the search stops at the first
            // one.
            for (int i = 0; i < this.zacFile.lookup.Length; i++)
            {
                if (this.zacFile.lookup[i].number_of_field > 0x00)
                {
                    lookupTest = true;
                    break;
                }
            }

            msg_list.Clear();
            // Uses the first seven lines of startup prompt 3, so that prompt needs at least seven
            // entries, and an eighth when a lookup table has fields.
            for (int i = 0; i < 7; i++)
            {
                msg_list.Add(ArrayToPrompting(this.zacFile.startup.prompt[3].data[i], 0, this.zacFile.startup.prompt[3].data[i].Length));
            }

            if (lookupTest)
            {
                msg_list.Add(ArrayToPrompting(this.zacFile.startup.prompt[3].data[7], 0, this.zacFile.startup.prompt[3].data[7].Length));
            }
            else
            {
                firmware = ArrayToPrompting(this.zacFile.startup.prompt[29].data[3], 0, this.zacFile.startup.prompt[29].data[3].Length);
                if (firmware.Substring(0, 1) == "9")
                {
                    // A leading "9" makes the text start with "8" and drops its last character.
                    // Example: "9ABC" becomes "89AB", keeping the same length.
                    firmware = "8" + firmware.Substring(0, firmware.Length - 1);
                }
                msg_list.Add(firmware);
            }

            this.DrawStrip(0x01);
            while (true)
            {
                if (!reDraw)
                {
                    this.ClearScreen();
                    // Always draws eight rows, highlighting the selected one.
                    for (int i = 0; i < 8; i++)
                    {
                        DrawLine(0, i, msg_list[i], (index == i ? true : false));
                    }
                }
                else
                {
                    reDraw = false;
                }

                char keypad = WaitKey();
                switch (keypad)
                {
                    case 'L':   // left
                        if (index > 0)
                        {
                            index--;
                        }
                        break;
                    case 'R':   // Right
                        if (index < 7)
                        {
                            index++;
                        }
                        break;
                    // Key 1 opens Settings and leaves row 0 selected; keys 2 to 8 only move the
                    // highlight to their row.
                    case '1':   // Function 1
                        Settings();
                        index = 0x00;
                        break;
                    case '2':   // Function 2
                        index = 0x01;
                        break;
                    case '3':   // Function 3
                        index = 0x02;
                        break;
                    case '4':   // Function 4
                        index = 0x03;
                        break;
                    case '5':   // Function 5
                        index = 0x04;
                        break;
                    case '6':   // Function 6
                        index = 0x05;
                        break;
                    case '7':   // Function 7
                        index = 0x06;
                        break;
                    case '8':   // Function 8
                        index = 0x07;
                        break;
                    case 'a':   // strip alpha mode
                        int iconMode = this.Alpha != 0x00 ? 0x00 : 0x01;
                        DrawStrip(iconMode);
                        reDraw = true;
                        break;
                    // 0x0a is above the last row 7, which the exit check below treats as leaving.
                    case 'E':   // ESC
                        index = 0x0a;
                        break;
                    case 'F':   // Enter
                        if (index == 0)
                        {
                            Settings();
                        }
                        break;
                    default:
                        reDraw = true;
                        break;
                }
                // Leaves on a stop request or when ESC has pushed index past 7; L and R keep it
                // within 0 to 7.
                if (this.exitThread || index > 7)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            if (!exitThread)
            {
                this.TimeEnable(true);
                this.DrawStrip(1);
            }
        }
        /// <summary>
        /// Settings screen: lines of startup prompt 4 in two pages, rows 0-7 on the first and row 8
        /// alone on the second. Keys only move the highlight; ESC leaves.
        /// </summary>
        private void Settings()
        {
            List<string> msg_list = new List<string>();
            bool reDraw = false;
            int begin = 0;
            // begin and end choose the lines shown ([0,8) or [8,9)); hotKey is the highlighted
            // display row and starts on row 7.
            int end = 8;
            int hotKey = 7;
            int index = 0;

            msg_list.Clear();
            // All lines of startup prompt 4 are read, and the paging uses indexes 0 to 8, so the
            // prompt needs at least nine entries.
            for (int i = 0; i < this.zacFile.startup.prompt[4].data.Count; i++)
            {
                msg_list.Add(ArrayToPrompting(this.zacFile.startup.prompt[4].data[i], 0, this.zacFile.startup.prompt[4].data[i].Length));
            }

            while (true)
            {
                if (!reDraw)
                {
                    this.ClearScreen();
                    index = 0;
                    for (int i = begin; i < end; i++)
                    {
                        DrawLine(0, index, msg_list[i], (hotKey == index ? true : false));
                        index++;
                    }
                }
                else
                {
                    reDraw = false;
                }

                char keypad = this.WaitKey();
                switch (keypad)
                {
                    case 'L':   // left
                        if (hotKey > 0)
                        {
                            hotKey--;
                        }
                        if (begin != 0)
                        {
                            begin = 0;
                            end = 8;
                            hotKey = 7;
                        }
                        break;
                    case 'R':   // Right
                        if (hotKey < 8 && begin == 0)
                        {
                            hotKey++;
                        }
                        if (hotKey == 8)
                        {
                            begin = 8;
                            end = (8 + 1);
                            hotKey = 0;
                        }
                        break;
                    case '1':   // Function 1
                        hotKey = 0;
                        break;
                    case '2':   // Function 2
                        hotKey = 1;
                        break;
                    case '3':   // Function 3
                        hotKey = 2;
                        break;
                    case '4':   // Function 4
                        hotKey = 3;
                        break;
                    case '5':   // Function 5
                        hotKey = 4;
                        break;
                    case '6':   // Function 6
                        hotKey = 5;
                        break;
                    case '7':   // Function 7
                        hotKey = 6;
                        break;
                    case '8':   // Function 8
                        hotKey = 7;
                        break;
                    case 'a':   // strip alpha mode
                        int iconMode = this.Alpha != 0x00 ? 0x00 : 0x01;
                        DrawStrip(iconMode);
                        reDraw = true;
                        break;
                    // 10 is above the largest hotKey of 8, which ends the loop below.
                    case 'E':   // ESC
                        hotKey = 10;
                        break;
                    default:
                        reDraw = true;
                        break;
                }
                // Leaves on a stop request or ESC; with exitThread set the strip is not redrawn.
                if (this.exitThread || hotKey > 8)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            if (!exitThread)
            {
                this.DrawStrip(1);
            }
        }
        /// <summary>
        /// Validates the last typed character of dataInfo[index] against the item's data type and
        /// applies max, and on Enter min. It returns 0 if the value is acceptable, 1 for a wrong
        /// type, or -1 if the value is too short. On 1 or -1 it shows a message over rows 4-7, waits
        /// for any key and redraws the whole form.
        /// </summary>
        private int CheckInput(String text, byte type, int index, int charmode, bool enter)
        {
            // This local hides the key field, so parsing the last character here does not touch
            // the pending keypress that WaitKey reads.
            char key = ' ';
            int result = 0;

            if (text != "")
            {
                // Only the newest character is checked: entry adds one character at a time, and a
                // wrong one is removed before the next can be added.
                key = char.Parse(text.Substring(text.Length - 1, 1));
                switch (type)
                {
                    // Types 2, 3 and 5 need digits; a character that is not a number is cut from
                    // the value and reported as result 1.
                    case 2:
                    case 3:
                    case 5:
                        result = (IsNumeric(key) ? 0x00 : 0x01);
                        if (result != 0)
                        {
                            this.dataInfo[index].text = this.dataInfo[index].text.Substring(0, this.dataInfo[index].text.Length - 1);
                        }
                        break;
                    // Type 4 is the reverse: a digit is cut and reported, anything else passes.
                    case 4:
                        result = (IsNumeric(key) ? 0x01 : 0x00);
                        if (result != 0)
                        {
                            this.dataInfo[index].text = this.dataInfo[index].text.Substring(0, this.dataInfo[index].text.Length - 1);
                        }
                        break;
                    // Type 6 accepts only '0' or '1'; any other character resets the whole value
                    // to "0".
                    case 6:
                        result = (key == '0' || key == '1' ? 0x00 : 0x01);
                        if (result != 0)
                        {
                            this.dataInfo[index].text = "0";
                        }
                        break;
                    default:
                        break;
                }
                // remove data
                if (this.dataInfo[index].text.Length > this.dataInfo[index].max)
                {
                    // Values longer than max are cut: type 6 keeps only its last character, other
                    // types keep the first max characters. Example: max 3 and "1234" gives "123".
                    if (type == 0x06)
                    {
                        this.dataInfo[index].text = this.dataInfo[index].text.Substring(this.dataInfo[index].text.Length - 1, 0x01);
                    }
                    else
                    {
                        this.dataInfo[index].text = this.dataInfo[index].text.Substring(0, this.dataInfo[index].max);
                    }
                }
            }

            // The min check runs on Enter only, also on an empty value, so Enter on a field with
            // min > 0 reports "too short" until the value is long enough.
            if (result == 0 && enter && this.dataInfo[index].text.Length < this.dataInfo[index].min)
            {
                result = -1;
            }

            // The message covers rows 4 to 7 only, so the rows above stay visible until any key is
            // pressed.
            if (result == 0x01)
            {
                for (int i = 0x04; i < 0x08; i++)
                {
                    this.ClearLine(i);
                }
                this.DrawLine(0x00, 0x04, "****************", false);
                this.DrawLine(0x00, 0x05, "Wrong data type!", false);
                this.DrawLine(0x00, 0x06, "Data not found!!", false);
                this.DrawLine(0x00, 0x07, "****************", false);
                this.WaitKey();

                // Now draw back same form 
                this.ClearScreen();
                // Redraws all eight rows from dataInfo, so the current value appears with its
                // prompt, and repaints the strip with the unchanged mode.
                for (int i = 0x00; i < 0x08; i++)
                {
                    this.DrawLine(0x00, i, this.dataInfo[i].line + this.dataInfo[i].text, false);
                }
                this.DrawStrip(this.Alpha);

            }
            else if (result == -1)
            {
                for (int i = 0x04; i < 0x08; i++)
                {
                    this.ClearLine(i);
                }
                this.DrawLine(0x00, 0x04, "****************", false);
                this.DrawLine(0x00, 0x05, "Data too short!!", false);
                this.DrawLine(0x00, 0x06, "Data not found!!", false);
                this.DrawLine(0x00, 0x07, "****************", false);
                this.WaitKey();

                // Now draw back same form 
                this.ClearScreen();
                for (int i = 0x00; i < 0x08; i++)
                {
                    this.DrawLine(0x00, i, this.dataInfo[i].line + this.dataInfo[i].text, false);
                }
                this.DrawStrip(this.Alpha);
            }

            return result;
        }
        /// <summary>
        /// Edits the value of form item index in place and returns what the form should do next: 0
        /// to go on (also after moving the index for L or R), -1 for ESC with no esc target, or the
        /// form's esc step.
        /// </summary>
        private int InputData(ZAC.FORM form, ref int index)
        {
            // Multi-tap table for alpha entry: digit keys 0-9 map to entries 0-9 by their digit,
            // '-' to entry 10 and '.' to entry 11. Example: key 2 cycles A, B, C, 2.
            string[] msg = { "/*0", " 1", "ABC2", "DEF3", "GHI4", "JKL5", "MNO6", "PQRS7", "TUV8", "WXYZ9", "%#-", "+$." };   // ALPHA
            // Prompt width in characters; the value is drawn right after the prompt, at column
            // titleLen.
            int titleLen = ArrayToPrompting(form.item[index].prompt, 0, form.item[index].prompt.Length).Length;
            byte dataType = form.item[index].data_type;
            char keypad = ' ';
            int next = 0;
            int cursorPosition = 1;

            // Type 6 starts as "0" and forces numeric entry; types 0x0a and 11-13 are only
            // displayed, with the cursor hidden, and need no key.
            switch (dataType)
            {
                case 0x06:
                    this.dataInfo[index].text = "0";
                    Alpha = 0x01;
                    break;
                case 0x0a:
                    // Shows the record counter with seven digits, for example 12 as "0000012".
                    dataInfo[index].text = record_count.ToString("0000000");
                    DrawString(titleLen, index, dataInfo[index].text, 100);
                    return 0;
                case 11:
                case 12:
                case 13:
                    DrawString(titleLen, index, dataInfo[index].text, 100);
                    return 0;
                default:
                    break;
            }

            // Cursor position counts from 1 and stays one past the typed text while entering.
            DrawString(titleLen, index, dataInfo[index].text, cursorPosition);
            while (true)
            {
                keypad = WaitKey();
                switch (keypad)
                {
                    // Sets index one below the next item that has a data type, because RunForm's
                    // for loop adds 1 before calling again; with none found the key does nothing.
                    case 'R':   // right
                        if (index != 0x07)
                        {
                            for (int i = (index + 0x01); i < 0x08; i++)
                            {
                                if (form.item[i].data_type != 0x00)
                                {
                                    this.DrawString(titleLen, index, this.dataInfo[index].text, 100);
                                    index = (i - 0x01);
                                    return 0x00;
                                }
                            }
                        }
                        break;
                    // Same trick backwards: index = i - 1 lets the loop increment land on item i;
                    // on item 0 the cursor only returns to position 1.
                    case 'L':   // left
                        if (index != 0x00)
                        {
                            for (int i = (index - 0x01); i >= 0x00; i--)
                            {
                                if (form.item[i].data_type != 0x00)
                                {
                                    this.DrawString(titleLen, index, this.dataInfo[index].text, 100);
                                    index = (i - 0x01);
                                    return 0x00;
                                }
                            }
                        }
                        else
                        {
                            cursorPosition = 0x01;
                        }
                        break;
                    // Ends input at once without CheckInput, and a form esc of 0 becomes -1, which
                    // RunForm turns into 0 to stop the task.
                    case 'E':   // ESC
                        next = form.esc;
                        this.DrawString(titleLen, index, this.dataInfo[index].text, cursorPosition);
                        if (next == 0x00)
                        {
                            return -1;
                        }
                        else
                        {
                            return next;
                        }
                    // 0x64 marks Enter; it is not a step number. CheckInput then runs with its min
                    // check, and the mark is turned back into 0 before returning.
                    case 'F':   // Enter
                        next = 0x64;
                        break;
                    // Deletes only when there is text, the type is not 6 and the cursor is past
                    // position 1; continue skips CheckInput since nothing was added.
                    case 'B':   // BackSpace
                        if ((this.dataInfo[index].text.Length > 0) && (dataType != 0x06) && (cursorPosition != 0x01))
                        {
                            this.dataInfo[index].text = this.dataInfo[index].text.Substring(0x00, (this.dataInfo[index].text.Length - 0x01));
                            cursorPosition--;
                            this.DrawString(titleLen, index, this.dataInfo[index].text, cursorPosition);
                            continue;
                        }
                        break;
                    // Changes only the strip and mode; continue skips validation because the value
                    // did not change.
                    case 'a':   // strip alpha mode
                        int iconMode = this.Alpha != 0x00 ? 0x00 : 0x01;
                        DrawStrip(iconMode);
                        continue;
                    // Cycles 1 to 2 to 3 and back to 1; from function mode 0 it goes to 1. Type 6
                    // fields keep their mode but the strip is still redrawn.
                    case 'b':   // strip alpha mode
                        if (dataType != 6)
                        {
                            Alpha++;
                            if (Alpha > 0x03)
                            {
                                Alpha = 0x01;
                            }
                        }
                        DrawStrip(this.Alpha);
                        continue;
                    case '-':
                    case '.':
                    case '0':
                    case '1':
                    case '2':
                    case '3':
                    case '4':
                    case '5':
                    case '6':
                    case '7':
                    case '8':
                    case '9':   // keypad
                        switch (Alpha)
                        {
                            case 0x01:  // numeric
                                // A key is ignored when the cursor is past max or prompt plus
                                // value would pass 16 columns. Example: a 4-character prompt with
                                // max 20 takes at most 12 characters, since cursor 13 gives 17.
                                if ((cursorPosition > dataInfo[index].max) || ((cursorPosition + this.dataInfo[index].line.Length) > 16))
                                {
                                    break;
                                }
                                else
                                {
                                    // When the cursor is not right after the text, as for a type 6
                                    // field holding "0" with the cursor on 1, the key replaces the
                                    // whole value instead of being appended.
                                    if ((cursorPosition - 0x01) != this.dataInfo[index].text.Length)
                                    {
                                        this.dataInfo[index].text = keypad.ToString();
                                    }
                                    else
                                    {
                                        this.dataInfo[index].text += keypad.ToString();
                                    }
                                    // The cursor only advances while the value is within max, so
                                    // it never moves beyond max + 1.
                                    if (this.dataInfo[index].text.Length <= dataInfo[index].max)
                                    {
                                        cursorPosition++;
                                    }
                                }
                                break;
                            case 0x02:  // alpha CAPS
                            case 0x03:  // alpha lower case
                                if ((cursorPosition > dataInfo[index].max) || ((cursorPosition + this.dataInfo[index].line.Length) > 16))
                                {
                                    break;
                                }
                                else
                                {
                                    string strTmp;
                                    if (keypad == '.')
                                    {
                                        strTmp = msg[11];
                                    }
                                    else if (keypad == '-')
                                    {
                                        strTmp = msg[10];
                                    }
                                    else
                                    {
                                        // A digit key's code minus '0' gives its row in the table;
                                        // '5' gives index 5, "JKL5".
                                        strTmp = msg[keypad - '0'];
                                    }
                                    string text = strTmp.Substring(0x00, 0x01);
                                    DateTime tm = DateTime.Now;
                                    long dCurrTime = tm.Ticks;
                                    int len = 0;

                                    if (Alpha == 0x03)
                                    {
                                        text = text.ToLower();
                                    }
                                    if (Alpha != 0x01)
                                    {
                                        if (cursorPosition == 0x01)
                                        {
                                            DrawString(titleLen, index, text, cursorPosition);
                                        }
                                        else
                                        {
                                            DrawString(titleLen, index, this.dataInfo[index].text + text, cursorPosition);
                                        }

                                        // Waits for more presses of the same key: each one shows
                                        // the next character of the group, wrapping after the
                                        // last; a different key ends the cycle and commits the
                                        // letter.
                                        key = ' ';
                                        while (true)
                                        {
                                            if (key == keypad)
                                            {
                                                key = ' ';
                                                len++;
                                                if (len == strTmp.Length)
                                                {
                                                    len = 0;
                                                }
                                                text = strTmp.Substring(len, 0x01);
                                                if (Alpha == 0x03)
                                                {
                                                    text = text.ToLower();
                                                }
                                                if (cursorPosition == 0x01)
                                                {
                                                    DrawString(titleLen, index, text, cursorPosition);
                                                }
                                                else
                                                {
                                                    DrawString(titleLen, index, this.dataInfo[index].text + text, cursorPosition);
                                                }
                                                tm = DateTime.Now;
                                                dCurrTime = tm.Ticks;
                                            }
                                            else if (key != ' ')
                                            {
                                                break;
                                            }
                                            // A tick is 100 ns, so 1000 * 1000 * 1000 / 100 =
                                            // 10,000,000 ticks is one second after the last press
                                            // of the key.
                                            if ((DateTime.Now.Ticks - dCurrTime) > (1000 * 1000 * 1000 / 100))
                                            {
                                                break;
                                            }
                                            Application.DoEvents();
                                        }
                                        // At position 1 the letter becomes the whole value; after
                                        // that it is appended to the existing text.
                                        if (cursorPosition == 0x01)
                                        {
                                            this.dataInfo[index].text = text;
                                        }
                                        else
                                        {
                                            this.dataInfo[index].text += text;
                                        }
                                    }
                                    if (this.dataInfo[index].text.Length <= dataInfo[index].max)
                                    {
                                        cursorPosition++;
                                    }
                                    break;
                                }
                            case 0x00:   // function
                            default:
                                break;
                        }
                        // Draws the value with the cursor in its new place, also when the key was
                        // ignored.
                        this.DrawString(titleLen, index, this.dataInfo[index].text, cursorPosition);
                        break;
                    default:
                        break;
                }

                // Enter sets next to 0x64. CheckInput runs after Enter and the other keys that
                // reach this point, and checks min on Enter only.
                if (this.exitThread)
                {
                    break;
                }

                // CheckInput returns 1 when the last character had the wrong type and was already
                // removed, so the cursor steps back one place. It returns -1 when the value is
                // shorter than min on Enter, which leaves the cursor where it is. Either way next
                // is cleared, so the item keeps the input.
                int checkState = CheckInput(this.dataInfo[index].text, dataType, index, Alpha, next == 0x64);
                // A non-zero result clears the Enter mark, so the loop goes on and the same item
                // stays in entry.
                if (checkState != 0)
                {
                    next = 0x00;
                    if (checkState > 0x00)
                    {
                        cursorPosition--;
                    }
                }
                else if (this.exitThread || next != 0x00)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            // Hides the cursor when leaving the item, unless the simulator is stopping.
            if (!this.exitThread)
            {
                this.DrawString(titleLen, index, this.dataInfo[index].text, 100);
            }

            // Enter becomes 0 so RunForm moves to the next item.
            if (next == 0x64)
            {
                next = 0x00;
            }
            return next;
        }
        /// <summary>
        /// Shows menu index - 0x0b in one or two pages and returns the next step of the chosen item
        /// or the menu's esc; a menu without items is shown blank for one key and gives 0.
        /// </summary>
        private int RunMenu(int index)
        {
            List<string> msg_list = new List<string>();
            // Menu steps start at 0x0b, so step 11 is menu[0] and step 12 menu[1].
            int menu = index - 0x0b;
            bool reDraw = false;
            string title = "";
            char keyPad = ' ';
            int last_hotkey = 0;
            int ret_value = 0;
            int hot_key = 0;
            int present = 0;
            int end = 1;
            int count = 0;
            ZAC.MENU inputMenu;

            inputMenu = zacFile.menu[menu];
            // Counts items up to the first empty prompt; selection never goes past count - 1.
            for (int i = 0; i < inputMenu.item.Length; i++)
            {
                if (inputMenu.item[i].prompt[0] == 0)
                {
                    break;
                }
                count++;
            }
            if (count == 0)
            {
                this.ClearScreen();
                WaitKey();
                return 0;
            }
            msg_list.Clear();
            title = ArrayToPrompting(inputMenu.caption, 0, inputMenu.caption.Length);
            // Prompts of all items are decoded, and the paging below reads entries 0 to 9, so a
            // menu needs at least ten items.
            for (int i = 0; i < inputMenu.item.Length; i++)
            {
                msg_list.Add(ArrayToPrompting(inputMenu.item[i].prompt, 0, inputMenu.item[i].prompt.Length));
            }

            this.DrawStrip(0x01);
            while (true)
            {
                if (!reDraw)
                {
                    int row = 0;
                    this.ClearScreen();
                    if (inputMenu.caption_enable == 1)
                    {
                        this.DrawLine(0x00, 0x00, title, false);
                    }
                    end = 0x00;
                    // Page 0 shows items 0-6 under a caption, or 0-7 without one; page 1 shows the
                    // rest up to item 9. Example with caption: page 1 shows items 7, 8 and 9 on
                    // rows 1 to 3.
                    row = (present == 0x00 ? 0x00 : (7 + (inputMenu.caption_enable == 0x01 ? 0x00 : 0x01)));
                    while (row < (present == 0x00 ? (7 + (inputMenu.caption_enable == 0x01 ? 0x00 : 0x01)) : 0x0a))
                    {
                        // Items are placed below the caption row when there is one, because
                        // caption_enable is 1 then and 0 otherwise.
                        this.DrawLine(0x00, (end + inputMenu.caption_enable), msg_list[row], (last_hotkey == row ? true : false));
                        end++;
                        row++;
                    }
                }
                else
                {
                    reDraw = false;
                }

                keyPad = WaitKey();
                switch (keyPad)
                {
                    case 'L':   // left
                        if (last_hotkey > 0x00)
                        {
                            last_hotkey--;
                            // Moving up from the first item of page 1 back onto item 6, or 7
                            // without a caption, turns back to page 0.
                            if ((present == 0x01) && (last_hotkey == (0x06 + (inputMenu.caption_enable == 0x01 ? 0x00 : 0x01))))
                            {
                                present = 0x00;
                            }
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    case 'R':   // Right
                        if (last_hotkey < (count - 0x01))
                        {
                            last_hotkey++;
                            // Moving down onto item 7 with a caption, or 8 without, turns to page
                            // 1.
                            if ((present == 0x00) && (last_hotkey == (7 + (inputMenu.caption_enable == 0x01 ? 0x00 : 0x01))))
                            {
                                present = 0x01;
                            }
                        }
                        else
                        {
                            reDraw = true;
                        }
                        break;
                    case '1':   // Function 1, if ..
                    case '2':   // Function 2, if ..
                    case '3':   // Function 3, if ..
                        int tmp = last_hotkey;
                        // On page 2, keys 1-3 select the items shown there: 7-9 with a caption,
                        // 8-9 without. A key with no item behind it keeps the old selection.
                        last_hotkey = (present == 0x00 ? keyPad - '1' : (keyPad - '1' + 7 + (inputMenu.caption_enable == 0x01 ? 0x00 : 0x01)));
                        if (last_hotkey >= count)
                        {
                            last_hotkey = tmp;
                            break;
                        }
                        hot_key = zacFile.menu[menu].item[last_hotkey].next;
                        last_hotkey = 10;
                        break;
                    case '4':   // Function 4, if ..
                    case '5':   // Function 5, if ..
                    case '6':   // Function 6, if ..
                    case '7':   // Function 7, if ..
                    case '8':   // Function 8, if ..
                        // Keys 4 to 8 act only on page 0, and 8 is also ignored with a caption
                        // because that page then shows only seven items.
                        if ((keyPad == '8' && inputMenu.caption_enable == 0x01) || present != 0x00)
                        {
                            break;
                        }
                        tmp = last_hotkey;
                        last_hotkey = keyPad - '1';
                        if (last_hotkey >= count)
                        {
                            last_hotkey = tmp;
                        }
                        else
                        {
                            hot_key = zacFile.menu[menu].item[last_hotkey].next;
                            last_hotkey = 10;
                        }
                        reDraw = true;
                        break;
                    // 0x0a as last_hotkey is the exit mark for the loop; no item uses it.
                    case 'E':   // ESC
                        hot_key = zacFile.menu[menu].esc;
                        last_hotkey = 0x0a;
                        break;
                    case 'F':   // Enter
                        // Takes the next step of the selected item; an item with next 0 ends the
                        // task in RunTask.
                        hot_key = zacFile.menu[menu].item[last_hotkey].next;
                        last_hotkey = 10;
                        break;
                    default:
                        reDraw = true;
                        break;
                }
                // Leaves on a stop request or once a choice or ESC has set the exit mark.
                if (this.exitThread || last_hotkey >= 0x0a)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            if (!this.exitThread)
            {
                this.DrawStrip(0x01);
            }

            ret_value = hot_key;

            return ret_value;
        }
        /// <summary>
        /// Runs form index - 1 and returns the next step: the form's next after the last item, an
        /// esc step, or 0 to stop the task. A form without input items is shown blank for one key
        /// and gives 0.
        /// </summary>
        private int RunForm(int index)
        {
            bool saveData = false;
            // Form steps run from 1 to 0x0a, so step 1 is form[0].
            int form = (index - 0x01);
            bool reDraw = false;
            int quantity = 0;
            ZAC.FORM inputForm;
            byte dataType = 0;
            int line = 0;

            inputForm = zacFile.form[form];
            // quantity first counts items that have a data type; it is reset and later holds the
            // next step.
            for (int i = 0; i < inputForm.item.Length; i++)
            {
                if (inputForm.item[i].data_type != 0)
                {
                    quantity++;
                }
            }
            if (quantity == 0)
            {
                this.ClearScreen();
                WaitKey();
                return 0;
            }

            quantity = 0;
            // Copies prompt and limits into dataInfo row by row; items with type 0 get an empty
            // prompt so they show as blank rows.
            for (int i = 0; i < inputForm.item.Length; i++)
            {
                this.dataInfo[i].line = ArrayToPrompting(inputForm.item[i].prompt, 0, inputForm.item[i].prompt.Length);
                if (inputForm.item[i].data_type == 0x00)
                {
                    this.dataInfo[i].line = "";
                }
                this.dataInfo[i].max = inputForm.item[i].max;
                this.dataInfo[i].min = inputForm.item[i].min;
            }

            while (true)
            {
                if (!reDraw)
                {
                    this.ClearScreen();
                    line = 0;
                    for (int i = 0; i < inputForm.item.Length; i++)
                    {
                        DrawLine(0, line, this.dataInfo[i].line, false);
                        line++;
                    }
                }
                else
                {
                    reDraw = false;
                }

                // Every pass starts with empty values in all eight rows.
                for (int i = 0; i < this.dataInfo.Length; i++)
                {
                    this.dataInfo[i].text = "";
                }

                // Reset
                saveData = false;

                // Task
                for (int i = 0; i < inputForm.item.Length; i++)
                {
                    dataType = inputForm.item[i].data_type;
                    // Type 0 and 0x0b items are skipped, as are types 7-9; every other type goes
                    // through InputData, which may wait for keys.
                    switch (dataType)
                    {
                        case 0x00:
                            break;
                        case 0x0b:
                            break;
                        default:
                            if ((dataType < 0x07 || dataType > 0x09))
                            {
                                // Passing i by ref lets InputData move the loop for L and R: it
                                // sets i one below the target item and the loop's increment does
                                // the rest.
                                quantity = InputData(inputForm, ref i);
                            }
                            break;
                    }
                    // The pass counts as saved when the loop reaches the last item with quantity
                    // still 0; the counter goes up and the form's next step is returned.
                    if (quantity == 0 && i == inputForm.item.Length - 1)
                    {
                        record_count++;
                        saveData = true;
                    }
                    if (quantity != 0 || exitThread)
                    {
                        break;
                    }
                }

                // A saved pass ends the form with its next step; quantity is reused to carry that
                // step.
                if (saveData)
                {
                    quantity = inputForm.next;
                    break;
                }
                if (exitThread || quantity != 0)
                {
                    break;
                }

                // only testing
                record_count++;
                Thread.Sleep(1);
            }

            // Finish
            if (quantity < 0)
            {
                // ESC with no esc target (-1) becomes 0, which ends the task in RunTask.
                quantity = 0;
            }

            return quantity;
        }
        /// <summary>
        /// Follows step numbers from the start step: 1-10 run a form, 0 stops, any other value runs
        /// menu value - 0x0b; the clock is hidden while the task runs.
        /// </summary>
        private void RunTask()
        {
            int next;

            next = (zacFile.startup.start_form == 0x00 ? 0x01 : 0x0b);

            this.TimeEnable(false);
            this.DrawStrip(0x01);
            while (true)
            {
                if (next == 0x00)
                {
                    break;
                }
                // Each form or menu returns the number of the next step, so steps chain until one
                // returns 0 or the simulator stops.
                if (next >= 0x01 && next <= 0x0a)
                {
                    next = RunForm(next);
                }
                else
                {
                    next = RunMenu(next);
                }
                if (this.exitThread)
                {
                    break;
                }
                Thread.Sleep(1);
            }

            if (!this.exitThread)
            {
                this.TimeEnable(true);
                this.DrawStrip(0x01);
            }
        }
        /// <summary>
        /// Clears the key code and spins, pumping messages, until a MouseDown handler stores a key
        /// or exitThread is set; it returns ' ' in the second case.
        /// </summary>
        private char WaitKey()
        {
            key = ' ';
            while (true)
            {
                if (key != ' ' || exitThread == true)
                {
                    // In function mode digit codes are shifted by 64 into letters: '0' (48)
                    // becomes 'p' (112) and '9' becomes 'y', so the digit branches of the screen
                    // loops do not match them.
                    if (this.Alpha == 0x00 && (key >= '0' && key <= '9'))
                    {
                        key = (char)(key + 64);
                    }
                    break;
                }
                Application.DoEvents();
            }

            return key;
        }
        #endregion
    }
}
