/*
 * Static helpers over System.IO for copying, creating and deleting files and folders, joining path
 * strings and reading application and file information. copyFolders drives the copy: it creates
 * the target folder, calls copyFiles for the files at that level, and then recurses into each
 * subfolder. copyFiles hands every file to copyFile, which decides from the two overwrite flags
 * whether an existing target is replaced. createFolder, deleteFile and deleteFiles log a warning
 * and swallow the exception; the other methods let it propagate. The only shared state is the
 * readonly logger and path constants.
 */
using System;
using System.Collections.Generic;
using System.IO;
using EvraRia.Logging;
using EvraRia.Util;

namespace EvraRia.IO
{
	public class FileUtilJN
	{
		private static readonly EvraRia.Logging.Interfaces.ILog LOG = LogManager.getLogger(typeof(FileUtilJN));
		/// <summary>
		/// The platform separator as a string, so it can be used in EndsWith, StartsWith and
		/// concatenation.
		/// </summary>
		public static readonly string SEPARATOR = Path.DirectorySeparatorChar.ToString();
		/// <summary>
		/// These paths end with a separator, so a file name can be appended directly.
		/// </summary>
		public static readonly string SPECIALFOLDER_COMMON_APP_DATA = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + FileUtilJN.SEPARATOR;
		public static readonly string SPECIALFOLDER_LOCAL_APP_DATA = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + FileUtilJN.SEPARATOR;

		/// <summary>
		/// A missing source is silently ignored. An existing target is replaced when
		/// overwriteExistingFile is set; otherwise it is replaced only when overwriteOnlyIfOlder is
		/// set and the source was written later. With neither flag it is kept. The copy's
		/// attributes are reset to Normal, which clears read-only and similar flags taken from the
		/// source.
		/// </summary>
		public static void copyFile(String sourceFile, String targetFile, bool overwriteExistingFile, bool overwriteOnlyIfOlder)
		{
			FileInfo fiSource = new FileInfo(sourceFile);
			FileInfo fiTarget = new FileInfo(targetFile);
			if (fiSource.Exists)
			{
				if (!fiTarget.Exists)
				{
					fiSource.CopyTo(targetFile).Attributes = FileAttributes.Normal;
				}
				else
				{
					if (overwriteExistingFile)
					{
						fiSource.CopyTo(targetFile, true).Attributes = FileAttributes.Normal;
					}
					else if (overwriteOnlyIfOlder && fiSource.LastWriteTime > fiTarget.LastWriteTime)
					{
						fiSource.CopyTo(targetFile, true).Attributes = FileAttributes.Normal;
					}
				}
			}
		}

		/// <summary>
		/// Copies only the files directly in source, not its subfolders. The target folder must
		/// already exist, which copyFolders ensures.
		/// </summary>
		public static void copyFiles(String source, String target, bool overwriteExistingFiles, bool overwriteOnlyIfOlder)
		{
			DirectoryInfo diSource = new DirectoryInfo(source);
			FileInfo[] fi = diSource.GetFiles();

			foreach (FileInfo file in fi)
			{
				String sourceFile = file.FullName;
				String targetFile = Path.Combine(target, file.Name);
				// With both flags false and an existing target, copyFile would skip the file
				// anyway, so the call is avoided.
				if (overwriteExistingFiles || overwriteOnlyIfOlder || !existsFile(targetFile))
				{
					copyFile(sourceFile, targetFile, overwriteExistingFiles, overwriteOnlyIfOlder);
				}
			}
		}

		/// <summary>
		/// Defaults: skip .svn, overwrite existing files; overwriteOnlyIfOlder has no effect
		/// because overwriting already wins.
		/// </summary>
		public static void copyFolders(String source, String target)
		{
			copyFolders(source, target, true, true, false);
		}
		
