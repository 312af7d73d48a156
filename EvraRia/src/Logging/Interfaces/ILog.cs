/*
 * Logging contract with one isXEnabled check for each level (debug, info, warn, error, fatal), and
 * for each level a message method with and without an attached exception.
 */
using System;

namespace EvraRia.Logging.Interfaces
{
	public interface ILog
	{
		bool isDebugEnabled();
		
		bool isInfoEnabled();
		
		bool isWarnEnabled();
		
		bool isErrorEnabled();
		
		bool isFatalEnabled();

		void debug(object message);

		void debug(object message, Exception exception);

		void info(object message);
		
		void info(object message, Exception exception);

		void warn(object message);
		
		void warn(object message, Exception exception);
		
		void error(object message);
		
		void error(object message, Exception exception);

		void fatal(object message);

		void fatal(object message, Exception exception);
	}
}
