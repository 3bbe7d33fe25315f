/*
 * Reads and writes Cipher8000 design data kept as named binary blobs in a SQLite table called ZAC,
 * and decodes fixed-layout byte images of menus, lookups and forms into a ZACFile. CreateZAC_File
 * writes the bundled Resources.source bytes to a new database file, AddData_ToZAC updates existing
 * rows by name, and QueryData_ToZAC reads every row into ZAC_PACKAGE items. Both database methods
 * open the shared connection cnn through dbinit and close it through dbRelease within the same
 * call. The Load methods compute a record's start from the layout constants, its index and a
 * subtracted base, then copy bytes from fixed offsets. Helper methods convert between text and
 * zero-padded byte fields and set or test single bits.
 */
using System;
using System.IO;
using System.Data;
using System.Text;
using Mono.Data.Sqlite;
using RenraTro.Properties;
using System.Collections.Generic;

namespace RenraTro
{
    public partial class ZAC
    {
        #region Private Constant
        //[== For Cipler8000 ==]
        //Menu
        private const uint Cipler8K_MenuStart = 0x23;
        /// <summary>
        /// Menu records are 350 bytes each; record n starts at 0x23 + n*350, so record 0 starts at
        /// byte 35 and record 2 at 735.
        /// </summary>
        private const uint Cipler8K_MenuLength = 350;
        //Lookup
        private const uint Cipler8K_LookupStart = 0x3D45;
        /// <summary>
        /// Lookup records are 122 bytes each; record 1 starts at 0x3D45 + 122 = 15807.
        /// </summary>
        private const uint Cipler8K_LookupLength = 122;
        //Form
        private const uint Cipler8K_FormStart = 3535;
        /// <summary>
        /// Form records are 1215 bytes each; record 2 starts at 3535 + 2*1215 = 5965.
        /// </summary>
        private const uint Cipler8K_FormLength = 1215;

        #endregion

        #region Private Member
        //[== Database ==]
        private SqliteConnection cnn;
        private SqliteDataReader dbReader;
        #endregion

        #region Construction / Destruction
        public ZAC()
        {
        }

        ~ZAC()
        {
            Dispose();
        }

        /// <summary>
        /// Suppressing finalization means that once Dispose has run, the finalizer will not run
        /// again for this object.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }
        #endregion

        #region Read/Write File
        /// <summary>
        /// Writes value from index offset up to, but not including, index length; every caller
        /// passes offset 0, so length is the number of bytes filled.
        /// </summary>
        private void memset(ref byte[] data, byte value, int offset, int length)
        {
            for (int i = offset; i < length; i++)
            {
                data[i] = value;
            }
        }

        /// <summary>
        /// Replaces rawdata with a new array the size of the file; if fn does not exist, rawdata
        /// keeps whatever the caller passed in.
        /// </summary>
        private void ReadFileToRawArray(string fn, ref byte[] rawdata)
        {
            if (File.Exists(fn))
            {
                FileStream fs = new FileStream(fn, FileMode.Open);
                rawdata = new byte[fs.Length];
                fs.Seek(0, SeekOrigin.Begin);
                fs.Read(rawdata, 0, rawdata.Length);
                fs.Close();
                fs = null;
            }
        }

        #endregion

        #region Convert Byte To String or vice verse
        /// <summary>
        /// Casts each byte straight to a char and stops at the first zero byte or after Length
        /// bytes, so the bytes 'A','B',0,'C' give "AB".
        /// </summary>
        private string ASCII_ByteArray2Text(byte[] data, uint Offset, uint Length)
        {
            ASCIIEncoding ascii = new ASCIIEncoding();
            string str = "";

            for (uint i = 0; i < Length; i++)
            {
                if (data[Offset + i] == 0)
                    break;

                str += (char)data[Offset + i];
            }

            return str;
        }

        /// <summary>
        /// ASCIIEncoding writes '?' for every character outside 7-bit ASCII.
        /// </summary>
        private Byte[] ASCII_Text2ByteArray(string text)
        {
            ASCIIEncoding ascii = new ASCIIEncoding();
            return ascii.GetBytes(text);
        }

        /// <summary>
        /// Array.Copy throws if offset + length runs past the end of data.
        /// </summary>
        private byte[] GetFragmentArray(byte[] data, uint offset, uint length)
        {
            byte[] tmp = new byte[length];

            Array.Copy(data, offset, tmp, 0, length);

            return tmp;
        }

