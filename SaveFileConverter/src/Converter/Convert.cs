/*
 * Converts save data among three layouts: bare raw bytes, a .duc file made of a fixed 164-byte
 * header followed by the raw data, and a .dsv file made of the raw data followed by a footer.
 * ToFormat picks a route from the source and target formats. Every route goes through raw bytes,
 * so .duc-to-.dsv and .dsv-to-.duc first strip to raw with ToRAW and then wrap again. ToRAW
 * unwraps the data and passes it to Resize, which either uses a given length or asks DetectLength
 * to round the used data up to a standard size. The nested helper classes do the per-format byte
 * work and keep no state between calls.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;


namespace Save_File_Converter.Converter
{
	public class Convert
	{
		/// <summary>
		/// Wraps raw data as .duc with the default game name, save name and description that the
		/// one-argument RAWtoDUC passes on.
		/// </summary>
		public static byte[] ToARDSME(byte[] RAW)
		{
			return ARDSME.RAWtoDUC(RAW);
		}

		public static byte[] ToARDSME(byte[] RAW, string GameName, string SaveName, string SaveDescription)
		{
			return ARDSME.RAWtoDUC(RAW, GameName, SaveName, SaveDescription);
		}

		/// <summary>
		/// Appends the .dsv footer; the raw data is not resized first.
		/// </summary>
		public static byte[] ToDeSmuMe(byte[] RAW)
		{
			return DeSmuMe.RAWtoDSV(RAW);
		}

		/// <summary>
		/// A nonzero fixed length of the format wins over the user's choice: a target with Length
		/// 524288 ignores CustomSize, while a target with Length 0 passes CustomSize on, where 0
		/// again means auto detect.
		/// </summary>
		private static int Size(int FormatSize, int CustomSize)
		{
			if (FormatSize == 0)
			{
				return CustomSize;
			}
			else
			{
				return FormatSize;
			}
		}

		/// <summary>
		/// Raw targets get the chosen size (0 detects it from the data); .duc and .dsv targets keep
		/// the length their conversion gives.
		/// </summary>
		public static byte[] ToFormat(byte[] Input, SaveFormat SourceFormat, SaveFormat TargetFormat, int TargetSize, string GameName = "", string SaveName = "", string SaveDescription = "")
		{
			// Stays an empty array when the source or target format matches none of the branches
			// below.
			byte[] Result = new byte[0];
			// This is a prefix match, so a format whose ID is RAW512 takes the raw branch too.
			if (SourceFormat.ID.ToUpper().StartsWith("RAW"))
			{
				// Raw input is wrapped as it is; only raw targets are resized.
				if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.ARDSMEUSDUC))
					Result = ToARDSME(Input, GameName, SaveName, SaveDescription);
				else if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.DeSmuMe))
					Result = ToDeSmuMe(Input);
				else if (TargetFormat.ID.ToUpper().StartsWith("RAW"))
					Result = ToRAW(Input, SourceFormat, Size(TargetFormat.Length, TargetSize));
			}
			else if (SaveFormat.SaveFormatsEqual(SourceFormat, SaveFormat.ARDSMEUSDUC))
			{
				// When the format is the same in and out, the input array itself is returned, not
				// a copy.
				if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.ARDSMEUSDUC))
					Result = Input;
				else if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.DeSmuMe))
					Result = ToDeSmuMe(ToRAW(Input, SourceFormat));
				else if (TargetFormat.ID.ToUpper().StartsWith("RAW"))
					Result = ToRAW(Input, SourceFormat, Size(TargetFormat.Length, TargetSize));
			}
			else if (SaveFormat.SaveFormatsEqual(SourceFormat, SaveFormat.DeSmuMe))
			{
				if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.ARDSMEUSDUC))
					Result = ToARDSME(ToRAW(Input, SourceFormat), GameName, SaveName, SaveDescription);
				else if (SaveFormat.SaveFormatsEqual(TargetFormat, SaveFormat.DeSmuMe))
					Result = Input;
				else if (TargetFormat.ID.ToUpper().StartsWith("RAW"))
					Result = ToRAW(Input, SourceFormat, Size(TargetFormat.Length, TargetSize));
			}

			return Result;
		}

		public static byte[] ToRAW(byte[] Input, SaveFormat InputFormat, int Length = 0)
		{
			byte[] Result = null;
			if (SaveFormat.SaveFormatsEqual(InputFormat, SaveFormat.ARDSMEUSDUC))
				Result = ARDSME.DUCtoRAW(Input);
			else if (InputFormat.ID.ToUpper().StartsWith("RAW"))
				Result = Input;
			else if (SaveFormat.SaveFormatsEqual(InputFormat, SaveFormat.DeSmuMe))
				Result = DeSmuMe.DSVtoSAV(Input);
			// A Length of 0 lets Resize detect the length from the data.
			return Resize(Result, Length);
		}

		/// <summary>
		/// Returns the same array when the length already fits. Otherwise it returns a new array
		/// filled by Utils.CopyArray, which copies as many bytes as both arrays hold. A longer
		/// target is therefore padded with zero bytes, and a shorter one cuts off the end.
		/// </summary>
		private static byte[] Resize(byte[] RAW, int TargetLength)
		{
			// If we're supposed to automatically detect the save file's length...
			if (TargetLength == 0)
				TargetLength = DetectLength(RAW);
			if (RAW.Length == TargetLength) // Return normally if the result is the same size as the input
				return RAW;
			else
			{
				// Resize
				return (byte[])Utils.CopyArray(RAW, new byte[TargetLength]);
			}
		}

		/// <summary>
		/// Treats trailing 0xFF bytes as unused space and rounds the length of the data before them
		/// up to 512, 8192, 32768, 65536, 131072, 262144, 524288 or 1048576 bytes. For example, if
		/// the last byte that is not 0xFF is at index 40000, LastByte is 40001 and the result is
		/// 65536; an empty or all-0xFF array gives 512.
		/// </summary>
		private static int DetectLength(byte[] RAW)
		{
			int Result = 0, LastByte = 0;

			// Scans from the end, so the first non-0xFF byte found marks the end of the used data.
			for (int i = RAW.Length - 1; i >= 0; i--)
			{
				if (RAW[i] != 0xFF)
				{
					LastByte = i + 1;
					break;
				}
			}

			// Data running past 1 MB keeps its own length.
			if (LastByte > 1048576)
				Result = RAW.Length;
			else if (LastByte == 1048576)
				Result = 1048576;
            else if (524288 < LastByte & LastByte < 1048576)
				Result = 1048576;
			else if (LastByte == 524288)
				Result = 524288;
			else if (262144 < LastByte & LastByte < 524288)
				Result = 524288;
			else if (LastByte == 262144)
				Result = 262144;
			else if (131072 < LastByte & LastByte < 262144)
				Result = 262144;
			else if (LastByte == 131072)
				Result = 131072;
			else if (65536 < LastByte & LastByte < 131072)
				Result = 131072;
			else if (LastByte == 65536)
				Result = 65536;
			else if (32768 < LastByte & LastByte < 65536)
				Result = 65536;
			else if (LastByte == 32768)
				Result = 32768;
			else if (8192 < LastByte & LastByte < 32768)
				Result = 32768;
			else if (LastByte == 8192)
				Result = 8192;
			else if (512 < LastByte & LastByte < 8192)
				Result = 8192;
			else if (LastByte <= 512)
				Result = 512;

			// Every value of LastByte falls into exactly one branch, since the last branch takes
			// everything up to 512, so Result is never left at 0; lengths from 8193 to 32767 go
			// straight to 32768.
			return Result;
		}

		private class ARDSME
		{
			#region "RAW to DUC"

			public static byte[] RAWtoDUC(byte[] RAW)
			{
				return RAWtoDUC(RAW, "Converted Saves", "Converted Save", "Conversion code by Obrotix, modified by jalrero");
			}

			/// <summary>
			/// Empty arguments fall back to defaults, and longer ones are cut to their field widths
			/// of 23, 31 and 70 characters, so each padding count x below is zero or more.
			/// </summary>
			public static byte[] RAWtoDUC(byte[] RAW, string GameName, string SaveName, string SaveDescription)
			{
				byte[] Result = null;
				System.IO.MemoryStream M = new System.IO.MemoryStream();
				System.IO.BinaryWriter B;
				int i;
				int x;
				if (Operators.CompareString(GameName, "", false) == 0)
					GameName = "Converted Saves";
				if (GameName.Length > 23)
					GameName = GameName.Substring(0, 23);

				if (Operators.CompareString(SaveName, "", false) == 0)
					SaveName = "Converted Save";
				if (SaveName.Length > 31)
					SaveName = SaveName.Substring(0, 31);

				if (Operators.CompareString(SaveDescription, "", false) == 0)
					SaveDescription = "Conversion code by Obrotix, modified by jalrero";
				if (SaveDescription.Length > 70)
					SaveDescription = SaveDescription.Substring(0, 70);

				B = new System.IO.BinaryWriter(M);
				// Each text field is padded with zeros to its full width, so the header is always
				// 164 bytes: 4+23+1+4+31+2+70+27+1+1 byte runs, which puts the save data at offset
				// 164.
				B.Write(0);
				// For ASCII text each character becomes one byte, so the zero padding fills each
				// field exactly to its width.
				System.Text.ASCIIEncoding A = new System.Text.ASCIIEncoding();
				x = 23 - GameName.Length;
				B.Write(A.GetBytes(GameName.ToCharArray()));
				for (i = 1; i <= x; i++)
					B.Write((byte)0x00);

				B.Write((byte)0xA1); // Identify as a DUC file
				B.Write(0);
				x = 31 - SaveName.Length;
				B.Write(A.GetBytes(SaveName.ToCharArray()));
				for (i = 1; i <= x; i++)
					B.Write((byte)0x00);

				B.Write((short)0);
				x = 70 - SaveDescription.Length;
				B.Write(A.GetBytes(SaveDescription.ToCharArray()));
				for (i = 1; i <= x; i++)
					B.Write((byte)0x00);

				// Writes the 27 zero bytes that come before the two closing header bytes.
				i = 1;
				do
				{
					B.Write((byte)0x00);
					i++;
				} while (i <= 27);
				B.Write((byte)0x08);
				B.Write((byte)0xC0);
				B.Write(RAW);
				// Result holds exactly the header and the data.
				Result = new byte[RAW.Length + 164];

				M.Read(Result, 0, Result.Length);
				// Rewinds the stream and reads each byte back into Result, which copies the header
				// and data in order.
				M.Position = 0L;
				for (i = 0; i < Result.Length; i++)
					Result[i] = (byte)M.ReadByte();

				return Result;
			}
			#endregion
			#region "DUC To RAW"
			public static byte[] DUCtoRAW(byte[] DUC)
			{
				byte[] Result;
				int i;
				System.IO.MemoryStream M = new System.IO.MemoryStream();
				System.IO.BinaryWriter B = new System.IO.BinaryWriter(M);
				// Skips the 164-byte header that RAWtoDUC writes and keeps everything after it.
				for (i = 164; i < DUC.Length; i++)
					B.Write(DUC[i]);
				// A .duc input shorter than 164 bytes gives a negative array length, which throws
				// OverflowException.
				Result = new byte[DUC.Length - 164];

				M.Read(Result, 0, Result.Length);
				M.Position = 0L;
				for (i = 0; i < Result.Length; i++)
					Result[i] = (byte)M.ReadByte();
				return Result;
			}
			#endregion
		}

		private class DeSmuMe
		{
			public static byte[] DSVtoSAV(byte[] DSV)
			{
				// Keeps everything but the last 122 bytes; an input shorter than 122 bytes throws
				// OverflowException.
				byte[] Result = new byte[DSV.Length - 122];
				int i;
				for (i = 0; i < Result.Length; i++)
					Result[i] = DSV[i];
				return Result;
			}

			public static byte[] RAWtoDSV(byte[] RAW)
			{
				// The footer comes from the application's resources and is copied unchanged after
				// the raw bytes.
				byte[] Footer = My.Resources.Resources.dsvfooter;
				byte[] Result = new byte[RAW.Length + Footer.Length];
				int i;
				for (i = 0; i < RAW.Length; i++)
					Result[i] = RAW[i];
				for (i = 0; i < Footer.Length; i++)
					Result[RAW.Length + i] = Footer[i];
				return Result;
			}
		}
	}
}
