/*
 * Exercises the design-file layer on real files in a temporary folder that belongs to one test.
 * Designs are built from the embedded template, saved with SaveZAC_ToFile and read back with
 * LoadZAC_ToZAC over a fresh template model, so every round trip uses the same load path.
 * AssertSame walks two models by reflection and stops at the first public field that differs, so
 * one call checks a whole design. Other tests write .AGX files and raw terminal images with values
 * at fixed byte offsets, then check which design fields those values land in. xUnit builds a new
 * instance for each test, so each test gets its own folder, and Dispose removes it.
 */
using System;
using System.Collections;
using System.IO;
using System.Reflection;
using System.Text;
using RenraTro;
using Xunit;

namespace RenraTro.Tests
{
    /// <summary>
    /// The design file (.ZAC) layer through class ZAC, called as frmMain and frmUploadZAC call it.
    /// </summary>
    public class ZacTests : IDisposable
    {
        /// <summary>
        /// The Guid keeps the folders of separate test instances apart, because every test writes
        /// files with the same names.
        /// </summary>
        private readonly string dir = Path.Combine(Path.GetTempPath(), "zac_" + Guid.NewGuid().ToString("N"));

        public ZacTests() { Directory.CreateDirectory(dir); }

        /// <summary>
        /// The recursive delete removes every design and image the test wrote, including files
        /// written by SaveUploadPackage_ToFile.
        /// </summary>
        public void Dispose() { Directory.Delete(dir, true); }

        private string F(string name) { return Path.Combine(dir, name); }

        /// <summary>
        /// Initialize runs first so the model carries fn, which SaveZAC_ToFile(NewDesign(fn)) later
        /// writes to; the template then fills every part with its default values.
        /// </summary>
        private static ZAC.ZACFile NewDesign(string fn)
        {
            ZAC.ZACFile z = new ZAC.ZACFile();
            z.Initialize(fn);
            new ZAC().LoadZAC_FromResource(ref z);
            return z;
        }

        /// <summary>Opens a .ZAC into a model shaped by the template, as frmMain does.</summary>
        private ZAC.ZACFile Open(string fn)
        {
            // The template model gives every array its size, and LoadZAC_ToZAC then fills it from
            // fn. The assert stops the test at once if the load fails.
            ZAC.ZACFile z = NewDesign(F("template.ZAC"));
            Assert.True(new ZAC().LoadZAC_ToZAC(fn, ref z));
            return z;
        }

        private static string Text(byte[] b)
        {
            // The text ends at the first zero byte, so "ABC" followed by padding reads as "ABC";
            // an array with no zero is read whole.
            int n = Array.IndexOf(b, (byte)0);
            return Encoding.ASCII.GetString(b, 0, n < 0 ? b.Length : n);
        }

        private static byte[] Bytes(string s, int length)
        {
            // The result is zero-padded to the field's fixed length, for example 16 for a prompt
            // and 21 for a caption. Encoding.GetBytes throws if s does not fit.
            byte[] b = new byte[length];
            Encoding.ASCII.GetBytes(s, 0, s.Length, b, 0);
            return b;
        }

        /// <summary>Compares two models field by field; names the first field that differs.</summary>
        private static void AssertSame(object a, object b, string path)
        {
            // Nulls, strings and primitives are the leaves. Equals compares boxed values of the
            // same type, so a byte 3 equals a byte 3, but it would not equal an int 3.
            if (a == null || b == null || a is string || a.GetType().IsPrimitive)
            {
                Assert.True(Equals(a, b), path + ": " + a + " <> " + b);
                return;
            }
            // Byte arrays and struct arrays both go through here, so a field of the wrong length
            // fails on Count before any element is compared.
            if (a is IList)
            {
                IList la = (IList)a, lb = (IList)b;
                Assert.True(la.Count == lb.Count, path + ".Count: " + la.Count + " <> " + lb.Count);
                for (int i = 0; i < la.Count; i++)
                    AssertSame(la[i], lb[i], path + "[" + i + "]");
                return;
            }
            // Only public instance fields are compared; properties are not. The path grows as
            // fields and indexes are added, for example "zac.menu[9].caption[0]".
            foreach (FieldInfo f in a.GetType().GetFields(BindingFlags.Public | BindingFlags.Instance))
            {
                // These ZACFile fields hold the file's name and changed state. They differ between
                // a model and its reopened copy even when the design is identical.
                if (f.DeclaringType == typeof(ZAC.ZACFile) && (f.Name == "fullname" || f.Name == "filename" || f.Name == "subname" || f.Name == "changed"))
                    continue;
                AssertSame(f.GetValue(a), f.GetValue(b), path + "." + f.Name);
            }
        }

