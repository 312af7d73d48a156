/*
 * Gives access to the configured log4net appenders as an array.
 */
using log4net.Appender;

namespace EvraRia.Logging.Interfaces
{
	public interface ILoggerRepository
	{
		log4net.Appender.IAppender[] getAppenders();
	}
}
