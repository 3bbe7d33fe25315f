/*
 * Converts a raw upload package byte array into a ZACFile record and then saves it with
 * SaveZAC_ToFile. The only method reads fixed byte offsets from the package in a set order:
 * startup prompts, initial settings, function keys, security flags, data file slots, bit-packed
 * barcode and symbology flags, and finally the per-slot menu, lookup and form data through three
 * loader calls. A single local zacFile is filled step by step and passed by ref to those loaders,
 * and the local Seek is reused as a cursor that each block resets. The package length selects the
 * branch: below 30400 bytes the cursor fields get fixed defaults, and below 32400 bytes the newer
 * barcode block is built from defaults plus code IDs copied from the symbology section.
 */
using System;
using System.Windows.Forms;
using System.Linq;
using Microsoft.VisualBasic;
using System.Xml.Serialization;


namespace RenraTro
{
    public partial class ZAC
    {
        /// <summary>
        /// Reads settings from the package and writes them into a ZACFile, and fn is used only in
        /// the Initialize call. SaveZAC_ToFile receives only zacFile, so the target name can reach
        /// the save step only through what Initialize stores. The unconditional direct reads go up
        /// to byte 25798 (Aiming_Duration). The length checks against 30400 and 32400 guard only
        /// the regions beyond that, and a null package fails at the first index.
        /// </summary>
        public void SaveUploadPackage_ToFile(string fn, byte[] package)
        {
            // zacFile starts as default(ZACFile), and Initialize(fn) runs before any field is
            // assigned. All prompt lists, codeid arrays and text buffers written below are reached
            // through it, so Initialize has to stay the first call on zacFile.
            ZACFile zacFile = default(ZACFile);
            // fragment begins as an empty array. It is replaced at the 16272 read and reused for
            // the possible text substitution in prompt[3].
            byte[] fragment = new byte[]
            {
            };
            string prompt = "";
            // Seek is a shared cursor. Each block of reads resets it to a base offset and then
            // advances it with Seek++ or Seek += n, so the first byte used in a block depends on
            // which form of increment follows the reset.
            uint Seek = 0;
            zacFile.Initialize(fn);
            // Seek++ is a post-increment, so the start-form byte is read at 18563 itself and the
            // two delimiter bytes come from 18564 and 18565.
            Seek = 18563;
            // start_form is inverted from the stored byte. A stored 0x01 gives 0, and any other
            // value, including 0x00, gives 1.
            zacFile.startup.start_form = (byte)((package[Seek++] != 0x01) ? 1 : 0);
            zacFile.startup.prompt_fontSize = 0x0;
            zacFile.startup.data_delimiter[0] = package[Seek++];
            zacFile.startup.data_delimiter[1] = package[Seek++];
            zacFile.startup.browse_fontSize = 0x0;
            Seek = 16087;
            // Seek += 16 updates Seek before GetFragmentArray sees it, so the first 16-byte
            // fragment starts 16 bytes after the base. With base 16087 the three reads start at
            // 16103, 16119 and 16135. Each block below follows the same rule, so a block's real
            // start is base plus one record size.
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 18300;
            // prompt[1] is built from two separate regions. With base 18300 the first eight
            // 16-byte lines start at 18316, 18332 and so on up to 18428.
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 25708;
            // After the reset to 25708, the remaining four lines of prompt[1] start at 25724,
            // 25740, 25756 and 25772, which gives twelve lines in all. That region lies beyond
            // 25000, yet it is read without any length check.
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 17658;
            // prompt[2] has five 16-byte lines starting at 17674, 17690, 17706, 17722 and 17738.
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 16146;
            // From here some prompts use 21-byte records. With base 16146 the five lines of
            // prompt[3] start at 16167, 16188, 16209, 16230 and 16251. The next record in the same
            // run is at 16272, which is where the explicit reads below continue.
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, Seek += 21, 21));
            // The sixth prompt[3] line at 16272 is first converted to text so its content can be
            // checked before it is stored.
            fragment = GetFragmentArray(package, 16272, 21);
            prompt = ArrayToPrompting(fragment, 0, fragment.Length);
            // Only an exact match on "6.Load Program" triggers the substitution. In that case the
            // same 21-byte buffer is reset and overwritten with "6.Load Applicati", and that
            // buffer becomes the sixth line instead of the package bytes.
            if (prompt == "6.Load Program")
            {
                memset(ref fragment, 0, 0, fragment.Length);
                PromptingToArray("6.Load Applicati", ref fragment, false);
                zacFile.startup.prompt[3].data.Add(fragment);
            }
            else
            {
                // On no match the fragment at 16272 is read a second time and added, so the stored
                // line is a separate array from the one held in fragment.
                zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, 16272, 21));
            }
            // The last two prompt[3] lines at 16293 and 16314 continue the 21-byte run, giving
            // prompt[3] eight lines.
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, 16293, 21));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(package, 16314, 21));
            Seek = 16639;
            // prompt[4] starts with six 21-byte lines at 16660, 16681, 16702, 16723, 16744 and
            // 16765.
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            // The seventh prompt[4] line is taken from 18733 without moving Seek. This offset sits
            // in the 21-byte gap between the 18712 and 18754 reads of prompt[29].
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, 18733, 21));
            // Because the 18733 read left Seek at 16765, this eighth line comes from 16786, the
            // next record in the original run.
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, Seek += 21, 21));
            // The ninth prompt[4] line exists in the package only from 30400 bytes up, where it is
            // read at 30250. Shorter packages get the 21-byte text "Cursor Mode". This uses the
            // same threshold as the cursor prompts and Corsor_Mode further down.
            if (package.Length < 30400)
            {
                zacFile.startup.prompt[4].data.Add(PromptingToArray("Cursor Mode", 21));
            }
            else
            {
                zacFile.startup.prompt[4].data.Add(GetFragmentArray(package, 30250, 21));
            }

            Seek = 16319;
            // prompt[5] has four 16-byte lines at 16335, 16351, 16367 and 16383. The reset to
            // 16383 for prompt[17] below means that block begins at 16399, directly after this
            // one.
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 16447;
            // prompt[6] reads 16463 through 16511, and prompt[7] then resets to 16511. Its seven
            // lines therefore start at 16527 and end with the record at 16623.
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 16511;
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 16786;
            // prompt[8] starts at 16807, right after the 16786 line that prompt[4] took. It has
            // six 21-byte lines ending with the one at 16912.
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 16912;
            // prompt[9] again uses base-plus-size, so its six lines start at 16933 and step by 21
            // to 17038. The prompt[10] reset to 17038 then begins at 17059.
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 17038;
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 17143;
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 17227;
            // prompt[12] reads four lines at 17248, 17269, 17290 and 17311, plus a fifth from
            // 18830. prompt[13] resets to 17311 and so begins at 17332.
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(package, Seek += 21, 21));
            // The fixed read at 18830 equals the base used for prompt[28] below. Since that block
            // pre-increments, its first line is at 18851, and the two reads do not share bytes.
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(package, 18830, 21));
            Seek = 17311;
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 17437;
            // prompt[14] holds eight 21-byte lines starting at 17458 and ending at 17605.
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 25640;
            // prompt[15] has three lines at 25661, 25682 and 25703, which makes it the highest
            // unconditional fragment read, ending at 25723.
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 17733;
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 16383;
            // The next few prompts return to 16-byte lines. prompt[17] reads 16399 to 16447,
            // prompt[18] 17626 to 17658, and prompt[19] 17838 to 17902.
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 17610;
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 17822;
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 17902;
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 17982;
            // prompt[21] reads three lines from 17998, prompt[22] two from 18046, prompt[23] four
            // from 18078, and prompt[24] three from 18142.
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 18030;
            zacFile.startup.prompt[22].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[22].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 18062;
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 18126;
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(package, Seek += 16, 16));
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(package, Seek += 16, 16));
            Seek = 25126;
            // prompt[25] has four 21-byte lines at 25147, 25168, 25189 and 25210. prompt[26] then
            // returns to the lower region with six lines starting at 18190.
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 18169;
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 25567;
            // prompt[27] reads two lines at 25588 and 25609.
            zacFile.startup.prompt[27].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[27].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 18830;
            // prompt[28] is the longest list, with eleven 21-byte lines from 18851 up to the one
            // starting at 19061.
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(package, Seek += 21, 21));
            Seek = 18423;
            // prompt[29] takes three consecutive lines at 18444, 18465 and 18486. Four more come
            // from fixed offsets, and a zero-filled 21-byte array is added as the eighth line.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, Seek += 21, 21));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, Seek += 21, 21));
            // The fixed offsets 18712, 18754, 18775 and 18796 step by 21 but skip 18733, which
            // prompt[4] already uses.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, 18712, 21));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, 18754, 21));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, 18775, 21));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(package, 18796, 21));
            zacFile.startup.prompt[29].data.Add(new byte[21]);
            // The cursor prompts exist only in packages of at least 30400 bytes. Their three
            // 16-byte lines are read from 30271, 30287 and 30303.
            if (package.Length >= 30400)
            {
                Seek = 30255;
                zacFile.startup.prompt[30].data.Add(GetFragmentArray(package, Seek += 16, 16));
                zacFile.startup.prompt[30].data.Add(GetFragmentArray(package, Seek += 16, 16));
                zacFile.startup.prompt[30].data.Add(GetFragmentArray(package, Seek += 16, 16));
            }
            else
            {
                // Packages below 30400 bytes carry no cursor prompts, so three 16-byte default
                // lines are generated. Their number prefixes 1 to 3 line up with the default
                // Corsor_Mode of 2 set further down.
                zacFile.startup.prompt[30].data.Add(PromptingToArray("1.Disable Cursor", 16));
                zacFile.startup.prompt[30].data.Add(PromptingToArray("2.Fixed   Cursor", 16));
                zacFile.startup.prompt[30].data.Add(PromptingToArray("3.Blink   Cursor", 16));
            }

            // Most initial settings are stored one higher than the value kept, so a stored 1
            // becomes 0. The subtraction is cast to byte, so in the default unchecked context a
            // stored 0 wraps to 255 rather than failing.
            zacFile.initial.Data_Deletion = (byte)(package[18593] - 1);
            zacFile.initial.Entry_Options = (byte)(package[18594] - 1);
            // Stay_LCD_ms is copied as stored, without the minus-one adjustment.
            zacFile.initial.Stay_LCD_ms = package[18595];
            zacFile.initial.Key_Click = (byte)(package[18699] - 1);
            zacFile.initial.Backlight = (byte)(package[18591] - 1);
            // Backlight_Idle subtracts 48 instead of 1. For example, a stored 53 gives 5, and any
            // stored value below 48 wraps past 255.
            zacFile.initial.Backlight_Idle = (byte)(package[18592] - 48);
            zacFile.initial.Warning_Beep = (byte)(package[18701] - 1);
            zacFile.initial.Good_Read = (byte)(package[18700] - 1);
            // The upload interface is byte 18567 and the download interface byte 18589. The dial
            // numbers are not read from the package and start as 20 zero bytes.
            zacFile.initial.Upload_Interface = (byte)(package[18567] - 1);
            zacFile.initial.Upload_DialNumber = new byte[20];
            zacFile.initial.Download_Interface = (byte)(package[18589] - 1);
            zacFile.initial.Download_DialNumber = new byte[20];
            zacFile.initial.Baudrate = (byte)(package[18590] - 1);
            // Modem_Speed at 18677 directly follows the last symbology code ID pair, which ends at
            // 18676.
            zacFile.initial.Modem_Speed = (byte)(package[18677] - 1);
            // Corsor_Mode is read raw from 30319 when the package reaches 30400 bytes. Otherwise
            // it is set to 2, the same condition that chose the cursor prompt lines above.
            if (package.Length >= 30400)
            {
                zacFile.initial.Corsor_Mode = package[30319];
            }
            else
            {
                zacFile.initial.Corsor_Mode = 2;
            }

            // The function key enable byte is at 18644, apart from the seven key bytes. The key
            // bytes come from 18620 to 18626, with Seek++ advancing one byte per key.
            zacFile.function_key.enable = package[18644];
            Seek = 18620;
            zacFile.function_key.fn[0] = package[Seek++];
            zacFile.function_key.fn[1] = package[Seek++];
            zacFile.function_key.fn[2] = package[Seek++];
            zacFile.function_key.fn[3] = package[Seek++];
            zacFile.function_key.fn[4] = package[Seek++];
            zacFile.function_key.fn[5] = package[Seek++];
            zacFile.function_key.fn[6] = package[Seek++];

            // Password10 covers bytes 18608 to 18617, directly after the run of per-feature flags
            // that ends at 18607.
            zacFile.security.Password10 = ExtractByteArray(package, 18608, 10);
            // Settings through EntryOptions come from the consecutive bytes 18596 to 18607, except
            // that KeyClick, BarcodeGoodRead, WarningBeep and MobileLink are taken from the
            // separate 18702 to 18710 range. Each flag is copied as stored.
            zacFile.security.Settings = package[18596];
            zacFile.security.EditData = package[18597];
            zacFile.security.DeleteData = package[18598];
            zacFile.security.SetDateTime = package[18599];
            zacFile.security.LoadApplication = package[18600];
            zacFile.security.LoadLookupFile = package[18601];
            zacFile.security.KeyClick = package[18702];
            zacFile.security.BarcodeGoodRead = package[18703];
            zacFile.security.MobileLink = package[18710];
            zacFile.security.UploadPort = package[18602];
            zacFile.security.DownloadPort = package[18603];
            zacFile.security.Baudrate = package[18604];
            zacFile.security.Backlight = package[18605];
            zacFile.security.DataDeletion = package[18606];
            zacFile.security.EntryOptions = package[18607];
            zacFile.security.WarningBeep = package[18704];
            zacFile.security.AllowUploadAGX = package[18822];
            // Password5 takes bytes 18823 to 18827, right after AllowUploadAGX at 18822.
            zacFile.security.Password5 = ExtractByteArray(package, 18823, 5);

            zacFile.save_collect_data = package[18566];

            // The ten data file slots are records of 1215 bytes starting at 4558. Slot x has its
            // enable byte at 4558 + 1215x and a 16-byte filename immediately after. For example,
            // slot 2 has its enable byte at 6988 and its name in 6989 to 7004, and slot 9 starts
            // at 15493.
            Seek = 4558;
            for (int x = 0; x < 10; x++)
            {
                zacFile.data_file[x].enable = package[Seek + x * 1215];
                zacFile.data_file[x].filename = ExtractByteArray(package, (int)Seek + x * 1215 + 1, 16);
            }

            // The high nibble of byte 20 is a device scan-mode code, and scanModeMap translates it to
            // the project's value. For example, 0x30 gives nibble 3, which becomes 1. Only nibbles 0
            // to 8 have an entry here; a higher nibble throws IndexOutOfRangeException.
            byte[] scanModeMap = new byte[] { 0x04, 0x00, 0x04, 0x01, 0x02, 0x03, 0x04, 0x05, 0x04 };
            zacFile.barcode.Scan_Mode = package[20];
            zacFile.barcode.Scan_Mode = (byte)(zacFile.barcode.Scan_Mode & 0xF0);
            zacFile.barcode.Scan_Mode = (byte)(zacFile.barcode.Scan_Mode >> 0x4);
            zacFile.barcode.Scan_Mode = scanModeMap[zacFile.barcode.Scan_Mode];
            // Read_Redundancy is bits 2 and 3 of byte 11. For example, 0x0C gives 3 and 0x04 gives
            // 1. Other bits of byte 11 are read below as symbology flags.
            zacFile.barcode.Read_Redundancy = package[11];
            zacFile.barcode.Read_Redundancy = (byte)(zacFile.barcode.Read_Redundancy & 0xC);
            zacFile.barcode.Read_Redundancy = (byte)(zacFile.barcode.Read_Redundancy >> 0x2);
            zacFile.barcode.TimeOut = package[21];
            zacFile.barcode.Aiming_Duration = package[25798];
            // The symbology code ID table holds fifteen two-byte pairs from 18647. Pair x is at
            // 18647 + 2x, so the last pair is 18675 and 18676. The enable byte just before it is
            // at 18646.
            zacFile.symbology.CodeID_Enable = package[18646];
            for (int x = 0; x < 15; x++)
            {
                zacFile.symbology.codeid[x].ID[0] = package[18647 + x * 2];
                zacFile.symbology.codeid[x].ID[1] = package[18647 + x * 2 + 1];
            }
            Seek = 0;
            // Seek is 0 here, so Seek + n means absolute byte n at the start of the package. Byte
            // 0 holds one enable bit per symbology: bit 7 Code39, 6 Italian, 5 French, 4 Ind25, 3
            // Inter25, 2 Matrix25, 1 Codabar and 0 Code93. Each flag is stored as 1 or 0, not as
            // bool.
            zacFile.symbology.Code39.Enable = (byte)(Try_Bit(package[Seek], 7) ? 1 : 0);
            // In byte 5, bits 7 to 4 are Code39 STSP, VCD, TCD and FullASCII. Bits 3 and 2 are the
            // Italian and French TCD flags, and bits 1 and 0 are Inter25 VCD and TCD.
            zacFile.symbology.Code39.STSP = (byte)(Try_Bit(package[Seek + 5], 7) ? 1 : 0);
            zacFile.symbology.Code39.VCD = (byte)(Try_Bit(package[Seek + 5], 6) ? 1 : 0);
            zacFile.symbology.Code39.TCD = (byte)(Try_Bit(package[Seek + 5], 5) ? 1 : 0);
            zacFile.symbology.Code39.FullASCII = (byte)(Try_Bit(package[Seek + 5], 4) ? 1 : 0);
            zacFile.symbology.Italian.Enable = (byte)(Try_Bit(package[Seek], 6) ? 1 : 0);
            zacFile.symbology.Italian.TCD = (byte)(Try_Bit(package[Seek + 5], 3) ? 1 : 0);
            zacFile.symbology.French.Enable = (byte)(Try_Bit(package[Seek], 5) ? 1 : 0);
            zacFile.symbology.French.TCD = (byte)(Try_Bit(package[Seek + 5], 2) ? 1 : 0);
            zacFile.symbology.Ind25.Enable = (byte)(Try_Bit(package[Seek], 4) ? 1 : 0);
            // Byte 6 is shared. Bits 7 and 6 are Ind25 VCD and TCD, bits 5 and 4 are Matrix25 VCD
            // and TCD, bits 3 and 2 are Inter25 STSP, and bits 1 and 0 are Ind25 STSP. For
            // example, 0x0E gives Ind25.STSP 2 and Inter25.STSP 3.
            zacFile.symbology.Ind25.VCD = (byte)(Try_Bit(package[Seek + 6], 7) ? 1 : 0);
            zacFile.symbology.Ind25.TCD = (byte)(Try_Bit(package[Seek + 6], 6) ? 1 : 0);
            zacFile.symbology.Ind25.STSP = package[Seek + 6];
            zacFile.symbology.Ind25.STSP = (byte)(zacFile.symbology.Ind25.STSP & 0x3);
            // Each length-limited symbology uses a pair of bytes: Ind25 12 and 13, Inter25 14 and
            // 15, Matrix25 16 and 17, Msi 18 and 19. Bit 7 of the first byte is the Qualification
            // flag. The same byte, after Clear_bit on bit 7, is kept as Max, and the second byte
            // is Min.
            zacFile.symbology.Ind25.Qualification = (byte)(Try_Bit(package[Seek + 12], 7) ? 1 : 0);
            zacFile.symbology.Ind25.Max = package[Seek + 12];
            Clear_bit(ref zacFile.symbology.Ind25.Max, 7);
            zacFile.symbology.Ind25.Min = package[Seek + 13];
            zacFile.symbology.Inter25.Enable = (byte)(Try_Bit(package[Seek], 3) ? 1 : 0);
            zacFile.symbology.Inter25.VCD = (byte)(Try_Bit(package[Seek + 5], 1) ? 1 : 0);
            zacFile.symbology.Inter25.TCD = (byte)(Try_Bit(package[Seek + 5], 0) ? 1 : 0);
            zacFile.symbology.Inter25.STSP = package[Seek + 6];
            zacFile.symbology.Inter25.STSP = (byte)(zacFile.symbology.Inter25.STSP & 0xC);
            zacFile.symbology.Inter25.STSP = (byte)(zacFile.symbology.Inter25.STSP >> 0x2);
            zacFile.symbology.Inter25.Qualification = (byte)(Try_Bit(package[Seek + 14], 7) ? 1 : 0);
            zacFile.symbology.Inter25.Max = package[Seek + 14];
            Clear_bit(ref zacFile.symbology.Inter25.Max, 7);
            zacFile.symbology.Inter25.Min = package[Seek + 15];
            zacFile.symbology.Matrix25.Enable = (byte)(Try_Bit(package[Seek], 2) ? 1 : 0);
            zacFile.symbology.Matrix25.VCD = (byte)(Try_Bit(package[Seek + 6], 5) ? 1 : 0);
            zacFile.symbology.Matrix25.TCD = (byte)(Try_Bit(package[Seek + 6], 4) ? 1 : 0);
            // Matrix25 STSP is the top two bits of byte 7, so 0xC0 gives 3 and 0x40 gives 1. Bits
            // 3 to 5 of the same byte belong to Codabar.
            zacFile.symbology.Matrix25.STSP = package[Seek + 7];
            zacFile.symbology.Matrix25.STSP = (byte)(zacFile.symbology.Matrix25.STSP & 0xC0);
            zacFile.symbology.Matrix25.STSP = (byte)(zacFile.symbology.Matrix25.STSP >> 0x6);
            zacFile.symbology.Matrix25.Qualification = (byte)(Try_Bit(package[Seek + 16], 7) ? 1 : 0);
            zacFile.symbology.Matrix25.Max = package[Seek + 16];
            Clear_bit(ref zacFile.symbology.Matrix25.Max, 7);
            zacFile.symbology.Matrix25.Min = package[Seek + 17];
            // codabarStartStopMap maps the three Codabar start/stop bits of byte 7 (bits 3 to 5,
            // values 0 to 7). Odd values map to 1 through 4 and even values map to 0. For example,
            // 0x18 gives 3, which becomes 2.
            byte[] codabarStartStopMap = new byte[]
            {
            0x00,
            0x01,
            0x00,
            0x02,
            0x00,
            0x03,
            0x00,
            0x04
            };
            zacFile.symbology.Codabar.Enable = (byte)(Try_Bit(package[Seek], 1) ? 1 : 0);
            zacFile.symbology.Codabar.STSP = package[Seek + 7];
            zacFile.symbology.Codabar.STSP = (byte)(zacFile.symbology.Codabar.STSP & 0x38);
            zacFile.symbology.Codabar.STSP = (byte)(zacFile.symbology.Codabar.STSP >> 0x3);
            zacFile.symbology.Codabar.STSP = codabarStartStopMap[zacFile.symbology.Codabar.STSP];
            // Byte 2 holds bit 7 and bit 6 for the Ean13a add-ons, 5 Msi, 4 Plessey, 3 Coop25, 2
            // Telepen, 1 Telepen.Orignal and 0 Gs1_Limit.
            zacFile.symbology.Msi.Enable = (byte)(Try_Bit(package[Seek + 2], 5) ? 1 : 0);
            // In byte 9, Msi VCD is bits 7 and 6 and Msi TCD is bits 5 and 4. For example, 0x90
            // gives VCD 2 and TCD 1. The low four bits are read separately as Plessey and UPC
            // conversion flags.
            zacFile.symbology.Msi.VCD = package[Seek + 9];
            zacFile.symbology.Msi.VCD = (byte)(zacFile.symbology.Msi.VCD & 0xC0);
            zacFile.symbology.Msi.VCD = (byte)(zacFile.symbology.Msi.VCD >> 0x6);
            zacFile.symbology.Msi.TCD = package[Seek + 9];
            zacFile.symbology.Msi.TCD = (byte)(zacFile.symbology.Msi.TCD & 0x30);
            zacFile.symbology.Msi.TCD = (byte)(zacFile.symbology.Msi.TCD >> 0x4);
            zacFile.symbology.Msi.Qualification = (byte)(Try_Bit(package[Seek + 18], 7) ? 1 : 0);
            zacFile.symbology.Msi.Max = package[Seek + 18];
            Clear_bit(ref zacFile.symbology.Msi.Max, 7);
            zacFile.symbology.Msi.Min = package[Seek + 19];
            zacFile.symbology.Plessey.Enable = (byte)(Try_Bit(package[Seek + 2], 4) ? 1 : 0);
            zacFile.symbology.Plessey.ConvertUK = (byte)(Try_Bit(package[Seek + 9], 2) ? 1 : 0);
            zacFile.symbology.Plessey.TCD = (byte)(Try_Bit(package[Seek + 9], 3) ? 1 : 0);
            zacFile.symbology.Code93.Enable = (byte)(Try_Bit(package[Seek], 0) ? 1 : 0);
            // Byte 1 carries bits 6 to 4 for UPC-E and its add-ons, bits 3 to 1 for EAN-8 and its
            // add-ons, and bit 0 for Ean13a. Byte 10 packs eight check-digit and system-number
            // flags for the UPC and EAN families.
            zacFile.symbology.Upce.Enable = (byte)(Try_Bit(package[Seek + 1], 6) ? 1 : 0);
            zacFile.symbology.Upce.Addon2 = (byte)(Try_Bit(package[Seek + 1], 5) ? 1 : 0);
            zacFile.symbology.Upce.Addon5 = (byte)(Try_Bit(package[Seek + 1], 4) ? 1 : 0);
            zacFile.symbology.Upce.Convert_UPCA = (byte)(Try_Bit(package[Seek + 9], 1) ? 1 : 0);
            zacFile.symbology.Upce.System_Number = (byte)(Try_Bit(package[Seek + 10], 1) ? 1 : 0);
            zacFile.symbology.Upce.TCD = (byte)(Try_Bit(package[Seek + 10], 5) ? 1 : 0);
            zacFile.symbology.Upce.UPC_E1_Enable = (byte)(Try_Bit(package[Seek + 4], 6) ? 1 : 0);
            // Byte 11 is shared with Read_Redundancy. Bit 7 is Ean8 ConvertEAN13, 5 is GTIN, 4 is
            // Negative_Barcode and 1 is the UPC-E1 triple check, while bits 2 and 3 hold the
            // redundancy value read earlier.
            zacFile.symbology.Upce.UPC_E1_Triple_Check = (byte)(Try_Bit(package[Seek + 11], 1) ? 1 : 0);
            zacFile.symbology.Ean8.Enable = (byte)(Try_Bit(package[Seek + 1], 3) ? 1 : 0);
            zacFile.symbology.Ean8.Addon2 = (byte)(Try_Bit(package[Seek + 1], 2) ? 1 : 0);
            zacFile.symbology.Ean8.Addon5 = (byte)(Try_Bit(package[Seek + 1], 1) ? 1 : 0);
            zacFile.symbology.Ean8.ConvertEAN13 = (byte)(Try_Bit(package[Seek + 11], 7) ? 1 : 0);
            zacFile.symbology.Ean8.TCD = (byte)(Try_Bit(package[Seek + 10], 3) ? 1 : 0);
            zacFile.symbology.Ean13a.Enable = (byte)(Try_Bit(package[Seek + 1], 0) ? 1 : 0);
            zacFile.symbology.Ean13a.Addon2 = (byte)(Try_Bit(package[Seek + 2], 7) ? 1 : 0);
            zacFile.symbology.Ean13a.Addon5 = (byte)(Try_Bit(package[Seek + 2], 6) ? 1 : 0);
            zacFile.symbology.Ean13a.ISBN = (byte)(Try_Bit(package[Seek + 10], 7) ? 1 : 0);
            zacFile.symbology.Ean13a.ISSN = (byte)(Try_Bit(package[Seek + 10], 6) ? 1 : 0);
            zacFile.symbology.Ean13a.TCD = (byte)(Try_Bit(package[Seek + 10], 2) ? 1 : 0);
            zacFile.symbology.Ean13a.System_Number = (byte)(Try_Bit(package[Seek + 10], 0) ? 1 : 0);
            zacFile.symbology.Ean13a.UPCA_TCD = (byte)(Try_Bit(package[Seek + 10], 4) ? 1 : 0);
            zacFile.symbology.Ean13a.Convert_UPCA_E13 = (byte)(Try_Bit(package[Seek + 9], 0) ? 1 : 0);
            zacFile.symbology.Ean13a.GTIN = (byte)(Try_Bit(package[Seek + 11], 5) ? 1 : 0);
            zacFile.symbology.Telepen.Enable = (byte)(Try_Bit(package[Seek + 2], 2) ? 1 : 0);
            zacFile.symbology.Telepen.Orignal = (byte)(Try_Bit(package[Seek + 2], 1) ? 1 : 0);
            // Byte 3 holds the seven GS1 flags in bits 6 to 0. Byte 4 adds the expanded ECID in
            // bit 7, along with the UPC-E1 enable in bit 6 and the Coop25 check flags in bits 1
            // and 0.
            zacFile.symbology.Gs1_Expand.Enable = (byte)(Try_Bit(package[Seek + 3], 6) ? 1 : 0);
            zacFile.symbology.Gs1_Expand.CID = (byte)(Try_Bit(package[Seek + 3], 5) ? 1 : 0);
            zacFile.symbology.Gs1_Expand.AID = (byte)(Try_Bit(package[Seek + 3], 4) ? 1 : 0);
            zacFile.symbology.Gs1_Expand.TCD = (byte)(Try_Bit(package[Seek + 3], 3) ? 1 : 0);
            zacFile.symbology.Gs1_Expand.ECID = (byte)(Try_Bit(package[Seek + 4], 7) ? 1 : 0);
            zacFile.symbology.Gs1_Limit.Enable = (byte)(Try_Bit(package[Seek + 2], 0) ? 1 : 0);
            zacFile.symbology.Gs1_Limit.CID = (byte)(Try_Bit(package[Seek + 3], 2) ? 1 : 0);
            zacFile.symbology.Gs1_Limit.AID = (byte)(Try_Bit(package[Seek + 3], 1) ? 1 : 0);
            zacFile.symbology.Gs1_Limit.TCD = (byte)(Try_Bit(package[Seek + 3], 0) ? 1 : 0);
            // Byte 22, bits 7 to 4, covers Code128, Ean128 enable and CID, and Isbt128.
            zacFile.symbology.Code128.Enable = (byte)(Try_Bit(package[Seek + 22], 7) ? 1 : 0);
            zacFile.symbology.Ean128.Enable = (byte)(Try_Bit(package[Seek + 22], 6) ? 1 : 0);
            zacFile.symbology.Ean128.CID = (byte)(Try_Bit(package[Seek + 22], 5) ? 1 : 0);
            // With Seek at 0 this reads absolute byte 18818, which is far from the header bytes
            // around it in this group.
            zacFile.symbology.Ean128.Separate = package[Seek + 18818];
            zacFile.symbology.Isbt128.Enable = (byte)(Try_Bit(package[Seek + 22], 4) ? 1 : 0);
            zacFile.symbology.Coop25.Enable = (byte)(Try_Bit(package[Seek + 2], 3) ? 1 : 0);
            zacFile.symbology.Coop25.VCD = (byte)(Try_Bit(package[Seek + 4], 1) ? 1 : 0);
            zacFile.symbology.Coop25.TCD = (byte)(Try_Bit(package[Seek + 4], 0) ? 1 : 0);
            zacFile.symbology.Negative_Barcode = (byte)(Try_Bit(package[Seek + 11], 4) ? 1 : 0);
            // The newer barcode block needs 32400 bytes, not the 30400 used for cursor data. A
            // package of, say, 31000 bytes therefore gets its cursor prompts and Corsor_Mode from
            // the package but default barcode settings.
            if (package.Length >= 32400)
            {
                Seek = 30110;
                // CodeID_Enable is taken from 30320, just after Corsor_Mode at 30319, rather than
                // from inside the code ID table.
                zacFile.barcode.CodeID_Enable = package[30320];
                Seek = 30111;
                // Each barcode code ID entry is three bytes: length, then two ID bytes. Entry x
                // therefore starts at 30111 + 3x, and the number of entries follows the size of
                // the codeid array. For 18 entries, the indices the other branch fills, the table
                // ends at byte 30164.
                for (int x = 0; x < zacFile.barcode.codeid.Length; x++)
                {
                    zacFile.barcode.codeid[x].length = package[Seek++];
                    zacFile.barcode.codeid[x].ID[0] = package[Seek++];
                    zacFile.barcode.codeid[x].ID[1] = package[Seek++];
                }
                Seek = 30000;
                // Seek is now the base of a per-symbology block at 30000. Unlike the symbology
                // section, these flags are kept as bool and tested from bit 0 upward within each
                // byte.
                zacFile.barcode.ean.EAN13_Enable = Try_Bit(package[Seek + 2], 0x0);
                zacFile.barcode.ean.EAN8_Enable = Try_Bit(package[Seek + 2], 0x1);
                zacFile.barcode.ean.EAN13_SendCheckDigit = Try_Bit(package[Seek + 2], 0x5);
                zacFile.barcode.ean.EAN8_SendCheckDigit = Try_Bit(package[Seek + 2], 0x7);
                zacFile.barcode.upc.UPCA_Enable = Try_Bit(package[Seek + 3], 0x0);
                zacFile.barcode.upc.UPCE_Enable = Try_Bit(package[Seek + 3], 0x1);
                zacFile.barcode.upc.UPCA_LeadingZero = Try_Bit(package[Seek + 3], 0x4);
                zacFile.barcode.upc.UPCA_SendCheckDigit = Try_Bit(package[Seek + 3], 0x5);
                zacFile.barcode.upc.UPCE_LeadingZero = Try_Bit(package[Seek + 3], 0x6);
                zacFile.barcode.upc.UPCE_SendCheckDigit = Try_Bit(package[Seek + 3], 0x7);
                zacFile.barcode.ue.UPCE2A_Enable = Try_Bit(package[Seek + 0x4], 0x0);
                zacFile.barcode.ue.UPCA2E13_Enable = Try_Bit(package[Seek + 0x4], 0x1);
                zacFile.barcode.ue.ISBN_ISSNConversion = Try_Bit(package[Seek + 4], 0x2);
                // The UPC/EAN add-on flags come from bits 2 and 3 of byte 30002, the same byte
                // that holds the EAN enable and check-digit bits.
                zacFile.barcode.ue.AddOn2 = Try_Bit(package[Seek + 0x2], 0x2);
                zacFile.barcode.ue.AddOn5 = Try_Bit(package[Seek + 0x2], 0x3);
                zacFile.barcode.code39.Enable = Try_Bit(package[Seek + 5], 0x0);
                zacFile.barcode.code39.SendStartStopChar = Try_Bit(package[Seek + 5], 0x1);
                zacFile.barcode.code39.CheckDigitVerification = Try_Bit(package[Seek + 5], 0x2);
                zacFile.barcode.code39.SendCheckDigit = Try_Bit(package[Seek + 5], 0x3);
                zacFile.barcode.code39.FullCode39_Enable = Try_Bit(package[Seek + 5], 0x4);
                zacFile.barcode.code39.ITPRConversion = Try_Bit(package[Seek + 5], 0x5);
                zacFile.barcode.code39.ITPR_TransmitAChar = Try_Bit(package[Seek + 5], 0x6);
                zacFile.barcode.code39.ConcatenationEnable = Try_Bit(package[Seek + 5], 0x7);
                // Min and Max here are plain byte copies with no flag bit removed, unlike the
                // symbology Max fields.
                zacFile.barcode.code39.Min = package[Seek + 0x6];
                zacFile.barcode.code39.Max = package[Seek + 0x7];
                zacFile.barcode.codabar.Enable = Try_Bit(package[Seek + 0x8], 0x0);
                zacFile.barcode.codabar.SendStartStopChar = Try_Bit(package[Seek + 0x8], 0x1);
                zacFile.barcode.codabar.SendCheckDigit = Try_Bit(package[Seek + 0x8], 0x2);
                zacFile.barcode.codabar.CheckDigitVerification = Try_Bit(package[Seek + 0x8], 0x3);
                // Codabar STSP is the high nibble of 30008 taken raw, so 0x61 gives STSP 6 and
                // Enable set. This is a different encoding from the 0 to 4 value that
                // codabarStartStopMap produces for the symbology section.
                zacFile.barcode.codabar.STSP = (byte)((package[Seek + 0x8] & 0xF0) >> 0x4);
                zacFile.barcode.codabar.Min = package[Seek + 0x9];
                zacFile.barcode.codabar.Max = package[Seek + 0xA];
                zacFile.barcode.interleave25.Enable = Try_Bit(package[Seek + 0xB], 0x0);
                zacFile.barcode.interleave25.SendCheckDigit = Try_Bit(package[Seek + 0xB], 0x6);
                zacFile.barcode.interleave25.CheckDigitVerification = Try_Bit(package[Seek + 0xB], 0x7);
                zacFile.barcode.interleave25.Min = package[Seek + 0xC];
                zacFile.barcode.interleave25.Max = package[Seek + 0xD];
                zacFile.barcode.interleave25.Fix1 = package[Seek + 0xE];
                zacFile.barcode.interleave25.Fix2 = package[Seek + 0xF];
                zacFile.barcode.code128.Enable = Try_Bit(package[Seek + 0x10], 0x0);
                zacFile.barcode.code128.FNC2_Enable = Try_Bit(package[Seek + 0x10], 0x4);
                zacFile.barcode.code128.CheckDigitEnable = Try_Bit(package[Seek + 0x10], 0x6);
                zacFile.barcode.code128.SendCheckDigit = Try_Bit(package[Seek + 0x10], 0x7);
                zacFile.barcode.code128.Min = package[Seek + 0x11];
                zacFile.barcode.code128.Max = package[Seek + 0x12];
                zacFile.barcode.code93.Enable = Try_Bit(package[Seek + 0x13], 0x0);
                zacFile.barcode.code93.CheckDigitEnable = Try_Bit(package[Seek + 0x13], 0x2);
                zacFile.barcode.code93.SendCheckDigit = Try_Bit(package[Seek + 0x13], 0x3);
                zacFile.barcode.code93.Min = package[Seek + 0x14];
                zacFile.barcode.code93.Max = package[Seek + 0x15];
                zacFile.barcode.chinapost.Enable = Try_Bit(package[Seek + 0x16], 0x0);
                zacFile.barcode.chinapost.Min = package[Seek + 0x17];
                zacFile.barcode.chinapost.Max = package[Seek + 0x18];
                zacFile.barcode.msi.Enable = Try_Bit(package[Seek + 0x19], 0x0);
                // MSI_Flag keeps the whole byte at 30025, so it also contains the Enable bit 0.
                // The default 130 used in the other branch is 0x82, whose clear bit 0 matches its
                // Enable value of false.
                zacFile.barcode.msi.MSI_Flag = package[Seek + 0x19];
                zacFile.barcode.msi.Min = package[Seek + 0x1A];
                zacFile.barcode.msi.Max = package[Seek + 0x1B];
                // Standard25 uses byte 30029 and skips 30028. The enable flag is bit 1 here, with
                // bit 0 for IATA reading.
                zacFile.barcode.standard25.ReadIATAEnable = Try_Bit(package[Seek + 0x1D], 0x0);
                zacFile.barcode.standard25.Enable = Try_Bit(package[Seek + 0x1D], 0x1);
                zacFile.barcode.standard25.SendCheckDigit = Try_Bit(package[Seek + 0x1D], 0x6);
                zacFile.barcode.standard25.CheckDigitVerification = Try_Bit(package[Seek + 0x1D], 0x7);
                zacFile.barcode.standard25.Min = package[Seek + 0x1E];
                zacFile.barcode.standard25.Max = package[Seek + 0x1F];
                zacFile.barcode.industry25.Enable = Try_Bit(package[Seek + 0x20], 0x0);
                zacFile.barcode.industry25.SendCheckDigit = Try_Bit(package[Seek + 0x20], 0x6);
                zacFile.barcode.industry25.CheckDigitVerification = Try_Bit(package[Seek + 0x20], 0x7);
                zacFile.barcode.industry25.Min = package[Seek + 0x21];
                zacFile.barcode.industry25.Max = package[Seek + 0x22];
                // RSS14 flags come from 30035, with the expanded length limits at 30037 and 30038,
                // leaving 30036 unread.
                zacFile.barcode.rss14.Enable = Try_Bit(package[Seek + 0x23], 0x0);
                zacFile.barcode.rss14.Limited_Enable = Try_Bit(package[Seek + 0x23], 0x1);
                zacFile.barcode.rss14.Expanded_Enable = Try_Bit(package[Seek + 0x23], 0x2);
                zacFile.barcode.rss14.RSS14E_Min = package[Seek + 0x25];
                zacFile.barcode.rss14.RSS14E_Max = package[Seek + 0x26];
                zacFile.barcode.code11.Enable = Try_Bit(package[Seek + 0x2A], 0x0);
                zacFile.barcode.code11.SendCheckDigit = Try_Bit(package[Seek + 0x2A], 0x1);
                zacFile.barcode.code11.CheckDigitVerification = Try_Bit(package[Seek + 0x2A], 0x4);
                // OneTwoCheckDigit is bits 2 and 3 of 30042. For example, 0x05 gives (0x05 & 0x0C)
                // >> 2 = 1, the same value the default branch sets.
                zacFile.barcode.code11.OneTwoCheckDigit = (byte)((package[Seek + 0x2A] & 0xC) >> 0x2);
                zacFile.barcode.code11.Min = package[Seek + 0x2B];
                zacFile.barcode.code11.Max = package[Seek + 0x2C];
                zacFile.barcode.matrix25.Enable = Try_Bit(package[Seek + 0x2D], 0x0);
                zacFile.barcode.matrix25.SendCheckDigit = Try_Bit(package[Seek + 0x2D], 0x6);
                zacFile.barcode.matrix25.CheckDigitVerification = Try_Bit(package[Seek + 0x2D], 0x7);
                zacFile.barcode.matrix25.Min = package[Seek + 0x2E];
                zacFile.barcode.matrix25.Max = package[Seek + 0x2F];
                zacFile.barcode.telepen.Enable = Try_Bit(package[Seek + 0x30], 0x0);
                zacFile.barcode.telepen.Mode = Try_Bit(package[Seek + 0x30], 0x1);
                zacFile.barcode.telepen.Min = package[Seek + 0x31];
                zacFile.barcode.telepen.Max = package[Seek + 0x32];
                zacFile.barcode.ue.EAN8_To_EAN13 = Try_Bit(package[Seek + 0x33], 0x1);
                zacFile.barcode.ue.EAN13WithFirst0IDCode = Try_Bit(package[Seek + 0x33], 0x2);
                zacFile.barcode.ue.EAN13First0CantTransmitted = Try_Bit(package[Seek + 0x33], 0x3);
                // The two barcode text entries each have a length byte followed by 10 text bytes:
                // 30200 then 30201 to 30210, and 30212 then 30213 to 30222. Array.Copy copies all
                // 10 bytes, whatever the length byte says.
                zacFile.barcode.text[0].length = package[Seek + 0xC8];
                Array.Copy(package, Seek + 0xC9, zacFile.barcode.text[0].text, 0, 10);
                zacFile.barcode.text[1].length = package[Seek + 0xD4];
                Array.Copy(package, Seek + 0xD5, zacFile.barcode.text[1].text, 0, 10);
            }
            else
            {
                // Short packages carry no barcode code ID table, so one is built from the
                // symbology code IDs read earlier from 18647. That read has to come before this
                // branch. The mapping is not in order: barcode entries 0, 1, 3 and 4 take
                // symbology pairs 0, 4, 9 and 12.
                zacFile.barcode.CodeID_Enable = zacFile.symbology.CodeID_Enable;
                zacFile.barcode.codeid[0].ID[0] = zacFile.symbology.codeid[0].ID[0];
                zacFile.barcode.codeid[0].ID[1] = zacFile.symbology.codeid[0].ID[1];
                // ModifyLength is called after both ID bytes of an entry are set, so it works on
                // the final ID for that entry. Any new or edited entry here keeps the same order.
                zacFile.barcode.codeid[0].ModifyLength();
                zacFile.barcode.codeid[1].ID[0] = zacFile.symbology.codeid[4].ID[0];
                zacFile.barcode.codeid[1].ID[1] = zacFile.symbology.codeid[4].ID[1];
                zacFile.barcode.codeid[1].ModifyLength();
                // Entries with no symbology counterpart get fixed IDs written directly: 2, 11, 13
                // and 17 have one letter and a zero second byte, and 14 to 16 have two letters.
                // Symbology pairs 1, 2, 5 and 14 are not carried over.
                zacFile.barcode.codeid[2].ID[0] = (byte)'H';
                zacFile.barcode.codeid[2].ID[1] = 0;
                zacFile.barcode.codeid[2].ModifyLength();
                zacFile.barcode.codeid[3].ID[0] = zacFile.symbology.codeid[9].ID[0];
                zacFile.barcode.codeid[3].ID[1] = zacFile.symbology.codeid[9].ID[1];
                zacFile.barcode.codeid[3].ModifyLength();
                zacFile.barcode.codeid[4].ID[0] = zacFile.symbology.codeid[12].ID[0];
                zacFile.barcode.codeid[4].ID[1] = zacFile.symbology.codeid[12].ID[1];
                zacFile.barcode.codeid[4].ModifyLength();
                zacFile.barcode.codeid[5].ID[0] = zacFile.symbology.codeid[11].ID[0];
                zacFile.barcode.codeid[5].ID[1] = zacFile.symbology.codeid[11].ID[1];
                zacFile.barcode.codeid[5].ModifyLength();
                zacFile.barcode.codeid[6].ID[0] = zacFile.symbology.codeid[10].ID[0];
                zacFile.barcode.codeid[6].ID[1] = zacFile.symbology.codeid[10].ID[1];
                zacFile.barcode.codeid[6].ModifyLength();
                zacFile.barcode.codeid[7].ID[0] = zacFile.symbology.codeid[6].ID[0];
                zacFile.barcode.codeid[7].ID[1] = zacFile.symbology.codeid[6].ID[1];
                zacFile.barcode.codeid[7].ModifyLength();
                zacFile.barcode.codeid[8].ID[0] = zacFile.symbology.codeid[8].ID[0];
                zacFile.barcode.codeid[8].ID[1] = zacFile.symbology.codeid[8].ID[1];
                zacFile.barcode.codeid[8].ModifyLength();
                zacFile.barcode.codeid[9].ID[0] = zacFile.symbology.codeid[7].ID[0];
                zacFile.barcode.codeid[9].ID[1] = zacFile.symbology.codeid[7].ID[1];
                zacFile.barcode.codeid[9].ModifyLength();
                zacFile.barcode.codeid[10].ID[0] = zacFile.symbology.codeid[13].ID[0];
                zacFile.barcode.codeid[10].ID[1] = zacFile.symbology.codeid[13].ID[1];
                zacFile.barcode.codeid[10].ModifyLength();
                zacFile.barcode.codeid[11].ID[0] = (byte)'S';
                zacFile.barcode.codeid[11].ID[1] = 0;
                zacFile.barcode.codeid[11].ModifyLength();
                zacFile.barcode.codeid[12].ID[0] = zacFile.symbology.codeid[3].ID[0];
                zacFile.barcode.codeid[12].ID[1] = zacFile.symbology.codeid[3].ID[1];
                zacFile.barcode.codeid[12].ModifyLength();
                zacFile.barcode.codeid[13].ID[0] = (byte)'O';
                zacFile.barcode.codeid[13].ID[1] = 0;
                zacFile.barcode.codeid[13].ModifyLength();
                zacFile.barcode.codeid[14].ID[0] = (byte)'R';
                zacFile.barcode.codeid[14].ID[1] = (byte)'S';
                zacFile.barcode.codeid[14].ModifyLength();
                zacFile.barcode.codeid[15].ID[0] = (byte)'R';
                zacFile.barcode.codeid[15].ID[1] = (byte)'L';
                zacFile.barcode.codeid[15].ModifyLength();
                zacFile.barcode.codeid[16].ID[0] = (byte)'R';
                zacFile.barcode.codeid[16].ID[1] = (byte)'X';
                zacFile.barcode.codeid[16].ModifyLength();
                zacFile.barcode.codeid[17].ID[0] = (byte)'T';
                zacFile.barcode.codeid[17].ID[1] = 0;
                zacFile.barcode.codeid[17].ModifyLength();

                // The remaining fields get fixed defaults. EAN, UPC, Code39, Codabar, Interleaved
                // 2 of 5, Code128 and Code93 are enabled, and the other symbologies are disabled.
                // Length limits are set per symbology, for example Code39 from 3 to 62.
                zacFile.barcode.ean.EAN13_Enable = true;
                zacFile.barcode.ean.EAN8_Enable = true;
                zacFile.barcode.ean.EAN13_SendCheckDigit = true;
                zacFile.barcode.ean.EAN8_SendCheckDigit = true;
                zacFile.barcode.upc.UPCA_Enable = true;
                zacFile.barcode.upc.UPCE_Enable = true;
                zacFile.barcode.upc.UPCA_LeadingZero = true;
                zacFile.barcode.upc.UPCA_SendCheckDigit = true;
                zacFile.barcode.upc.UPCE_LeadingZero = true;
                zacFile.barcode.upc.UPCE_SendCheckDigit = true;
                zacFile.barcode.ue.UPCE2A_Enable = false;
                zacFile.barcode.ue.UPCA2E13_Enable = false;
                zacFile.barcode.ue.ISBN_ISSNConversion = false;
                zacFile.barcode.ue.AddOn2 = false;
                zacFile.barcode.ue.AddOn5 = false;
                zacFile.barcode.code39.Enable = true;
                zacFile.barcode.code39.SendStartStopChar = false;
                zacFile.barcode.code39.CheckDigitVerification = false;
                zacFile.barcode.code39.SendCheckDigit = false;
                zacFile.barcode.code39.FullCode39_Enable = false;
                zacFile.barcode.code39.ITPRConversion = false;
                zacFile.barcode.code39.ITPR_TransmitAChar = false;
                zacFile.barcode.code39.ConcatenationEnable = false;
                zacFile.barcode.code39.Min = 3;
                zacFile.barcode.code39.Max = 62;
                zacFile.barcode.codabar.Enable = true;
                zacFile.barcode.codabar.SendStartStopChar = true;
                zacFile.barcode.codabar.SendCheckDigit = false;
                zacFile.barcode.codabar.CheckDigitVerification = false;
                zacFile.barcode.codabar.STSP = 6;
                zacFile.barcode.codabar.Min = 6;
                zacFile.barcode.codabar.Max = 32;
                zacFile.barcode.interleave25.Enable = true;
                zacFile.barcode.interleave25.SendCheckDigit = false;
                zacFile.barcode.interleave25.CheckDigitVerification = false;
                zacFile.barcode.interleave25.Min = 4;
                zacFile.barcode.interleave25.Max = 32;
                zacFile.barcode.interleave25.Fix1 = 0x0;
                zacFile.barcode.interleave25.Fix2 = 0x0;
                // This branch sets no Code128 Min or Max, and no Code11 CheckDigitVerification.
                // Those fields keep whatever value zacFile had when the branch was reached.
                zacFile.barcode.code128.Enable = true;
                zacFile.barcode.code128.FNC2_Enable = false;
                zacFile.barcode.code128.CheckDigitEnable = true;
                zacFile.barcode.code128.SendCheckDigit = false;
                zacFile.barcode.code93.Enable = true;
                zacFile.barcode.code93.CheckDigitEnable = false;
                zacFile.barcode.code93.SendCheckDigit = true;
                zacFile.barcode.code93.Min = 3;
                zacFile.barcode.code93.Max = 62;
                zacFile.barcode.chinapost.Enable = false;
                zacFile.barcode.chinapost.Min = 10;
                zacFile.barcode.chinapost.Max = 16;
                zacFile.barcode.msi.Enable = false;
                zacFile.barcode.msi.MSI_Flag = 130;
                zacFile.barcode.msi.Min = 4;
                zacFile.barcode.msi.Max = 32;
                zacFile.barcode.standard25.Enable = false;
                zacFile.barcode.standard25.ReadIATAEnable = false;
                zacFile.barcode.standard25.SendCheckDigit = false;
                zacFile.barcode.standard25.CheckDigitVerification = false;
                zacFile.barcode.standard25.Min = 6;
                zacFile.barcode.standard25.Max = 32;
                zacFile.barcode.industry25.Enable = false;
                zacFile.barcode.industry25.SendCheckDigit = false;
                zacFile.barcode.industry25.CheckDigitVerification = false;
                zacFile.barcode.industry25.Min = 6;
                zacFile.barcode.industry25.Max = 32;
                zacFile.barcode.rss14.Enable = false;
                zacFile.barcode.rss14.Limited_Enable = false;
                zacFile.barcode.rss14.Expanded_Enable = false;
                zacFile.barcode.rss14.RSS14E_Min = 6;
                zacFile.barcode.rss14.RSS14E_Max = 48;
                zacFile.barcode.code11.Enable = false;
                zacFile.barcode.code11.SendCheckDigit = false;
                zacFile.barcode.code11.OneTwoCheckDigit = 1;
                zacFile.barcode.code11.Min = 6;
                zacFile.barcode.code11.Max = 32;
                zacFile.barcode.matrix25.Enable = false;
                zacFile.barcode.matrix25.SendCheckDigit = false;
                zacFile.barcode.matrix25.CheckDigitVerification = false;
                zacFile.barcode.matrix25.Min = 6;
                zacFile.barcode.matrix25.Max = 32;
                zacFile.barcode.telepen.Enable = false;
                zacFile.barcode.telepen.Mode = false;
                zacFile.barcode.telepen.Min = 4;
                zacFile.barcode.telepen.Max = 32;
                zacFile.barcode.ue.EAN8_To_EAN13 = false;
                zacFile.barcode.ue.EAN13WithFirst0IDCode = true;
                zacFile.barcode.ue.EAN13First0CantTransmitted = false;
                // Both barcode text buffers are reset over their 10 bytes, and their lengths are
                // set to 0, matching the 10-byte copies used in the other branch.
                memset(ref zacFile.barcode.text[0].text, 0, 0, 10);
                zacFile.barcode.text[0].length = 0;
                memset(ref zacFile.barcode.text[1].text, 0, 0, 10);
                zacFile.barcode.text[1].length = 0;
            }
            // Each of the ten slots gets menu and form data, and only slots 0 to 2 also get lookup
            // data. Every loader receives the same zacFile by ref, the slot index, the package and
            // the value 12.
            for (uint x = 0; x < 10; x++)
            {
                LoadCipher8000_MenuInfo(ref zacFile, x, package, 12);
                if (x < 3)
                {
                    LoadCipher8000_LookupInfo(ref zacFile, x, package, 12);
                }
                LoadCipher8000_FormInfo(ref zacFile, x, package, 12);
            }
            // Saving happens once, after every field including the loader results has been filled,
            // so any new field assignment must come before this call.
            SaveZAC_ToFile(zacFile);
        }
    }
}
