using System;
using System.IO;
using System.Net;
using System.Windows.Forms;

using Common_Base.Config;
using Common_Base.Config.Entities.Types;

using EvraRia.Logging;
using EvraRia.Logging.Interfaces;

using Infragistics.Win.UltraWinEditors;

namespace Common_UI.Updatemanager
{
	/// <summary>
	/// Downloads the files of the online update from the UpdateSettings' download URL (an http,
	/// https or file URL): the version file into memory, the update itself into the target file,
	/// showing the progress in the Update Manager's progress bar and kByte fields.
	/// </summary>
	public class DownloadHelper
	{
		private static readonly ILog log = LogManager.getLogger(typeof(DownloadHelper));

		private readonly ProgressBar progressBar;
		private readonly UltraTextEditor totalBytesTextBox;
		private readonly UltraTextEditor bytesDownloadedTextBox;
		private byte[] streamedData = new byte[0];

		public DownloadHelper(ref ProgressBar progressBar, ref UltraTextEditor totalBytesTextBox, ref UltraTextEditor bytesDownloadedTextBox)
		{
			this.progressBar = progressBar;
			this.totalBytesTextBox = totalBytesTextBox;
			this.bytesDownloadedTextBox = bytesDownloadedTextBox;
		}

		/// <summary>
		/// Loads download URL + download file into memory (see getStreamedData); false when the
		/// server or file can't be reached.
		/// </summary>
		public bool downloadFile()
		{
			try
			{
				streamedData = download(getUpdateSettings(), null);
				return true;
			}
			catch (Exception e)
			{
				log.error("Download von " + getUpdateSettings().getDownloadFile() + " gescheitert", e);
				return false;
			}
		}

		public byte[] getStreamedData()
		{
			return streamedData;
		}

		/// <summary>
		/// Loads download URL + download file into the target file and shows the progress.
		/// </summary>
		public bool downloadFileWithProgressBar()
		{
			try
			{
				using (FileStream target = new FileStream(getUpdateSettings().getTargetFile(), FileMode.Create))
				{
					download(getUpdateSettings(), target);
				}
				return true;
			}
			catch (Exception e)
			{
				log.error("Download von " + getUpdateSettings().getDownloadFile() + " gescheitert", e);
				return false;
			}
		}

		/// <summary>
		/// Reads the file; with a target it is copied there in blocks while the progress shows,
		/// without one its bytes are returned.
		/// </summary>
		private byte[] download(UpdateSettings settings, Stream target)
		{
			WebRequest request = createRequest(settings, settings.getDownloadFile());
			using (WebResponse response = request.GetResponse())
			using (Stream source = response.GetResponseStream())
			{
				MemoryStream memory = new MemoryStream();
				Stream output = target ?? memory;
				long total = response.ContentLength;
				showProgress(0, total);

				byte[] buffer = new byte[8192];
				long done = 0;
				int read;
				while ((read = source.Read(buffer, 0, buffer.Length)) > 0)
				{
					output.Write(buffer, 0, read);
					done += read;
					if (target != null)
					{
						showProgress(done, total);
					}
				}
				return memory.ToArray();
			}
		}

		private void showProgress(long done, long total)
		{
			if (progressBar == null)
			{
				return;
			}
			int totalKB = (int)(Math.Max(total, done) / 1024);
			progressBar.Maximum = Math.Max(totalKB, 1);
			progressBar.Value = Math.Min((int)(done / 1024), progressBar.Maximum);
			totalBytesTextBox.Text = total < 0 ? string.Empty : totalKB.ToString();
			bytesDownloadedTextBox.Text = (done / 1024).ToString();
			System.Windows.Forms.Application.DoEvents();
		}

		/// <summary>
		/// A request for download URL + file name, through the proxy and with the credentials the
		/// settings name.
		/// </summary>
		internal static WebRequest createRequest(UpdateSettings settings, string file)
		{
			WebRequest request = WebRequest.Create(settings.getDownloadUrl() + file);
			if (settings.isAuthenticationRequired())
			{
				request.Credentials = new NetworkCredential(settings.getUsername(), settings.getPassword());
			}
			if (settings.isUseProxy() && !string.IsNullOrEmpty(settings.getProxyIP()))
			{
				WebProxy proxy = new WebProxy(settings.getProxyIP() + (string.IsNullOrEmpty(settings.getProxyPort()) ? string.Empty : ":" + settings.getProxyPort()));
				if (!string.IsNullOrEmpty(settings.getProxyUser()))
				{
					proxy.Credentials = new NetworkCredential(settings.getProxyUser(), settings.getProxyPassword());
				}
				request.Proxy = proxy;
			}
			return request;
		}

		private static UpdateSettings getUpdateSettings()
		{
			return ConfigManager.getInstance().getApplicationSettings().getUpdateSettings();
		}
	}
}
