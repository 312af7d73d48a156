using Common_Base.Config;
using System;
using System.Windows.Forms;

namespace Common_UI.Util
{
	public class Hilfe
	{
		/// <summary>
		/// Both parameters are ignored, and the whole help file opens at its start. The help path
		/// must end with a separator.
		/// </summary>
		public static void showHelp(string programmKuerzel, string className)
		{
			string helpFileString = ConfigManager.getInstance().getApplicationSettings().getApplicationHelpPath()
				+ ConfigManager.getInstance().getApplicationSettings().getFilenameHilfe();
			
			if (Environment.OSVersion.Platform == PlatformID.Unix)
			{
				// Mono's help viewer is not to be had: the help file goes to the desktop's opener.
				ExternProzessStarter.openFile(helpFileString);
			}
			else
			{
				Help.ShowHelp(null, helpFileString);
			}
		}
	}
}