        /// <summary>
        /// Decodes the whole data array from Encoding.Default to UTF-8, then cuts the text at the
        /// first NUL, so a zero-padded 21-byte prompt "Qty\0\0..." becomes "Qty".
        /// </summary>
        private string ArrayToPrompting(byte[] data, int offset, int length)
        {
            //Conver Ascii to Unicode
            byte[] uniBytes = Encoding.Convert(Encoding.Default, Encoding.UTF8, data);
            //Unicode convert to string
            String utf = Encoding.UTF8.GetString(uniBytes);
            //remove the character '0x00' character
            int n = utf.IndexOf("\0");

            // A field that is filled to its last byte has no NUL, so the whole decoded text is
            // kept.
            if (n >= 0)
            {
                utf = utf.Substring(0, n);
            }

            return utf;
        }

        /// <summary>
        /// Always returns exactly length bytes: the text encoded in Encoding.Default, followed by
        /// zero padding.
        /// </summary>
        private byte[] PromptingToArray(string str, uint length)
        {
            //Convert string to unicode byte element
            byte[] uniBytes = Encoding.Unicode.GetBytes(str);
            //Convert unicode to ascii byte element
            byte[] asciiBytes = Encoding.Convert(Encoding.Unicode, Encoding.Default, uniBytes);
            byte[] tmp = new byte[length];

            memset(ref tmp, 0, 0, tmp.Length);
            // Converted text longer than length makes Array.Copy throw. Text that is exactly
            // length bytes long gets no terminating zero.
            Array.Copy(asciiBytes, 0, tmp, 0, asciiBytes.Length);

            return tmp;
        }

        /// <summary>
        /// Zeroes the caller's whole array, then writes the converted text at its start; the array
        /// length is unchanged.
        /// </summary>
        private void PromptingToArray(string str, ref byte[] data, bool reset)
        {
            //Convert string to unicode byte element
            byte[] uniBytes = Encoding.Unicode.GetBytes(str);
            //Convert unicode to ascii byte element
            byte[] asciiBytes = Encoding.Convert(Encoding.Unicode, Encoding.Default, uniBytes);

            memset(ref data, 0, 0, data.Length);
            Array.Copy(asciiBytes, 0, data, 0, asciiBytes.Length);
        }

        /// <summary>
        /// Same copy as GetFragmentArray but with int arguments.
        /// </summary>
        private byte[] ExtractByteArray(byte[] rawdata, int offset, int length)
        {
            byte[] tmp = new byte[length];

            Array.Copy(rawdata, offset, tmp, 0, length);

            return tmp;
        }
        #endregion

        #region Bit operation
        private void Set_Bit(ref byte val, byte bit)
        {
            // For bit 8 or above, 1 << bit truncates to 0 in the byte cast, so val is left
            // unchanged.
            val |= (byte)(1 << bit);
        }

        private void Clear_bit(ref byte val, byte bit)
        {
            // ~(1 << bit) clears only the chosen bit; for bit 3, the mask is 0xF7.
            val &= (byte)(~(1 << bit));
        }

        /// <summary>
        /// True only when bit n of value is set; for example, value 0x80 with n = 7 gives true, and
        /// n = 6 gives false.
        /// </summary>
        private bool Try_Bit(byte value, byte n)
        {
            return ((value & (1 << n)) != (1 << n)) ? false : true;
        }

        /// <summary>
        /// Sets the bit when status is true and clears it otherwise, changing rawdata[nByte] in
        /// place.
        /// </summary>
        private void Change_Bit(ref byte[] rawdata, int nByte, byte nBit, bool status)
        {
            if (status)
                Set_Bit(ref rawdata[nByte], nBit);
            else
                Clear_bit(ref rawdata[nByte], nBit);
        }


        /// <summary>
        /// A nonzero second byte gives 2 whatever the first is, (0x41, 0) gives 1, and (0, 0) gives
        /// 0.
        /// </summary>
        private byte Get_CodeID_Size(byte ID_1, byte ID_2)
        {
            byte size = 0;

            if (ID_2 != 0)
            {
                size = 2;
            }
            else
            {
                if (ID_1 != 0)
                {
                    size = 1;
                }
                else
                {
                    size = 0;
                }
            }

            return size;
        }
        #endregion

        #region SQLite Database
        private void dbinit(string fn)
        {
            try
            {
                // FailIfMissing=True stops SQLite from creating an empty database, so a new path
                // must first be written by CreateZAC_File.
                cnn = new SqliteConnection("Data Source=" + fn + ";FailIfMissing=True");
                cnn.Open();
            }
            catch(Exception) { }
        }
        /// <summary>
        /// Must follow dbinit, because it closes and drops the connection that dbinit opened.
        /// </summary>
        private void dbRelease()
        {
            cnn.Close();
            cnn = null;
        }