		/**
		 * Copy all files in the directory of the given path to the target path.
		 * @param source
		 * @param target
		 */
		public static void copyFolders(String source, String target, bool ignoreSVNFolder, bool overwriteExistingFiles, bool overwriteOnlyIfOlder)
		{
			// A missing source folder copies nothing and creates nothing.
			if (existsFolder(source))
			{
				DirectoryInfo di = new DirectoryInfo(source);
				// createFolder takes the directory part of its argument, so a trailing
				// separator is added to have it create target itself.
				createFolder(concatenateFilePath(target, string.Empty));
				copyFiles(source, target, overwriteExistingFiles, overwriteOnlyIfOlder);

				foreach (DirectoryInfo directory in di.GetDirectories())
				{
					// The name comparison is case-sensitive, so only a folder named exactly .svn
					// is skipped, and only when ignoreSVNFolder is true.
					if (!directory.Name.Equals(".svn") || !ignoreSVNFolder)
					{
						String targetDirectory = Path.Combine(target, directory.Name);
						Directory.CreateDirectory(targetDirectory);
						copyFolders(directory.FullName, targetDirectory, ignoreSVNFolder, overwriteExistingFiles, overwriteOnlyIfOlder);
					}
				}
			}
		}

		/**
		 * Concatenate the path string with an additional filename. If the path ends with / a new file path will be
		 * created. If the path does not end with a / than the old path and a additional separator '/' and the new
		 * filename wiil be appended.
		 * @param path
		 * @param filename
		 * @return
		 */
		public static String concatenateFilePath(String path, String fileName)
		{
			// With separator "/": "data" and "x.txt" give "data/x.txt", and "data/" gives the same
			// result.
			if (path.EndsWith(FileUtilJN.SEPARATOR))
			{
				return path + fileName;
			}
			return path + FileUtilJN.SEPARATOR + fileName;
		}

		public static string concatenatePath(String path1, String path2)
		{
			// Exactly one leading separator is removed, so "a/" and "/b" give "a/b" rather than
			// "a//b".
			if (path2.StartsWith(FileUtilJN.SEPARATOR))
			{
				path2 = path2.Substring(FileUtilJN.SEPARATOR.Length);
			}
			if (path1.EndsWith(FileUtilJN.SEPARATOR))
			{
				return path1 + path2;
			}
			return path1 + FileUtilJN.SEPARATOR + path2;
		}
		
		/// <summary>
		/// Only the directory part of path is created: "logs/app.txt" and "logs/app" both create
		/// "logs", and "logs/app/" creates "logs/app".
		/// </summary>
		public static void createFolder(String path)
		{
			var dirInfo = new DirectoryInfo(extractPath(path));
			if (!Directory.Exists(dirInfo.FullName))
			{
				try
				{
					Directory.CreateDirectory(extractPath(path));
				}
				catch (Exception e)
				{
					LOG.warn(String.Format("Could not create folder {0}", path), e);
				}
			}
		}

		public static void deleteFile(String filePath)
		{
			try
			{
				if (File.Exists(filePath))
				{
					File.Delete(filePath);
				}
			}
			catch (Exception e)
			{
				LOG.warn(String.Format("Could not delete file {0}", filePath), e);
			}
		}

		/// <summary>
		/// extension is used as a GetFiles search pattern such as "*.tmp" and matches only files
		/// directly in the folder. Because the loop is inside the try, the first failed delete
		/// stops the remaining ones.
		/// </summary>
		public static void deleteFiles(String filePath, String extension)
		{
			try
			{
				if (Directory.Exists(filePath))
				{
					DirectoryInfo di = new DirectoryInfo(filePath);
					FileInfo[] fi = di.GetFiles(extension);
					foreach (FileInfo file in fi)
					{
						file.Delete();
					}
				}
			}
			catch (Exception e)
			{
				LOG.warn(String.Format("Could not delete files in {0} for extension {1}", filePath, extension), e);
			}
		}
		
		/// <summary>
		/// Like createFolder it uses the directory part of path, so a folder path needs a trailing
		/// separator. The folder is deleted recursively, and exceptions are not caught.
		/// </summary>
		public static void deleteFolder(String path)
		{
			var dirInfo = new DirectoryInfo(extractPath(path));
			if (dirInfo.Exists)
			{
				dirInfo.Delete(true);
			}
		}

