/*
 * Adapts a log4net logger to the program's own ILog interface. Each of the five levels has an
 * enabled check and two message calls, one with an exception and one without, and every call reads
 * or writes the single wrapped logger.
 */
using EvraRia.Logging.Interfaces;
using log4net;
using log4netAppender = log4net.Appender;

namespace EvraRia.Logging
{
	/// <summary>
	/// Forwards each call one to one to a log4net logger named after a type or a string.
	/// </summary>
	internal class Log : EvraRia.Logging.Interfaces.ILog
	{
		/// <summary>
		/// Set once by either constructor and never replaced afterwards.
		/// </summary>
		private readonly log4net.ILog log;
		/// <summary>
		/// log4net names this logger after the type's full name, so configuration entries for that
		/// name apply to it.
		/// </summary>
		public Log(System.Type type)
		{
			this.log = log4net.LogManager.GetLogger(type);
		}
		public Log(string name)
		{
			this.log = log4net.LogManager.GetLogger(name);
		}

		#region Methoden

		/// <summary>
		/// Reads log4net's current level, so a caller can check it before building a costly
		/// message.
		/// </summary>
		public bool isDebugEnabled()
		{
			return this.log.IsDebugEnabled;
		}

		public bool isInfoEnabled()
		{
			return this.log.IsInfoEnabled;
		}

		public bool isWarnEnabled()
		{
			return this.log.IsWarnEnabled;
		}

		public bool isErrorEnabled()
		{
			return this.log.IsErrorEnabled;
		}

		public bool isFatalEnabled()
		{
			return this.log.IsFatalEnabled;
		}

		public void debug(object message)
		{
			this.log.Debug(message);
		}

		public void debug(object message, System.Exception exception)
		{
			this.log.Debug(message, exception);
		}

		public void info(object message)
		{
			this.log.Info(message);
		}
		public void info(object message, System.Exception exception)
		{
			this.log.Info(message, exception);
		}

		public void warn(object message)
		{
			this.log.Warn(message);
		}

		/// <summary>
		/// The exception goes to log4net separately from the message, so its layouts can render the
		/// exception's details.
		/// </summary>
		public void warn(object message, System.Exception exception)
		{
			this.log.Warn(message, exception);
		}

		public void error(object message)
		{
			this.log.Error(message);
		}

		public void error(object message, System.Exception exception)
		{
			this.log.Error(message, exception);
		}

		public void fatal(object message)
		{
			this.log.Fatal(message);
		}

		public void fatal(object message, System.Exception exception)
		{
			this.log.Fatal(message, exception);
		}

		#endregion
	}
}
