/*
 * Adapts the default log4net repository, looked up once at construction, to ILoggerRepository so
 * callers can list its configured appenders.
 */
using EvraRia.Logging.Interfaces;
namespace EvraRia.Logging
{
    internal class LoggerRepository : ILoggerRepository
    {
        private readonly log4net.Repository.ILoggerRepository loggerRepository;

        public LoggerRepository()
        {
            loggerRepository = log4net.LogManager.GetRepository();
        }

        public log4net.Appender.IAppender[] getAppenders()
        {
            return  this.loggerRepository.GetAppenders();
        }
    }
}
