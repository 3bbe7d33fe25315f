/*
 * Converts between a blip record's Data and its fields: a 16-byte GUID, one marker byte, then
 * image bytes filling the rest. Encode writes them in that same order, sets Size to the new
 * length, then calls the base Encode.
 */
using System;
using System.IO;

namespace ExcelLibrary.BinaryDrawingFormat
{
	public class MsofbtBlipEnd : MsofbtBlip
	{
		public MsofbtBlipEnd(EscherRecord record)
			: base(record)
		{
		}

		public MsofbtBlipEnd()
		{
			Type = (ushort)RecordTypes.MsofbtBlipEnd;
		}

		public override void Decode()
		{
			MemoryStream stream = new MemoryStream(Data);
			BinaryReader reader = new BinaryReader(stream);
			UID = new Guid(reader.ReadBytes((int)16));
			Marker = reader.ReadByte();
			ImageData = reader.ReadBytes((int)(stream.Length - stream.Position));
		}

		public override void Encode()
		{
			MemoryStream stream = new MemoryStream();
			BinaryWriter writer = new BinaryWriter(stream);
			writer.Write(UID.ToByteArray());
			writer.Write(Marker);
			writer.Write(ImageData);
			Data = stream.ToArray();
			Size = (UInt32)Data.Length;
			base.Encode();
		}
	}
}
