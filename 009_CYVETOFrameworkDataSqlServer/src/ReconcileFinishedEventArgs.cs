/*
 * Carries the outcome of a reconcile run to ReconcileFinished subscribers: success flag, error
 * details, elapsed time and whether the database matched. Every value is fixed in the constructor
 * and every property is read-only.
 */
using System;

namespace CYVETO.Framework.Data.SqlServer
{
    public class ReconcileFinishedEventArgs : EventArgs
    {
        private bool mIdentical = false;

        private bool m_success;
        private ErrorStructure m_errorStructure;
        private TimeSpan m_timeTaken;

        public ReconcileFinishedEventArgs(bool isSuccess, ErrorStructure errorStructure, TimeSpan timeTaken, bool dbIdentical)
        {
            m_success = isSuccess;
            m_errorStructure = errorStructure;
            m_timeTaken = timeTaken;
            // The identical flag is kept apart from the success flag, so a successful run can
            // still report that the databases differ.
            mIdentical = dbIdentical;
        }

        public bool IsDatabaseIdentical
        {
            get { return mIdentical; }
        }

        public bool IsSuccess
        {
            get { return m_success; }
        }

        public ErrorStructure ErrorStructure
        {
            get { return m_errorStructure; }
        }

        public TimeSpan TimeTaken
        {
            get { return m_timeTaken; }
        }
    }
}
