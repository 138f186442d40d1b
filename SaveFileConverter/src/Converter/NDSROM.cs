/*
 * Holds a country code and game name fixed at construction, and reads a code from a file:
 * GetCountryCode takes four bytes at offset 12 as UTF-8 text, and returns null when an exception
 * is caught before that read.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;
using System.IO;

namespace Save_File_Converter.Converter
{
	public class NDSROM
	{
		private string _countrycode;
		private string _gamename;

		public NDSROM(string CountryCode, string GameName)
		{
			_countrycode = CountryCode;
			_gamename = GameName;
		}

		public string CountryCode
		{
			get
			{
				return _countrycode;
			}
		}

		public string GameName
		{
			get
			{
				return _gamename;
			}
		}

		public static string GetCountryCode(string Filename)
		{
			string Result = null;
			try
			{
				FileStream F = new FileStream(Filename, FileMode.Open, FileAccess.Read);
				BinaryReader B = new BinaryReader(F);
				// The four bytes at offset 12 of the image are read as its code text.
				B.BaseStream.Position = 12;
				// A file shorter than 16 bytes gives fewer bytes and shorter text here, not an
				// error.
				Result = System.Text.Encoding.UTF8.GetString(B.ReadBytes(4));
				F.Close();
			}
			catch (Exception)
			{
			}
			return Result;
		}
	}
}
