/*
 * Carries the outcome of one logging call to LogCompleted handlers: the service's reply text and
 * any recorded exception, both set at construction and read-only afterward.
 */
using System;

namespace CYVETO.Framework.UsageLogging
{
    public class LogCompletedEventArgs : EventArgs
    {
        public LogCompletedEventArgs(string result, Exception anyException)
        {
            m_result = result;
            m_exception = anyException;
        }

        private string m_result;
        /// <summary>
        /// Never returns null; a missing reply reads as an empty string.
        /// </summary>
        public string Result
        {
            get
            {
                if (m_result == null)
                {
                    return string.Empty;
                }
                return m_result;
            }
        }

        private Exception m_exception = null;
        public Exception LoggingException
        {
            get
            {
                return m_exception;
            }
        }
    }
}