        /// <summary>Changes a value in every part of the design, as the editors do.</summary>
        private static void ChangeEveryPart(ref ZAC.ZACFile z)
        {
            // The new values differ from the template and reach the last entries (data_file[9],
            // menu[9], form[9], prompt[30]). A part that is saved at the wrong index, or not saved
            // at all, therefore shows up in AssertSame.
            z.startup.start_form = 1;
            z.startup.data_delimiter[1] = 59;
            z.startup.prompt[0].data[0] = Bytes("1.Scan Goods", 16);
            z.startup.prompt[28].data[10] = Bytes("Any Key", 21);
            z.startup.prompt[30].data[2] = Bytes("3.Blink", 16);
            z.initial.Baudrate = 3;
            z.initial.Download_Interface = 2;
            z.initial.Upload_DialNumber[0] = (byte)'5';
            z.initial.Corsor_Mode = 1;
            z.function_key.enable = 1;
            z.function_key.fn[6] = 4;
            z.security.Password10[0] = (byte)'7';
            z.security.AllowUploadAGX = 1;
            z.security.Password5[4] = (byte)'9';
            z.save_collect_data = 1;
            z.data_file[9].enable = 1;
            z.data_file[9].filename = Bytes("STOCK.TXT", 16);
            z.symbology.Msi.Max = 40;
            z.symbology.codeid[14].ID[1] = (byte)'Z';
            z.barcode.Scan_Mode = 5;
            // Concatenation is set on and verification off here, the opposite of what the
            // round-trip test sets later, so each bit is saved once in each state.
            z.barcode.code39.ConcatenationEnable = true;
            z.barcode.code39.CheckDigitVerification = false;
            z.barcode.codabar.STSP = 3;
            z.barcode.code11.CheckDigitVerification = true;
            z.barcode.code11.OneTwoCheckDigit = 2;
            z.barcode.rss14.Expanded_Enable = true;
            z.barcode.matrix25.Max = 30;
            z.barcode.text[1].length = 3;
            z.barcode.text[1].text = Bytes("ABC", 10);
            z.barcode.codeid[18].ID[0] = (byte)'Q';
            // ModifyLength is called right after ID[0] changes, before the model is saved.
            z.barcode.codeid[18].ModifyLength();
            z.menu[9].caption = Bytes("Stock", 21);
            z.menu[9].item[9].prompt = Bytes("0.Exit", 21);
            z.menu[9].item[9].next = 3;
            z.menu[9].pass_down = 1;
            z.lookup[2].number_of_field = 2;
            z.lookup[2].total_length = 300;
            // The values fit together: 260 + 40 = 300, so the last item ends exactly at
            // total_length.
            z.lookup[2].item[7].offset = 260;
            z.lookup[2].item[7].length = 40;
            z.form[9].lookup = 3;
            z.form[9].fn[3] = 2;
            z.form[9].stamp.time_separator = (byte)':';
            z.form[9].item[7].prompt = Bytes("Qty", 21);
            z.form[9].item[7].check_leading_code = Bytes("99", 6);
            z.form[9].item[7].cdv = 1;
        }

        [Fact]
        public void NewDesign_FromTemplate_SavedAsNewAndOpenedEqual()
        {
            // The file does not exist yet, so the save at 141 must create it. The test at 176
            // differs because its file already exists as plain text.
            ZAC.ZACFile z = NewDesign(F("New File.ZAC"));
            // The template carries the terminal's prompts and the defaults the editors start from.
            Assert.Equal("1.Collect Data", Text(z.startup.prompt[0].data[0]));
            Assert.Equal("6.Load Applicati", Text(z.startup.prompt[3].data[5]));
            Assert.Equal("1.Cousor Mode", Text(z.startup.prompt[4].data[8]));
            Assert.Equal("8.Calculator", Text(z.startup.prompt[29].data[3]));
            Assert.Equal(44, z.startup.data_delimiter[0]);
            Assert.Equal(1, z.symbology.Code39.Enable);
            Assert.Equal((byte)'M', z.barcode.codeid[0].ID[0]);

            Assert.True(new ZAC().SaveZAC_ToFile(z));
            // The Code 11 count is kept only with verification on (ZAC.LoadZacAndAgx.cs), which the template has off.
            z.barcode.code11.OneTwoCheckDigit = 0;
            // Open loads into a second template model, so the compare shows that saving and
            // loading lose nothing except the skipped name fields.
            AssertSame(z, Open(F("New File.ZAC")), "zac");
        }

