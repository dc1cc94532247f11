' Calls a remote SOAP web service that records rule usage and opinions and returns analysis
' datasets and vote tables, by building on SoapHttpClientProtocol. Each remote operation has three
' parts that work together: a blocking method that calls Invoke and casts the first returned
' element, a pair of Async overloads that call InvokeAsync with a lazily created
' SendOrPostCallback, and a private handler that turns the raw InvokeCompletedEventArgs into a
' typed Completed event. The constructor takes the endpoint from application settings. The
' shadowed Url and UseDefaultCredentials properties share one flag. That flag lets Windows default
' credentials be switched on automatically for a localhost high-port endpoint, and switched off
' again only if the caller never chose them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RuleUsageLoggingWebService
    
    ''' <summary>
    ''' The binding attribute names the SOAP binding the proxy speaks. DebuggerStepThrough makes the
    ''' debugger step over these members, so breakpoints are needed to stop inside them.
    ''' DesignerCategory "code" makes the designer open the class as code rather than as a component
    ''' surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RuleUsageLoggingServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class RuleUsageLoggingService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these SendOrPostCallback fields stays Nothing until the first Async call for its
        ''' operation creates it. Every later Async call of that operation reuses the same delegate
        ''' instead of allocating a new one.
        ''' </summary>
        Private InsertDatabaseAndStatsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertDatabaseAndRuleUsageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertSingleRuleUsageRecordFromWebsiteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRuleAnalysisDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRuleAnalysisDataSetWithContactIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRuleAgreementStatDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateRuleUsageTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateRuleUsageCountTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWhoVotedTableForSQLAuditorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWhoVotedTableForWebsiteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is False only when the constructor turned default credentials on by itself for a local
        ''' endpoint. It becomes True when the constructor sees a non-local endpoint or when a
        ''' caller assigns UseDefaultCredentials. The Url setter reads it to decide whether it may
        ''' undo the automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters here: Url is assigned through the shadowed setter first, then the
        ''' credential decision is made against the new address. The flag is set last so it reflects
        ''' that decision.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' For example, a settings value whose host is localhost and whose port is 8080 counts
            ' as local, so default credentials are enabled and the flag is left False. The same
            ' host on port 80, or any other host, takes the Else branch and leaves the base
            ' default credentials untouched.
            Me.Url = My.MySettings.Default.CYVETO_SQLAuditor_Business_DataAnalysisModule_RuleUsageLoggingWebService_RuleUsageLoggingService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which forces the flag to True. The next
                ' line must therefore come after it to put the flag back to False. Swapping the
                ' two lines would make the automatic choice look explicit, and the Url setter
                ' would never clear it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides rather than overrides the base property. Code holding this object as a
        ''' SoapHttpClientProtocol or WebClientProtocol reference bypasses the credential logic
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three hold: the current address is
                ' local, the credentials were enabled automatically, and the new address is not
                ' local. For example, after construction with localhost:8080, setting a remote
                ' host on port 443 turns them off. If a caller had assigned UseDefaultCredentials
                ' first, the flag is True and nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag is not flipped to True the
                    ' way the shadowed setter would flip it.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base address is replaced only after the check, because the condition above
                ' must still see the old address in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even False, marks the credential choice as the
        ''' caller's. After that, the Url setter never overrides it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only for calls started through the matching Async method.
        ''' It is raised from the private handler that InvokeAsync calls back through the stored
        ''' SendOrPostCallback, and the blocking methods never raise it.
        ''' </summary>
        Public Event InsertDatabaseAndStatsCompleted As InsertDatabaseAndStatsCompletedEventHandler
        
        Public Event InsertDatabaseAndRuleUsageCompleted As InsertDatabaseAndRuleUsageCompletedEventHandler
        
        Public Event InsertSingleRuleUsageRecordFromSQLAuditorCompleted As InsertSingleRuleUsageRecordFromSQLAuditorCompletedEventHandler
        
        Public Event InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompleted As InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventHandler
        
        Public Event InsertSingleRuleUsageRecordFromWebsiteCompleted As InsertSingleRuleUsageRecordFromWebsiteCompletedEventHandler
        
        Public Event GetRuleAnalysisDataSetCompleted As GetRuleAnalysisDataSetCompletedEventHandler
        
        Public Event GetRuleAnalysisDataSetWithContactIDCompleted As GetRuleAnalysisDataSetWithContactIDCompletedEventHandler
        
        Public Event GetRuleAgreementStatDataSetCompleted As GetRuleAgreementStatDataSetCompletedEventHandler
        
        Public Event UpdateRuleUsageTableCompleted As UpdateRuleUsageTableCompletedEventHandler
        
        Public Event UpdateRuleUsageCountTableCompleted As UpdateRuleUsageCountTableCompletedEventHandler
        
        Public Event GetWhoVotedTableForSQLAuditorCompleted As GetWhoVotedTableForSQLAuditorCompletedEventHandler
        
        Public Event GetWhoVotedTableForWebsiteCompleted As GetWhoVotedTableForWebsiteCompletedEventHandler
        
        ''' <summary>
        ''' The attribute fixes the SOAP action and the document/literal wrapped style. Parameter
        ''' names therefore become the XML element names on the wire, so renaming usageDS would
        ''' change the message the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertDatabaseAndStats", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertDatabaseAndStats(ByVal usageDS As System.Data.DataSet) As Integer
            ' Invoke blocks until the response arrives and returns the response values as an
            ' object array, with the return value at index 0. A SOAP fault surfaces here as an
            ' exception rather than as a result.
            Dim results() As Object = Me.Invoke("InsertDatabaseAndStats", New Object() {usageDS})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so callers that need to tell concurrent calls apart or
        ''' cancel one must use the two-argument overload.
        ''' </summary>
        Public Overloads Sub InsertDatabaseAndStatsAsync(ByVal usageDS As System.Data.DataSet)
            Me.InsertDatabaseAndStatsAsync(usageDS, Nothing)
        End Sub
        
        Public Overloads Sub InsertDatabaseAndStatsAsync(ByVal usageDS As System.Data.DataSet, ByVal userState As Object)
            ' Lazy creation: the first Async call binds the delegate to the private handler, and
            ' each later call passes the same instance to InvokeAsync.
            If (Me.InsertDatabaseAndStatsOperationCompleted Is Nothing) Then
                Me.InsertDatabaseAndStatsOperationCompleted = AddressOf Me.OnInsertDatabaseAndStatsOperationCompleted
            End If
            ' Returns at once; the result, error or cancellation arrives later through the
            ' callback. userState is handed back unchanged in the completed event and is the key
            ' CancelAsync uses.
            Me.InvokeAsync("InsertDatabaseAndStats", New Object() {usageDS}, Me.InsertDatabaseAndStatsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When no handler is attached, the VB-generated backing field of the event is Nothing and
        ''' the completion is dropped silently, including any error. Otherwise the raw Results
        ''' array, Error, Cancelled flag and UserState are copied into the operation-specific args
        ''' type.
        ''' </summary>
        Private Sub OnInsertDatabaseAndStatsOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertDatabaseAndStatsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertDatabaseAndStatsCompleted(Me, New InsertDatabaseAndStatsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertDatabaseAndRuleUsage", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertDatabaseAndRuleUsage(ByVal usageDS As System.Data.DataSet) As Integer
            ' The same pattern as InsertDatabaseAndStats, but aimed at the service's
            ' InsertDatabaseAndRuleUsage action. The index-0 element is again cast to Integer.
            Dim results() As Object = Me.Invoke("InsertDatabaseAndRuleUsage", New Object() {usageDS})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub InsertDatabaseAndRuleUsageAsync(ByVal usageDS As System.Data.DataSet)
            Me.InsertDatabaseAndRuleUsageAsync(usageDS, Nothing)
        End Sub
        
        Public Overloads Sub InsertDatabaseAndRuleUsageAsync(ByVal usageDS As System.Data.DataSet, ByVal userState As Object)
            If (Me.InsertDatabaseAndRuleUsageOperationCompleted Is Nothing) Then
                Me.InsertDatabaseAndRuleUsageOperationCompleted = AddressOf Me.OnInsertDatabaseAndRuleUsageOperationCompleted
            End If
            Me.InvokeAsync("InsertDatabaseAndRuleUsage", New Object() {usageDS}, Me.InsertDatabaseAndRuleUsageOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertDatabaseAndRuleUsageOperationCompleted(ByVal arg As Object)
            ' Same check-then-raise step as the other handlers: the cast to
            ' InvokeCompletedEventArgs relies on InvokeAsync always passing that type as arg.
            If (Not (Me.InsertDatabaseAndRuleUsageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertDatabaseAndRuleUsageCompleted(Me, New InsertDatabaseAndRuleUsageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertSingleRuleUsageRecordFromSQLAuditor", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertSingleRuleUsageRecordFromSQLAuditor(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer) As Integer
            ' The two integers are sent in this order. The object array must match the declared
            ' parameter order, because each position is serialized under its parameter's element
            ' name.
            Dim results() As Object = Me.Invoke("InsertSingleRuleUsageRecordFromSQLAuditor", New Object() {SARuleID, ruleOpinionID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromSQLAuditorAsync(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer)
            Me.InsertSingleRuleUsageRecordFromSQLAuditorAsync(SARuleID, ruleOpinionID, Nothing)
        End Sub
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromSQLAuditorAsync(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer, ByVal userState As Object)
            If (Me.InsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted Is Nothing) Then
                Me.InsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted = AddressOf Me.OnInsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted
            End If
            ' Both integers are boxed into the argument array here and serialized only when the
            ' request is actually sent.
            Me.InvokeAsync("InsertSingleRuleUsageRecordFromSQLAuditor", New Object() {SARuleID, ruleOpinionID}, Me.InsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertSingleRuleUsageRecordFromSQLAuditorOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertSingleRuleUsageRecordFromSQLAuditorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertSingleRuleUsageRecordFromSQLAuditorCompleted(Me, New InsertSingleRuleUsageRecordFromSQLAuditorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer, ByVal cyvetoContactID As Integer) As Integer
            ' Adds a third integer, the contact ID, to the two-integer form. The service action is
            ' distinct, so the two methods are not interchangeable even when the contact ID is
            ' zero.
            Dim results() As Object = Me.Invoke("InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact", New Object() {SARuleID, ruleOpinionID, cyvetoContactID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactAsync(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer, ByVal cyvetoContactID As Integer)
            Me.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactAsync(SARuleID, ruleOpinionID, cyvetoContactID, Nothing)
        End Sub
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactAsync(ByVal SARuleID As Integer, ByVal ruleOpinionID As Integer, ByVal cyvetoContactID As Integer, ByVal userState As Object)
            If (Me.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted Is Nothing) Then
                Me.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted = AddressOf Me.OnInsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted
            End If
            ' userState is the fourth argument here. It is not sent to the service; it only
            ' travels with the pending call.
            Me.InvokeAsync("InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContact", New Object() {SARuleID, ruleOpinionID, cyvetoContactID}, Me.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompleted(Me, New InsertSingleRuleUsageRecordFromSQLAuditorWithCYVETOContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertSingleRuleUsageRecordFromWebsite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertSingleRuleUsageRecordFromWebsite(ByVal websiteRuleID As String, ByVal ruleOpinionID As String, ByVal cyvetoContactID As Integer) As Integer
            ' Unlike the two-integer methods, the rule and opinion IDs travel as strings, while
            ' the contact ID stays an Integer. Callers must supply text that the service can
            ' interpret.
            Dim results() As Object = Me.Invoke("InsertSingleRuleUsageRecordFromWebsite", New Object() {websiteRuleID, ruleOpinionID, cyvetoContactID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromWebsiteAsync(ByVal websiteRuleID As String, ByVal ruleOpinionID As String, ByVal cyvetoContactID As Integer)
            Me.InsertSingleRuleUsageRecordFromWebsiteAsync(websiteRuleID, ruleOpinionID, cyvetoContactID, Nothing)
        End Sub
        
        Public Overloads Sub InsertSingleRuleUsageRecordFromWebsiteAsync(ByVal websiteRuleID As String, ByVal ruleOpinionID As String, ByVal cyvetoContactID As Integer, ByVal userState As Object)
            If (Me.InsertSingleRuleUsageRecordFromWebsiteOperationCompleted Is Nothing) Then
                Me.InsertSingleRuleUsageRecordFromWebsiteOperationCompleted = AddressOf Me.OnInsertSingleRuleUsageRecordFromWebsiteOperationCompleted
            End If
            ' A Nothing string is passed through as is; how it is serialized is left to the XML
            ' serializer.
            Me.InvokeAsync("InsertSingleRuleUsageRecordFromWebsite", New Object() {websiteRuleID, ruleOpinionID, cyvetoContactID}, Me.InsertSingleRuleUsageRecordFromWebsiteOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertSingleRuleUsageRecordFromWebsiteOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertSingleRuleUsageRecordFromWebsiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertSingleRuleUsageRecordFromWebsiteCompleted(Me, New InsertSingleRuleUsageRecordFromWebsiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRuleAnalysisDataSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRuleAnalysisDataSet() As RuleAnalysisDataSet
            ' New Object(-1) {} is a zero-length array, because this operation takes no
            ' parameters. Passing Nothing instead of an empty array is not what the other calls
            ' do.
            Dim results() As Object = Me.Invoke("GetRuleAnalysisDataSet", New Object(-1) {})
            ' The response is deserialized into the typed RuleAnalysisDataSet declared as the
            ' return type. A mismatch would fail here as an InvalidCastException.
            Return CType(results(0),RuleAnalysisDataSet)
        End Function
        
        Public Overloads Sub GetRuleAnalysisDataSetAsync()
            Me.GetRuleAnalysisDataSetAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetRuleAnalysisDataSetAsync(ByVal userState As Object)
            If (Me.GetRuleAnalysisDataSetOperationCompleted Is Nothing) Then
                Me.GetRuleAnalysisDataSetOperationCompleted = AddressOf Me.OnGetRuleAnalysisDataSetOperationCompleted
            End If
            ' Uses the same empty argument array as the blocking call, so the async request body
            ' carries no parameters.
            Me.InvokeAsync("GetRuleAnalysisDataSet", New Object(-1) {}, Me.GetRuleAnalysisDataSetOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRuleAnalysisDataSetOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRuleAnalysisDataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRuleAnalysisDataSetCompleted(Me, New GetRuleAnalysisDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRuleAnalysisDataSetWithContactID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRuleAnalysisDataSetWithContactID(ByVal contactID As Integer) As RuleAnalysis_V2_DataSet
            ' Returns a different typed dataset, RuleAnalysis_V2_DataSet, rather than the
            ' RuleAnalysisDataSet of the parameterless version. Code switching between the two
            ' must handle both types.
            Dim results() As Object = Me.Invoke("GetRuleAnalysisDataSetWithContactID", New Object() {contactID})
            Return CType(results(0),RuleAnalysis_V2_DataSet)
        End Function
        
        Public Overloads Sub GetRuleAnalysisDataSetWithContactIDAsync(ByVal contactID As Integer)
            Me.GetRuleAnalysisDataSetWithContactIDAsync(contactID, Nothing)
        End Sub
        
        Public Overloads Sub GetRuleAnalysisDataSetWithContactIDAsync(ByVal contactID As Integer, ByVal userState As Object)
            If (Me.GetRuleAnalysisDataSetWithContactIDOperationCompleted Is Nothing) Then
                Me.GetRuleAnalysisDataSetWithContactIDOperationCompleted = AddressOf Me.OnGetRuleAnalysisDataSetWithContactIDOperationCompleted
            End If
            ' The single contact ID is the only argument. The callback field for this operation is
            ' separate from the one used by GetRuleAnalysisDataSet, so their completions never
            ' cross.
            Me.InvokeAsync("GetRuleAnalysisDataSetWithContactID", New Object() {contactID}, Me.GetRuleAnalysisDataSetWithContactIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRuleAnalysisDataSetWithContactIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRuleAnalysisDataSetWithContactIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRuleAnalysisDataSetWithContactIDCompleted(Me, New GetRuleAnalysisDataSetWithContactIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRuleAgreementStatDataSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRuleAgreementStatDataSet() As RuleAgreementDataSet
            ' Another parameterless operation; the response is cast to RuleAgreementDataSet.
            Dim results() As Object = Me.Invoke("GetRuleAgreementStatDataSet", New Object(-1) {})
            Return CType(results(0),RuleAgreementDataSet)
        End Function
        
        Public Overloads Sub GetRuleAgreementStatDataSetAsync()
            Me.GetRuleAgreementStatDataSetAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetRuleAgreementStatDataSetAsync(ByVal userState As Object)
            If (Me.GetRuleAgreementStatDataSetOperationCompleted Is Nothing) Then
                Me.GetRuleAgreementStatDataSetOperationCompleted = AddressOf Me.OnGetRuleAgreementStatDataSetOperationCompleted
            End If
            ' userState may be Nothing here when called through the one-argument overload above
            ' it.
            Me.InvokeAsync("GetRuleAgreementStatDataSet", New Object(-1) {}, Me.GetRuleAgreementStatDataSetOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRuleAgreementStatDataSetOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRuleAgreementStatDataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRuleAgreementStatDataSetCompleted(Me, New GetRuleAgreementStatDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateRuleUsageTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRuleUsageTable(ByVal cid As String) As Integer
            ' cid is sent as a string. The Integer result is whatever value the service returns at
            ' index 0.
            Dim results() As Object = Me.Invoke("UpdateRuleUsageTable", New Object() {cid})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateRuleUsageTableAsync(ByVal cid As String)
            Me.UpdateRuleUsageTableAsync(cid, Nothing)
        End Sub
        
        Public Overloads Sub UpdateRuleUsageTableAsync(ByVal cid As String, ByVal userState As Object)
            If (Me.UpdateRuleUsageTableOperationCompleted Is Nothing) Then
                Me.UpdateRuleUsageTableOperationCompleted = AddressOf Me.OnUpdateRuleUsageTableOperationCompleted
            End If
            ' Completion is reported through UpdateRuleUsageTableCompleted only; the blocking
            ' UpdateRuleUsageTable above raises no event.
            Me.InvokeAsync("UpdateRuleUsageTable", New Object() {cid}, Me.UpdateRuleUsageTableOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateRuleUsageTableOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRuleUsageTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRuleUsageTableCompleted(Me, New UpdateRuleUsageTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateRuleUsageCountTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRuleUsageCountTable(ByVal cid As String) As Integer
            ' The same shape as UpdateRuleUsageTable, but it targets the count-table action.
            ' Calling one does not call the other.
            Dim results() As Object = Me.Invoke("UpdateRuleUsageCountTable", New Object() {cid})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateRuleUsageCountTableAsync(ByVal cid As String)
            Me.UpdateRuleUsageCountTableAsync(cid, Nothing)
        End Sub
        
        Public Overloads Sub UpdateRuleUsageCountTableAsync(ByVal cid As String, ByVal userState As Object)
            If (Me.UpdateRuleUsageCountTableOperationCompleted Is Nothing) Then
                Me.UpdateRuleUsageCountTableOperationCompleted = AddressOf Me.OnUpdateRuleUsageCountTableOperationCompleted
            End If
            ' Each operation has its own callback field and event, so an UpdateRuleUsageTable
            ' completion never raises this operation's event.
            Me.InvokeAsync("UpdateRuleUsageCountTable", New Object() {cid}, Me.UpdateRuleUsageCountTableOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateRuleUsageCountTableOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRuleUsageCountTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRuleUsageCountTableCompleted(Me, New UpdateRuleUsageCountTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWhoVotedTableForSQLAuditor", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWhoVotedTableForSQLAuditor(ByVal SqlAuditorRuleID As Integer) As RuleUsageDataSet.RuleUsageDataTable
            ' The result is a single table nested in RuleUsageDataSet rather than a whole dataset,
            ' and it is cast to RuleUsageDataSet.RuleUsageDataTable.
            Dim results() As Object = Me.Invoke("GetWhoVotedTableForSQLAuditor", New Object() {SqlAuditorRuleID})
            Return CType(results(0),RuleUsageDataSet.RuleUsageDataTable)
        End Function
        
        Public Overloads Sub GetWhoVotedTableForSQLAuditorAsync(ByVal SqlAuditorRuleID As Integer)
            Me.GetWhoVotedTableForSQLAuditorAsync(SqlAuditorRuleID, Nothing)
        End Sub
        
        Public Overloads Sub GetWhoVotedTableForSQLAuditorAsync(ByVal SqlAuditorRuleID As Integer, ByVal userState As Object)
            If (Me.GetWhoVotedTableForSQLAuditorOperationCompleted Is Nothing) Then
                Me.GetWhoVotedTableForSQLAuditorOperationCompleted = AddressOf Me.OnGetWhoVotedTableForSQLAuditorOperationCompleted
            End If
            ' The rule ID is boxed as Integer. On completion, the handler passes the raw Results
            ' array on without casting it.
            Me.InvokeAsync("GetWhoVotedTableForSQLAuditor", New Object() {SqlAuditorRuleID}, Me.GetWhoVotedTableForSQLAuditorOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWhoVotedTableForSQLAuditorOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWhoVotedTableForSQLAuditorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWhoVotedTableForSQLAuditorCompleted(Me, New GetWhoVotedTableForSQLAuditorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetWhoVotedTableForWebsite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWhoVotedTableForWebsite(ByVal WebsiteRuleID As Integer) As RuleUsageDataSet.RuleUsageDataTable
            ' Returns the same table type as the SQL-auditor form, but this method takes the
            ' website rule ID as an Integer. The insert method for website records instead takes
            ' that ID as a String.
            Dim results() As Object = Me.Invoke("GetWhoVotedTableForWebsite", New Object() {WebsiteRuleID})
            Return CType(results(0),RuleUsageDataSet.RuleUsageDataTable)
        End Function
        
        Public Overloads Sub GetWhoVotedTableForWebsiteAsync(ByVal WebsiteRuleID As Integer)
            Me.GetWhoVotedTableForWebsiteAsync(WebsiteRuleID, Nothing)
        End Sub
        
        Public Overloads Sub GetWhoVotedTableForWebsiteAsync(ByVal WebsiteRuleID As Integer, ByVal userState As Object)
            If (Me.GetWhoVotedTableForWebsiteOperationCompleted Is Nothing) Then
                Me.GetWhoVotedTableForWebsiteOperationCompleted = AddressOf Me.OnGetWhoVotedTableForWebsiteOperationCompleted
            End If
            ' This is the last operation. Every Async method follows the same
            ' lazy-callback-then-InvokeAsync sequence, so adding an operation means adding a
            ' field, an event, two overloads and a handler together.
            Me.InvokeAsync("GetWhoVotedTableForWebsite", New Object() {WebsiteRuleID}, Me.GetWhoVotedTableForWebsiteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWhoVotedTableForWebsiteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWhoVotedTableForWebsiteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWhoVotedTableForWebsiteCompleted(Me, New GetWhoVotedTableForWebsiteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with this userState.
        ''' The matching Completed event then fires with Cancelled set to True, if a handler is
        ''' attached.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Null or empty input returns False before parsing, because constructing a Uri
                ' from it would throw.
                Return false
            End If
            ' A relative or malformed address makes this constructor throw UriFormatException.
            ' Because both the constructor and the Url setter call this function, a bad settings
            ' value fails object creation.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the address gives no port, Uri supplies the scheme default, such as 80 for
            ' http, which is below 1024 and so never counts as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
