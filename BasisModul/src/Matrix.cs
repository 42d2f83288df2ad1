/*
 * Checks attached dongles by encrypting a random pair of numbers both on the dongle and in managed
 * code and comparing the results. App_Encrypt walks the dongles on one port and has each encrypt
 * the pair through Dongle_EncryptData. It also runs MxApp_Encrypt on copies with each of two key
 * arrays and returns true on the first match. MxApp_Encrypt runs 32 rounds of shift, xor and
 * addition on two 32-bit words, with each operation built from byte-level helpers that copy ints
 * to and from byte arrays through RtlMoveMemory.
 */
using System;
using System.Runtime.InteropServices;

namespace BasisModul
{
	public class Matrix
	{
		public Matrix()
		{
		}

		public const Int16 UserCode = 14261;

		/// <summary>
		/// The matrix32 calls are native imports, each returning a 16-bit code.
		/// </summary>
		[DllImport("matrix32", CharSet=CharSet.Auto)]
		public static extern Int16 Init_MatrixAPI();

		[DllImport("matrix32", CharSet=CharSet.Auto)]
		public static extern Int16 Release_MatrixAPI();

		[DllImport("matrix32", CharSet=CharSet.Auto)]
		public static extern Int16 Dongle_Find();

		[DllImport("matrix32", CharSet=CharSet.Auto)]
		public static extern Int16 Dongle_Count(Int16 DNG_port);

		[DllImport("matrix32", CharSet=CharSet.Auto)]
		public static extern Int16 Dongle_EncryptData(int UserCode, ref int DataBlock, Int16 DNG_Nummer, Int16 DNG_Port);

		/// <summary>
		/// Both CopyMem entries bind RtlMoveMemory with different ref types, letting the helpers
		/// view an int as its four little-endian bytes and back.
		/// </summary>
		[DllImport("kernel32", EntryPoint="RtlMoveMemory", CharSet=CharSet.Auto)]
		public static extern int CopyMemByteToLong(ref int dest, ref byte source, int len);

		[DllImport("kernel32", EntryPoint="RtlMoveMemory", CharSet=CharSet.Auto)]
		public static extern int CopyMemLongToByte(ref byte dest, ref int source, int len);

		int[] KeyData = new int[4];
		int[] DataBlock = new int[4];
		public Int16 RetCode;
		Int16 DNG_Port = 85;

		public Int16 Number_of_Dongles()
		{
			return (Dongle_Count(DNG_Port));
		}

		/// <summary>
		/// Returns true as soon as one dongle's output matches either managed result, and false if
		/// none matches or Dongle_Count returns less than 1.
		/// </summary>
		public bool App_Encrypt()
		{
			int[] c1Key = { 0, 0, 0, 0 };
			int[] c2Key = { 0, 0, 0, 0 };
			int[] Data = new int[4];
			int[] Data1 = new int[4];
			int[] Data2 = new int[4];

			Int16 DNG_Nummer;
			int RanNum1, RanNum2;

			System.Random rnd = new System.Random();
			//trying out all dongles connected to computer
			Int16 port = 85;
			// Dongles are numbered from 1, and Dongle_Count is called again on every iteration.
			for (DNG_Nummer = 1; DNG_Nummer <= Dongle_Count(port); DNG_Nummer++)
			{
				// Values lie in 1 to 9999998 because the upper bound of Next is exclusive.
				RanNum1 = rnd.Next(1, 9999999);
				RanNum2 = rnd.Next(1, 9999999);
				Data[0] = RanNum1;
				Data[1] = RanNum2;
				Data1[0] = RanNum1;//Data before
				Data1[1] = RanNum2;
				Data2[0] = RanNum1;//Data after
				Data2[1] = RanNum2;
				// encrypt first key
				MxApp_Encrypt(ref Data, ref c1Key);
				// encrypt data via Microchip
				RetCode = Dongle_EncryptData(UserCode, ref Data2[0], DNG_Nummer, port);
				if (Data2[0] == Data[0] && Data2[1] == Data[1]) return true;
				// encrypt second key if first failed
				MxApp_Encrypt(ref Data1, ref c2Key);
				if (Data2[0] == Data1[0] && Data2[1] == Data1[1]) return true;
			}
			return false;
		}//Dongle Encryption

