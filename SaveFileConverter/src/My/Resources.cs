namespace Save_File_Converter.My.Resources
{
	internal class Resources
	{
		/// <summary>
		/// The 122-byte DeSmuMe save footer, embedded in this library from My\Resources\dsvfooter.bin.
		/// </summary>
		internal static byte[] dsvfooter
		{
			get
			{
				using (global::System.IO.Stream S = typeof(Resources).Assembly.GetManifestResourceStream("dsvfooter"))
				{
					byte[] Result = new byte[S.Length];
					S.Read(Result, 0, Result.Length);
					return Result;
				}
			}
		}
	}
}
