/*
 * Escher drawing records for a selection and a shape-options list. MsofbtOPT keeps its shape
 * properties in Properties and moves them to and from the raw Data buffer. Decode reads Instance
 * property entries first, then reads the extra bytes of each complex property in the same order.
 * Encode sorts by property ID and writes in the same two-part layout. It then sets Instance,
 * Version, Data and Size, and only after that hands off to base.Encode.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Drawing;

namespace ExcelLibrary.BinaryDrawingFormat
{
    public class MsofbtSelection : EscherRecord
    {
        public MsofbtSelection(EscherRecord record) : base(record)
        {
        }
        public MsofbtSelection()
        {
            // Sets the record type only; the base-record constructor is used when wrapping a
            // record that was already read.
            Type = 0xF119;
        }
    }
    public class MsofbtOPT : EscherRecord
    {
        public System.Collections.Generic.List<ShapeProperty> Properties = new System.Collections.Generic.List<ShapeProperty>();

        public MsofbtOPT(EscherRecord record) : base(record)
        {
        }
        public MsofbtOPT()
        {
            Type = 0xF00B;
        }

        public void Add(PropertyIDs propertyID, uint propertyValue)
        {
            ShapeProperty sp = new ShapeProperty();
            sp.PropertyID = propertyID;
            sp.PropertyValue = propertyValue;

            // Only a BlipId property is flagged as a blip reference; every other ID leaves
            // IsBlipID false.
            sp.IsBlipID = (propertyID == PropertyIDs.BlipId);

            Properties.Add(sp);
        }
        public override void Decode()
        {
            MemoryStream ms = new MemoryStream(Data);
            BinaryReader br = new BinaryReader(ms);

            Properties.Clear();
            // Instance holds the property count here, so a record whose Instance is 0 decodes to
            // an empty list.
            for (int i = 0; i < this.Instance; i++)
            {
                Properties.Add(ShapeProperty.Decode(br));
            }
            // The extra data of complex properties comes after all property entries, so this
            // second pass must wait until every entry is read. For each complex property it reads
            // PropertyValue bytes. Example: entries A (simple) and B (complex, value 12) mean the
            // 12 bytes after the entry block belong to B.
            foreach (ShapeProperty prop in Properties)
            {
                if (prop.IsComplex)
                {
                    int count = (int)prop.PropertyValue;
                    prop.ComplexData = br.ReadBytes(count);
                }
            }
        }

        public override void Encode()
        {
            // Instance is set to the count before writing, because Decode uses it to know how many
            // entries to read back.
            Instance = (ushort)Properties.Count;
            Version = 3;
            MemoryStream ms = new MemoryStream();
            BinaryWriter bw = new BinaryWriter(ms);

            // Sorts ascending by numeric ID. Both IDs are widened from ushort to int before
            // subtracting, so the difference cannot overflow.
            Properties.Sort(delegate(ShapeProperty p1, ShapeProperty p2) { return (ushort)p1.PropertyID - (ushort)p2.PropertyID; });
            foreach (ShapeProperty prop in Properties)
            {
                prop.Encode(bw);
            }
            // Complex blobs go after all entries, in the same sorted order, which is the layout
            // Decode expects.
            foreach (ShapeProperty prop in Properties)
            {
                if (prop.IsComplex)
                {
                    bw.Write(prop.ComplexData);
                }
            }
            Data = ms.ToArray();
            Size = (uint)Data.Length;
            // Runs last, once Data and Size describe the new body.
            base.Encode();
        }

    }
}
