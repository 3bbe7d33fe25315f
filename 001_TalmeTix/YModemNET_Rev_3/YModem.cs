using System;
using System.Text;

namespace YModemNET_Rev_3
{
	/// <summary>
	/// The bootloader exchange shared by SerialPort and HidPort; each supplies the byte transport.
	/// Hello: ENQ echoed. Clock: 'T' + "yyyyMMddHHmmss", answered with ACK. The blocks follow
	/// YModem-CRC: ACK per block (NAK resends), 'C' after the header block, EOT/NAK/EOT/ACK/'C'
	/// after the last data block.
	/// </summary>
	public abstract class YModem : IDisposable
	{
		protected const byte ENQ = 0x05;
		protected const byte EOT = 0x04;
		protected const byte ACK = 0x06;
		protected const byte NAK = 0x15;
		protected const byte CAN = 0x18;
		protected const byte CRC = 0x43; // 'C'.

		private const int BLOCK_TIMEOUT = 3000;
		private const int BLOCK_RETRY = 10;

		protected abstract void Write(byte[] data);

		/// <summary>
		/// Next received byte, or -1 when nothing arrives within ms.
		/// </summary>
		protected abstract int ReadByte(int ms);

		protected abstract void Discard();

		public abstract void Dispose();

		protected bool WaitFor(byte value, int ms)
		{
			return ReadByte(ms) == value;
		}

		public bool SayHello(int ms)
		{
			Discard();
			Write(new byte[] { ENQ });

			return WaitFor(ENQ, ms);
		}

		public bool SendTimePackage()
		{
			Discard();
			Write(Encoding.ASCII.GetBytes("T" + DateTime.Now.ToString("yyyyMMddHHmmss")));

			return WaitFor(ACK, 1000);
		}

		/// <summary>
		/// Sends cmd up to n times until the receiver answers 'C'.
		/// </summary>
		public bool SendCommand(byte[] cmd, int n)
		{
			for (int i = 0; i < n; i++)
			{
				Discard();
				Write(cmd);

				if (WaitFor(CRC, 1000) == true)
				{
					return true;
				}
			}

			return false;
		}

		public bool SendPackage(byte[] block, bool fCheck, int index)
		{
			bool acked = false;

			for (int i = 0; (i < BLOCK_RETRY) && (acked == false); i++)
			{
				Write(block);

				int answer = ReadByte(BLOCK_TIMEOUT);

				if (answer == CAN)
				{
					return false;
				}

				acked = (answer == ACK);
			}

			if ((acked == false) || (fCheck == false))
			{
				return acked;
			}

			if (index == 0)
			{
				return WaitFor(CRC, BLOCK_TIMEOUT);
			}

			Write(new byte[] { EOT });

			if (WaitFor(NAK, BLOCK_TIMEOUT) == false)
			{
				return false;
			}

			Write(new byte[] { EOT });

			return WaitFor(ACK, BLOCK_TIMEOUT) && WaitFor(CRC, BLOCK_TIMEOUT);
		}
	}
}
