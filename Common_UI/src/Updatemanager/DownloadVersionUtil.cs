using System;

using EvraRia.Util;

namespace Common_UI.Updatemanager
{
	/// <summary>
	/// The content of the version file on the update server
	/// (&lt;DownloadVersionUtil&gt;&lt;UpdateFile/&gt;&lt;Version/&gt;&lt;/DownloadVersionUtil&gt;) and its
	/// comparison with the running program's version.
	/// </summary>
	public class DownloadVersionUtil
	{
		private string updateFile = string.Empty;
		private string version = string.Empty;

		public void setUpdateFile(string value)
		{
			updateFile = value;
		}

		public string getUpdateFile()
		{
			return updateFile;
		}

		public void setVersion(string value)
		{
			version = value;
		}

		public string getVersion()
		{
			return version;
		}

		/// <summary>
		/// True when the file names an update file and a version such as "2.4.1.0".
		/// </summary>
		public bool isDownloadedVersionFileOK()
		{
			Version parsed;
			return !string.IsNullOrEmpty(updateFile) && Version.TryParse(version, out parsed);
		}

		/// <summary>
		/// True when the offered version is newer than the running program's assembly version.
		/// </summary>
		public bool isUpdateAvailable()
		{
			return isDownloadedVersionFileOK()
				&& new Version(version) > new Version(VersionUtilJN.getApplicationAssemblyversion());
		}
	}
}
