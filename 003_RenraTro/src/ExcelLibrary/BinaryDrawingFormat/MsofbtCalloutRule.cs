/*
 * An Escher record that adds no decoding of its own; the empty constructor only sets its type.
 */
namespace ExcelLibrary.BinaryDrawingFormat
{
	public class MsofbtCalloutRule : EscherRecord
	{
		public MsofbtCalloutRule(EscherRecord record)
			: base(record)
		{
		}

		public MsofbtCalloutRule()
		{
			Type = (ushort)RecordTypes.MsofbtCalloutRule;
		}
	}
}
