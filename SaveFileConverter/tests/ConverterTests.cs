/*
 * Tests the converters by pushing generated saves through Convert.ToFormat between raw, .duc,
 * DeSmuMe and fixed-size layouts and comparing the bytes that come back. They also cover
 * SizeManager's size parsing, SaveFormat lookups, the name database and reading a ROM's code. Save
 * supplies repeatable data, and Field reads the fixed-width ASCII header fields.
 */
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Xunit;

namespace Save_File_Converter.Converter.Tests
{
	public class ConverterTests
	{
		private static byte[] Save(int Length)
		{
			// Values run 0 to 250 and never reach 0xFF, so auto-detection finds no trailing unused
			// space to drop.
			return Enumerable.Range(0, Length).Select(i => (byte)(i % 251)).ToArray();
		}

		private static string Field(byte[] Data, int Offset, int Width)
		{
			// Header fields are NUL-padded to their width, so trimming NULs gives back the text
			// that was written.
			return Encoding.ASCII.GetString(Data, Offset, Width).TrimEnd('\0');
		}

		[Fact]
		public void RawToDucAndBackKeepsTheSaveAndTheNames()
		{
			byte[] raw = Save(8192);
			byte[] duc = Convert.ToFormat(raw, SaveFormat.RAW, SaveFormat.ARDSMEUSDUC, 0, "Pokemon", "Slot 1", "Before the boss");

			// The .duc layout puts a 164-byte header before the save, with the game name at 4,
			// 0xA1 at 27, the slot at 32 and the description at 65.
			Assert.Equal(164 + 8192, duc.Length);
			Assert.Equal("Pokemon", Field(duc, 4, 23));
			Assert.Equal(0xA1, duc[27]);
			Assert.Equal("Slot 1", Field(duc, 32, 31));
			Assert.Equal("Before the boss", Field(duc, 65, 70));
			Assert.Equal(raw, Convert.ToFormat(duc, SaveFormat.ARDSMEUSDUC, SaveFormat.RAW, 0));
			// With no names given, ToARDSME writes "Converted Saves" as the game name.
			Assert.Equal("Converted Saves", Field(Convert.ToARDSME(raw), 4, 23));
		}

		[Fact]
		public void RawToDeSmuMeAppendsTheFooterAndComesBack()
		{
			byte[] raw = Save(8192);
			byte[] dsv = Convert.ToFormat(raw, SaveFormat.RAW, SaveFormat.DeSmuMe, 0);

			// The save is kept byte for byte, and the 122-byte footer follows it.
			Assert.Equal(8192 + 122, dsv.Length);
			Assert.Equal(raw, dsv.Take(8192).ToArray());
			Assert.StartsWith("|<--Snip above here", Encoding.ASCII.GetString(dsv, 8192, 82));
			Assert.Equal("|-DESMUME SAVE-|", Encoding.ASCII.GetString(dsv, dsv.Length - 16, 16));
			Assert.Equal(raw, Convert.ToFormat(dsv, SaveFormat.DeSmuMe, SaveFormat.RAW, 0));
			// .duc and .dsv convert into each other through the raw save.
			byte[] duc = Convert.ToFormat(dsv, SaveFormat.DeSmuMe, SaveFormat.ARDSMEUSDUC, 0);
			// Going .dsv to .duc and back gives identical bytes, so the footer is rebuilt exactly.
			Assert.Equal(dsv, Convert.ToFormat(duc, SaveFormat.ARDSMEUSDUC, SaveFormat.DeSmuMe, 0));
		}

