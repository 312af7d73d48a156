/*
 * Static factory: each getLogger call builds a new Log for a type or name, and getRepository
 * builds a new LoggerRepository; nothing is cached.
 */
using EvraRia.Logging.Interfaces;
using log4netAppender = log4net.Appender;

namespace EvraRia.Logging
{
	public class LogManager
	{
		#region Logger-Methoden

		public static ILog getLogger(System.Type type)
		{
			return new Log(type);
		}
		
		public static ILog getLogger(string name)
		{
			return new Log(name);
		}

		#endregion

		#region Repositories

		public static ILoggerRepository getRepository()
		{
			return new LoggerRepository();
		}
		
		#endregion
	}
}
