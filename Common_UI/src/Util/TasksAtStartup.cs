using Common_Base.Application.Interfaces;
using Common_Base.Config;
using Common_Base.Config.Entities;
using Common_Base.Config.Util;
using EvraRia.Util;

namespace Common_UI.Util
{
	/// <summary>
	/// Tasks on every start: when the program runs in another version than the one recorded at the
	/// last exit (an update was installed), this start counts as the first one of the new version,
	/// so that its news are shown.
	/// </summary>
	public class TasksAtStartup : ITasksAtStartup
	{
		public void doTasksAtStartup()
		{
			StartupSettings startupSettings = ConfigManager.getInstance().getStartupSettings();
			string version = VersionUtilJN.getApplicationAssemblyversion();
			if (!string.IsNullOrEmpty(startupSettings.getVersion()) && startupSettings.getVersion() != version)
			{
				startupSettings.setFirstApplicationStartup(true);
				startupSettings.setVersion(version);
				StartupSettingsUtil.save(startupSettings);
			}
		}
	}
}