        [Fact]
        public void Design_OpenedChangedSavedAndOpened_KeepsEveryPart()
        {
            string fn = F("Stock.ZAC");
            // The fresh design is saved first so that Open has an existing file to load, as it
            // would when an existing design is opened.
            Assert.True(new ZAC().SaveZAC_ToFile(NewDesign(fn)));
            ZAC.ZACFile z = Open(fn);
            ChangeEveryPart(ref z);
            Assert.True(new ZAC().SaveZAC_ToFile(z));
            ZAC.ZACFile back = Open(fn);
            // The compare covers every value ChangeEveryPart set, including the Code 11 count,
            // which survives here because verification is on.
            AssertSame(z, back, "zac");
            // Bits 2-3 of CCD/Laser byte 42 and bit 7 of byte 5 come back as set.
            Assert.Equal(2, back.barcode.code11.OneTwoCheckDigit);
            Assert.True(back.barcode.code39.ConcatenationEnable);

            // Clearing these values tests the other direction: a bit left set in the file would
            // reopen as 2 or as true.
            back.barcode.code11.OneTwoCheckDigit = 0;
            back.barcode.code11.CheckDigitVerification = false;
            back.barcode.code39.ConcatenationEnable = false;
            back.barcode.code39.CheckDigitVerification = true;
            Assert.True(new ZAC().SaveZAC_ToFile(back));
            // The third open reads the file as rewritten by the second save, not the first one.
            ZAC.ZACFile again = Open(fn);
            Assert.Equal(0, again.barcode.code11.OneTwoCheckDigit);
            Assert.False(again.barcode.code39.ConcatenationEnable);
            Assert.True(again.barcode.code39.CheckDigitVerification);
        }

        [Fact]
        public void SaveZAC_ToFile_FalseWhenFileIsNoDesignDatabase()
        {
            File.WriteAllText(F("notes.ZAC"), "not a design database");
            // The file exists but is not a database, so the save returns false instead of
            // throwing.
            Assert.False(new ZAC().SaveZAC_ToFile(NewDesign(F("notes.ZAC"))));

            // A SQLite file without the ZAC table opens, but is no design database either.
            using (var cnn = new Mono.Data.Sqlite.SqliteConnection("Data Source=" + F("other.ZAC")))
            {
                cnn.Open();
                new Mono.Data.Sqlite.SqliteCommand("CREATE TABLE T (A INTEGER);", cnn).ExecuteNonQuery();
            }
            Assert.False(new ZAC().SaveZAC_ToFile(NewDesign(F("other.ZAC"))));
        }

        /// <summary>An .AGX image built like the template: "8000" header, then the terminal image.</summary>
        private static byte[] Agx()
        {
            // 30012 = a 12-byte header + a 30000-byte terminal image. Only the first four header
            // bytes are set; every other byte is zero.
            byte[] agx = new byte[30012];
            Encoding.ASCII.GetBytes("8000").CopyTo(agx, 0);
            return agx;
        }

        /// <summary>
        /// No terminator is written. The string ends at the zero bytes that Agx and TerminalImage
        /// leave around it.
        /// </summary>
        private static void Put(byte[] b, int offset, string s)
        {
            Encoding.ASCII.GetBytes(s).CopyTo(b, offset);
        }

