/*
 * Static helpers for raw stream I/O: writing an encoding's byte order mark, moving byte blocks,
 * and scanning forward for a byte pattern. Sizes come from Length minus Position, so the stream
 * must support seeking. SearchStream returns the position just past a match, where the stream is
 * left, or returns -1.
 */
using System;
using System.Text;
using System.IO;

namespace QiHe.CodeLib
{
	public class StreamHelper
	{
		#region StreamWriter

		public static void WriteByteOrderMark( StreamWriter streamWriter )
		{
			// Goes straight to BaseStream, past the writer's buffer, so call it before writing any
			// text.
			byte[] preamble = streamWriter.Encoding.GetPreamble();
			streamWriter.BaseStream.Write( preamble, 0, preamble.Length );
		}

		#endregion

		#region Stream

		public static void WriteBytes( Stream stream, byte[] bytes )
		{
			stream.Write( bytes, 0, bytes.Length );
		}

		public static byte[] ReadBytes( Stream stream, int count )
		{
			// The cap is the bytes left after Position; the array is cut to what Read fills.
			int length = Math.Min( (int)(stream.Length - stream.Position), count );
			byte[] buffer = new byte[length];
			Array.Resize( ref buffer, stream.Read( buffer, 0, buffer.Length ) );
			return buffer;
		}

		public static void ReadBytes( Stream stream, byte[] buffer )
		{
			stream.Read( buffer, 0, buffer.Length );
		}

		public static byte[] ReadToEnd(Stream stream)
		{
			byte[] buffer = new byte[stream.Length - stream.Position];
			stream.Read(buffer, 0, buffer.Length);
			return buffer;
		}

		public static long SearchStream( Stream stream, byte[] values)
		{
			int pos = 0;
			int val = -1;

			do
			{
				val = stream.ReadByte();
				if( val == values[pos] )
				{
					pos ++;
				}
				else if ( pos > 0 )
				{
					// After a partial match fails, the stream steps back so scanning resumes one
					// byte after where that match began. Example: finding "ab" in "aab" reads a,
					// then a, backs up one byte, then matches at positions 1 and 2 and returns 3.
					stream.Position -= pos ;
					pos = 0 ;
				}

			}
			while( val != -1 && pos < values.Length );

			if( pos == values.Length )
				return stream.Position;

			return -1L ;
		}

		public static long SearchStream( Stream stream, byte[] values, int maxlength )
		{
			int pos = 0;
			int val = -1;
			long sEnd  = stream.Position + maxlength;

			do
			{
				val = stream.ReadByte();
				if( val == values[pos] )
				{
					pos ++;
				}
				else 
				{
					stream.Position -= pos ;
					pos = 0 ;
				}
				
			}
			while( val != -1 && pos < values.Length && stream.Position < sEnd );

			if( pos == values.Length )
				return stream.Position;

			return -1L ;
		}

		#endregion
	}
}
