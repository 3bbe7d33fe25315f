/*
 * Nested types of the partial class ZAC that model a configuration file in memory. They cover
 * startup prompts, device defaults, function keys, security, data files, symbology and barcode
 * options, menus, lookups and forms. ZACFile.Initialize takes a path, splits out the name and
 * extension, allocates the fixed-size arrays, and calls Initialize on each part. Every part is a
 * struct, so Initialize only has an effect when it is called on the stored field or array element,
 * never on a copy. Most Initialize methods allocate buffers only when they are null, so calling
 * them again keeps existing arrays and most existing field values.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace RenraTro
{
    public partial class ZAC
    {
        /// <summary>
        /// Has 31 members, the same count as the prompt array that STARTUP.Initialize allocates.
        /// </summary>
        public enum ENUM_PROMPT
        {
            Main_Menu, Miscellaneous, Upload, Utilities, Program_Settings, Delete_Data, Memory_Power, Load_Lookup_File, 
            Upload_Port, Download_Port, Baud_Rate, Backlight, Data_Deletion, Entry_Option, View_Settings, Mobile_Settings,
            Modem, Confirm, System_Fault, Save_Record, Delete_Record, Auto_Delete_Data, Set_Password, Connection, 
            Modem_Connection, Phone_Number_Error_Message, Data_Error_Message, Data_Matched_Message, Download_Lookup_Error_Message, 
            Others, Cursor_Mode
        };
        // The customer project a build is for (frmMain.proj_alias).
        public enum PROJ_NAME { CALVERIO, PRIRIRO };
        //ZAC File structure
        public struct PROMPT
        {
            public string name;
            public List<byte[]> data;
            /// <summary>
            /// Creates the list only when it is null, then always clears it, so calling this again
            /// removes any prompt data already loaded.
            /// </summary>
            public void Initialize()
            {
                if(data == null)
                    data = new List<byte[]>();
                data.Clear();
            }
        };
        /// <summary>
        /// Startup layout: the start form, two font sizes, a delimiter and the prompt table.
        /// </summary>
        public struct STARTUP
        {
            public byte start_form;
            public byte prompt_fontSize;
            public byte[] data_delimiter;
            public byte browse_fontSize;
            public PROMPT[] prompt;
            /// <summary>
            /// The delimiter gets 2 bytes and the prompt table 31 entries. An existing prompt array
            /// must hold at least 31 entries, or the loop indexes past its end. Each prompt[i] is
            /// initialized by index, so the element stored in the array is the one changed.
            /// </summary>
            public void Initialize()
            {
                if (data_delimiter == null)
                {
                    data_delimiter = new byte[2];
                }
                if (prompt == null)
                    prompt = new PROMPT[31];
                for (int i = 0; i < 31; i++)
                    prompt[i].Initialize();
            }
        };
        public struct INITIAL
        {
            public byte Data_Deletion;
            public byte Entry_Options;
            public byte Stay_LCD_ms;
            public byte Key_Click;
            public byte Backlight;
            public byte Backlight_Idle;
            public byte Warning_Beep;
            public byte Good_Read;
            public byte Upload_Interface;
            public byte[] Upload_DialNumber;
            public byte Download_Interface;
            public byte[] Download_DialNumber;
            public byte Baudrate;
            public byte Modem_Speed;
            public byte Corsor_Mode;
            /// <summary>
            /// Allocates the two 20-byte dial-number buffers only when they are null. Corsor_Mode
            /// is always reset to 0x02, while every other byte field keeps its value, which is 0 in
            /// a new struct.
            /// </summary>
            public void Initialize()
            {
                if (Download_DialNumber == null)
                    Download_DialNumber = new byte[20];
                if (Upload_DialNumber == null)
                    Upload_DialNumber = new byte[20];
                Corsor_Mode = 0x02;
            }
        
        };
        
        public struct FUNCTION_KEY
        {
            public byte enable;
            public byte[] fn;
            /// <summary>
            /// Allocates a 7-byte fn buffer once; enable is left as it is.
            /// </summary>
            public void Initialize()
            {
                if (fn == null)
                    fn = new byte[7];
            }
        };
       
        /// <summary>
        /// Access settings: two password buffers plus one byte per setting.
        /// </summary>
        public struct SECURITY
        {
            public byte[] Password10;
            public byte Settings;
            public byte EditData;
            public byte DeleteData;
            public byte SetDateTime;
            public byte LoadApplication;
            public byte LoadLookupFile;
            public byte KeyClick;
            public byte BarcodeGoodRead;
            public byte MobileLink;
            public byte UploadPort;
            public byte DownloadPort;
            public byte Baudrate;
            public byte Backlight;
            public byte DataDeletion;
            public byte EntryOptions;
            public byte WarningBeep;
            public byte AllowUploadAGX;
            public byte[] Password5;
            /// <summary>
            /// Allocates the 10-byte and 5-byte password buffers only when they are null; existing
            /// password bytes and all the flag bytes are left unchanged.
            /// </summary>
            public void Initialize()
            {
                if (Password10 == null)
                    Password10 = new byte[10];
                if (Password5 == null)
                    Password5 = new byte[5];
            }
        };
        public struct DATAFILE
        {
            public byte enable;
            public byte[] filename;
            /// <summary>
            /// The 16-byte filename buffer is allocated once and never cleared. enable is always
            /// reset to 0, so the data file counts as disabled until it is set again.
            /// </summary>
            public void Initialize()
            {
                if (filename == null)
                    filename = new byte[16];
                enable = 0;
            }
        };
        
        /// <summary>
        /// Each symbology is stored as plain bytes with no arrays, so it needs no Initialize. Its
        /// fields start at 0 as part of the containing Symbology.
        /// </summary>
        public struct Cipher_CODE39
        {
            public byte Enable;
            public byte STSP;
            public byte VCD;
            public byte TCD;
            public byte FullASCII;
        };
        public struct Cipher_ITALIAN
        {
            public byte Enable;
            public byte TCD;
        };
        public struct Cipher_FRENCH
        {
            public byte Enable;
            public byte TCD;
        };
        public struct Cipher_IND25
        {
            public byte Enable;
            public byte VCD;
            public byte TCD;
            public byte STSP;
            public byte Qualification;
            public byte Max;
            public byte Min;
        };
        public struct Cipher_INTER25
        {
            public byte Enable;
            public byte VCD;
            public byte TCD;
            public byte STSP;
            public byte Qualification;
            public byte Max;
            public byte Min;
        };
        public struct Cipher_MATRIX
        {
            public byte Enable;
            public byte VCD;
            public byte TCD;
            public byte STSP;
            public byte Qualification;
            public byte Max;
            public byte Min;
        };
        public struct Cipher_CODABAR
        {
            public byte Enable;
            public byte STSP;
        };
        public struct Cipher_MSI
        {
            public byte Enable;
            public byte VCD;
            public byte TCD;
            public byte Qualification;
            public byte Max;
            public byte Min;
        };
       
        public struct Cipher_PLESSEY
        {
            public byte Enable;
            public byte ConvertUK;
            public byte TCD;
        };
        public struct Cipher_CODE93
        {
            public byte Enable;
        };
        public struct Cipher_UPCE
        {
            public byte Enable;
            public byte Addon2;
            public byte Addon5;
            public byte Convert_UPCA;
            public byte System_Number;
            public byte TCD;
            public byte UPC_E1_Enable;
            public byte UPC_E1_Triple_Check;
        };
        public struct Cipher_EAN8
        {
            public byte Enable;
            public byte Addon2;
            public byte Addon5;
            public byte ConvertEAN13;
            public byte TCD;
        };
        public struct Cipher_EAN13A
        {
            public byte Enable;
            public byte Addon2;
            public byte Addon5;
            public byte ISBN;
            public byte ISSN;
            public byte TCD;
            public byte System_Number;
            public byte UPCA_TCD;
            public byte Convert_UPCA_E13;
            public byte GTIN;
        };
        public struct Cipher_TELEPEN
        {
            public byte Enable;
            public byte Orignal;
        };
        public struct Cipher_GS1_Expand
        {
            public byte Enable;
            public byte CID;
            public byte AID;
            public byte TCD;
            public byte ECID;
        };
        public struct Cipher_GS1_Limit
        {
            public byte Enable;
            public byte CID;
            public byte AID;
            public byte TCD;
        };
        public struct Cipher_CODE128
        {
            public byte Enable;
        };
        public struct Cipher_EAN128
        {
            public byte Enable;
            public byte CID;
            public byte Separate;
        };
        public struct Cipher_ISBT128
        {
            public byte Enable;
        };
        public struct Cipher_COOP25
        {
            public byte Enable;
            public byte VCD;
            public byte TCD;
        };

        /// <summary>
        /// One entry per symbology, followed by a table of code IDs.
        /// </summary>
        public struct Symbology
        {
            public Cipher_CODE39 Code39;
            public Cipher_ITALIAN Italian;
            public Cipher_FRENCH French;
            public Cipher_IND25 Ind25;
            public Cipher_INTER25 Inter25;
            public Cipher_MATRIX Matrix25;
            public Cipher_CODABAR Codabar;
            public Cipher_MSI Msi;
            public Cipher_PLESSEY Plessey;
            public Cipher_CODE93 Code93;
            public Cipher_UPCE Upce;
            public Cipher_EAN8 Ean8;
            public Cipher_EAN13A Ean13a;
            public Cipher_TELEPEN Telepen;
            public Cipher_GS1_Expand Gs1_Expand;
            public Cipher_GS1_Limit Gs1_Limit;
            public Cipher_CODE128 Code128;
            public Cipher_EAN128 Ean128;
            public Cipher_ISBT128 Isbt128;
            public Cipher_COOP25 Coop25;

            public byte Negative_Barcode;
            public byte CodeID_Enable;
            public _CODEID[] codeid;
            /// <summary>
            /// Allocates 16 code-ID entries when the array is null and resets each one by index. An
            /// existing array must have at least 16 entries.
            /// </summary>
            public void Initialize()
            {
                if (codeid == null)
                    codeid = new _CODEID[16];
                for (int i = 0; i < 16; i++)
                    codeid[i].Initialize();
            }
        };
        public struct _CODEID
        {
            public byte length;
            public byte[] ID;
            /// <summary>
            /// Allocates the 2-byte ID only when it is null, but always zeroes both bytes and
            /// length, so it also clears an ID that was already set.
            /// </summary>
            public void Initialize()
            {
                if(ID == null )
                    ID = new byte[2];
                ID[0] = 0x00;
                ID[1] = 0x00;
                length = 0x00;
            }
            /// <summary>
            /// Derives length from the stored bytes, checking ID[1] first. Examples: {0x41,0x42}
            /// gives 2; {0x41,0x00} gives 1; {0x00,0x00} gives 0; {0x00,0x42} gives 2, because any
            /// nonzero second byte counts both bytes.
            /// </summary>
            public void ModifyLength()
            {
                if (ID[1] != 0x00)
                {
                    length = 2;
                }
                else if (ID[0] == 0x00)
                {
                    length = 0;
                }
                else
                {
                    length = 1;
                }
            }
        };

        public struct _CHARACTER
        {
            public byte length;
            public byte[] text;
            /// <summary>
            /// Allocates a 10-byte text buffer once and leaves its contents alone; only length is
            /// reset to 0.
            /// </summary>
            public void Initialize()
            {
                if (text == null)
                    text = new byte[10];
                length = 0x00;
            }
        };
        /// <summary>
        /// Reader settings for each barcode type, code IDs, scan options and two text entries.
        /// </summary>
        public struct Barcode
        {
            public _EAN ean;
            public _UPC upc;
            public _UE ue;
            public _CODE39 code39;
            public _CODABAR codabar;
            public _INTERLEAVE25 interleave25;
            public _CODE128 code128;
            public _CODE93 code93;
            public _CHINAPOST chinapost;
            public _MSI msi;
            public _STANDARD25 standard25;
            public _INDUSTRY25 industry25;
            public _RSS14 rss14;
            public _C11 code11;
            public _MATRIX25 matrix25;
            public _TELEPEN telepen;

            public byte CodeID_Enable;
            public _CODEID[] codeid;

            public byte Scan_Mode;
            public byte Read_Redundancy;
            public byte TimeOut;
            public byte Aiming_Duration;
            public byte Length_Preamble;
            public _CHARACTER[] text; //2
            /// <summary>
            /// codeid gets Total_IDs entries only when it is null. The loops then use the arrays'
            /// actual lengths, so an existing array keeps its size whatever Total_IDs is. ZACFile
            /// passes 19. text always has 2 entries when it is created here.
            /// </summary>
            public void Initialize(int Total_IDs)
            {
                if (codeid == null)
                    codeid = new _CODEID[Total_IDs];
                if (text == null)
                    text = new _CHARACTER[2];
                for (int i = 0; i < codeid.Length; i++)
                    codeid[i].Initialize();
                for (int i = 0; i < text.Length; i++)
                    text[i].Initialize();
            }
        };

        public struct MENU_ITEM
        {
            public byte[] prompt;
            public byte next;
            /// <summary>
            /// Allocates a 21-byte prompt once; next is left unchanged.
            /// </summary>
            public void Initialize()
            {
                if (prompt == null)
                    prompt = new byte[21];
            }
        };
        public struct MENU
        {
            public byte caption_enable;
            public byte font_size;
            public byte[] caption;

            public MENU_ITEM[] item;

            public byte esc;
            public byte save_caption;
            public byte save_selected_item;
            public byte pass_down;
            /// <summary>
            /// Allocates 10 items and a 21-byte caption when they are null. The item loop is fixed
            /// at 10, so an existing item array must hold at least 10 entries.
            /// </summary>
            public void Initialize()
            {
                if(item == null)
                    item = new MENU_ITEM[10];
                if(caption == null)
                    caption = new byte[21];
                for(int i=0; i<10; i++)
                    item[i].Initialize();
            }
        };

        /// <summary>
        /// offset is 16 bits wide, so positions range from 0 to 65535, while each length fits in
        /// one byte (0 to 255).
        /// </summary>
        public struct LOOKUP_INFO
        {
            public UInt16 offset;
            public byte length;
        };
        public struct LOOKUP
        {
            public byte number_of_field;
            public byte delimiter;
            public byte can_be_uploaded;
            public byte input_no_match;
            public byte record_wrong;
            public byte only_read_data_once;
            public byte trim_space;
            public UInt16 total_length;
            public byte key_field;
            public LOOKUP_INFO[] item;
            /// <summary>
            /// Creates 8 field slots once. LOOKUP_INFO has only value fields, so the new entries
            /// need no further setup.
            /// </summary>
            public void Initialize()
            {
                if(item == null)
                    item = new LOOKUP_INFO[8];
            }
        };
        public struct FORM_ITEM
        {
            public byte variable;
            public byte data_type;
            public byte[] prompt;
            public byte input_type;
            public byte min;
            public byte max;

            public byte fix_data_enable;
            public byte fix_data_length;
            public byte aligns;
            public byte init_value_enable;
            public byte[] init_value;

            public byte add_prefix_enable;
            public byte[] add_prefix_code;
            public byte add_suffix_enable;
            public byte[] add_suffix_code;

            public byte input_mask;
            public byte read_partial_barcode;
            public byte start_position;
            public byte max_length;

            public byte check_leading_enable;
            public byte[] check_leading_code;

            public byte cdv;
            public byte auto_enter;
            public byte show_time_on_display;

            /// <summary>
            /// Allocates the prompt (21 bytes), the initial value, prefix and suffix (10 bytes
            /// each), and the leading-check code (6 bytes), each only when it is null. The byte
            /// settings are not reset.
            /// </summary>
            public void Initialize()
            {
                if(prompt == null)
                    prompt = new byte[21];
                if(init_value == null)
                    init_value = new byte[10];
                if(add_prefix_code == null)
                    add_prefix_code = new byte[10];
                if(add_suffix_code == null)
                    add_suffix_code = new byte[10];
                if(check_leading_code == null)
                    check_leading_code = new byte[6];
            }
        };
        /// <summary>
        /// Date and time stamp options, all plain bytes, so the struct needs no Initialize.
        /// </summary>
        public struct FORM_STAMP
        {
            public byte dt_separate_enable;
            public byte dt_separate;
            public byte year_enable;
            public byte year_format;
            public byte month_enable;
            public byte day_enable;
            public byte date_separator_enable;
            public byte date_separator;
            public byte date_style;
            public byte hour_enable;
            public byte minute_enable;
            public byte second_enable;
            public byte time_separator_enable;
            public byte time_separator;
        };
        public struct FORM
        {
            public byte font_size;
            public byte esc;
            public byte next;
            public byte record;
            public byte lookup;
            public byte stamp_index;
            public byte[] fn;
            public FORM_STAMP stamp;
            public FORM_ITEM[] item;
            public byte MSQI;
            /// <summary>
            /// Allocates 8 items and a 4-byte fn when they are null, then initializes each item by
            /// index. stamp is an inline struct and needs no allocation.
            /// </summary>
            public void Initialize()
            {
                if(item == null)
                    item = new FORM_ITEM[8];
                if(fn == null)
                    fn = new byte[4];
                for(int i=0; i<8; i++)
                    item[i].Initialize();
            }
        };

        /// <summary>
        /// Root of the in-memory file: path parts, a changed flag, and every configuration section.
        /// </summary>
        public struct ZACFile
        {
            public string fullname;
            public string filename;
            public string subname;
            public bool changed;
            public STARTUP startup;
            public INITIAL initial;
            public FUNCTION_KEY function_key;
            public SECURITY security;
            public byte save_collect_data;
            public DATAFILE[] data_file;
            public Symbology symbology;
            public MENU[] menu;
            public LOOKUP[] lookup;
            public FORM[] form;
            public Barcode barcode;
            /// <summary>
            /// Sizes the sections at 10 data files, 10 menus, 3 lookups and 10 forms, each
            /// allocated only when null. The path is split at the last dot, and the extension is
            /// upper-cased. Example: "Setup.v2.zac" gives filename "Setup.v2" and subname "ZAC". A
            /// name with no dot, or with its only dot first such as ".zac", keeps the whole name
            /// and an empty subname, because index must be greater than 0.
            /// </summary>
            public void Initialize(string fn)
            {
                if(data_file == null)
                    data_file = new DATAFILE[10];
                if (menu == null)
                    menu = new MENU[10];
                if (lookup == null)
                    lookup = new LOOKUP[3];
                if(form == null)
                    form = new FORM[10];
                FileInfo fi = new FileInfo(fn);
                int index = -1;

                fullname = fn;
                filename = fi.Name;
                subname = "";
                index = filename.LastIndexOf(".");
                if (index > 0)
                {
                    subname = filename.Substring(index + 1, filename.Length - index - 1).ToUpper();
                    filename = filename.Substring(0, (index));
                }
                // A freshly initialized file starts as unchanged.
                changed = false;

                startup.Initialize();
                initial.Initialize();
                function_key.Initialize();
                security.Initialize();
                symbology.Initialize();
                // 19 sets the code-ID count only when barcode.codeid is still null.
                barcode.Initialize(19);

                // A single loop of 10 covers data_file, menu and form. lookup has just 3 entries,
                // so it is initialized only while i is below 3.
                for(int i=0; i<10; i++)
                {
                    data_file[i].Initialize();
                    menu[i].Initialize();
                    if (i < 3)
                        lookup[i].Initialize();
                    form[i].Initialize();
                }
                fi = null;
            }
        };
        //Package data structure
        public struct ZAC_PACKAGE
        {
            public string name;
            public byte[] data;
            /// <summary>
            /// Copies rawdata into a new array, so later changes to the caller's array do not reach
            /// the package. A null rawdata throws when its Length is read.
            /// </summary>
            public void Initialize(string symbol, byte[] rawdata)
            {
                data = new byte[rawdata.Length];
                Array.Copy(rawdata, 0, data, 0, rawdata.Length);
                name = symbol;
            }
        };
        /// <summary>
        /// Unlike the Cipher structs, the barcode-type options below use bool flags, with bytes
        /// kept for counts and limits. None of them has array fields, so Barcode needs no per-type
        /// Initialize.
        /// </summary>
        public struct _UPC
        {
            public bool UPCA_Enable;
            public bool UPCE_Enable;
            public bool UPCA_LeadingZero;
            public bool UPCA_SendCheckDigit;
            public bool UPCE_LeadingZero;
            public bool UPCE_SendCheckDigit;
        }
        public struct _UE
        {
            public bool UPCE2A_Enable;
            public bool UPCA2E13_Enable;
            public bool ISBN_ISSNConversion;
            public bool EAN8_To_EAN13;
            public bool EAN13WithFirst0IDCode;
            public bool EAN13First0CantTransmitted;
            public bool AddOn2;
            public bool AddOn5;
        }
        public struct _EAN
        {
            public bool EAN13_Enable;
            public bool EAN8_Enable;
            public bool EAN13_SendCheckDigit;
            public bool EAN8_SendCheckDigit;
        }
        /// <summary>
        /// Besides its bool flags, this also holds byte settings for STSP, Max and Min.
        /// </summary>
        public struct _CODABAR
        {
            public bool Enable;
            public bool SendStartStopChar;
            public bool SendCheckDigit;
            public bool CheckDigitVerification;
            public byte STSP;
            public byte Max;
            public byte Min;
        }
        /// <summary>
        /// Flags include the ITPR conversion settings and concatenation, along with Max and Min
        /// bytes.
        /// </summary>
        public struct _CODE39
        {
            public bool Enable;
            public bool SendStartStopChar;
            public bool CheckDigitVerification;
            public bool SendCheckDigit;
            public bool FullCode39_Enable;
            //ITPR
            public bool ITPRConversion;
            public bool ITPR_TransmitAChar;
            public bool ConcatenationEnable;
            public byte Max;
            public byte Min;
        }
        /// <summary>
        /// MSI options are held in a single MSI_Flag byte together with Max and Min.
        /// </summary>
        public struct _MSI
        {
            public bool Enable;
            public byte MSI_Flag;
            public byte Max;
            public byte Min;
        }
        /// <summary>
        /// OneTwoCheckDigit is stored as a byte, while the other check-digit options are bools.
        /// </summary>
        public struct _C11
        {
            public bool Enable;
            public bool SendCheckDigit;
            public byte OneTwoCheckDigit;
            public bool CheckDigitVerification;
            public byte Max;
            public byte Min;
        }
        public struct _INDUSTRY25
        {
            public bool Enable;
            public bool SendCheckDigit;
            public bool CheckDigitVerification;
            public byte Max;
            public byte Min;
        }
        /// <summary>
        /// Adds two bytes, Fix1 and Fix2, alongside Max and Min.
        /// </summary>
        public struct _INTERLEAVE25
        {
            public bool Enable;
            public bool SendCheckDigit;
            public bool CheckDigitVerification;
            public byte Max;
            public byte Min;
            public byte Fix1;
            public byte Fix2;
        }
        public struct _MATRIX25
        {
            public bool Enable;
            public bool SendCheckDigit;
            public bool CheckDigitVerification;
            public byte Max;
            public byte Min;
        }       
        /// <summary>
        /// Carries a ReadIATAEnable flag in addition to the usual check-digit flags.
        /// </summary>
        public struct _STANDARD25
        {
            public bool Enable;
            public bool ReadIATAEnable;
            public bool SendCheckDigit;
            public bool CheckDigitVerification;
            public byte Max;
            public byte Min;
        }
        public struct _CODE128
        {
            public bool Enable;
            public bool FNC2_Enable;
            public bool CheckDigitEnable;
            public bool SendCheckDigit;
            public byte Max;
            public byte Min;
        }
        public struct _CHINAPOST
        {
            public bool Enable;
            public byte Max;
            public byte Min;
        }
        public struct _CODE93
        {
            public bool Enable;
            public bool CheckDigitEnable;
            public bool SendCheckDigit;
            public byte Max;
            public byte Min;
        }
        /// <summary>
        /// Mode is a single bool, with Max and Min bytes.
        /// </summary>
        public struct _TELEPEN
        {
            public bool Enable;
            public bool Mode;
            public byte Max;
            public byte Min;
        }

        /// <summary>
        /// Holds enable flags for the base, Limited and Expanded variants, but Max and Min only for
        /// the Expanded variant (RSS14E).
        /// </summary>
        public struct _RSS14
        {
            public bool Enable;
            public bool Limited_Enable;
            public bool Expanded_Enable;
            public byte RSS14E_Max;
            public byte RSS14E_Min;
        }
    }
}