        /// <summary>
        /// FileMode.CreateNew throws if dbFullPath already exists, so an existing database file is
        /// never overwritten.
        /// </summary>
        private void CreateZAC_File(string dbFullPath)
        {
            byte[] rawdata = Resources.source;
            FileStream newfile = new FileStream(dbFullPath, FileMode.CreateNew);
            newfile.Write(rawdata, 0, rawdata.Length);
            newfile.Close();
            newfile = null;
        }

        /// <summary>
        /// Opens the database in fn, runs one UPDATE per package on the shared connection, then
        /// closes it. The result is true once every update has run.
        /// </summary>
        private bool AddData_ToZAC(string fn, List<ZAC_PACKAGE> rawdata)
        {
            bool retVal = false;
            SqliteCommand cmd;

            //Inital DB connect
            dbinit(fn);

            for (int i = 0; i < rawdata.Count; i++)
            {
                //Initial DB Command
                cmd = new SqliteCommand();
                cmd.Connection = cnn;                
                cmd.CommandType = CommandType.Text;
                // An UPDATE only changes rows whose Name already exists; a package with an unknown
                // name adds nothing and raises no error.
                cmd.CommandText = "UPDATE ZAC SET Content = @btyContent WHERE Name = @strName;";
                //Replace system data type into DB data type   
                cmd.Parameters.Add("@btyContent", DbType.Binary).Value = rawdata[i].data;
                // A null name is sent as SQL NULL, and Name = NULL matches no row, so that package
                // changes nothing.
                cmd.Parameters.Add("@strName", DbType.String).Value = (object)rawdata[i].name ?? DBNull.Value;

                cmd.ExecuteNonQuery();

                cmd = null;
            }
            retVal = true;

            dbRelease();

            return retVal;
        }

        /// <summary>
        /// Clears rawdata, then adds one ZAC_PACKAGE per table row, built from the Name and Content
        /// columns. If an exception is raised, rows read before it stay in the list and the result
        /// is false.
        /// </summary>
        private bool QueryData_ToZAC(string fn, ref List<ZAC_PACKAGE> rawdata)
        {
            bool retVal = true;
            SqliteCommand cmd;

            //Clear outside variables
            rawdata.Clear();

            //Inital DB connect
            dbinit(fn);
            //Initial DB Command
            cmd = new SqliteCommand();
            cmd.Connection = cnn;
            cmd.CommandType = CommandType.Text;
            cmd.CommandText = "SELECT * FROM ZAC;";                        
            try
            {
                dbReader = cmd.ExecuteReader();

                // Each row is handed to ZAC_PACKAGE.Initialize before it is added, so the list
                // keeps table order.
                while (dbReader.Read())
                {
                    ZAC_PACKAGE tmpItem=new ZAC_PACKAGE();
                    String name = dbReader["Name"].ToString();
                    // A NULL Content is DBNull and fails the cast, like a file that is no design.
                    byte[] data = (byte[])dbReader["Content"];

                    tmpItem.Initialize(name, data);

                    rawdata.Add(tmpItem);
                }
            }
            catch (Exception)
            {
                // A file that can't be opened or read as a design database.
                retVal = false;
            }

            cmd = null;
            dbRelease();

            return retVal;
        }

        #endregion

        #region Load Cipher8000's Information
        /// <summary>
        /// Copies menu number index out of rawdata. Subtracting substract lets rawdata begin that
        /// many bytes into the layout that the constants describe; for index 1 and substract 35,
        /// the menu starts at 35 + 350 - 35 = 350.
        /// </summary>
        private void LoadCipher8000_MenuInfo(ref ZACFile zacFile, uint index, byte[] rawdata, uint substract)
        {
            //==[ Menu information ]==
            //Start of this menu in the buffer
            uint CurStart = Cipler8K_MenuStart + index * Cipler8K_MenuLength - substract;

            //---[ FONT SIZE, 0=Large(Default), 1=Medium ]---
            zacFile.menu[index].font_size = 0;

            //---[ Caption ]---
            zacFile.menu[index].caption_enable = rawdata[CurStart + 1];
            memset(ref zacFile.menu[index].caption, 0, 0, zacFile.menu[index].caption.Length);
            // The caption is 21 bytes at +2, and the ten 21-byte item prompts follow from +23 to
            // +232, so ESC sits right after them at +233.
            zacFile.menu[index].caption = GetFragmentArray(rawdata, CurStart + 2, 21);

            //---[ Item ]---
            for (uint i = 0; i < 10; i++)
            {
                zacFile.menu[index].item[i].prompt = GetFragmentArray(rawdata, CurStart + 23 + i * 21, 21);
                // Next-target bytes are at +234 to +243, one per item, and the other settings
                // follow at +244 to +246.
                zacFile.menu[index].item[i].next = rawdata[CurStart + 234 + i];
            }

            //---[ ESC ]---
            zacFile.menu[index].esc = rawdata[CurStart + 233];

            //---[ Other Setting ]---
            zacFile.menu[index].save_caption = rawdata[CurStart + 244];
            zacFile.menu[index].save_selected_item = rawdata[CurStart + 245];
            zacFile.menu[index].pass_down = rawdata[CurStart + 246];
        }