		[Fact]
		public void RawTargetsTakeTheChosenOrDetectedSize()
		{
			byte[] raw = Save(8192);
			// An R4 source is raw data; an R4 target has its fixed 512 KB.
			byte[] r4 = Convert.ToFormat(raw, SaveFormat.R4, SaveFormat.R4, 0);
			Assert.Equal(524288, r4.Length);
			Assert.Equal(raw, r4.Take(8192).ToArray());
			Assert.Equal(raw, Convert.ToFormat(r4, SaveFormat.M3REAL, SaveFormat.RAW, 8192));

			Assert.Equal(raw.Take(512), Convert.ToFormat(raw, SaveFormat.RAW, SaveFormat.RAW, 512));
			Assert.Equal(32768, Convert.ToFormat(raw, SaveFormat.RAW, SaveFormat.RAW, 32768).Length);
			// Auto-detect rounds up to the next listed size: 513 bytes become 8192, and 600000
			// become 1 MB.
			Assert.Equal(8192, Convert.ToFormat(Save(513), SaveFormat.RAW, SaveFormat.RAW, 0).Length);
			Assert.Equal(1048576, Convert.ToFormat(Save(600000), SaveFormat.RAW, SaveFormat.RAW, 0).Length);
			// Trailing 0xFF bytes are unused space and do not count.
			byte[] erased = Enumerable.Repeat((byte)0xFF, 40000).ToArray();
			erased[0] = 1;
			// Only the first byte counts as used, so the save drops to 512 bytes, the smallest
			// size.
			Assert.Equal(512, Convert.ToFormat(erased, SaveFormat.RAW, SaveFormat.RAW, 0).Length);
		}

		[Fact]
		public void SizesAndFormatsAreLookedUp()
		{
			Assert.Equal("Auto Detect", SizeManager.SizeArray()[0]);
			Assert.Equal(0, SizeManager.Size("Auto Detect"));
			Assert.Equal(512, SizeManager.Size("0.5 KB"));
			Assert.Equal(1048576, SizeManager.Size("1 MB"));
			// The sizes are written with a period whatever the culture.
			CultureInfo culture = CultureInfo.CurrentCulture;
			// German formats decimals with a comma, which would break "0.5" if the culture were
			// used, and the finally block restores the culture for later tests.
			CultureInfo.CurrentCulture = new CultureInfo("de-DE");
			try
			{
				Assert.Equal(512, SizeManager.Size("0.5 KB"));
			}
			finally
			{
				CultureInfo.CurrentCulture = culture;
			}

			Assert.Equal(5, SaveFormat.InputFormatCollection().Length);
			Assert.Equal("dsv", SaveFormat.GetByID("DeSmuMe", false).Extension);
			Assert.Null(SaveFormat.GetByID("desmume", true));
			Assert.Equal("sav", SaveFormat.GetByID("RAW512", true).Extension);
			Assert.Equal("0", SaveFormat.GetByFriendlyID(SaveFormat.M3REAL.FriendlyName, false).Extension);
		}

		[Fact]
		public void GameNameDatabaseAndRomCode()
		{
			string folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(folder);
			string db = Path.Combine(folder, "ndsnamedb.txt");
			// The line without "=" and the second ADAE line check that such lines are skipped and
			// the first entry for a code wins.
			File.WriteAllLines(db, new[] { "ADAE=Pokemon Diamond", "no entry here", "APAE=Pokemon Pearl", "ADAE=Duplicate" });
			string rom = Path.Combine(folder, "game.nds");
			// The title fills 12 bytes, so the code "ADAE" sits at offset 12.
			File.WriteAllBytes(rom, Encoding.ASCII.GetBytes("POKEMON D   ADAE01"));

			var rows = new NDSROMManager(db).Collection();
			Assert.Equal(new[] { "ADAE", "APAE" }, rows.Select(r => r.Key));
			Assert.Equal(new[] { "Pokemon Diamond", "Pokemon Pearl" }, rows.Select(r => r.Value));
			Assert.Equal("ADAE", NDSROM.GetCountryCode(rom));
			// A missing ROM file gives null rather than an exception.
			Assert.Null(NDSROM.GetCountryCode(Path.Combine(folder, "none.nds")));
		}
	}
}
