using log4net;
using System;

namespace Pridelio.ActivationTool.Core
{
    /// <summary>
    /// Writes the tool's log through the log4net logger that Program hands in.
    /// </summary>
    internal static class LoggerHelper
    {
        private static ILog _log = LogManager.GetLogger(typeof(LoggerHelper));

        internal static void Initialize(ILog log)
        {
            _log = log;
        }

        internal static void LogInfo(string message)
        {
            _log.Info(message);
        }

        internal static void LogError(string message)
        {
            _log.Error(message);
        }

        internal static void LogError(string message, Exception ex)
        {
            _log.Error(message, ex);
        }
    }
}