        /// <summary>
        /// Copies lookup number index, using the same subtracted base as the menu loader. The
        /// 16-bit values are split, with the low byte near the start of the record and the high
        /// byte near its end.
        /// </summary>
        private void LoadCipher8000_LookupInfo(ref ZACFile zacFile, uint index, byte[] rawdata, uint substract)
        {
            //==[ Lookup information ]==
            //Start of this lookup in the buffer
            uint CurStart = Cipler8K_LookupStart + index * Cipler8K_LookupLength - substract;
            byte[] tmp = new byte[2];

            memset(ref tmp, 0, 0, 2);
            // BitConverter reads tmp in machine byte order; on a little-endian host, bytes 0x10
            // and 0x02 give 0x0210, which is 528.
            tmp[0] = rawdata[CurStart + 0];
            tmp[1] = rawdata[CurStart + 120];

            //---[ Lookup ]---
            zacFile.lookup[index].total_length = BitConverter.ToUInt16(tmp, 0);
            zacFile.lookup[index].number_of_field = rawdata[CurStart + 1];
            zacFile.lookup[index].key_field = rawdata[CurStart + 2];

            //---[ Item(field) ]---
            for (int i = 0; i < 8; i++)
            {
                memset(ref tmp, 0, 0, 2);
                tmp[0] = rawdata[CurStart + 3 + i + 0];
                // Field i has its offset low byte at +3+i and its high byte at +112+i, and its
                // length at +11+i.
                tmp[1] = rawdata[CurStart + 112 + i];

                zacFile.lookup[index].item[i].offset = BitConverter.ToUInt16(tmp, 0);
                zacFile.lookup[index].item[i].length = rawdata[CurStart + 11 + i];
            }

            //---[ Delimiter ]---
            zacFile.lookup[index].delimiter = rawdata[CurStart + 19];
            //---[ Flag(for Server) ]---
            zacFile.lookup[index].can_be_uploaded = rawdata[CurStart + 20];
            //---[ Error Process ]---
            zacFile.lookup[index].input_no_match = rawdata[CurStart + 21];
            zacFile.lookup[index].record_wrong = rawdata[CurStart + 22];
            //---[ Only Read Data Enable ]---
            zacFile.lookup[index].only_read_data_once = rawdata[CurStart + 23];
            //---[ End of Lookup, Trim Space ]---
            zacFile.lookup[index].trim_space = rawdata[CurStart + 121];
        }
        
