// Stand-in for UltraID3Lib's UltraID3 (MP3 tags): Read hands on to TagLibSharp, the properties give the tags read.
namespace HundredMilesSoftware.UltraID3Lib
{
	public class UltraID3
	{
		private TagLib.Tag tag = new TagLib.Id3v2.Tag();

		public void Read(string fileName)
		{
			using (var file = TagLib.File.Create(fileName)) tag = file.Tag;
		}

		public string Album => tag.Album;
		public string Artist => tag.FirstPerformer;
		public string Title => tag.Title;
		public short? Year => tag.Year == 0 ? (short?)null : (short)tag.Year;
		public string Genre => tag.FirstGenre;
	}
}
