using Common_Base.Config;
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
			
			Help.ShowHelp(null, helpFileString);
		}
	}
}
