/*
 * Sends the rows of a DataTable to a SOAP usage-logging service as one insert request and reports
 * the reply through the LogCompleted event. LogAsync checks connectivity through wininet and runs
 * Log on a new thread. Log flattens the table into column names and string values, points the
 * proxy at the configured address and starts an asynchronous call. WebRespCallBack ends that call,
 * stores the reply and raises the event. Table must be set before Log runs, and Result and
 * LoggingException keep the last reply and the last stored exception.
 */
using System;
using System.Collections;
using System.Configuration;
using System.Data;
using System.Net;
using System.Runtime.InteropServices;
using System.Threading;
using System.Web.Services.Protocols;
using CYVETO.Framework.UsageLogging.UsageLoggingWebService;

namespace CYVETO.Framework.UsageLogging
{
    public class Logger
    {
        /// <summary>
        /// Returns true when the system reports a network connection; LogAsync uses it as the gate
        /// for logging.
        /// </summary>
        [DllImport("wininet.dll", SetLastError = true, CharSet = CharSet.Auto)]
        private static extern bool InternetGetConnectedState(int Description, int ReservedValue);
        public Logger()
        {
        }

        public Logger(DataTable table)
            : this()
        {
            m_table = table;
        }

        private DataTable m_table;
        public DataTable Table
        {
            get
            {
                return m_table;
            }
            set
            {
                m_table = value;
            }
        }

        private string m_result;
        /// <summary>
        /// Never null: before any reply arrives, or when the reply itself is null, this reads as an
        /// empty string.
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

        //Event code for LogCompleted
        public delegate void LogCompletedEventHandler(object sender, LogCompletedEventArgs args);
        /// <summary>
        /// Backing delegate for LogCompleted; it stays null while no handler is attached, which is
        /// why OnLogCompleted checks it first.
        /// </summary>
        private LogCompletedEventHandler m_logCompletedEvent;
        public event LogCompletedEventHandler LogCompleted
        {
            add
            {
                m_logCompletedEvent += value;
            }
            remove
            {
                m_logCompletedEvent -= value;
            }
        }

        private void OnLogCompleted(LogCompletedEventArgs args)
        {
            if (m_logCompletedEvent != null)
            {
                m_logCompletedEvent(this, args);
            }
        }
        //End of Event code for LogCompleted

        private const string Web_Service_User = "USAGE_LOGGING_USER_PLACEHOLDER";
        private const string Web_Service_User_Password = "PASSWORD_PLACEHOLDER";
        private const string Web_Service_User_Domain = "DOMAIN_PLACEHOLDER";
        private const string Web_Service_Url = "http://webservices.internal.example:81/UsageLoggingWebService/LogWebService.asmx";

        /// <summary>
        /// Turns one cell into the text sent to the service: bools become "1" or "0", DateTimes use
        /// the sortable "s" pattern (yyyy-MM-ddTHH:mm:ss), and anything else uses ToString. A null
        /// reference throws at GetType, and in Log that lands in the catch block.
        /// </summary>
        private static string fieldToString(object field)
        {
            if (field.GetType() == typeof(bool))
            {
                if (((bool)field) == false)
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }
            else if (field.GetType() == typeof(DateTime))
            {
                return ((DateTime)field).ToString("s");
            }
            else
            {
                return field.ToString();
            }
        }

        public void Log()
        {
            try
            {
                //Log To Webservice
                ArrayList cols = new ArrayList();
                ArrayList vals = new ArrayList();

                // Column names are collected once, in table column order, without the
                // auto-increment columns.
                foreach (DataColumn dc in m_table.Columns)
                {
                    // Do not include the auto-incremented primary key
                    if (!dc.AutoIncrement)
                    {
                        cols.Add(dc.ToString());
                    }
                }

                // Values from every row go into one flat list in the same column order, with the
                // same columns skipped. i advances even for skipped columns, so it stays aligned
                // with ItemArray. With 2 rows and 3 kept columns, cols holds 3 names and vals
                // holds 6 values.
                foreach (DataRow dr in m_table.Rows)
                {
                    int i = 0;
                    foreach (DataColumn dc in m_table.Columns)
                    {
                        // Do not include the auto-incremented primary key
                        if (!dc.AutoIncrement)
                        {
                            vals.Add(fieldToString(dr.ItemArray[i]));
                        }
                        i++;
                    }
                }

                // The address is read from the settings before the proxy is made.
                string serviceUrl = ConfigurationManager.AppSettings["CYVETO.UsageLogging.WebService"] ?? Web_Service_Url;
                LogWebService ws = new LogWebService();
                ws.PreAuthenticate = true;
                ws.Url = serviceUrl;
                CredentialCache Creds = new CredentialCache();
                // The Uri is built from ws.Url, so this line must come after the assignment above.
                Creds.Add(new Uri(ws.Url), "Negotiate", new NetworkCredential(Web_Service_User, Web_Service_User_Password, Web_Service_User_Domain));
                ws.Credentials = Creds;
                ws.Proxy = WebProxy.GetDefaultProxy();
                ws.Proxy.Credentials = CredentialCache.DefaultCredentials;
                ws.Credentials = CredentialCache.DefaultCredentials;
                // The proxy is passed as the async state so WebRespCallBack can call
                // EndTableInsertRows on the same instance; Log returns before any reply arrives.
                ws.BeginTableInsertRows(m_table.TableName, (string[])(cols.ToArray(typeof(string))), (string[])(vals.ToArray(typeof(string))), new AsyncCallback(WebRespCallBack), ws);
            }
            catch (Exception ex)
            {
                // A failure here is only stored in LoggingException; no request starts, so
                // LogCompleted is never raised for it.
                m_exception = ex;
            }
        }

        /// <summary>
        /// Runs when the request finishes. LogCompleted is raised only if EndTableInsertRows
        /// returns. A WebException or SoapException is only written to the console, and an
        /// InvalidOperationException is also stored in LoggingException.
        /// </summary>
        private void WebRespCallBack(IAsyncResult ar)
        {
            try
            {
                LogWebService web = (LogWebService)ar.AsyncState;
                m_result = web.EndTableInsertRows(ar);
                LogCompletedEventArgs args = new LogCompletedEventArgs(m_result, m_exception);
                OnLogCompleted(args);
            }
            catch (WebException ex1)
            {
                Console.WriteLine(ex1.ToString());
            }
            catch (SoapException ex2)
            {
                Console.WriteLine(ex2.ToString());
            }
            catch (InvalidOperationException ex3)
            {
                Console.WriteLine(ex3.ToString());
                m_exception = ex3;
            }
        }

        public void LogAsync()
        {
            // When no connection is reported, nothing is logged and no event is raised.
            if (IsConnectedToInternet())
            {
                ThreadStart readyToLogDelegate = new ThreadStart(Log);
                Thread backgroundThread = new Thread(readyToLogDelegate);
                backgroundThread.Start();
            }
        }

        public bool IsConnectedToInternet()
        {
            return InternetGetConnectedState(0, 0);
        }

    }
}
