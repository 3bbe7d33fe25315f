/*
 * Supports the main form's character and language settings. It fills a combo box with one
 * hex-and-glyph entry for each code from 7F to FF, applies a `Language` object's strings to a
 * control, and lists the `.LNG` files in the `m_lang` folder in `cbxLanguage`. It also keeps a
 * single number in `LANG.SET` in that folder. `SetLangIndex` writes that number and `GetLangIndex`
 * reads it back, giving 0 when the stored value is absent or negative. `findList` depends on the
 * shared static `matchStr`, which must be set before it is used.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;
using System.Windows.Forms;

namespace RenraTro
{
	public partial class frmMain : Form
    {
        #region Full ASCII list
        /// <summary>
        /// Appends 129 entries to `obj`, one for each code from 0x7F through 0xFF, each made of two
        /// uppercase hex digits, a space and the glyph written beside it. The items are added after
        /// whatever `obj` already holds, so calling this twice duplicates the whole list. Entry n
        /// of the added block is code 0x7F + n; for example the second entry is "80 Ç".
        /// </summary>
        void AddFullASCII(ComboBox obj)
        {
            // `i` starts at 0x7F and is incremented after every entry, so each line's position
            // fixes its code. Inserting or removing a line shifts every later code by one.
            UInt16 i = 0x7F;

            obj.Items.Add(i.ToString("X2") + " ⌂"); i++;
            obj.Items.Add(i.ToString("X2") + " Ç"); i++;
            obj.Items.Add(i.ToString("X2") + " ü"); i++;
            obj.Items.Add(i.ToString("X2") + " é"); i++;
            obj.Items.Add(i.ToString("X2") + " â"); i++;
            obj.Items.Add(i.ToString("X2") + " ä"); i++;
            obj.Items.Add(i.ToString("X2") + " à"); i++;
            obj.Items.Add(i.ToString("X2") + " å"); i++;
            obj.Items.Add(i.ToString("X2") + " ç"); i++;
            obj.Items.Add(i.ToString("X2") + " ê"); i++;
            obj.Items.Add(i.ToString("X2") + " ë"); i++;
            obj.Items.Add(i.ToString("X2") + " è"); i++;
            obj.Items.Add(i.ToString("X2") + " ï"); i++;
            obj.Items.Add(i.ToString("X2") + " î"); i++;
            obj.Items.Add(i.ToString("X2") + " ì"); i++;
            obj.Items.Add(i.ToString("X2") + " Ä"); i++;
            obj.Items.Add(i.ToString("X2") + " Å"); i++;
            obj.Items.Add(i.ToString("X2") + " É"); i++;
            obj.Items.Add(i.ToString("X2") + " æ"); i++;
            obj.Items.Add(i.ToString("X2") + " Æ"); i++;
            obj.Items.Add(i.ToString("X2") + " ô"); i++;
            obj.Items.Add(i.ToString("X2") + " ö"); i++;
            obj.Items.Add(i.ToString("X2") + " ò"); i++;
            obj.Items.Add(i.ToString("X2") + " û"); i++;
            obj.Items.Add(i.ToString("X2") + " ù"); i++;
            obj.Items.Add(i.ToString("X2") + " ÿ"); i++;
            obj.Items.Add(i.ToString("X2") + " Ö"); i++;
            obj.Items.Add(i.ToString("X2") + " Ü"); i++;
            obj.Items.Add(i.ToString("X2") + " ¢"); i++;
            obj.Items.Add(i.ToString("X2") + " £"); i++;
            obj.Items.Add(i.ToString("X2") + " ¥"); i++;
            obj.Items.Add(i.ToString("X2") + " ₧"); i++;
            obj.Items.Add(i.ToString("X2") + " ƒ"); i++;
            obj.Items.Add(i.ToString("X2") + " á"); i++;
            obj.Items.Add(i.ToString("X2") + " í"); i++;
            obj.Items.Add(i.ToString("X2") + " ó"); i++;
            obj.Items.Add(i.ToString("X2") + " ú"); i++;
            obj.Items.Add(i.ToString("X2") + " ñ"); i++;
            obj.Items.Add(i.ToString("X2") + " Ñ"); i++;
            obj.Items.Add(i.ToString("X2") + " ª"); i++;
            obj.Items.Add(i.ToString("X2") + " º"); i++;
            obj.Items.Add(i.ToString("X2") + " ¿"); i++;
            obj.Items.Add(i.ToString("X2") + " ⌐"); i++;
            obj.Items.Add(i.ToString("X2") + " ¬"); i++;
            obj.Items.Add(i.ToString("X2") + " ½"); i++;
            obj.Items.Add(i.ToString("X2") + " ¼"); i++;
            obj.Items.Add(i.ToString("X2") + " ¡"); i++;
            obj.Items.Add(i.ToString("X2") + " «"); i++;
            obj.Items.Add(i.ToString("X2") + " »"); i++;
            obj.Items.Add(i.ToString("X2") + " ░"); i++;
            obj.Items.Add(i.ToString("X2") + " ▒"); i++;
            obj.Items.Add(i.ToString("X2") + " ▓"); i++;
            obj.Items.Add(i.ToString("X2") + " │"); i++;
            obj.Items.Add(i.ToString("X2") + " ┤"); i++;
            obj.Items.Add(i.ToString("X2") + " ╡"); i++;
            obj.Items.Add(i.ToString("X2") + " ╢"); i++;
            obj.Items.Add(i.ToString("X2") + " ╖"); i++;
            obj.Items.Add(i.ToString("X2") + " ╕"); i++;
            obj.Items.Add(i.ToString("X2") + " ╣"); i++;
            obj.Items.Add(i.ToString("X2") + " ║"); i++;
            obj.Items.Add(i.ToString("X2") + " ╗"); i++;
            obj.Items.Add(i.ToString("X2") + " ╝"); i++;
            obj.Items.Add(i.ToString("X2") + " ╜"); i++;
            obj.Items.Add(i.ToString("X2") + " ╛"); i++;
            obj.Items.Add(i.ToString("X2") + " ┐"); i++;
            obj.Items.Add(i.ToString("X2") + " └"); i++;
            obj.Items.Add(i.ToString("X2") + " ┴"); i++;
            obj.Items.Add(i.ToString("X2") + " ┬"); i++;
            obj.Items.Add(i.ToString("X2") + " ├"); i++;
            obj.Items.Add(i.ToString("X2") + " ─"); i++;
            obj.Items.Add(i.ToString("X2") + " ┼"); i++;
            obj.Items.Add(i.ToString("X2") + " ╞"); i++;
            obj.Items.Add(i.ToString("X2") + " ╟"); i++;
            obj.Items.Add(i.ToString("X2") + " ╚"); i++;
            obj.Items.Add(i.ToString("X2") + " ╔"); i++;
            obj.Items.Add(i.ToString("X2") + " ╩"); i++;
            obj.Items.Add(i.ToString("X2") + " ╦"); i++;
            obj.Items.Add(i.ToString("X2") + " ╠"); i++;
            obj.Items.Add(i.ToString("X2") + " ═"); i++;
            obj.Items.Add(i.ToString("X2") + " ╬"); i++;
            obj.Items.Add(i.ToString("X2") + " ╧"); i++;
            obj.Items.Add(i.ToString("X2") + " ╨"); i++;
            obj.Items.Add(i.ToString("X2") + " ╤"); i++;
            obj.Items.Add(i.ToString("X2") + " ╥"); i++;
            obj.Items.Add(i.ToString("X2") + " ╙"); i++;
            obj.Items.Add(i.ToString("X2") + " ╘"); i++;
            obj.Items.Add(i.ToString("X2") + " ╒"); i++;
            obj.Items.Add(i.ToString("X2") + " ╓"); i++;
            obj.Items.Add(i.ToString("X2") + " ╫"); i++;
            obj.Items.Add(i.ToString("X2") + " ╪"); i++;
            obj.Items.Add(i.ToString("X2") + " ┘"); i++;
            obj.Items.Add(i.ToString("X2") + " ┌"); i++;
            obj.Items.Add(i.ToString("X2") + " █"); i++;
            obj.Items.Add(i.ToString("X2") + " ▄"); i++;
            obj.Items.Add(i.ToString("X2") + " ▌"); i++;
            obj.Items.Add(i.ToString("X2") + " ▐"); i++;
            obj.Items.Add(i.ToString("X2") + " ▀"); i++;
            obj.Items.Add(i.ToString("X2") + " α"); i++;
            obj.Items.Add(i.ToString("X2") + " ß"); i++;
            obj.Items.Add(i.ToString("X2") + " Γ"); i++;
            obj.Items.Add(i.ToString("X2") + " π"); i++;
            obj.Items.Add(i.ToString("X2") + " Σ"); i++;
            obj.Items.Add(i.ToString("X2") + " σ"); i++;
            obj.Items.Add(i.ToString("X2") + " µ"); i++;
            obj.Items.Add(i.ToString("X2") + " τ"); i++;
            obj.Items.Add(i.ToString("X2") + " Φ"); i++;
            obj.Items.Add(i.ToString("X2") + " Θ"); i++;
            obj.Items.Add(i.ToString("X2") + " Ω"); i++;
            obj.Items.Add(i.ToString("X2") + " δ"); i++;
            obj.Items.Add(i.ToString("X2") + " ∞"); i++;
            obj.Items.Add(i.ToString("X2") + " φ"); i++;
            obj.Items.Add(i.ToString("X2") + " ε"); i++;
            obj.Items.Add(i.ToString("X2") + " ∩"); i++;
            obj.Items.Add(i.ToString("X2") + " ≡"); i++;
            obj.Items.Add(i.ToString("X2") + " ±"); i++;
            obj.Items.Add(i.ToString("X2") + " ≥"); i++;
            obj.Items.Add(i.ToString("X2") + " ≤"); i++;
            obj.Items.Add(i.ToString("X2") + " ⌠"); i++;
            obj.Items.Add(i.ToString("X2") + " ⌡"); i++;
            obj.Items.Add(i.ToString("X2") + " ÷"); i++;
            obj.Items.Add(i.ToString("X2") + " ≈"); i++;
            obj.Items.Add(i.ToString("X2") + " °"); i++;
            obj.Items.Add(i.ToString("X2") + " ∙"); i++;
            obj.Items.Add(i.ToString("X2") + " ·"); i++;
            obj.Items.Add(i.ToString("X2") + " √"); i++;
            obj.Items.Add(i.ToString("X2") + " ⁿ"); i++;
            obj.Items.Add(i.ToString("X2") + " ²"); i++;
            obj.Items.Add(i.ToString("X2") + " ■"); i++;
            // This last entry is 0x7F + 128 = 0xFF, and `i` is not incremented again. The "X2"
            // format therefore never needs more than two digits.
            obj.Items.Add(i.ToString("X2") + " ");
        }
        #endregion
        #region Language

        /// <summary>
        /// Disables the control, has a new `Language` instance apply its strings to it, then
        /// re-enables and shows it. An exception from `SetControlString` skips the last three steps
        /// and leaves the control disabled.
        /// </summary>
        public static void LanguageSetting(System.Windows.Forms.Control IControl)
        {
            IControl.Enabled = false;
            Language IMyLan = new Language();
            // `lang` is passed by reference, so `SetControlString` may replace the shared value
            // that later calls receive.
            IMyLan.SetControlString(IControl,ref lang);
            IMyLan = null;
            IControl.Enabled = true;
            IControl.Show();
        }

        /// <summary>
        /// Holds the text that `findList` compares against. Because it is one static field, every
        /// use of `findList` shares the same value.
        /// </summary>
        private static string matchStr;

        /// <summary>
        /// A predicate in the form a list search expects. It matches an item whose `OriText` equals
        /// `matchStr` exactly, using ordinal, case-sensitive comparison. The caller must assign
        /// `matchStr` before the search runs.
        /// </summary>
        private static bool findList(Language._LangInfo item)
        {
            return item.OriText == matchStr;
        }


        /// <summary>
        /// Rebuilds `cbxLanguage` from the files in the `m_lang` folder, in the order
        /// `Directory.GetFiles` returns them. Each entry is the file name with its four-character
        /// extension removed.
        /// </summary>
        private void dirLangFile()
        {
            string[] langFile;
            langFile = Directory.GetFiles(m_lang);
            cbxLanguage.Items.Clear();
            FileInfo info;
            string name;
            foreach (string language in langFile)
            {
                info = new FileInfo(language);
                name = info.Name.Trim();
                // The extension test ignores case, and so does the check against "DEFAULT". For
                // example, "English.lng" adds "English". "default.LNG" is skipped, and so is a
                // bare ".lng", whose length is not over 4.
                if (name.Length > 4 &&
                    name.ToUpper().Substring(name.Length - 4, 4) == ".LNG" &&
                    name.Substring(0, name.Length - 4).ToUpper() != "DEFAULT")
                {
                    cbxLanguage.Items.Add(
                        name.Substring(0, name.Length - 4));
                }
                info = null;
            }
            // When the folder holds no usable language file, "Default" is the only item, so the
            // list is never empty.
            if (cbxLanguage.Items.Count <= 0)
            {
                cbxLanguage.Items.Add("Default");
            }

        }

        /// <summary>
        /// Returns the number stored on the first line of `LANG.SET`. It returns 0 when the file is
        /// empty, when the line fails `IsNumeric`, or when the parsed value is negative. For
        /// example, a line of "3" gives 3 and an empty file gives 0.
        /// </summary>
        private int GetLangIndex()
        {
            string line = "";

            int index = -1;
            // Opening a missing `LANG.SET` throws instead of returning 0. With UTF-8 the reader
            // also skips a byte order mark, which `SetLangIndex` writes ahead of the number.
            StreamReader sr = new StreamReader(m_lang + "\\LANG.SET",
                System.Text.Encoding.UTF8);
            line = sr.ReadLine();
            if (line != null && IsNumeric(line))
            {
                index = int.Parse(line);
            }
            sr.Close();
            sr = null;

            // Clamps negative values to 0, so the caller always receives an index of at least 0.
            if (index >= 0)
            {
                return index;
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Overwrites `LANG.SET` with `index` as a single text line, which `GetLangIndex` reads
        /// back.
        /// </summary>
        private void SetLangIndex(int index)
        {
            // Passing false for append replaces any earlier content, so the file's first line is
            // always the newest value.
            StreamWriter sw = new StreamWriter(m_lang + "\\LANG.SET",
                false, System.Text.Encoding.UTF8);
            sw.WriteLine(index.ToString().Trim());
            sw.Close();
            sw = null;
        }


        #endregion

    }
}