		//-----------------------------------------  MatrixAPI ------------------------------------------
		//simulates the Microchip algorithm on the computer 
		private void MxApp_Encrypt(ref int[] data, ref int[] key)
		{
			Int32 sum;

			sum = 0;
			for (int i = 0; i < 32; i++)
			{
				Int16 u = (Int16)(sum & 3);
				int z = UnsignedAdd((LShift4(ref data[1]) ^ RShift5(ref data[1])), (data[1]));
				int key1 = UnsignedAdd(sum, key[u]);
				data[0] = UnsignedAdd(data[0], (z ^ key1));

				sum = UnsignedAdd(sum, unchecked((int)0x9E3779B9));
				u = (Int16)(RShift11(ref sum) & 3);
				z = UnsignedAdd((LShift4(ref data[0]) ^ RShift5(ref data[0])), (data[0]));
				key1 = UnsignedAdd(sum, key[u]);
				data[1] = UnsignedAdd(data[1], (z ^ key1));
			}			/* i */
		}

		/// <summary>
		/// Acts as a 32-bit left shift by 4 and drops the top four bits; 0x12345678 becomes
		/// 0x23456780.
		/// </summary>
		private int LShift4(ref int data1)
		{

			byte[] mbyte = new byte[4];
			byte[] mbyte2 = new byte[4];
			int datamem = 0;

			CopyMemLongToByte(ref mbyte[0], ref data1, 4);

			mbyte2[0] = (byte)((mbyte[0] & 15) << 4);
			mbyte2[1] = (byte)((mbyte[1] & 15) << 4 | (mbyte[0] & 240) >> 4);
			mbyte2[2] = (byte)((mbyte[2] & 15) << 4 | (mbyte[1] & 240) >> 4);
			mbyte2[3] = (byte)((mbyte[3] & 15) << 4 | (mbyte[2] & 240) >> 4);

			CopyMemByteToLong(ref datamem, ref mbyte2[0], 4);

			return (datamem);
		}//LShift4

		/// <summary>
		/// Logical right shift by 5 that fills with zero bits instead of the sign bit, so
		/// 0x80000000 becomes 0x04000000.
		/// </summary>
		private int RShift5(ref int data1)
		{

			byte[] mbyte = new byte[4];
			byte[] mbyte2 = new byte[4];
			int datamem = 0;

			CopyMemLongToByte(ref mbyte[0], ref data1, 4);

			mbyte2[0] = (byte)((mbyte[0] & 224) >> 5 | (mbyte[1] & 31) << 3);
			mbyte2[1] = (byte)((mbyte[1] & 224) >> 5 | (mbyte[2] & 31) << 3);
			mbyte2[2] = (byte)((mbyte[2] & 224) >> 5 | (mbyte[3] & 31) << 3);
			mbyte2[3] = (byte)((mbyte[3] & 224) >> 5);

			CopyMemByteToLong(ref datamem, ref mbyte2[0], 4);

			return (datamem);
		}//RShift5

		/// <summary>
		/// Logical right shift by 11 with the same zero fill; the top byte is always 0.
		/// </summary>
		private int RShift11(ref int data1)
		{

			byte[] mbyte = new byte[4];
			byte[] mbyte2 = new byte[4];
			int datamem = 0;

			CopyMemLongToByte(ref mbyte[0], ref data1, 4);

			mbyte2[0] = (byte)((mbyte[1] & 248) >> 3 | (mbyte[2] & 7) << 5);
			mbyte2[1] = (byte)((mbyte[2] & 248) >> 3 | (mbyte[3] & 7) << 5);
			mbyte2[2] = (byte)((mbyte[3] & 248) >> 3);
			mbyte2[3] = (byte)0;

			CopyMemByteToLong(ref datamem, ref mbyte2[0], 4);

			return (datamem);
		}//RShift11

		/// <summary>
		/// Adds byte by byte with carry and drops the final carry, giving addition modulo 2^32
		/// without overflow checks; 0xFFFFFFFF plus 1 gives 0.
		/// </summary>
		private int UnsignedAdd(int data1, int data2)
		{


			byte[] mbyte = new byte[4];
			byte[] mbyte2 = new byte[4];
			byte[] mbyte3 = new byte[4];
			int memory = 0;
			int datamem = 0;


			CopyMemLongToByte(ref mbyte[0], ref data1, 4);
			CopyMemLongToByte(ref mbyte2[0], ref data2, 4);

			for (int i = 0; i < 4; i++)
			{
				datamem = mbyte[i] + mbyte2[i] + memory;
				mbyte3[i] = (byte)(datamem & 0x0FF);
				memory = (datamem >> 8);
			}

			CopyMemByteToLong(ref datamem, ref mbyte3[0], 4);

			return (datamem);
		}//UnsignedAdd

	}//Matrix

}//Namespace
