using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ADODB;
using MSDASC;
using CYVETO.Framework.WindowsUI;

namespace CYVETO.Framework.Data.SqlServer.WindowsUI
{
    public class UDLHelper
    {
        /// <summary>
        /// This method has three scenarios
        /// 1. cnnStr has values and pass to PromptEdit method, if connection, return cnnStr
        /// 2. cnnStr is empty, pass to PromptNew method, if connection, return cnnStr
        /// 3. If error occures (by user invalid operation or selecting some weird Data Source like MS Remote File Storage etc.)
        ///    invoke PromptNew, if connection, return cnnStr
        /// </summary>
        public static string GetUDLString(string cnnString)
        {
            try
            {
                var dataLinks = new DataLinksClass();

                Connection cnn = new ConnectionClass();

                // Throws on a null argument; that exception is caught below, shown to the user and
                // turns into an empty string.
                if (cnnString.Length == 0) // 2
                {
                    cnn = (Connection)dataLinks.PromptNew();
                    if (cnn != null)
                    {
                        cnnString = cnn.ConnectionString;
                    }
                }
                else
                {
                    try
                    {
                        cnn = new ConnectionClass();
                        cnn.ConnectionString = cnnString;

                        try
                        {
                            //1
                            object connectionObject = cnn;
                            // PromptEdit edits the connection object in place, so its
                            // ConnectionString is read back after the dialog closes.
                            bool promptEdit = dataLinks.PromptEdit(ref connectionObject);

                            if (!promptEdit)
                                return cnnString; // PromptEdit only return false if cancel is selected.
                        }
                        catch // 3
                        {
                            // Any failure while editing falls back to a new-connection dialog; a
                            // null result keeps the previous string.
                            cnn = (Connection)dataLinks.PromptNew();
                            if (cnn != null)
                            {
                                cnnString = cnn.ConnectionString;
                            }
                        }
                        if (cnn != null)
                        {
                            cnnString = cnn.ConnectionString;
                        }
                    }
                    catch (IOException ex)
                    {
                        MessageBoxHelper.ShowError(null, ex.Message + Environment.NewLine + ex.StackTrace);
                    }
                }

                return cnnString;
            }
            catch (COMException ex)
            {
                // A COM error with code 91 returns an empty string, so the caller sees no
                // connection; any other COM error is rethrown.
                if (ex.ErrorCode == 91)
                {
                    return string.Empty;
                }
                else
                {
                    throw;
                }
            }
            catch (Exception ex)
            {
                // Every other failure is reported in a message box and returns an empty string
                // rather than propagating.
                MessageBoxHelper.ShowError(null, ex.Message + Environment.NewLine + ex.StackTrace);
                return string.Empty;
            }
        }
    }
}
