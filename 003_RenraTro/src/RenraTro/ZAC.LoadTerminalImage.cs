/*
 * Converts a raw terminal settings image into the designer's ZACFile model in one pass over fixed
 * byte offsets. After the model is reset, the startup prompt lists are built by appending 16- or
 * 21-byte slots in call order, and four of those slots are checked for specific stored wording and
 * replaced when it matches exactly. Single settings bytes, passwords and dial numbers follow, then
 * ten data file records, each an enable byte followed by a 16-byte name, spaced 1215 bytes apart
 * from offset 4570. Barcode options are decoded twice: first from packed bits into
 * zacFile.symbology, then copied or reordered into zacFile.barcode, where the initial flag chooses
 * between those decoded values and fixed defaults. A final loop passes the same image and model to
 * the menu, lookup and form loaders for ten forms, after every other field has been set.
 */
using System.Linq;

namespace RenraTro
{
    public partial class ZAC
    {
        /// <summary>
        /// Fills zacFile from a settings image at fixed byte offsets. Offsets reach past 25800, so
        /// rawdata must be at least 25811 bytes long or indexing throws. When initial is true, most
        /// barcode options take fixed defaults instead of values derived from the image. The method
        /// always returns true.
        /// </summary>
        public bool LoadCipher8000_ToZACFile(string fn, byte[] rawdata, ref ZACFile zacFile, bool initial)
        {
            // array is used only for the slot at 25642, and array2 is reused for the other three
            // checked slots, at 16284, 16861 and 17008. Each is reassigned from GetFragmentArray
            // before it is decoded, so the empty arrays given here are never the ones that get
            // read.
            byte[] array = new byte[0];
            byte[] array2 = new byte[0];
            bool result = true;
            // text holds the decoded form of whichever checked slot was read last. Each of the
            // four checks overwrites it before comparing, so no result carries over from one check
            // to the next.
            string text = "";
            // Initialize runs before any field is filled, so every value below overwrites a fresh
            // model. Fields not assigned here keep whatever Initialize gives them. Changed is set
            // so the loaded image counts as unsaved work.
            zacFile.Initialize(fn);
            zacFile.changed = true;
            // startup.start_form
            zacFile.startup.start_form = rawdata[18575];
            // startup.prompt_fontSize
            zacFile.startup.prompt_fontSize = 0;
            // startup.data_delimiter
            zacFile.startup.data_delimiter[0] = rawdata[18576];
            // The delimiter is two consecutive bytes, 18576 and 18577, sitting between start_form
            // at 18575 and save_collect_data at 18578. Both prompt_fontSize and browse_fontSize
            // are set to 0 here rather than read from the image.
            zacFile.startup.data_delimiter[1] = rawdata[18577];
            // startup.browse_fontSize
            zacFile.startup.browse_fontSize = 0;
            // startup.prompt(0)
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(rawdata, 16115U, 16U));
            // The three 16-byte slots of prompt[0] are back to back: 16115, 16131 and 16147 each
            // add 16 to the one before, so the run ends at 16163. Items are appended, so the order
            // of these calls is the order of the list.
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(rawdata, 16131U, 16U));
            zacFile.startup.prompt[0].data.Add(GetFragmentArray(rawdata, 16147U, 16U));
            // startup.prompt(1)
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18328U, 16U));
            // prompt[1] takes twelve 16-byte items in two runs. The first eight start at 18328 and
            // step by 16 to 18440, ending at 18456, which is where prompt[29]'s first slot begins.
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18344U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18360U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18376U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18392U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18408U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18424U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 18440U, 16U));
            // Items nine to twelve jump to a second run at 25736, 25752, 25768 and 25784. This run
            // starts where prompt[15]'s last slot ends (25715 + 21 = 25736), and its last slot
            // ends at 25800.
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 25736U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 25752U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 25768U, 16U));
            zacFile.startup.prompt[1].data.Add(GetFragmentArray(rawdata, 25784U, 16U));
            // startup.prompt(2)
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(rawdata, 17686U, 16U));
            // prompt[2] reads five 16-byte slots from 17686 to 17750. The run ends at 17766, the
            // first offset of prompt[16], whose items are 21 bytes each.
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(rawdata, 17702U, 16U));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(rawdata, 17718U, 16U));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(rawdata, 17734U, 16U));
            zacFile.startup.prompt[2].data.Add(GetFragmentArray(rawdata, 17750U, 16U));
            // startup.prompt(3)
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16179U, 21U));
            // prompt[3] uses 21-byte slots from 16179 upward. 16179, 16200, 16221, 16242 and 16263
            // are items one to five, 16284 is item six and is checked next, and 16305 and 16326
            // close the list.
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16200U, 21U));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16221U, 21U));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16242U, 21U));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16263U, 21U));
            //
            // Fix 6.Load Program
            //
            array2 = GetFragmentArray(rawdata, 16284U, 21U);
            // The whole 21-byte slot is decoded and compared as one string, so spacing, case and
            // any trailing text all take part in the match. A slot that differs by a single
            // character keeps its stored bytes.
            text = ArrayToPrompting(array2, 0, array2.Length);
            // The comparison is against the whole decoded prompt, so any other text in this slot
            // passes through unchanged. Only an exact match is replaced, and the 21-byte buffer is
            // zeroed first so the shorter replacement leaves no bytes of the old text behind.
            if (text == "6.Load Program")
            {
                memset(ref array2, 0, 0, array2.Length);
                // Here PromptingToArray takes array2 by ref along with a third argument of false.
                // The other substitutions further down instead call the two-argument form with a
                // size of 21 and append what it returns.
                PromptingToArray("6.Load Applicati", ref array2, false);
                // Appending array2 itself, instead of reading the image again, is what puts the
                // replacement into the model. It lands as item six, the same position the stored
                // slot would have had.
                zacFile.startup.prompt[3].data.Add(array2);
            }
            else
            {
                // The slot is read from the image a second time instead of reusing array2, so the
                // stored 21 bytes at 16284 are appended as item six.
                zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16284U, 21U));
            }
            // Items seven and eight follow. 16326 + 21 = 16347 is the first offset of prompt[5],
            // so prompt[3], prompt[5], prompt[17], prompt[6] and prompt[7] lie end to end in the
            // image, although they are filled in a different order.
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16305U, 21U));
            zacFile.startup.prompt[3].data.Add(GetFragmentArray(rawdata, 16326U, 21U));
            // startup.prompt(4)
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16672U, 21U));
            // prompt[4] begins with six 21-byte slots from 16672 to 16777, each starting 21 bytes
            // after the one before.
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16693U, 21U));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16714U, 21U));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16735U, 21U));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16756U, 21U));
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16777U, 21U));
            // This line is read out of sequence at 18745, between 16777 and 16798, so it appears
            // as the seventh item.
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 18745U, 21U));
            // Item eight returns to the main run at 16798. That slot ends at 16819, where
            // prompt[8] starts.
            zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 16798U, 21U));
            //
            //Fix  1.MobileLink
            //
            array = GetFragmentArray(rawdata, 25642U, 21U);
            // Decoding passes a fixed length of 21 rather than array.Length. Both are 21 here,
            // because the slot was read with that length.
            text = ArrayToPrompting(array, 0, 21);
            // An exact match of the stored item text is replaced with a fixed 21-byte prompt. Any
            // other text keeps the raw 21 bytes as read.
            if (text == "1.MobileLink")
            {
                // This replacement uses the two-argument PromptingToArray with a size of 21 and
                // appends what it returns as the ninth item of prompt[4]. The array just decoded
                // is not passed to it.
                zacFile.startup.prompt[4].data.Add(PromptingToArray("1.Cousor Mode", 21U));
            }
            else
            {
                // A slot that does not match is read again from 25642 and appended, so prompt[4]
                // ends up with nine items in both branches. 25642 directly follows prompt[27]'s
                // second slot, and this slot ends at 25663.
                zacFile.startup.prompt[4].data.Add(GetFragmentArray(rawdata, 25642U, 21U));
            }
            // startup.prompt(5)
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(rawdata, 16347U, 16U));
            // prompt[5] holds four 16-byte slots at 16347, 16363, 16379 and 16395. The run ends at
            // 16411, the first offset of prompt[17].
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(rawdata, 16363U, 16U));
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(rawdata, 16379U, 16U));
            zacFile.startup.prompt[5].data.Add(GetFragmentArray(rawdata, 16395U, 16U));
            // startup.prompt(6)
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(rawdata, 16475U, 16U));
            // prompt[6] starts at 16475, right where prompt[17] ends. Its four 16-byte slots end
            // at 16539, where prompt[7] begins.
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(rawdata, 16491U, 16U));
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(rawdata, 16507U, 16U));
            zacFile.startup.prompt[6].data.Add(GetFragmentArray(rawdata, 16523U, 16U));
            // startup.prompt(7)
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16539U, 16U));
            // prompt[7] has seven 16-byte items stepping from 16539 to 16635, so the last one ends
            // at 16651.
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16555U, 16U));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16571U, 16U));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16587U, 16U));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16603U, 16U));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16619U, 16U));
            zacFile.startup.prompt[7].data.Add(GetFragmentArray(rawdata, 16635U, 16U));
            // startup.prompt(8)
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16819U, 21U));
            // prompt[8] starts at 16819 with two items taken as stored. The third slot, at 16861,
            // is checked before it is added.
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16840U, 21U));
            //
            //  Fix  1.CradleUSB
            //
            array2 = GetFragmentArray(rawdata, 16861U, 21U);
            // As at 16284, the whole slot is decoded over array2.Length, which is 21, and then
            // compared as one exact string.
            text = ArrayToPrompting(array2, 0, array2.Length);
            memset(ref array2, 0, 0, array2.Length);
            // The prompt is re-read from the image in the else branch, so clearing array2 before
            // the test does not affect what gets added. Only the exact text "1. Cradle-IR" is
            // swapped for the fixed USB prompt.
            if (text == "1. Cradle-IR")
            {
                // A matching slot is replaced by a fixed 13-character prompt sized to 21 bytes,
                // which is appended as the third item of prompt[8].
                zacFile.startup.prompt[8].data.Add(PromptingToArray("1. Cradle-USB", 21U));
            }
            else
            {
                // Any other text is read again from 16861 and appended, so the third item comes
                // from the image and not from the cleared array2.
                zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16861U, 21U));
            }

            // Items four to six follow at 16882, 16903 and 16924. The last ends at 16945, the
            // first offset of prompt[9].
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16882U, 21U));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16903U, 21U));
            zacFile.startup.prompt[8].data.Add(GetFragmentArray(rawdata, 16924U, 21U));
            // startup.prompt(9)
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 16945U, 21U));
            // prompt[9] takes 16945, 16966 and 16987 as items one to three. 16987 + 21 = 17008,
            // the fourth slot, which is checked next.
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 16966U, 21U));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 16987U, 21U));
            //
            //  Fix  1.CradleUSB
            //
            array2 = GetFragmentArray(rawdata, 17008U, 21U);
            text = ArrayToPrompting(array2, 0, array2.Length);
            memset(ref array2, 0, 0, array2.Length);
            // This slot gets the same substitution as the one at offset 16861. Only an exact "1.
            // Cradle-IR" is replaced, and any other text is copied as stored.
            if (text == "1. Cradle-IR")
            {
                // On a match, the fourth item of prompt[9] is the same fixed 21-byte prompt used
                // for prompt[8].
                zacFile.startup.prompt[9].data.Add(PromptingToArray("1. Cradle-USB", 21U));
            }
            else
            {
                // Otherwise the stored slot at 17008 is read again and appended as the fourth
                // item.
                zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 17008U, 21U));
            }

            // Items five and six come from 17029 and 17050. 17050 + 21 = 17071, where prompt[10]
            // starts.
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 17029U, 21U));
            zacFile.startup.prompt[9].data.Add(GetFragmentArray(rawdata, 17050U, 21U));
            // startup.prompt(10)
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(rawdata, 17071U, 21U));
            // prompt[10] has five contiguous 21-byte slots from 17071 to 17155, ending at 17176,
            // the first offset of prompt[11].
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(rawdata, 17092U, 21U));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(rawdata, 17113U, 21U));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(rawdata, 17134U, 21U));
            zacFile.startup.prompt[10].data.Add(GetFragmentArray(rawdata, 17155U, 21U));
            // startup.prompt(11)
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(rawdata, 17176U, 21U));
            // prompt[11] has four slots from 17176 to 17239. The run ends at 17260, where
            // prompt[12] begins.
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(rawdata, 17197U, 21U));
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(rawdata, 17218U, 21U));
            zacFile.startup.prompt[11].data.Add(GetFragmentArray(rawdata, 17239U, 21U));
            // startup.prompt(12)
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(rawdata, 17260U, 21U));
            // prompt[12] takes four slots in one run, 17260 to 17323. That run ends at 17344,
            // where prompt[13] starts, and the fifth item comes from a separate place.
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(rawdata, 17281U, 21U));
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(rawdata, 17302U, 21U));
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(rawdata, 17323U, 21U));
            // The fifth item is read at 18842, away from the rest of this prompt. That slot ends
            // at 18863, exactly where prompt[28] begins, and it starts shortly after the five
            // Password5 bytes at 18835 to 18839.
            zacFile.startup.prompt[12].data.Add(GetFragmentArray(rawdata, 18842U, 21U));
            // startup.prompt(13)
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17344U, 21U));
            // prompt[13] has six slots, 17344 to 17449, each 21 bytes after the one before. The
            // run ends at 17470, the first offset of prompt[14].
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17365U, 21U));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17386U, 21U));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17407U, 21U));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17428U, 21U));
            zacFile.startup.prompt[13].data.Add(GetFragmentArray(rawdata, 17449U, 21U));
            // startup.prompt(14)
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17470U, 21U));
            // prompt[14] is the longest contiguous run of 21-byte items: eight slots from 17470 to
            // 17617. It ends at 17638, where prompt[18]'s 16-byte slots begin.
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17491U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17512U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17533U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17554U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17575U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17596U, 21U));
            zacFile.startup.prompt[14].data.Add(GetFragmentArray(rawdata, 17617U, 21U));
            // startup.prompt(15)
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(rawdata, 25673U, 21U));
            // prompt[15] sits near the end of the image at 25673, 25694 and 25715. It ends at
            // 25736, where prompt[1]'s ninth item starts.
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(rawdata, 25694U, 21U));
            zacFile.startup.prompt[15].data.Add(GetFragmentArray(rawdata, 25715U, 21U));
            // startup.prompt(16)
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(rawdata, 17766U, 21U));
            // prompt[16] has four 21-byte slots from 17766 to 17829. The run ends at 17850, where
            // prompt[19] begins.
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(rawdata, 17787U, 21U));
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(rawdata, 17808U, 21U));
            zacFile.startup.prompt[16].data.Add(GetFragmentArray(rawdata, 17829U, 21U));
            // startup.prompt(17)

            zacFile.startup.prompt[17].data.Add(GetFragmentArray(rawdata, 16411U, 16U));
            // prompt[17] is listed late but stored early. Its four 16-byte slots, 16411 to 16459,
            // sit between prompt[5] and prompt[6] in the image.
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(rawdata, 16427U, 16U));
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(rawdata, 16443U, 16U));
            zacFile.startup.prompt[17].data.Add(GetFragmentArray(rawdata, 16459U, 16U));
            // startup.prompt(18)
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(rawdata, 17638U, 16U));
            // prompt[18] has three 16-byte items, 17638, 17654 and 17670, ending at 17686, the
            // first offset of prompt[2].
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(rawdata, 17654U, 16U));
            zacFile.startup.prompt[18].data.Add(GetFragmentArray(rawdata, 17670U, 16U));
            // startup.prompt(19)
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(rawdata, 17850U, 16U));
            // prompt[19] has five 16-byte items from 17850 to 17914. prompt[20] to prompt[24]
            // continue the same 16-byte run with no gaps between them.
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(rawdata, 17866U, 16U));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(rawdata, 17882U, 16U));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(rawdata, 17898U, 16U));
            zacFile.startup.prompt[19].data.Add(GetFragmentArray(rawdata, 17914U, 16U));
            // startup.prompt(20)
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(rawdata, 17930U, 16U));
            // prompt[20] covers 17930 to 17994 with five items, ending at 18010, where prompt[21]
            // begins.
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(rawdata, 17946U, 16U));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(rawdata, 17962U, 16U));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(rawdata, 17978U, 16U));
            zacFile.startup.prompt[20].data.Add(GetFragmentArray(rawdata, 17994U, 16U));
            // startup.prompt(21)
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(rawdata, 18010U, 16U));
            // prompt[21] has three items, 18010 to 18042, and prompt[22] starts right after them
            // at 18058.
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(rawdata, 18026U, 16U));
            zacFile.startup.prompt[21].data.Add(GetFragmentArray(rawdata, 18042U, 16U));
            // startup.prompt(22)
            zacFile.startup.prompt[22].data.Add(GetFragmentArray(rawdata, 18058U, 16U));
            // prompt[22] holds only two items, 18058 and 18074, and ends at 18090, where
            // prompt[23] starts.
            zacFile.startup.prompt[22].data.Add(GetFragmentArray(rawdata, 18074U, 16U));
            // startup.prompt(23)
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(rawdata, 18090U, 16U));
            // prompt[23] has four items from 18090 to 18138, ending at 18154, where prompt[24]
            // starts.
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(rawdata, 18106U, 16U));
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(rawdata, 18122U, 16U));
            zacFile.startup.prompt[23].data.Add(GetFragmentArray(rawdata, 18138U, 16U));
            // startup.prompt(24)
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(rawdata, 18154U, 16U));
            // prompt[24] has three items, 18154 to 18186. It ends at 18202, the first offset of
            // prompt[26], where the slots change to 21 bytes.
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(rawdata, 18170U, 16U));
            zacFile.startup.prompt[24].data.Add(GetFragmentArray(rawdata, 18186U, 16U));
            // startup.prompt(25)
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(rawdata, 25159U, 21U));
            // prompt[25] has four 21-byte slots at 25159, 25180, 25201 and 25222, ending at 25243.
            // No other offset in this method lies next to them.
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(rawdata, 25180U, 21U));
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(rawdata, 25201U, 21U));
            zacFile.startup.prompt[25].data.Add(GetFragmentArray(rawdata, 25222U, 21U));
            // startup.prompt(26)
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18202U, 21U));
            // prompt[26] has six slots from 18202 to 18307. The run ends at 18328, the first
            // offset of prompt[1].
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18223U, 21U));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18244U, 21U));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18265U, 21U));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18286U, 21U));
            zacFile.startup.prompt[26].data.Add(GetFragmentArray(rawdata, 18307U, 21U));
            // startup.prompt(27)
            zacFile.startup.prompt[27].data.Add(GetFragmentArray(rawdata, 25600U, 21U));
            // prompt[27] has two slots, 25600 and 25621. The second ends at 25642, the slot that
            // the MobileLink check reads.
            zacFile.startup.prompt[27].data.Add(GetFragmentArray(rawdata, 25621U, 21U));
            // startup.prompt(28)
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18863U, 21U));
            // prompt[28] has eleven 21-byte slots in one run, 18863 to 19073, ending at 19094. No
            // prompt offset in this method falls between that end and 25000.
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18884U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18905U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18926U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18947U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18968U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 18989U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 19010U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 19031U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 19052U, 21U));
            zacFile.startup.prompt[28].data.Add(GetFragmentArray(rawdata, 19073U, 21U));
            // startup.prompt(29)
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18456U, 21U));
            // prompt[29] starts with three slots at 18456, 18477 and 18498, right after
            // prompt[1]'s first run. These three end at 18519.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18477U, 21U));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18498U, 21U));
            // The fourth item jumps to 18724, past the single settings bytes read from 18575
            // onward. 18724, 18745 (prompt[4]'s seventh item) and 18766 form one unbroken run of
            // 21-byte slots, so the two prompts interleave in the image.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18724U, 21U));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18766U, 21U));
            // Items six and seven continue at 18787 and 18808. The last of these ends at 18829,
            // one byte before Ean128.Separate at 18830.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18787U, 21U));
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 18808U, 21U));
            // The last item comes from 16051, far before the other items of this prompt.
            zacFile.startup.prompt[29].data.Add(GetFragmentArray(rawdata, 16051U, 21U));
            // startup.prompt(30)
            zacFile.startup.prompt[30].data.Add(PromptingToArray("1.Disable Cursor", 16U));
            // prompt[30] is not read from the image at all. Its three texts are fixed, and each is
            // exactly 16 characters, which matches the size of 16 passed with it.
            zacFile.startup.prompt[30].data.Add(PromptingToArray("2.Fixed   Cursor", 16U));
            zacFile.startup.prompt[30].data.Add(PromptingToArray("3.Blink   Cursor", 16U));
            // initial.Data_Deletion
            zacFile.initial.Data_Deletion = rawdata[18605];
            // initial.Entry_Options
            zacFile.initial.Entry_Options = rawdata[18606];
            // initial.Stay_LCD_ms
            zacFile.initial.Stay_LCD_ms = rawdata[18607];
            // initial.Key_Click
            zacFile.initial.Key_Click = rawdata[18711];
            // initial.Backlight
            zacFile.initial.Backlight = rawdata[18603];
            // initial.Backlight_Idle
            zacFile.initial.Backlight_Idle = rawdata[18604];
            // initial.Warning_Beep
            zacFile.initial.Warning_Beep = rawdata[18713];
            // initial.Good_Read
            zacFile.initial.Good_Read = rawdata[18712];
            // initial.Upload_Interface
            zacFile.initial.Upload_Interface = rawdata[18579];
            // initial.Upload_DialNumber
            zacFile.initial.Upload_DialNumber = ExtractByteArray(rawdata, 18580, 20);
            // initial.Download_Interface
            zacFile.initial.Download_Interface = rawdata[18601];
            // initial.Download_DialNumber
            zacFile.initial.Download_DialNumber = ExtractByteArray(rawdata, 18690, 20);
            // initial.Baudrate
            zacFile.initial.Baudrate = rawdata[18602];
            // initial.Modem_Speed
            zacFile.initial.Modem_Speed = rawdata[18689];
            // initial.Corsor_Mode
            zacFile.initial.Corsor_Mode = 2;
            // function_key.enable
            zacFile.function_key.enable = rawdata[18656];
            // function_key.fn[0]
            zacFile.function_key.fn[0] = rawdata[18632];
            // function_key.fn[1]
            zacFile.function_key.fn[1] = rawdata[18633];
            // function_key.fn[2]
            zacFile.function_key.fn[2] = rawdata[18634];
            // function_key.fn[3]
            zacFile.function_key.fn[3] = rawdata[18635];
            // function_key.fn[4]
            zacFile.function_key.fn[4] = rawdata[18636];
            // function_key.fn[5]
            zacFile.function_key.fn[5] = rawdata[18637];
            // function_key.fn[6]
            zacFile.function_key.fn[6] = rawdata[18638];
            // security.Password10
            zacFile.security.Password10 = ExtractByteArray(rawdata, 18620, 10);
            // security.Settings
            zacFile.security.Settings = rawdata[18608];
            // security.EditData
            zacFile.security.EditData = rawdata[18609];
            // security.DeleteData
            zacFile.security.DeleteData = rawdata[18610];
            // security.SetDateTime
            zacFile.security.SetDateTime = rawdata[18611];
            // security.LoadApplication
            zacFile.security.LoadApplication = rawdata[18612];
            // security.LoadLookupFile
            zacFile.security.LoadLookupFile = rawdata[18613];
            // security.KeyClick
            zacFile.security.KeyClick = rawdata[18714];
            // security.BarcodeGoodRead
            zacFile.security.BarcodeGoodRead = rawdata[18715];
            // security.MobileLink
            zacFile.security.MobileLink = rawdata[18722];
            // security.UploadPort
            zacFile.security.UploadPort = rawdata[18614];
            // security.DownloadPort
            zacFile.security.DownloadPort = rawdata[18615];
            // security.Baudrate
            zacFile.security.Baudrate = rawdata[18616];
            // security.Backlight
            zacFile.security.Backlight = rawdata[18617];
            // security.DataDeletion
            zacFile.security.DataDeletion = rawdata[18618];
            // security.EntryOptions
            zacFile.security.EntryOptions = rawdata[18619];
            // security.WarningBeep
            zacFile.security.WarningBeep = rawdata[18716];
            // security.AllowUploadAGX
            zacFile.security.AllowUploadAGX = rawdata[18834];
            // security.Password5
            zacFile.security.Password5 = ExtractByteArray(rawdata, 18835, 5);
            // save_collect_data
            zacFile.save_collect_data = rawdata[18578];
            // data_file[0].enable
            zacFile.data_file[0].enable = rawdata[4570];
            // data_file[1].enable
            zacFile.data_file[1].enable = rawdata[5785];
            // data_file[2].enable
            zacFile.data_file[2].enable = rawdata[7000];
            // data_file[3].enable
            zacFile.data_file[3].enable = rawdata[8215];
            // data_file[4].enable
            zacFile.data_file[4].enable = rawdata[9430];
            // data_file[5].enable
            zacFile.data_file[5].enable = rawdata[10645];
            // data_file[6].enable
            zacFile.data_file[6].enable = rawdata[11860];
            // data_file[7].enable
            zacFile.data_file[7].enable = rawdata[13075];
            // data_file[8].enable
            zacFile.data_file[8].enable = rawdata[14290];
            // data_file[9].enable
            zacFile.data_file[9].enable = rawdata[15505];
            // data_file[0].filename
            zacFile.data_file[0].filename = ExtractByteArray(rawdata, 4571, 16);
            // data_file[1].filename
            zacFile.data_file[1].filename = ExtractByteArray(rawdata, 5786, 16);
            // data_file[2].filename
            zacFile.data_file[2].filename = ExtractByteArray(rawdata, 7001, 16);
            // data_file[3].filename
            zacFile.data_file[3].filename = ExtractByteArray(rawdata, 8216, 16);
            // data_file[4].filename
            zacFile.data_file[4].filename = ExtractByteArray(rawdata, 9431, 16);
            // data_file[5].filename
            zacFile.data_file[5].filename = ExtractByteArray(rawdata, 10646, 16);
            // data_file[6].filename
            zacFile.data_file[6].filename = ExtractByteArray(rawdata, 11861, 16);
            // data_file[7].filename
            zacFile.data_file[7].filename = ExtractByteArray(rawdata, 13076, 16);
            // data_file[8].filename
            zacFile.data_file[8].filename = ExtractByteArray(rawdata, 14291, 16);
            // data_file[9].filename
            zacFile.data_file[9].filename = ExtractByteArray(rawdata, 15506, 16);
            // Barcode options come from packed bit fields in the first 35 bytes of the image. Each
            // field is masked and then shifted down so it holds a small index or count.
            byte[] id_order0 = new byte[] { 4, 0, 4, 1, 2, 3, 4, 5, 4 };
            zacFile.barcode.Scan_Mode = rawdata[32];
            zacFile.barcode.Scan_Mode &= 0xF0;
            zacFile.barcode.Scan_Mode >>= 4;
            // The upper nibble of byte 32 indexes id_order0 to give the designer's scan mode. For
            // example, 0x35 masks to 0x30, shifts to 3, and stores id_order0[3]. The table has
            // nine entries, so only nibble values 0 to 8 land inside it.
            zacFile.barcode.Scan_Mode = id_order0[zacFile.barcode.Scan_Mode];

            // Byte 23 is shared by five values. Bits 3..2 are this field, while bits 7, 5, 4 and 1
            // are read further down as the EAN-8 conversion, GTIN, negative barcode and UPC-E1
            // triple-check flags, so the mask must stay at 0x0C.
            zacFile.barcode.Read_Redundancy = rawdata[23];
            // Bits 3..2 of byte 23 give a redundancy value of 0 to 3. For example, 0x0C becomes 3.
            zacFile.barcode.Read_Redundancy &= 0x0C;
            zacFile.barcode.Read_Redundancy >>= 2;
            // All eight bits of byte 33 are kept, so TimeOut can be 0 to 255 and is stored without
            // any table lookup.
            zacFile.barcode.TimeOut = rawdata[33];
            // A whole byte from the end of the image is used, with no masking.
            zacFile.barcode.Aiming_Duration = rawdata[25810];
            // symbology.CodeID_Enable
            zacFile.symbology.CodeID_Enable = rawdata[18658];
            // symbology.codeid[xx].ID[0]
            for (int z = 0; z < 15; z++)
            {
                // Each of the 15 code IDs takes two consecutive bytes starting at 18659. For
                // example, entry z = 3 uses bytes 18665 and 18666, and the last entry ends at
                // 18688, just before the modem speed byte at 18689.
                zacFile.symbology.codeid[z].ID[0] = rawdata[18659 + z * 2];
                zacFile.symbology.codeid[z].ID[1] = rawdata[18659 + z * 2 + 1];
            }
            // symbology.code39.Enable
            zacFile.symbology.Code39.Enable = (byte)(Try_Bit(rawdata[12], 7) ? 1 : 0);
            // symbology.code39.STSP
            zacFile.symbology.Code39.STSP = (byte)(Try_Bit(rawdata[17], 7) ? 1 : 0);
            // symbology.code39.VCD
            zacFile.symbology.Code39.VCD = (byte)(Try_Bit(rawdata[17], 6) ? 1 : 0);
            // symbology.code39.TCD
            zacFile.symbology.Code39.TCD = (byte)(Try_Bit(rawdata[17], 5) ? 1 : 0);
            // symbology.code39.FullASCII
            zacFile.symbology.Code39.FullASCII = (byte)(Try_Bit(rawdata[17], 4) ? 1 : 0);
            // symbology.italian.Enable
            zacFile.symbology.Italian.Enable = (byte)(Try_Bit(rawdata[12], 6) ? 1 : 0);
            // symbology.italian.TCD
            zacFile.symbology.Italian.TCD = (byte)(Try_Bit(rawdata[17], 3) ? 1 : 0);
            // symbology.french.Enable
            zacFile.symbology.French.Enable = (byte)(Try_Bit(rawdata[12], 5) ? 1 : 0);
            // symbology.french.TCD
            zacFile.symbology.French.TCD = (byte)(Try_Bit(rawdata[17], 2) ? 1 : 0);
            // symbology.ind25.Enable
            zacFile.symbology.Ind25.Enable = (byte)(Try_Bit(rawdata[12], 4) ? 1 : 0);
            // symbology.ind25.VCD
            zacFile.symbology.Ind25.VCD = (byte)(Try_Bit(rawdata[18], 7) ? 1 : 0);
            // symbology.ind25.TCD
            zacFile.symbology.Ind25.TCD = (byte)(Try_Bit(rawdata[18], 6) ? 1 : 0);
            // symbology.ind25.STSP
            zacFile.symbology.Ind25.STSP = rawdata[18];
            // Only the low two bits of byte 18 are kept, giving a value of 0 to 3. Bits 7..4 of
            // the same byte hold other flags and are dropped here.
            zacFile.symbology.Ind25.STSP = (byte)(zacFile.symbology.Ind25.STSP & 0x03);
            // symbology.ind25.Qualification
            zacFile.symbology.Ind25.Qualification = (byte)(Try_Bit(rawdata[24], 7) ? 1 : 0);
            // symbology.ind25.Max
            zacFile.symbology.Ind25.Max = rawdata[24];
            // Bit 7 of byte 24 has already been read as Qualification, and Clear_bit is given that
            // bit so Max keeps only the length. For example, 0x9E gives Qualification 1 and a Max
            // of 0x1E, which is 30. Min, from byte 25, is taken whole.
            Clear_bit(ref zacFile.symbology.Ind25.Max, 7);
            // symbology.ind25.Min
            zacFile.symbology.Ind25.Min = rawdata[25];
            // symbology.inter25.Enable
            zacFile.symbology.Inter25.Enable = (byte)(Try_Bit(rawdata[12], 3) ? 1 : 0);
            // symbology.inter25.VCD
            zacFile.symbology.Inter25.VCD = (byte)(Try_Bit(rawdata[17], 1) ? 1 : 0);
            // symbology.inter25.TCD
            zacFile.symbology.Inter25.TCD = (byte)(Try_Bit(rawdata[17], 0) ? 1 : 0);
            // symbology.inter25.STSP
            zacFile.symbology.Inter25.STSP = rawdata[18];
            // Bits 3..2 of byte 18 give a value of 0 to 3. For example, 0x0C gives 3 and 0x04
            // gives 1.
            zacFile.symbology.Inter25.STSP &= 0x0c;
            zacFile.symbology.Inter25.STSP >>= 2;
            // symbology.inter25.Qualification
            zacFile.symbology.Inter25.Qualification = (byte)(Try_Bit(rawdata[26], 7) ? 1 : 0);
            // symbology.inter25.Max
            zacFile.symbology.Inter25.Max = rawdata[26];
            // Byte 26 follows the same pattern as byte 24: bit 7 went to Qualification and the
            // rest is the maximum length. Byte 27 gives the minimum as a whole byte.
            Clear_bit(ref zacFile.symbology.Inter25.Max, 7);
            // symbology.inter25.Min
            zacFile.symbology.Inter25.Min = rawdata[27];
            // symbology.matrix25.Enable
            zacFile.symbology.Matrix25.Enable = (byte)(Try_Bit(rawdata[12], 2) ? 1 : 0);
            // symbology.matrix25.VCD
            zacFile.symbology.Matrix25.VCD = (byte)(Try_Bit(rawdata[18], 5) ? 1 : 0);
            // symbology.matrix25.TCD
            zacFile.symbology.Matrix25.TCD = (byte)(Try_Bit(rawdata[18], 4) ? 1 : 0);
            // symbology.matrix25.STSP
            zacFile.symbology.Matrix25.STSP = rawdata[19];
            // Bits 7..6 of byte 19 are used here. Bits 5..3 of the same byte belong to the Codabar
            // field below, so masks must not overlap.
            zacFile.symbology.Matrix25.STSP &= 0xC0;
            zacFile.symbology.Matrix25.STSP >>= 6;
            // symbology.matrix25.Qualification
            zacFile.symbology.Matrix25.Qualification = (byte)(Try_Bit(rawdata[28], 7) ? 1 : 0);
            // symbology.matrix25.Max
            zacFile.symbology.Matrix25.Max = rawdata[28];
            // Byte 28 is split the same way, with bit 7 as Qualification and the rest as Max. A
            // byte of 0x20 gives Qualification 0 and Max 32.
            Clear_bit(ref zacFile.symbology.Matrix25.Max, 7);
            // symbology.matrix25.Min
            zacFile.symbology.Matrix25.Min = rawdata[29];
            // Only the odd values 1, 3, 5 and 7 map to settings 1 to 4, and every even value, 0
            // included, maps to 0.
            byte[] id_order1 = new byte[] { 0, 1, 0, 2, 0, 3, 0, 4 };
            // symbology.codabar.Enable
            zacFile.symbology.Codabar.Enable = (byte)(Try_Bit(rawdata[12], 1) ? 1 : 0);
            // symbology.codabar.STSP
            zacFile.symbology.Codabar.STSP = rawdata[19];
            // The mask 0x38 keeps bits 5..3. Bits 2..0 of byte 19 are not read anywhere in this
            // method.
            zacFile.symbology.Codabar.STSP &= 0x38;
            zacFile.symbology.Codabar.STSP >>= 3;
            // Bits 5..3 of byte 19 index id_order1 to give the designer's Codabar start/stop
            // setting. For example, 0x18 masks to 0x18, shifts to 3, and stores id_order1[3]. The
            // three-bit field is 0 to 7, which matches the table's eight entries.
            zacFile.symbology.Codabar.STSP = id_order1[zacFile.symbology.Codabar.STSP];

            // symbology.msi.Enable
            zacFile.symbology.Msi.Enable = (byte)(Try_Bit(rawdata[14], 5) ? 1 : 0);
            // symbology.msi.VCD
            zacFile.symbology.Msi.VCD = rawdata[21];
            // Bits 7..6 of byte 21 give VCD as 0 to 3, so this is a two-bit value, not a 0/1 flag
            // like the other symbologies.
            zacFile.symbology.Msi.VCD &= 0xC0;
            zacFile.symbology.Msi.VCD >>= 6;
            // symbology.msi.TCD
            zacFile.symbology.Msi.TCD = rawdata[21];
            // Bits 5..4 of byte 21 give TCD as 0 to 3. Bits 3..0 of the same byte hold Plessey and
            // UPC flags.
            zacFile.symbology.Msi.TCD &= 0x30;
            zacFile.symbology.Msi.TCD >>= 4;
            // symbology.msi.Qualification
            zacFile.symbology.Msi.Qualification = (byte)(Try_Bit(rawdata[30], 7) ? 1 : 0);
            // symbology.msi.Max
            zacFile.symbology.Msi.Max = rawdata[30];
            // Byte 30 again carries Qualification in bit 7 and Max in the low seven bits, with Min
            // taken whole from byte 31.
            Clear_bit(ref zacFile.symbology.Msi.Max, 7);
            // symbology.msi.Min
            zacFile.symbology.Msi.Min = rawdata[31];
            // symbology.plessey.Enable
            zacFile.symbology.Plessey.Enable = (byte)(Try_Bit(rawdata[14], 4) ? 1 : 0);
            // Byte 21 is fully used. Bits 7..6 and 5..4 are the MSI fields, bit 3 is Plessey TCD
            // and bit 2 is ConvertUK, and bits 1 and 0 feed the UPC-E and EAN-13 conversion flags.
            zacFile.symbology.Plessey.ConvertUK = (byte)(Try_Bit(rawdata[21], 2) ? 1 : 0);
            zacFile.symbology.Plessey.TCD = (byte)(Try_Bit(rawdata[21], 3) ? 1 : 0);
            // symbology.code93.Enable
            zacFile.symbology.Code93.Enable = (byte)(Try_Bit(rawdata[12], 0) ? 1 : 0);
            // symbology.upce.Enable
            zacFile.symbology.Upce.Enable = (byte)(Try_Bit(rawdata[13], 6) ? 1 : 0);
            // symbology.upce.Addon2
            zacFile.symbology.Upce.Addon2 = (byte)(Try_Bit(rawdata[13], 5) ? 1 : 0);
            // symbology.upce.Addon5
            zacFile.symbology.Upce.Addon5 = (byte)(Try_Bit(rawdata[13], 4) ? 1 : 0);
            // symbology.upce.Convert_UPCA
            zacFile.symbology.Upce.Convert_UPCA = (byte)(Try_Bit(rawdata[21], 1) ? 1 : 0);
            // symbology.upce.System_Number
            zacFile.symbology.Upce.System_Number = (byte)(Try_Bit(rawdata[22], 1) ? 1 : 0);
            // symbology.upce.TCD
            zacFile.symbology.Upce.TCD = (byte)(Try_Bit(rawdata[22], 5) ? 1 : 0);
            // symbology.upce.UPC_E1_Enable
            zacFile.symbology.Upce.UPC_E1_Enable = (byte)(Try_Bit(rawdata[16], 6) ? 1 : 0);
            // UPC_E1_Triple_Check takes bit 1 of byte 23 while UPC_E1_Enable takes bit 6 of byte
            // 16, so the two UPC-E1 values come from different bytes.
            zacFile.symbology.Upce.UPC_E1_Triple_Check = (byte)(Try_Bit(rawdata[23], 1) ? 1 : 0);
            // symbology.ean8.Enable
            zacFile.symbology.Ean8.Enable = (byte)(Try_Bit(rawdata[13], 3) ? 1 : 0);
            // symbology.ean8.Addon2
            zacFile.symbology.Ean8.Addon2 = (byte)(Try_Bit(rawdata[13], 2) ? 1 : 0);
            // symbology.ean8.Addon5
            zacFile.symbology.Ean8.Addon5 = (byte)(Try_Bit(rawdata[13], 1) ? 1 : 0);
            // symbology.ean8.ConvertEAN13
            zacFile.symbology.Ean8.ConvertEAN13 = (byte)(Try_Bit(rawdata[23], 7) ? 1 : 0);
            // symbology.ean8.TCD
            zacFile.symbology.Ean8.TCD = (byte)(Try_Bit(rawdata[22], 3) ? 1 : 0);
            // symbology.ean13a.Enable
            zacFile.symbology.Ean13a.Enable = (byte)(Try_Bit(rawdata[13], 0) ? 1 : 0);
            // symbology.ean13a.Addon2
            zacFile.symbology.Ean13a.Addon2 = (byte)(Try_Bit(rawdata[14], 7) ? 1 : 0);
            // symbology.ean13a.Addon5
            zacFile.symbology.Ean13a.Addon5 = (byte)(Try_Bit(rawdata[14], 6) ? 1 : 0);
            // symbology.ean13a.ISBN
            zacFile.symbology.Ean13a.ISBN = (byte)(Try_Bit(rawdata[22], 7) ? 1 : 0);
            // symbology.ean13a.ISSN
            zacFile.symbology.Ean13a.ISSN = (byte)(Try_Bit(rawdata[22], 6) ? 1 : 0);
            // symbology.ean13a.TCD
            zacFile.symbology.Ean13a.TCD = (byte)(Try_Bit(rawdata[22], 2) ? 1 : 0);
            // symbology.ean13a.System_Number
            zacFile.symbology.Ean13a.System_Number = (byte)(Try_Bit(rawdata[22], 0) ? 1 : 0);
            // symbology.ean13a.UPCA_TCD
            zacFile.symbology.Ean13a.UPCA_TCD = (byte)(Try_Bit(rawdata[22], 4) ? 1 : 0);
            // symbology.ean13a.Convert_UPCA_E13
            zacFile.symbology.Ean13a.Convert_UPCA_E13 = (byte)(Try_Bit(rawdata[21], 0) ? 1 : 0);
            // symbology.ean13a.GTIN
            zacFile.symbology.Ean13a.GTIN = (byte)(Try_Bit(rawdata[23], 5) ? 1 : 0);
            // symbology.telepen.Enable
            zacFile.symbology.Telepen.Enable = (byte)(Try_Bit(rawdata[14], 2) ? 1 : 0);
            // Byte 14 is shared by six symbologies: bits 7 and 6 are the EAN-13 add-ons, 5 is MSI,
            // 4 is Plessey, 3 is Coop25, 2 and 1 are Telepen, and 0 is GS1 limited. The Telepen
            // values decoded here do not feed barcode.telepen, which is given constant values
            // further down.
            zacFile.symbology.Telepen.Orignal = (byte)(Try_Bit(rawdata[14], 1) ? 1 : 0);
            // symbology.gs1_expand.Enable
            zacFile.symbology.Gs1_Expand.Enable = (byte)(Try_Bit(rawdata[15], 6) ? 1 : 0);
            // symbology.gs1_expand.CID
            zacFile.symbology.Gs1_Expand.CID = (byte)(Try_Bit(rawdata[15], 5) ? 1 : 0);
            // symbology.gs1_expand.AID
            zacFile.symbology.Gs1_Expand.AID = (byte)(Try_Bit(rawdata[15], 4) ? 1 : 0);
            // symbology.gs1_expand.TCD
            zacFile.symbology.Gs1_Expand.TCD = (byte)(Try_Bit(rawdata[15], 3) ? 1 : 0);
            // symbology.gs1_expand.ECID
            zacFile.symbology.Gs1_Expand.ECID = (byte)(Try_Bit(rawdata[16], 7) ? 1 : 0);
            // symbology.gs1_limit.Enable
            zacFile.symbology.Gs1_Limit.Enable = (byte)(Try_Bit(rawdata[14], 0) ? 1 : 0);
            // symbology.gs1_limit.CID
            zacFile.symbology.Gs1_Limit.CID = (byte)(Try_Bit(rawdata[15], 2) ? 1 : 0);
            // symbology.gs1_limit.AID
            zacFile.symbology.Gs1_Limit.AID = (byte)(Try_Bit(rawdata[15], 1) ? 1 : 0);
            // symbology.gs1_limit.TCD
            zacFile.symbology.Gs1_Limit.TCD = (byte)(Try_Bit(rawdata[15], 0) ? 1 : 0);
            // symbology.code128.Enable
            zacFile.symbology.Code128.Enable = (byte)(Try_Bit(rawdata[34], 7) ? 1 : 0);
            // symbology.ean128.Enable
            zacFile.symbology.Ean128.Enable = (byte)(Try_Bit(rawdata[34], 6) ? 1 : 0);
            // Byte 34 supplies four flags in bits 7 to 4, and bits 3..0 are not read here. The
            // Ean128 and Isbt128 values stay in symbology, because none of the barcode fields set
            // further down is taken from them.
            zacFile.symbology.Ean128.CID = (byte)(Try_Bit(rawdata[34], 5) ? 1 : 0);
            // Separate is taken as a whole byte, while the other Ean128 values are single bits of
            // byte 34.
            zacFile.symbology.Ean128.Separate = rawdata[18830];
            // symbology.isbt128.Enable
            zacFile.symbology.Isbt128.Enable = (byte)(Try_Bit(rawdata[34], 4) ? 1 : 0);
            // symbology.coop25.Enable
            zacFile.symbology.Coop25.Enable = (byte)(Try_Bit(rawdata[14], 3) ? 1 : 0);
            // symbology.coop25.VCD
            zacFile.symbology.Coop25.VCD = (byte)(Try_Bit(rawdata[16], 1) ? 1 : 0);
            // symbology.coop25.TCD
            zacFile.symbology.Coop25.TCD = (byte)(Try_Bit(rawdata[16], 0) ? 1 : 0);
            // symbology.negative_barcode
            zacFile.symbology.Negative_Barcode = (byte)(Try_Bit(rawdata[23], 4) ? 1 : 0);
            // barcode.CodeID_Enable
            zacFile.barcode.CodeID_Enable = zacFile.symbology.CodeID_Enable;
            // barcode.codeid(0).ID[0]
            zacFile.barcode.codeid[0].ID[0] = zacFile.symbology.codeid[0].ID[0];
            // barcode.codeid(0).ID[1]
            zacFile.barcode.codeid[0].ID[1] = zacFile.symbology.codeid[0].ID[1];
            // ModifyLength is called after both ID bytes are set, so it sees the final pair.
            zacFile.barcode.codeid[0].ModifyLength();
            // barcode.codeid(1).ID[0]
            zacFile.barcode.codeid[1].ID[0] = zacFile.symbology.codeid[4].ID[0];
            // barcode.codeid(1).ID[1]
            zacFile.barcode.codeid[1].ID[1] = zacFile.symbology.codeid[4].ID[1];
            // barcode.codeid reorders symbology.codeid instead of copying it index for index.
            // Barcode entries 0, 1, 3, 4, 5, 6, 7, 8, 9, 10, 12 and 14 take symbology entries 0,
            // 4, 9, 12, 11, 10, 6, 8, 7, 13, 3 and 5. Symbology entries 1, 2 and 14 are not
            // copied, and the remaining barcode entries get fixed letters.
            zacFile.barcode.codeid[1].ModifyLength();
            // barcode.codeid(2).ID[0]
            zacFile.barcode.codeid[2].ID[0] = (byte)'H';
            // barcode.codeid(2).ID[1]
            zacFile.barcode.codeid[2].ID[1] = 0;
            // Entry 2 is not read from the image. It is the single letter H with a zero second
            // byte, and ModifyLength is still called so that it goes through the same step as the
            // copied entries.
            zacFile.barcode.codeid[2].ModifyLength();
            // barcode.codeid(3).ID[0]
            zacFile.barcode.codeid[3].ID[0] = zacFile.symbology.codeid[9].ID[0];
            // barcode.codeid(3).ID[1]
            zacFile.barcode.codeid[3].ID[1] = zacFile.symbology.codeid[9].ID[1];
            // Entry 3 takes both bytes of symbology entry 9, which came from bytes 18677 and
            // 18678.
            zacFile.barcode.codeid[3].ModifyLength();
            // barcode.codeid(4).ID[0]
            zacFile.barcode.codeid[4].ID[0] = zacFile.symbology.codeid[12].ID[0];
            // barcode.codeid(4).ID[1]
            zacFile.barcode.codeid[4].ID[1] = zacFile.symbology.codeid[12].ID[1];
            // Entry 4 comes from symbology entry 12, which is bytes 18683 and 18684.
            zacFile.barcode.codeid[4].ModifyLength();
            // barcode.codeid(5).ID[0]
            zacFile.barcode.codeid[5].ID[0] = zacFile.symbology.codeid[11].ID[0];
            // barcode.codeid(5).ID[1]
            zacFile.barcode.codeid[5].ID[1] = zacFile.symbology.codeid[11].ID[1];
            // Entry 5 comes from symbology entry 11, which is bytes 18681 and 18682.
            zacFile.barcode.codeid[5].ModifyLength();
            // barcode.codeid(6).ID[0]
            zacFile.barcode.codeid[6].ID[0] = zacFile.symbology.codeid[10].ID[0];
            // barcode.codeid(6).ID[1]
            zacFile.barcode.codeid[6].ID[1] = zacFile.symbology.codeid[10].ID[1];
            // Entry 6 comes from symbology entry 10, which is bytes 18679 and 18680.
            zacFile.barcode.codeid[6].ModifyLength();
            // barcode.codeid(7).ID[0]
            zacFile.barcode.codeid[7].ID[0] = zacFile.symbology.codeid[6].ID[0];
            // barcode.codeid(7).ID[1]
            zacFile.barcode.codeid[7].ID[1] = zacFile.symbology.codeid[6].ID[1];
            // Entry 7 comes from symbology entry 6, which is bytes 18671 and 18672.
            zacFile.barcode.codeid[7].ModifyLength();
            // barcode.codeid(8).ID[0]
            zacFile.barcode.codeid[8].ID[0] = zacFile.symbology.codeid[8].ID[0];
            // barcode.codeid(8).ID[1]
            zacFile.barcode.codeid[8].ID[1] = zacFile.symbology.codeid[8].ID[1];
            // Entry 8 is the only copied entry whose index is the same on both sides: symbology
            // entry 8, bytes 18675 and 18676. Entry 0 is the other one.
            zacFile.barcode.codeid[8].ModifyLength();
            // barcode.codeid(9).ID[0]
            zacFile.barcode.codeid[9].ID[0] = zacFile.symbology.codeid[7].ID[0];
            // barcode.codeid(9).ID[1]
            zacFile.barcode.codeid[9].ID[1] = zacFile.symbology.codeid[7].ID[1];
            // Entry 9 comes from symbology entry 7, which is bytes 18673 and 18674.
            zacFile.barcode.codeid[9].ModifyLength();
            // barcode.codeid(10).ID[0]
            zacFile.barcode.codeid[10].ID[0] = zacFile.symbology.codeid[13].ID[0];
            // barcode.codeid(10).ID[1]
            zacFile.barcode.codeid[10].ID[1] = zacFile.symbology.codeid[13].ID[1];
            // Entry 10 comes from symbology entry 13, which is bytes 18685 and 18686.
            zacFile.barcode.codeid[10].ModifyLength();
            // barcode.codeid(11).ID[0]
            zacFile.barcode.codeid[11].ID[0] = (byte)'S';
            // barcode.codeid(11).ID[1]
            zacFile.barcode.codeid[11].ID[1] = 0;
            // Entry 11 is the fixed single letter S with a zero second byte.
            zacFile.barcode.codeid[11].ModifyLength();
            // barcode.codeid(12).ID[0]
            zacFile.barcode.codeid[12].ID[0] = zacFile.symbology.codeid[3].ID[0];
            // barcode.codeid(12).ID[1]
            zacFile.barcode.codeid[12].ID[1] = zacFile.symbology.codeid[3].ID[1];
            // Entry 12 comes from symbology entry 3, which is bytes 18665 and 18666.
            zacFile.barcode.codeid[12].ModifyLength();
            // barcode.codeid(13).ID[0]
            zacFile.barcode.codeid[13].ID[0] = (byte)'O';
            // barcode.codeid(13).ID[1]
            zacFile.barcode.codeid[13].ID[1] = 0;
            // Entry 13 is the fixed single letter O with a zero second byte.
            zacFile.barcode.codeid[13].ModifyLength();
            // barcode.codeid(14).ID[0]
            zacFile.barcode.codeid[14].ID[0] = zacFile.symbology.codeid[5].ID[0];
            // barcode.codeid(14).ID[1]
            zacFile.barcode.codeid[14].ID[1] = 0;
            // Entry 14 keeps only the first byte of symbology entry 5, which is byte 18669. Its
            // second byte is forced to 0 whatever byte 18670 holds.
            zacFile.barcode.codeid[14].ModifyLength();
            // barcode.codeid(15).ID[0]
            zacFile.barcode.codeid[15].ID[0] = (byte)'R';
            // barcode.codeid(15).ID[1]
            zacFile.barcode.codeid[15].ID[1] = (byte)'S';
            // Entries 15 to 17 are fixed two-letter pairs that all start with R and differ only in
            // the second letter: S, L and X.
            zacFile.barcode.codeid[15].ModifyLength();
            // barcode.codeid(16).ID[0]
            zacFile.barcode.codeid[16].ID[0] = (byte)'R';
            // barcode.codeid(16).ID[1]
            zacFile.barcode.codeid[16].ID[1] = (byte)'L';
            zacFile.barcode.codeid[16].ModifyLength();
            // barcode.codeid(17).ID[0]
            zacFile.barcode.codeid[17].ID[0] = (byte)'R';
            // barcode.codeid(17).ID[1]
            zacFile.barcode.codeid[17].ID[1] = (byte)'X';
            zacFile.barcode.codeid[17].ModifyLength();
            // barcode.codeid(18).ID[0]
            zacFile.barcode.codeid[18].ID[0] = (byte)'T';
            // barcode.codeid(18).ID[1]
            zacFile.barcode.codeid[18].ID[1] = 0;
            // Entry 18 is a fixed single T, which makes 19 barcode entries in all, indices 0 to
            // 18.
            zacFile.barcode.codeid[18].ModifyLength();
            // barcode.ean.EAN13_Enable
            if (initial == true)
            {
                // With initial true, each barcode option in these if/else pairs takes the constant
                // in its if branch, whatever the image holds. With initial false, most of them
                // follow the symbology values decoded earlier.
                zacFile.barcode.ean.EAN13_Enable = true;
            }
            else
            {
                // A set bit 0 of byte 13 gives Ean13a.Enable 1, so this becomes true, and a clear
                // bit gives false. Bit 7 of byte 13 is not read in this method.
                zacFile.barcode.ean.EAN13_Enable = zacFile.symbology.Ean13a.Enable == 1;
            }
            // barcode.ean.EAN8_Enable
            if (initial == true)
            {
                zacFile.barcode.ean.EAN8_Enable = true;
            }
            else
            {
                // This follows bit 3 of byte 13.
                zacFile.barcode.ean.EAN8_Enable = zacFile.symbology.Ean8.Enable == 1;
            }
            // barcode.ean.EAN13_SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.ean.EAN13_SendCheckDigit = true;
            }
            else
            {
                // This follows bit 2 of byte 22.
                zacFile.barcode.ean.EAN13_SendCheckDigit = zacFile.symbology.Ean13a.TCD == 1;
            }
            // barcode.ean.EAN8_SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.ean.EAN8_SendCheckDigit = true;
            }
            else
            {
                // This follows bit 3 of byte 22.
                zacFile.barcode.ean.EAN8_SendCheckDigit = zacFile.symbology.Ean8.TCD == 1;
            }
            // barcode.upc.UPCA_Enable
            if (initial == true)
            {
                zacFile.barcode.upc.UPCA_Enable = true;
            }
            else
            {
                // UPC-A follows the EAN-13 enable bit, because the image has no separate UPC-A bit
                // in what is decoded here.
                zacFile.barcode.upc.UPCA_Enable = zacFile.symbology.Ean13a.Enable == 1;
            }
            // barcode.upc.UPCE_Enable
            if (initial == true)
            {
                zacFile.barcode.upc.UPCE_Enable = true;
            }
            else
            {
                // This follows bit 6 of byte 13.
                zacFile.barcode.upc.UPCE_Enable = zacFile.symbology.Upce.Enable == 1;
            }
            // barcode.upc.UPCA_LeadingZero
            if (initial == true)
            {
                // Both branches set the same value, so this option never depends on the image.
                zacFile.barcode.upc.UPCA_LeadingZero = true;
            }
            else
            {
                zacFile.barcode.upc.UPCA_LeadingZero = true;
            }
            // barcode.upc.UPCA_SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.upc.UPCA_SendCheckDigit = true;
            }
            else
            {
                // This follows bit 4 of byte 22 through Ean13a.UPCA_TCD, not through a UPC-A field
                // of its own.
                zacFile.barcode.upc.UPCA_SendCheckDigit = zacFile.symbology.Ean13a.UPCA_TCD == 1;
            }
            // barcode.upc.UPCE_LeadingZero
            if (initial == true)
            {
                zacFile.barcode.upc.UPCE_LeadingZero = true;
            }
            else
            {
                // Both branches set true, as for UPCA_LeadingZero, so the image has no say in this
                // option.
                zacFile.barcode.upc.UPCE_LeadingZero = true;
            }
            // barcode.upc.UPCE_SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.upc.UPCE_SendCheckDigit = true;
            }
            else
            {
                // This follows bit 5 of byte 22.
                zacFile.barcode.upc.UPCE_SendCheckDigit = zacFile.symbology.Upce.TCD == 1;
            }
            // barcode.ue.UPCE2A_Enable
            if (initial == true)
            {
                zacFile.barcode.ue.UPCE2A_Enable = false;
            }
            else
            {
                // This follows bit 1 of byte 21.
                zacFile.barcode.ue.UPCE2A_Enable = zacFile.symbology.Upce.Convert_UPCA == 1;
            }
            // barcode.ue.UPCA2E13_Enable
            if (initial == true)
            {
                zacFile.barcode.ue.UPCA2E13_Enable = false;
            }
            else
            {
                // This follows bit 0 of byte 21.
                zacFile.barcode.ue.UPCA2E13_Enable = zacFile.symbology.Ean13a.Convert_UPCA_E13 == 1;
            }
            // barcode.ue.ISBN_ISSNConversion
            if (initial == true)
            {
                zacFile.barcode.ue.ISBN_ISSNConversion = false;
            }
            else
            {
                // Only the ISSN bit is used here; the decoded ISBN bit is not read for this
                // option.
                zacFile.barcode.ue.ISBN_ISSNConversion = zacFile.symbology.Ean13a.ISSN == 1;
            }
            // barcode.ue.AddOn2
            if (initial == true)
            {
                zacFile.barcode.ue.AddOn2 = false;
            }
            else
            {
                // Both branches give false, so AddOn2 is false after every load, whatever add-on
                // bits the image carries in bytes 13 and 14.
                zacFile.barcode.ue.AddOn2 = false;
            }
            // barcode.ue.AddOn5
            if (initial == true)
            {
                zacFile.barcode.ue.AddOn5 = false;
            }
            else
            {
                // AddOn5 is likewise false in both branches.
                zacFile.barcode.ue.AddOn5 = false;
            }
            // barcode.code39.Enable
            if (initial == true)
            {
                zacFile.barcode.code39.Enable = true;
            }
            else
            {
                // This follows bit 7 of byte 12.
                zacFile.barcode.code39.Enable = zacFile.symbology.Code39.Enable == 1;
            }
            // barcode.code39.SendStartStopChar
            if (initial == true)
            {
                zacFile.barcode.code39.SendStartStopChar = false;
            }
            else
            {
                // SendStartStopChar and the three options after it take bits 7, 6, 5 and 4 of byte
                // 17, in that order.
                zacFile.barcode.code39.SendStartStopChar = zacFile.symbology.Code39.STSP == 1;
            }
            // barcode.code39.CheckDigitVerification
            if (initial == true)
            {
                zacFile.barcode.code39.CheckDigitVerification = false;
            }
            else
            {
                zacFile.barcode.code39.CheckDigitVerification = zacFile.symbology.Code39.VCD == 1;
            }
            // barcode.code39.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.code39.SendCheckDigit = false;
            }
            else
            {
                zacFile.barcode.code39.SendCheckDigit = zacFile.symbology.Code39.TCD == 1;
            }
            // barcode.code39.FullCode39_Enable
            if (initial == true)
            {
                zacFile.barcode.code39.FullCode39_Enable = false;
            }
            else
            {
                zacFile.barcode.code39.FullCode39_Enable = zacFile.symbology.Code39.FullASCII == 1;
            }
            // barcode.code39.ITPRConversion
            if (initial == true)
            {
                zacFile.barcode.code39.ITPRConversion = false;
            }
            else
            {
                // ITPRConversion, ITPR_TransmitAChar and ConcatenationEnable are false in both
                // branches.
                zacFile.barcode.code39.ITPRConversion = false;
            }
            // barcode.code39.ITPR_TransmitAChar
            if (initial == true)
            {
                zacFile.barcode.code39.ITPR_TransmitAChar = false;
            }
            else
            {
                zacFile.barcode.code39.ITPR_TransmitAChar = false;
            }
            // barcode.code39.ConcatenationEnable
            if (initial == true)
            {
                zacFile.barcode.code39.ConcatenationEnable = false;
            }
            else
            {
                zacFile.barcode.code39.ConcatenationEnable = false;
            }
            // barcode.code39.Min
            if (initial == true)
            {
                // The Code39 lengths are 3 to 62 in both branches, and nothing in the image sets
                // them.
                zacFile.barcode.code39.Min = 3;
            }
            else
            {
                zacFile.barcode.code39.Min = 3;
            }
            // barcode.code39.Max
            if (initial == true)
            {
                zacFile.barcode.code39.Max = 62;
            }
            else
            {
                zacFile.barcode.code39.Max = 62;
            }
            // barcode.codabar.Enable
            zacFile.barcode.codabar.Enable = true;
            // barcode.codabar.SendStartStopChar
            zacFile.barcode.codabar.SendStartStopChar = true;
            // barcode.codabar.SendCheckDigit
            zacFile.barcode.codabar.SendCheckDigit = false;
            // barcode.codabar.CheckDigitVerification
            zacFile.barcode.codabar.CheckDigitVerification = false;
            // barcode.codabar.STSP
            zacFile.barcode.codabar.STSP = 6;
            // barcode.codabar.Min
            zacFile.barcode.codabar.Min = 6;
            // barcode.codabar.Max
            zacFile.barcode.codabar.Max = 32;
            // barcode.interleave25.Enable
            if (initial == true)
            {
                // interleave25 starts enabled under initial, unlike industry25 and matrix25, which
                // start disabled.
                zacFile.barcode.interleave25.Enable = true;
            }
            else
            {
                // This follows bit 3 of byte 12.
                zacFile.barcode.interleave25.Enable = zacFile.symbology.Inter25.Enable == 1;
            }
            // barcode.interleave25.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.interleave25.SendCheckDigit = false;
            }
            else
            {
                // SendCheckDigit follows bit 0 of byte 17, and CheckDigitVerification follows bit
                // 1.
                zacFile.barcode.interleave25.SendCheckDigit = zacFile.symbology.Inter25.TCD == 1;
            }
            // barcode.interleave25.CheckDigitVerification
            if (initial == true)
            {
                zacFile.barcode.interleave25.CheckDigitVerification = false;
            }
            else
            {
                zacFile.barcode.interleave25.CheckDigitVerification = zacFile.symbology.Inter25.VCD == 1;
            }
            // barcode.interleave25.Min
            if (initial == true)
            {
                // The range under initial is 4 to 32.
                zacFile.barcode.interleave25.Min = 4;
            }
            else
            {
                // Min and Max come from the decoded 7-bit lengths, so the range is 0 to 127 with
                // no check that Min is at most Max.
                zacFile.barcode.interleave25.Min = zacFile.symbology.Inter25.Min;
            }
            // barcode.interleave25.Max
            if (initial == true)
            {
                zacFile.barcode.interleave25.Max = 32;
            }
            else
            {
                // For example, byte 26 = 0xA0 gives Qualification 1 and Max 0x20, so Max here is
                // 32. Byte 27 = 0x04 would give a Min of 4.
                zacFile.barcode.interleave25.Max = zacFile.symbology.Inter25.Max;
            }
            // barcode.interleave25.Fix1
            if (initial == true)
            {
                zacFile.barcode.interleave25.Fix1 = 0;
            }
            else
            {
                // Both of these fields are 0 in both branches.
                zacFile.barcode.interleave25.Fix1 = 0;
            }
            // barcode.interleave25.Fix2
            if (initial == true)
            {
                zacFile.barcode.interleave25.Fix2 = 0;
            }
            else
            {
                zacFile.barcode.interleave25.Fix2 = 0;
            }
            // barcode.code128.Enable
            if (initial == true)
            {
                zacFile.barcode.code128.Enable = true;
            }
            else
            {
                // This follows bit 7 of byte 34. Every other code128 option here has the same
                // value in both branches.
                zacFile.barcode.code128.Enable = zacFile.symbology.Code128.Enable == 1;
            }
            // barcode.code128.FNC2_Enable
            if (initial == true)
            {
                zacFile.barcode.code128.FNC2_Enable = false;
            }
            else
            {
                zacFile.barcode.code128.FNC2_Enable = false;
            }
            // barcode.code128.CheckDigitEnable
            if (initial == true)
            {
                zacFile.barcode.code128.CheckDigitEnable = true;
            }
            else
            {
                zacFile.barcode.code128.CheckDigitEnable = true;
            }
            // barcode.code128.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.code128.SendCheckDigit = false;
            }
            else
            {
                zacFile.barcode.code128.SendCheckDigit = false;
            }
            // barcode.code128.Min
            if (initial == true)
            {
                zacFile.barcode.code128.Min = 3;
            }
            else
            {
                zacFile.barcode.code128.Min = 3;
            }
            // barcode.code128.Max
            if (initial == true)
            {
                zacFile.barcode.code128.Max = 62;
            }
            else
            {
                zacFile.barcode.code128.Max = 62;
            }
            // barcode.code93.Enable
            if (initial == true)
            {
                zacFile.barcode.code93.Enable = true;
            }
            else
            {
                // This follows bit 0 of byte 12. The other code93 options are constant in both
                // branches, with CheckDigitEnable false but SendCheckDigit true.
                zacFile.barcode.code93.Enable = zacFile.symbology.Code93.Enable == 1;
            }
            // barcode.code93.CheckDigitEnable
            if (initial == true)
            {
                zacFile.barcode.code93.CheckDigitEnable = false;
            }
            else
            {
                zacFile.barcode.code93.CheckDigitEnable = false;
            }
            // barcode.code93.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.code93.SendCheckDigit = true;
            }
            else
            {
                zacFile.barcode.code93.SendCheckDigit = true;
            }
            // barcode.code93.Min
            if (initial == true)
            {
                zacFile.barcode.code93.Min = 3;
            }
            else
            {
                zacFile.barcode.code93.Min = 3;
            }
            // barcode.code93.Max
            if (initial == true)
            {
                zacFile.barcode.code93.Max = 62;
            }
            else
            {
                zacFile.barcode.code93.Max = 62;
            }
            // barcode.chinapost.Enable
            zacFile.barcode.chinapost.Enable = false;
            // barcode.chinapost.Min
            zacFile.barcode.chinapost.Min = 10;
            // barcode.chinapost.Max
            zacFile.barcode.chinapost.Max = 16;
            // barcode.msi.Enable
            zacFile.barcode.msi.Enable = false;
            // barcode.msi.MSI_Flag
            zacFile.barcode.msi.MSI_Flag = 130;
            // barcode.msi.Min
            zacFile.barcode.msi.Min = 4;
            // barcode.msi.Max
            zacFile.barcode.msi.Max = 32;
            // barcode.standard25.Enable
            zacFile.barcode.standard25.Enable = false;
            // barcode.standard25.ReadIATAEnable
            zacFile.barcode.standard25.ReadIATAEnable = false;
            // barcode.standard25.SendCheckDigit
            zacFile.barcode.standard25.SendCheckDigit = false;
            // barcode.standard25.CheckDigitVerification
            zacFile.barcode.standard25.CheckDigitVerification = false;
            // barcode.standard25.Min
            zacFile.barcode.standard25.Min = 6;
            // barcode.standard25.Max
            zacFile.barcode.standard25.Max = 32;
            // barcode.industry25.Enable
            if (initial == true)
            {
                // industry25 starts disabled under initial. Otherwise it follows bit 4 of byte 12.
                zacFile.barcode.industry25.Enable = false;
            }
            else
            {
                zacFile.barcode.industry25.Enable = zacFile.symbology.Ind25.Enable == 1;
            }
            // barcode.industry25.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.industry25.SendCheckDigit = false;
            }
            else
            {
                // SendCheckDigit follows bit 6 of byte 18, and CheckDigitVerification follows bit
                // 7.
                zacFile.barcode.industry25.SendCheckDigit = zacFile.symbology.Ind25.TCD == 1;
            }
            // barcode.industry25.CheckDigitVerification
            if (initial == true)
            {
                zacFile.barcode.industry25.CheckDigitVerification = false;
            }
            else
            {
                zacFile.barcode.industry25.CheckDigitVerification = zacFile.symbology.Ind25.VCD == 1;
            }
            // barcode.industry25.Min
            if (initial == true)
            {
                // The range under initial is 6 to 32.
                zacFile.barcode.industry25.Min = 6;
            }
            else
            {
                // These are the 7-bit lengths from bytes 24 and 25, taken without range checks.
                zacFile.barcode.industry25.Min = zacFile.symbology.Ind25.Min;
            }
            // barcode.industry25.Max
            if (initial == true)
            {
                zacFile.barcode.industry25.Max = 32;
            }
            else
            {
                // For example, byte 24 = 0x20 gives Max 32 and byte 25 = 0x06 gives Min 6, which
                // matches the range used under initial.
                zacFile.barcode.industry25.Max = zacFile.symbology.Ind25.Max;
            }
            // barcode.rss14.Enable
            zacFile.barcode.rss14.Enable = false;
            // barcode.rss14.Limited_Enable
            zacFile.barcode.rss14.Limited_Enable = false;
            // barcode.rss14.Expanded_Enable
            zacFile.barcode.rss14.Expanded_Enable = false;
            // barcode.rss14.RSS14E_Min
            zacFile.barcode.rss14.RSS14E_Min = 6;
            // barcode.rss14.RSS14E_Max
            zacFile.barcode.rss14.RSS14E_Max = 48;
            // barcode.code11.Enable
            zacFile.barcode.code11.Enable = false;
            // barcode.code11.SendCheckDigit
            zacFile.barcode.code11.SendCheckDigit = false;
            // barcode.code11.CheckDigitVerification
            zacFile.barcode.code11.CheckDigitVerification = false;
            // barcode.code11.OneTwoCheckDigit
            zacFile.barcode.code11.OneTwoCheckDigit = 1;
            // barcode.code11.Min
            zacFile.barcode.code11.Min = 6;
            // barcode.code11.Max
            zacFile.barcode.code11.Max = 32;
            // barcode.matrix25.Enable
            if (initial == true)
            {
                // matrix25 starts disabled under initial. Otherwise it follows bit 2 of byte 12.
                zacFile.barcode.matrix25.Enable = false;
            }
            else
            {
                zacFile.barcode.matrix25.Enable = zacFile.symbology.Matrix25.Enable == 1;
            }
            // barcode.matrix25.SendCheckDigit
            if (initial == true)
            {
                zacFile.barcode.matrix25.SendCheckDigit = false;
            }
            else
            {
                // SendCheckDigit follows bit 4 of byte 18, and CheckDigitVerification follows bit
                // 5.
                zacFile.barcode.matrix25.SendCheckDigit = zacFile.symbology.Matrix25.TCD == 1;
            }
            // barcode.matrix25.CheckDigitVerification
            if (initial == true)
            {
                zacFile.barcode.matrix25.CheckDigitVerification = false;
            }
            else
            {
                zacFile.barcode.matrix25.CheckDigitVerification = zacFile.symbology.Matrix25.VCD == 1;
            }
            // barcode.matrix25.Min
            if (initial == true)
            {
                zacFile.barcode.matrix25.Min = 6;
            }
            else
            {
                // These are taken from bytes 28 and 29 as decoded, with bit 7 of Max already
                // cleared.
                zacFile.barcode.matrix25.Min = zacFile.symbology.Matrix25.Min;
            }
            // barcode.matrix25.Max
            if (initial == true)
            {
                zacFile.barcode.matrix25.Max = 32;
            }
            else
            {
                // Under initial the range is 6 to 32. Otherwise bytes 28 and 29 decide it.
                zacFile.barcode.matrix25.Max = zacFile.symbology.Matrix25.Max;
            }
            // barcode.telepen.Enable
            zacFile.barcode.telepen.Enable = false;
            // barcode.telepen.Mode
            zacFile.barcode.telepen.Mode = false;
            // barcode.telepen.Min
            zacFile.barcode.telepen.Min = 4;
            // barcode.telepen.Max
            zacFile.barcode.telepen.Max = 32;
            // barcode.ue.EAN8_To_EAN13
            if (initial == true)
            {
                zacFile.barcode.ue.EAN8_To_EAN13 = false;
            }
            else
            {
                // This option takes bit 7 of byte 23.
                zacFile.barcode.ue.EAN8_To_EAN13 = zacFile.symbology.Ean8.ConvertEAN13 == 1;
            }
            // barcode.ue.EAN13WithFirst0IDCode
            if (initial == true)
            {
                zacFile.barcode.ue.EAN13WithFirst0IDCode = true;
            }
            else
            {
                // EAN13WithFirst0IDCode is true and EAN13First0CantTransmitted is false in both
                // branches.
                zacFile.barcode.ue.EAN13WithFirst0IDCode = true;
            }
            // barcode.ue.EAN13First0CantTransmitted
            if (initial == true)
            {
                zacFile.barcode.ue.EAN13First0CantTransmitted = false;
            }
            else
            {
                zacFile.barcode.ue.EAN13First0CantTransmitted = false;
            }
            // barcode.text[0].text
            memset(ref zacFile.barcode.text[0].text, 0, 0, 10);
            // barcode.text[0].length
            zacFile.barcode.text[0].length = 0;
            // barcode.text[1].text
            memset(ref zacFile.barcode.text[1].text, 0, 0, 10);
            // barcode.text[1].length
            zacFile.barcode.text[1].length = 0;
            // form[xx].Menu_title
            for (uint num = 0u; num < 10U; num += 1U)
            {
                // Each of the ten passes gives the same image, the model and the form number to
                // the menu loader, then the lookup loader, then the form loader, always with a
                // final argument of 0. This loop runs only after every other field has been set.
                LoadCipher8000_MenuInfo(ref zacFile, num, rawdata, 0U);
                // Only forms 0, 1 and 2 get lookup data, so the lookup loader runs three times in
                // all, while the other two loaders run ten times each.
                if (num < 3U)
                    LoadCipher8000_LookupInfo(ref zacFile, num, rawdata, 0U);
                LoadCipher8000_FormInfo(ref zacFile, num, rawdata, 0U);
            }
            return result;
        }
    }
}
