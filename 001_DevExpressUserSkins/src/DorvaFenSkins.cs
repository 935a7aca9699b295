/*
 * Each read of SkinInfo1 returns a newly built two-element string array.
 */
namespace DevExpress.UserSkins
{
	public class DorvaFenSkins
	{
		public DorvaFenSkins()
		{
		}

		public string[] SkinInfo1
		{
			get
			{
				// A fresh array per read means caller edits never reach later reads.
				string[] skinInfo = new string[2];
				skinInfo[0] = "Default";
				skinInfo[1] = "default.";
				return skinInfo;
			}
		}
	}
}
