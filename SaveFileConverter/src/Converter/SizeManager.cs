/*
 * Maps the size labels shown to the user to byte counts, where 0 stands for auto detect.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;

namespace Save_File_Converter.Converter
{
	/// <summary>
	///     Manages sizes and their various string representations
	/// </summary>
	public class SizeManager
	{
		public static string[] SizeArray()
		{
			return new string[] { "Auto Detect", "0.5 KB", "8 KB", "32 KB", "64 KB", "128 KB", "256 KB", "512 KB", "1 MB" };
		}

		/// <summary>
		/// Splits on a space into a number and a unit: "0.5 KB" gives 0.5 × 1024 = 512 and "1 MB"
		/// gives 1048576. An unknown unit leaves the number as bytes, and a label with no space
		/// throws when SLit[1] is read.
		/// </summary>
		public static int Size(string SizeString)
		{
			decimal Result;
			if (SizeString.StartsWith("Auto"))
			{
				return 0;
			}
			string[] SLit = SizeString.Split(' ');
			// Parses with the invariant culture, so a decimal point works whatever the system
			// locale.
			Result = decimal.Parse(SLit[0], System.Globalization.CultureInfo.InvariantCulture);
			string SType = SLit[1];

			if (Operators.CompareString(SType, "Bytes", false) == 0)
			{
				// Already in bytes
			}
			else if (Operators.CompareString(SType, "KB", false) == 0)
				Result = decimal.Multiply(Result, 1024);
			else if (Operators.CompareString(SType, "MB", false) == 0)
				Result = decimal.Multiply(decimal.Multiply(Result, 1024), 1024);

			return System.Convert.ToInt32(Result);
		}
	}
}
