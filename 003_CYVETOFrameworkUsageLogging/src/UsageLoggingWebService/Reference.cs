namespace CYVETO.Framework.UsageLogging.UsageLoggingWebService {
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="LogWebServiceSoap", Namespace="http://tempuri.org/")]
    public class LogWebService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback TableInsertRowsOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public LogWebService() {
            this.Url = "http://localhost/UsageLogging.WebService/LogWebService.asmx";
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event TableInsertRowsCompletedEventHandler TableInsertRowsCompleted;
        
        /// <summary>
        ///This method inserts a new row into the table specified.
        ///
        ///In the string array 'columns', there are one or many column names, e.g. 'host', 'ip'
        ///In the string array 'values', there are the corresponding values for the column names, e.g. 'http://host.example/', '192.168.0.1'
        ///The two arrays are corresponding, and that's how the webservice knows which value should be sent to which column.
        ///
        ///FYI, Parameter arrays in .NET can only be the one-dimensional arrays, e.g. string[]
        ///</summary>
        /// <param name="table">the name of the table to insert a row</param>
        /// <param name="columns">the list of column names for the table</param>
        /// <param name="values">the list of corresponding values</param>
        /// <returns>The query result which indicates whether the insert is successful or not.</returns>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TableInsertRows", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public string TableInsertRows(string table, string[] columns, string[] values) {
            object[] results = this.Invoke("TableInsertRows", new object[] {
                        table,
                        columns,
                        values});
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public System.IAsyncResult BeginTableInsertRows(string table, string[] columns, string[] values, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("TableInsertRows", new object[] {
                        table,
                        columns,
                        values}, callback, asyncState);
        }
        
        /// <remarks/>
        public string EndTableInsertRows(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((string)(results[0]));
        }
        
        /// <remarks/>
        public void TableInsertRowsAsync(string table, string[] columns, string[] values) {
            this.TableInsertRowsAsync(table, columns, values, null);
        }
        
        /// <remarks/>
        public void TableInsertRowsAsync(string table, string[] columns, string[] values, object userState) {
            if ((this.TableInsertRowsOperationCompleted == null)) {
                this.TableInsertRowsOperationCompleted = new System.Threading.SendOrPostCallback(this.OnTableInsertRowsOperationCompleted);
            }
            this.InvokeAsync("TableInsertRows", new object[] {
                        table,
                        columns,
                        values}, this.TableInsertRowsOperationCompleted, userState);
        }
        
        private void OnTableInsertRowsOperationCompleted(object arg) {
            if ((this.TableInsertRowsCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.TableInsertRowsCompleted(this, new TableInsertRowsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    public delegate void TableInsertRowsCompletedEventHandler(object sender, TableInsertRowsCompletedEventArgs e);
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class TableInsertRowsCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal TableInsertRowsCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public string Result {
            get {
                this.RaiseExceptionIfNecessary();
                return ((string)(this.results[0]));
            }
        }
    }
}
