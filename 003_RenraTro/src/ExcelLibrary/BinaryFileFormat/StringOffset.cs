namespace ExcelLibrary.BinaryFileFormat
{
	/// <summary>
	/// Locates one string both absolutely and within its block of strings.
	/// </summary>
	public class StringOffset
	{
		/// <summary>The absolute position of the string.</summary>
		public uint AbsolutePosition;
		/// <summary>The position of the string relative to the start of its containing block of strings.</summary>
		public ushort RelativePosition;
		/// <summary>
		/// Reserved field; it stays zero unless set.
		/// </summary>
		public ushort NotUsed = 0;
	}
}
