/*
 * Reads and writes a drawing record whose body is two 32-bit integers, NumShapes then LastShapeID.
 * Encode rebuilds Data from those fields, sets Size to its length of 8 bytes, and only then calls
 * the base Encode.
 */
using System;
using System.IO;

namespace ExcelLibrary.BinaryDrawingFormat
{
	public class MsofbtDg : EscherRecord
	{
		public int NumShapes;
		public int LastShapeID;

		public MsofbtDg(EscherRecord record)
			: base(record)
		{
		}

		public MsofbtDg()
		{
			Type = (ushort)RecordTypes.MsofbtDg;
		}

		public override void Decode()
		{
			MemoryStream stream = new MemoryStream(Data);
			BinaryReader reader = new BinaryReader(stream);
			NumShapes = reader.ReadInt32();
			LastShapeID = reader.ReadInt32();
		}

		public override void Encode()
		{
			MemoryStream stream = new MemoryStream();
			BinaryWriter writer = new BinaryWriter(stream);
			writer.Write(this.NumShapes);
			writer.Write(this.LastShapeID);
			this.Data = stream.ToArray();
			this.Size = (UInt32)this.Data.Length;
			base.Encode();
		}
	}
}
