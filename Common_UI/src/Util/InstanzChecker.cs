/*
 * Finds another running process with the same name as this one and, through User32 calls, restores
 * its main window if it is minimized and brings it to the foreground.
 */
using System;
using System.Diagnostics;
using System.Runtime.InteropServices;

namespace Common_UI.Util
{
	public class InstanzChecker
	{		
		[DllImport("User32.dll")]
		public static extern int SetForegroundWindow(IntPtr hWnd);

		[DllImport("User32.dll")]
		public static extern int IsIconic(IntPtr hWnd);

		[DllImport("User32.dll")]
		public static extern int OpenIcon(IntPtr hWnd);
		    
		/// <summary>
		/// Returns true at the first other process found and acts only on that one. It returns
		/// false when this process is the only one with the name.
		/// </summary>
		public static bool InstanzIsRunning()
		{
			Process[] proccesses = Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName);
			foreach (Process currentProcess in proccesses)
			{
				// The name lookup also returns this process, so it is excluded by comparing
				// process ids.
				if (currentProcess.Id != Process.GetCurrentProcess().Id)
				{
					IntPtr hwnd = currentProcess.MainWindowHandle;
					
					// Falls Fenster minimiert ist, explizit wiederherstellen
					if (IsIconic(hwnd) != 0)
					{
						OpenIcon(hwnd);
					}
					
					SetForegroundWindow(hwnd);

					return true;
				}
			}

			return false;
		}
	}
}