		public static bool existsFile(String filePath)
		{
			return File.Exists(filePath);
		}
		
		public static bool existsFolder(String path)
		{
			return Directory.Exists(path);
		}

		public static String extractFileName(String filePath)
		{
			return Path.GetFileName(filePath);
		}

		public static String extractFileNameWithoutExtension(String filePath)
		{
			return Path.GetFileNameWithoutExtension(filePath);
		}

		public static String extractFileNameExtension(String filePath)
		{
			return Path.GetExtension(filePath);
		}
		
		public static String extractPath(String filePath)
		{
			return Path.GetDirectoryName(filePath);
		}
		
		public static void renameFile(String filePathOld, String filePathNew)
		{
			File.Move(filePathOld, filePathNew);
		}

		/// <summary>
		/// Returns the full paths of the files directly in the folder; subfolders are not listed.
		/// </summary>
		public static String[] getFilesOfDirectory(String path)
		{
			DirectoryInfo dirInfo = new DirectoryInfo(path);
			FileInfo[] fileInfos = dirInfo.GetFiles();
			var ret = new string[fileInfos.Length];
			for(var i=0;i<fileInfos.Length;i++)
			{
				ret[i] = fileInfos[i].FullName;
			}
			return ret;
		}

		public static String[] getSubDirectories(String path)
		{
			DirectoryInfo dirInfo = new DirectoryInfo(path);
			DirectoryInfo[] subDirInfos = dirInfo.GetDirectories();
			var ret = new string[subDirInfos.Length];
			for(var i=0;i<subDirInfos.Length;i++)
			{
				ret[i] = subDirInfos[i].FullName;
			}
			return ret;
		}

		public static String getFolderName(String path)
		{
			DirectoryInfo dirInfo = new DirectoryInfo(path);
			return dirInfo.Name;
		}

		public static string getParentDirectory(String path)
		{
			DirectoryInfo dirInfo = new DirectoryInfo(path);
			// Appends a separator to the parent path. A root path has no parent, so Parent is null
			// here.
			return dirInfo.Parent.FullName+Path.DirectorySeparatorChar;
		}

		/// <summary>
		/// Segments inside braces that contain % are expanded. For "{%TEMP%}/x" the braces are
		/// removed to give "%TEMP%/x", and then the segment "%TEMP%" is replaced by its expanded
		/// value. A path without "{" is returned unchanged, even if it contains %.
		/// </summary>
		public static String resolveEnvironmentVariable(string path)
		{
			const char prefix = '{';
			const char suffix = '}';
			if (path.Contains(prefix.ToString()))
			{
				var paths = path.Split(prefix, suffix);
				path = path.Replace(prefix.ToString(), string.Empty);
				path = path.Replace(suffix.ToString(), string.Empty);
				foreach (var p in paths)
				{
					if ((p.Length > 0) &&
					    p.Contains("%"))
					{
						path = path.Replace(p, Environment.ExpandEnvironmentVariables(p));
					}
				}
				return path;
			}
			return path;
		}
		
		public static string getApplicationBaseDirectory()
		{
			return AppDomain.CurrentDomain.BaseDirectory;
		}

		public static string getApplicationStartupPath(bool useBinPath)
		{
			if (useBinPath)
			{
				// Removes every occurrence of separator plus "bin" from the base directory, then
				// appends separator, "bin" and separator.
				return getApplicationBaseDirectory().Replace(FileUtilJN.SEPARATOR+"bin", string.Empty) + FileUtilJN.SEPARATOR + "bin" + FileUtilJN.SEPARATOR;
			}
			return getApplicationBaseDirectory();
		}

		public static DateTimeJN getFileCreationTime(string file)
		{
			FileInfo fi = new FileInfo(file);
			DateTimeJN retDate = new DateTimeJN();
			retDate.setDateTime(fi.CreationTime);
			return retDate;
		}


	}
}
