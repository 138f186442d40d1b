using System;
using System.Collections.Generic;
using System.IO;

namespace Save_File_Converter.Converter
{
	/// <summary>
	/// Reads a game-name database: one code=name a line.
	/// </summary>
	public class NDSROMManager
	{
		private string _filename;

		public NDSROMManager(string Filename)
		{
			_filename = Filename;
		}

		/// <summary>
		/// The code and name pairs in file order. Lines without "=" are skipped, and the first
		/// line for a code wins.
		/// </summary>
		public List<KeyValuePair<string, string>> Collection()
		{
			List<KeyValuePair<string, string>> Result = new List<KeyValuePair<string, string>>();
			HashSet<string> Codes = new HashSet<string>();
			foreach (string item in File.ReadAllLines(_filename))
			{
				string[] nameinfo = item.Split('=');
				if (nameinfo.Length > 1 && Codes.Add(nameinfo[0]))
					Result.Add(new KeyValuePair<string, string>(nameinfo[0], nameinfo[1]));
			}
			return Result;
		}
	}
}
