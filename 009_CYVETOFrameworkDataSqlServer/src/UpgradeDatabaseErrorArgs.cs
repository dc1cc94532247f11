/*
 * Carries a single exception to UpgradeDatabaseError handlers, built from whichever of three
 * constructors the caller uses.
 */
using System;

namespace CYVETO.Framework.Data.SqlServer
{
    public class UpgradeDatabaseErrorArgs : EventArgs
    {
        private Exception m_errorException;

        public UpgradeDatabaseErrorArgs(Exception errorException)
        {
            m_errorException = errorException;
        }

        /// <summary>
        /// The message-based constructors wrap their input in a new ApplicationException, so
        /// handlers read the text from ErrorException.Message.
        /// </summary>
        public UpgradeDatabaseErrorArgs(string errorMessage, Exception errorInnerException)
        {
            m_errorException = new ApplicationException(errorMessage, errorInnerException);
        }

        public UpgradeDatabaseErrorArgs(string errorMessage)
        {
            m_errorException = new ApplicationException(errorMessage);
        }

        public Exception ErrorException
        {
            get { return m_errorException; }
        }
    }
}
