/*
 * Excel OBJ records hold a sequence of subrecords, and MSODRAWINGGROUP is a drawing-container
 * record type. OBJ.Decode splits Data into subrecords and decodes each one. OBJ.Encode encodes and
 * writes each subrecord back, then rebuilds Data and Size.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Drawing;

namespace ExcelLibrary.BinaryFileFormat
{
    public class OBJ : Record
    {
        public List<SubRecord> SubRecords = new List<SubRecord>();

        public OBJ(Record record)
            : base(record)
        {
        }
        public OBJ()
        {
            Type = RecordType.OBJ;
        }
        public override void Decode()
        {
            MemoryStream reader = new MemoryStream(Data);
            SubRecords.Clear();
            // Reads until the stream position reaches Size, so the subrecords must fill exactly
            // Size bytes of Data.
            while (reader.Position < Size)
            {
                SubRecord subRecord = SubRecord.Reader(reader);
                subRecord.Decode();
                SubRecords.Add(subRecord);
            }
        }
        public override void Encode()
        {
            MemoryStream mem = new MemoryStream();
            BinaryWriter writer = new BinaryWriter(mem);
            foreach (SubRecord subRecord in SubRecords)
            {
                // Each subrecord is encoded before it is written, so the bytes written reflect its
                // current fields.
                subRecord.Encode();
                subRecord.Write(writer);
            }
            Data = mem.ToArray();
            // Size is the byte length of the concatenated subrecords, cast to ushort.
            Size = (ushort)Data.Length;
        }
    }

    public class MSODRAWINGGROUP : MSOCONTAINER
    {
        public MSODRAWINGGROUP(Record record)
            : base(record)
        {
        }
        public MSODRAWINGGROUP()
        {
            // Sets only the record type; all container behaviour comes from MSOCONTAINER.
            Type = RecordType.MSODRAWINGGROUP;
        }
    }
    
    
}
