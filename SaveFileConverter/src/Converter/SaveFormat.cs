/*
 * Describes each supported save format by a fixed length (0 meaning none), an ID, a file extension
 * and a display name, and finds formats by ID or display name. Each shared instance property
 * builds a new object on every read, so formats are compared by ID through SaveFormatsEqual rather
 * than by reference. R4 and M3REAL share the ID RAW512 and the length 524288, so they count as
 * equal and converters treat both as raw.
 */
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;
using System;


namespace Save_File_Converter.Converter
{
	public class SaveFormat
	{
		/// <summary>
		/// The input and output lists hold the same five formats in the same order.
		/// </summary>
		public static SaveFormat[] InputFormatCollection()
		{
			return new SaveFormat[] { RAW, ARDSMEUSDUC, DeSmuMe, R4, M3REAL };
		}
		public static SaveFormat[] OutputFormatCollection()
		{
			return new SaveFormat[] { RAW, ARDSMEUSDUC, DeSmuMe, R4, M3REAL };
		}

		private int _length;
		private string _id;
		private string _ext;
		private string _friendlyname;

		/// <summary>
		/// Leaves Length at 0 and all strings null.
		/// </summary>
		public SaveFormat()
		{
		}

		public SaveFormat(int Length, string ID, string Extension, string FriendlyName)
		{
			_length = Length;
			_id = ID;
			_ext = Extension;
			_friendlyname = FriendlyName;
		}

		#region "Properties"
		public int Length
		{
			get
			{
				return _length;
			}
		}
		public string ID
		{
			get
			{
				return _id;
			}
		}
		public string Extension
		{
			get
			{
				return _ext;
			}
		}
		public string FriendlyName
		{
			get
			{
				return _friendlyname;
			}
		}
		#endregion

		#region "Shared Instances"
		public static SaveFormat ARDSMEUSDUC
		{
			get
			{
				return new SaveFormat(0, "ARDSMEUSDUC", "duc", "Action Replay Media Edition | Action Replay DSi");
			}
		}

		public static SaveFormat R4
		{
			get
			{
				return new SaveFormat(524288, "RAW512", "sav", "Acekard 2 | CycloDS | EDGE | M3 Simply | NinjaDS | R4 | Supercard CF | Supercard DSONE | Supercard SD | Top Toy DS");
			}
		}

		public static SaveFormat M3REAL
		{
			get
			{
				return new SaveFormat(524288, "RAW512", "0", "M3 DS Real | G6 DS Real");
			}
		}

		public static SaveFormat RAW
		{
			get
			{
				return new SaveFormat(0, "RAW", "sav", "Acekard RPG | AKAIO | EZ Flash V | RAW Format");
			}
		}

		public static SaveFormat DeSmuMe
		{
			get
			{
				return new SaveFormat(0, "DeSmuMe", "dsv", "DeSmuMe");
			}
		}
		#endregion

		/// <summary>
		/// Returns the first format whose ID matches exactly (case sensitive), or null when none
		/// does; because R4 comes before M3REAL, RAW512 always yields R4.
		/// </summary>
		public static SaveFormat GetByID(string ID, bool Input)
		{
			SaveFormat Result = null;
			int i;
			if (Input)
			{
				SaveFormat[] tmp = SaveFormat.InputFormatCollection();

				for (i = 0; i < tmp.Length; i++)
				{
					if (Operators.CompareString(tmp[i].ID, ID, false) == 0)
					{
						Result = tmp[i];
						break;
					}
				}
			}
			else
			{
				SaveFormat[] tmp = SaveFormat.OutputFormatCollection();

				for (i = 0; i < tmp.Length; i++)
				{
					if (Operators.CompareString(tmp[i].ID, ID, false) == 0)
					{
						Result = tmp[i];
						break;
					}
				}
			}
			return Result;
		}

		/// <summary>
		/// Matches the whole display name, so this lookup, unlike GetByID, can tell M3REAL from R4;
		/// it returns null when nothing matches.
		/// </summary>
		public static SaveFormat GetByFriendlyID(string FriendlyID, bool Input)
		{
			SaveFormat Result = null;
			int i;
			if (Input)
			{
				SaveFormat[] tmp = SaveFormat.InputFormatCollection();

				for (i = 0; i < tmp.Length; i++)
				{
					if (Operators.CompareString(tmp[i].FriendlyName, FriendlyID, false) == 0)
					{
						Result = tmp[i];
						break;
					}
				}
			}
			else
			{
				SaveFormat[] tmp = SaveFormat.OutputFormatCollection();
				for (i = 0; i < tmp.Length; i++)
				{
					if (Operators.CompareString(tmp[i].FriendlyName, FriendlyID, false) == 0)
					{
						Result = tmp[i];
						break;
					}
				}
			}
			return Result;
		}
		/// <summary>
		/// Compares IDs only, case sensitive; the extension, length and display name play no part.
		/// </summary>
		public static bool SaveFormatsEqual(SaveFormat Format1, SaveFormat Format2)
		{
			return Operators.CompareString(Format1.ID, Format2.ID, false) == 0;
		}

	}
}