        /// <summary>
        /// Copies form number index, starting at 3535 + index*1215 - substract. The eight fields
        /// are stored column by column, with one block per attribute, so field i's byte is at that
        /// block's start plus i.
        /// </summary>
        private void LoadCipher8000_FormInfo(ref ZACFile zacFile, uint index, byte[] rawdata, uint substract)
        {
            //==[ Form information ]==
            //Start of this form in the buffer
            uint CurStart = Cipler8K_FormStart + index * Cipler8K_FormLength - substract;

            //---[ FONT SIZE, 0=Large(Default), 1=Medium ]---
            zacFile.form[index].font_size = 0;
            zacFile.form[index].esc = rawdata[CurStart + 1];
            zacFile.form[index].next = rawdata[CurStart + 2];
            zacFile.form[index].record = rawdata[CurStart + 19];
            zacFile.form[index].lookup = rawdata[CurStart + 20];
            zacFile.form[index].stamp_index = rawdata[CurStart + 3];

            for (uint i = 0; i < 4; i++)
            {
                // Four bytes at +1023 to +1026 fill fn, directly after the cdv block at +1015 to
                // +1022.
                zacFile.form[index].fn[i] = rawdata[CurStart + 1023 + i];
            }
            
            //---[ Date of Stamp ]---
            zacFile.form[index].stamp.dt_separate_enable = rawdata[CurStart + 4];
            // The separator byte lies far from its enable flag at +4, at +1059 near the end of the
            // record.
            zacFile.form[index].stamp.dt_separate = rawdata[CurStart + 1059];

            zacFile.form[index].stamp.year_enable = rawdata[CurStart + 5];
            zacFile.form[index].stamp.year_format = rawdata[CurStart + 6];

            zacFile.form[index].stamp.month_enable = rawdata[CurStart + 7];
            zacFile.form[index].stamp.day_enable = rawdata[CurStart + 8];

            zacFile.form[index].stamp.date_separator_enable = rawdata[CurStart + 9];
            zacFile.form[index].stamp.date_separator = rawdata[CurStart + 10];

            zacFile.form[index].stamp.date_style = rawdata[CurStart + 12];
            //---[ Time of Stamp ]---
            zacFile.form[index].stamp.hour_enable = rawdata[CurStart + 13];
            zacFile.form[index].stamp.minute_enable = rawdata[CurStart + 14];
            zacFile.form[index].stamp.second_enable = rawdata[CurStart + 15];

            zacFile.form[index].stamp.time_separator_enable = rawdata[CurStart + 16];
            zacFile.form[index].stamp.time_separator = rawdata[CurStart + 17];

            //---[ A bitmask indicating what fields should be uploaded ]---
            zacFile.form[index].MSQI = 0;

            //---[ Item(field) ]---
            for (uint i = 0; i < 8; i++)
            {
                zacFile.form[index].item[i].variable = rawdata[CurStart + 21 + i];
                zacFile.form[index].item[i].data_type = rawdata[CurStart + 29 + i];                
                //customers archaically use this field for storing date-stamp data type value
                if (zacFile.form[index].item[i].data_type == 15)
                    zacFile.form[index].item[i].data_type = 1;

                // The eight 21-byte prompts fill +37 to +204, and the one-byte attribute blocks
                // start at +205.
                zacFile.form[index].item[i].prompt = GetFragmentArray(rawdata, CurStart + 37 + i * 21, 21);
                zacFile.form[index].item[i].input_type = rawdata[CurStart + 205 + i] ;
                zacFile.form[index].item[i].min = rawdata[CurStart + 213 + i];
                zacFile.form[index].item[i].max = rawdata[CurStart + 221 + i];
                zacFile.form[index].item[i].fix_data_enable = rawdata[CurStart + 229 + i];
                zacFile.form[index].item[i].fix_data_length = rawdata[CurStart + 237 + i];
                zacFile.form[index].item[i].aligns = rawdata[CurStart + 245 + i];
                zacFile.form[index].item[i].init_value_enable = rawdata[CurStart + 253 + i];                
                // Initial values, prefixes and suffixes are 10-byte fields each, 80 bytes per
                // block, at +261, +349 and +437.
                zacFile.form[index].item[i].init_value = GetFragmentArray(rawdata, CurStart + 261 + i * 10, 10);
                zacFile.form[index].item[i].add_prefix_enable = rawdata[CurStart + 341 + i];
                zacFile.form[index].item[i].add_prefix_code = GetFragmentArray(rawdata, CurStart + 349 + i * 10, 10);
                zacFile.form[index].item[i].add_suffix_enable = rawdata[CurStart + 429 + i];
                zacFile.form[index].item[i].add_suffix_code = GetFragmentArray(rawdata, CurStart + 437 + i * 10, 10);
                zacFile.form[index].item[i].input_mask = rawdata[CurStart + 605 + i];
                zacFile.form[index].item[i].read_partial_barcode = rawdata[CurStart + 517 + i];
                zacFile.form[index].item[i].start_position = rawdata[CurStart + 525 + i];
                zacFile.form[index].item[i].max_length = rawdata[CurStart + 533 + i];
                zacFile.form[index].item[i].check_leading_enable = rawdata[CurStart + 541 + i];
                // Leading-check codes are 6 bytes each, 48 bytes in all from +549, ending right
                // where auto_enter starts at +597.
                zacFile.form[index].item[i].check_leading_code = GetFragmentArray(rawdata, CurStart + 549 + i * 6, 6);
                zacFile.form[index].item[i].cdv = rawdata[CurStart + 1015 + i];
                zacFile.form[index].item[i].auto_enter = rawdata[CurStart + 597 + i];                            
            }
        }
        #endregion
    }
}