        [Fact]
        public void ImportAGX_TakesImageValues_RefusesOtherHeaders()
        {
            // The .AGX offsets are terminal-image offsets plus the 12-byte header. agx[12] is
            // image byte 0 and 35 + 2 is image offset 23 + 2, as TerminalImage shows.
            byte[] agx = Agx();
            Put(agx, 16115, "1.Count");             // start screen, first line
            Put(agx, 16284, "6.Load Program");      // older wording, shown as "6.Load Applicati"
            Put(agx, 16861, "1. Cradle-IR");        // older wording, shown as "1. Cradle-USB"
            Put(agx, 25642, "1.MobileLink");        // older wording, shown as "1.Cousor Mode"
            // Offset 25784 lies past 20000, so only the full image carries "Tail" and the shorter
            // image built below does not.
            Put(agx, 25784, "Tail");
            agx[18601] = 2;                         // download interface
            agx[18575] = 1;                         // start from Menu01
            agx[12] = 0x02;                         // only Codabar enabled
            Put(agx, 35 + 2, "Main");               // Menu01 caption
            File.WriteAllBytes(F("a.AGX"), agx);

            ZAC.ZACFile z = NewDesign(F("New File.ZAC"));
            // The import runs over a template model, so any slot the image leaves at zero is taken
            // from the image rather than from the template.
            Assert.True(new ZAC().LoadAGX_ToZAC(F("a.AGX"), ref z));
            Assert.Equal("1.Count", Text(z.startup.prompt[0].data[0]));
            Assert.Equal("6.Load Applicati", Text(z.startup.prompt[3].data[5]));
            Assert.Equal("1. Cradle-USB", Text(z.startup.prompt[8].data[2]));
            Assert.Equal("1.Cousor Mode", Text(z.startup.prompt[4].data[8]));
            Assert.Equal(2, z.initial.Download_Interface);
            Assert.Equal(1, z.startup.start_form);
            Assert.Equal(1, z.symbology.Codabar.Enable);
            Assert.Equal(0, z.symbology.Code39.Enable);
            Assert.Equal("Main", Text(z.menu[0].caption));

            // A shorter image keeps the template's tail, not the tail of the image imported before.
            byte[] part = new byte[20000];
            // Copying the first 20000 bytes keeps the "8000" header, so the import is accepted,
            // but it cuts off everything from byte 20000 on.
            Array.Copy(agx, part, part.Length);
            File.WriteAllBytes(F("b.AGX"), part);
            Assert.True(new ZAC().LoadAGX_ToZAC(F("b.AGX"), ref z));
            Assert.Equal("1.Count", Text(z.startup.prompt[0].data[0]));
            // A fresh template gives the value the slot should have after the short import; "Tail"
            // from the earlier import must not be kept.
            Assert.Equal(NewDesign(F("t.ZAC")).startup.prompt[1].data[11], z.startup.prompt[1].data[11]);

            byte[] bad = (byte[])agx.Clone();
            Put(bad, 0, "8500");
            File.WriteAllBytes(F("c.AGX"), bad);
            ZAC.ZACFile before = NewDesign(F("New File.ZAC"));
            ZAC.ZACFile y = NewDesign(F("New File.ZAC"));
            // With a different header, LoadAGX_ToZAC returns false, and the compare with an
            // untouched template shows that y was not changed.
            Assert.False(new ZAC().LoadAGX_ToZAC(F("c.AGX"), ref y));
            AssertSame(before, y, "zac");
        }

        /// <summary>A terminal memory image: the .AGX image without its 12-byte header.</summary>
        private static byte[] TerminalImage(int length)
        {
            // Each offset is the .AGX offset minus 12: 16115 − 12 = 16103, 18601 − 12 = 18589 and
            // 18575 − 12 = 18563.
            byte[] p = new byte[length];
            Put(p, 16103, "1.Count");
            p[18563] = 0x01;                        // start_form stored inverted
            p[18567] = 2;                           // upload interface, 1-based
            p[18589] = 3;                           // download interface, 1-based
            p[0] = 0x02;                            // Codabar enabled
            p[6] = 0x10;                            // Matrix 2 of 5: transmit check digit only
            Put(p, 23 + 2, "Main");                 // Menu01 caption
            return p;
        }

