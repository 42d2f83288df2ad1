using System;
using System.IO;

namespace BasisModul
{
	/// <summary>
	/// CRC32 of a program file. The file holds a marker (the first four bytes of the marker array)
	/// followed by the four bytes of its stored checksum; those eight bytes are left out of the sum.
	/// </summary>
	public class CCrc32
	{
		string m_strFile;

		public CCrc32(string strFile)
		{
			m_strFile = strFile;
		}

		public uint uiGetCRC32(byte[] marker)
		{
			byte[] data = File.ReadAllBytes(m_strFile);
			int skip = -1;
			for (int i = 0; i + marker.Length <= data.Length && skip < 0; i++)
				if (data[i] == marker[0] && data[i + 1] == marker[1] && data[i + 2] == marker[2] && data[i + 3] == marker[3])
					skip = i;
			uint crc = 0xFFFFFFFF;
			for (int i = 0; i < data.Length; i++)
			{
				if (skip >= 0 && i >= skip && i < skip + marker.Length)
					continue;
				crc ^= data[i];
				for (int k = 0; k < 8; k++)
					crc = (crc & 1) != 0 ? (crc >> 1) ^ 0xEDB88320 : crc >> 1;
			}
			return ~crc;
		}
	}
}
