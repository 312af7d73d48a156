/*
 * Holds process-wide static state: the current IAppContext, stored and read through a setter and
 * getter, plus public mutable flags, the application type and a fixed data-state date. The chart
 * classes test this context for null to decide whether to use the configured fonts.
 */
namespace Common_Base.Application
{
	using System;
	using System.Windows.Forms;

	using Common_Base.Application.Interfaces;
	using Common_Base.Config;
	using System.Drawing.Drawing2D;
	using EvraRia.Util;
	using Common_Base_Calc.Types.Enums;

	/**
	 * Der AppContextProvider ist statische Klasse, die den AppContext bereit stellt.
	 */
	public class AppContextProvider
	{
		private static IAppContext applicationContext;

		public static IAppContext getApplicationContext()
		{
			return applicationContext;
		}

		public static void setApplicationContext(IAppContext value)
		{
			applicationContext = value;
		}

		public static ApplicationType AppType = ApplicationType.RV_FINANZ;

		public static bool CreateFolders = true;
		public static bool SaveInProgress = false;
		public static bool CreateFiles = true;
		public static bool UseBinPath = true;

		public static readonly DateTimeJN DatumDatenStand = new DateTimeJN(2016, 11, 4);
	}
}
