/*
 * Opens links, mail addresses, files and programs outside the application, and can save a stream
 * to a temporary file and open it. The document, link and mail paths all end in shellStart, which
 * sends the target to the desktop's opener on Unix and to Process.Start elsewhere. Programs are
 * started through startExe instead, with their own start settings. Every public method catches its
 * exceptions and writes them to the application logger, so callers see only a false, a null or
 * nothing at all.
 */
using System;
using System.Diagnostics;
using Common_Base.Application;
using System.IO;
using Common_Base.Config;
using ICSharpCode.SharpZipLib.Zip;

namespace Common_UI.Util
{
	public class ExternProzessStarter
	{
		/// <summary>
		/// Returns true when shellStart returns without throwing, and false after the failure has
		/// been logged.
		/// </summary>
		public static bool openLink(string link, ProcessWindowStyle processWindowStyle)
		{
			try
			{
				shellStart(link);
				return true;
			}
			catch (Exception ex)
			{
				// Each failure writes four error entries, so the link and the inner exception can
				// be read apart from the full exception text.
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in openLink =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("link: " + link);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				return false;
			}
		}
		
		/// <summary>
		/// Hands a document or address to the handler registered for it, and throws as Process.Start does.
		/// </summary>
		public static void shellStart(string link)
		{
			if (Environment.OSVersion.Platform == PlatformID.Unix)
			{
				// Mono's shell start runs only programs: a document or address goes to the desktop's opener.
				Process.Start("xdg-open", "\"" + link + "\"");
			}
			else
			{
				Process.Start(link);
			}
		}

		/// <summary>
		/// Same as the two-argument overload with ProcessWindowStyle.Normal.
		/// </summary>
		public static bool openLink(string link)
		{
			return openLink(link, ProcessWindowStyle.Normal);
		}

		public static void openMailAdresse(string email)
		{
			try
			{
				// The "mailto:" prefix lets the handler registered for that scheme, usually the
				// mail program, open a new message.
				shellStart("mailto:" + email);
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in openMailAdresse =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("email: " + email);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
			}
		}
		
		public static void openFile(string filePath)
		{
			try
			{
				// A missing file is logged only at debug level and nothing is opened. The caller
				// gets no sign of this.
				if (File.Exists(filePath))
				{
					shellStart(filePath);
				}
				else
				{
					AppContextProvider.getApplicationContext().getLogger().debug("openFile: " + filePath);
					AppContextProvider.getApplicationContext().getLogger().debug(filePath + " existiert nicht!");
				}
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in openFile =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("filePath: " + filePath);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
			}
		}
		
		/// <summary>
		/// Starts the program with no arguments and a maximized window.
		/// </summary>
		public static Process startExe(string filePath)
		{
			return startExe(filePath, string.Empty, ProcessWindowStyle.Maximized);
		}

		/// <summary>
		/// Returns the started Process, or null when the file is missing or the start throws.
		/// </summary>
		public static Process startExe(string filePath, string arguments, ProcessWindowStyle windowStyle)
		{
			try
			{
				if (File.Exists(filePath))
				{
					ProcessStartInfo processStartInfo = new ProcessStartInfo();

					processStartInfo.FileName = filePath;
					processStartInfo.Arguments = arguments;
					// The working directory comes from FileUtilJN.extractPath applied to the
					// executable's path, not from the caller's current directory.
					processStartInfo.WorkingDirectory = EvraRia.IO.FileUtilJN.extractPath(filePath);
					processStartInfo.WindowStyle = windowStyle;

					// Process.Start can itself return null when it starts no new process, so
					// callers must check for null even after a successful call.
					return Process.Start(processStartInfo);
				}
				else
				{
					AppContextProvider.getApplicationContext().getLogger().error(filePath + " existiert nicht!");
					return null;
				}
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("===== Exception in startExe =====" + ex);
				AppContextProvider.getApplicationContext().getLogger().error("filePath: " + filePath);
				AppContextProvider.getApplicationContext().getLogger().error("arguments: " + arguments);
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				return null;
			}
		}
		
		public static void showProdukttour()
		{
			// Both paths are appended straight to the application path, so that path has to end
			// with a separator. The video path is wrapped in quotes so that spaces in it reach the
			// player as one argument.
			startExe(ConfigManager.getInstance().getApplicationSettings().getApplicationPath() + @"Produkttour\VideoPlayer.exe",
		                "-f \"" + ConfigManager.getInstance().getApplicationSettings().getApplicationPath() + @"Produkttour\BRINONO-Produkttour.wmv" + "\"",
		                ProcessWindowStyle.Maximized);
		}
		
		/// <summary>
		/// If a file with this name already exists in TEMP, the stream is not read and the existing
		/// file is opened instead. After a failed copy the file is still opened, with whatever part
		/// was written.
		/// </summary>
		public static void OpenFileFromStream(Stream fs, string fileName)
		{
			// The TEMP variable is read outside the try block. If it is not set, Path.Combine
			// throws ArgumentNullException to the caller.
			string tempDir = Path.Combine(Environment.GetEnvironmentVariable("TEMP"), fileName);
			
			if (!File.Exists(tempDir))
			{
				try
				{
					using (Stream output = File.Create(tempDir))
					{
						// CopyStream logs its own errors and does not rethrow them, so this catch
						// sees only failures from File.Create.
						CopyStream(fs, output);
					}
				}
				catch (Exception ex)
				{
					AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
					AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
				}
			}

			openFile(tempDir);
		}
		
	    /// <summary>
	    /// Copies in 8192-byte chunks from the input's current position until Read returns 0. It
	    /// neither rewinds nor closes either stream, and it logs errors instead of throwing, so a
	    /// caller cannot tell that a copy was partial.
	    /// </summary>
	    public static void CopyStream(Stream input, Stream output)
	    {
			try
			{
				byte[] buffer = new byte[8192];
				int bytesRead;
				while ((bytesRead = input.Read(buffer, 0, buffer.Length)) > 0)
				{
					output.Write(buffer, 0, bytesRead);
				}
			}
			catch (Exception ex)
			{
				AppContextProvider.getApplicationContext().getLogger().error("Exception: " + ex);
				AppContextProvider.getApplicationContext().getLogger().error("InnerException: " + ex.InnerException);
			}
	    }
	}
}