        [Fact]
        public void TerminalImage_30000_SavedAsZAC_OpensWithImageValues()
        {
            // The raw image is wrapped into a .ZAC file, so Open reads it through the normal
            // design load path.
            new ZAC().SaveUploadPackage_ToFile(F("up.ZAC"), TerminalImage(30000));
            ZAC.ZACFile z = Open(F("up.ZAC"));
            Assert.Equal("1.Count", Text(z.startup.prompt[0].data[0]));
            // The stored 0x01 is inverted and opens as start_form 0; in .AGX import, byte 18575 =
            // 1 opens as 1.
            Assert.Equal(0, z.startup.start_form);
            // The image stores 1-based values: 2 opens as 1 and 3 opens as 2. In .AGX import,
            // download interface 2 opens unchanged as 2.
            Assert.Equal(1, z.initial.Upload_Interface);
            Assert.Equal(2, z.initial.Download_Interface);
            Assert.Equal(1, z.symbology.Codabar.Enable);
            Assert.Equal(0, z.symbology.Matrix25.VCD);
            Assert.Equal(1, z.symbology.Matrix25.TCD);
            Assert.Equal("Main", Text(z.menu[0].caption));
            // This image ends before offset 30000, where the 32700-byte test puts its settings
            // block; these two asserts fix what the design shows without that block.
            Assert.Equal("1.Disable Cursor", Text(z.startup.prompt[30].data[0]));
            Assert.Equal(2, z.initial.Corsor_Mode);
        }

        [Fact]
        public void TerminalImage_32700_SavedAsZAC_OpensWithNewSettingsBlock()
        {
            byte[] p = TerminalImage(32700);
            // "1.Cursor" gets a 21-byte slot (30250 to 30271) and the three mode texts get 16
            // bytes each. 30303 + 16 = 30319 is the cursor mode byte.
            Put(p, 30250, "1.Cursor");
            Put(p, 30271, "1.No Cursor");
            Put(p, 30287, "2.Fixed");
            Put(p, 30303, "3.Blinking");
            p[30319] = 1;                           // cursor mode
            p[30320] = 1;                           // code ID enable
            p[30111] = 1; p[30112] = (byte)'X';     // first code ID
            // 0x05 sets bits 0 and 2. The asserts expect RSS-14 and Expanded on and Limited off;
            // byte 36 is set to show that the next byte is not read as RSS.
            p[30000 + 35] = 0x05;                   // RSS-14 and RSS Expanded
            p[30000 + 36] = 0x02;                   // byte after: not RSS
            // 0x41 sets bits 0 and 6, which open as enabled with the check digit sent but not
            // verified.
            p[30000 + 45] = 0x41;                   // Matrix 2 of 5 enabled, check digit sent
            p[30000 + 46] = 8;                      // Matrix 2 of 5 min
            // 0x18 opens as a Code 11 count of 2. Byte 5 = 0x80 sets only the top bit, so Code 39
            // verification stays off.
            p[30000 + 42] = 0x18;                   // Code 11: verified, two check digits
            p[30000 + 5] = 0x80;                    // Code 39 concatenation
            new ZAC().SaveUploadPackage_ToFile(F("up.ZAC"), p);

            ZAC.ZACFile z = Open(F("up.ZAC"));
            // The texts at 30250 and the bytes after it override the template prompts and settings
            // that the 30000-byte test shows.
            Assert.Equal("1.Cursor", Text(z.startup.prompt[4].data[8]));
            Assert.Equal("1.No Cursor", Text(z.startup.prompt[30].data[0]));
            Assert.Equal("2.Fixed", Text(z.startup.prompt[30].data[1]));
            Assert.Equal("3.Blinking", Text(z.startup.prompt[30].data[2]));
            Assert.Equal(1, z.initial.Corsor_Mode);
            Assert.Equal(1, z.barcode.CodeID_Enable);
            Assert.Equal((byte)'X', z.barcode.codeid[0].ID[0]);
            Assert.True(z.barcode.rss14.Enable);
            Assert.False(z.barcode.rss14.Limited_Enable);
            Assert.True(z.barcode.rss14.Expanded_Enable);
            Assert.True(z.barcode.matrix25.Enable);
            Assert.True(z.barcode.matrix25.SendCheckDigit);
            Assert.False(z.barcode.matrix25.CheckDigitVerification);
            Assert.Equal(8, z.barcode.matrix25.Min);
            Assert.Equal(2, z.barcode.code11.OneTwoCheckDigit);
            Assert.True(z.barcode.code39.ConcatenationEnable);
            Assert.False(z.barcode.code39.CheckDigitVerification);
        }
    }
}
