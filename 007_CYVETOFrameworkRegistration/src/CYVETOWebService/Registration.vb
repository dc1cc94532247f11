Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CYVETOWebService
    
    ''' <summary>
    ''' A SOAP client proxy for a registration web service. Each remote operation is offered in four
    ''' forms: a blocking call through Invoke, a Begin/End pair built on IAsyncResult, and an
    ''' event-based Async call whose completion runs through a private handler and then raises a
    ''' public Completed event. Every form sends its arguments in an Object array whose order must
    ''' match the operation's parameter order. Every result is read from index 0 of the returned
    ''' array, and a ByRef output comes back at the next index. The constructor, the shadowed Url
    ''' and UseDefaultCredentials properties and one Boolean field work together to decide whether
    ''' default credentials are dropped when the endpoint moves off a local high-port host. The
    ''' completion delegates are created the first time they are needed and then reused.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RegistrationSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class Registration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for IsWebserviceAliveAsync. It stays Nothing until the first
        ''' async call creates it, and that one delegate instance then serves every later call. The
        ''' same lazy pattern holds for each OperationCompleted field below.
        ''' </summary>
        Private IsWebserviceAliveOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for SelectProductsAsync. It is created on first use.
        ''' </summary>
        Private SelectProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ProdRegistrationInfoAsync. It is created on first use.
        ''' </summary>
        Private ProdRegistrationInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for RemoveClientExtedTrialAbilityAsync. The operation returns
        ''' no value, so its handler reports only error, cancellation and user state.
        ''' </summary>
        Private RemoveClientExtedTrialAbilityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientDetailAsync. It is created on first use.
        ''' </summary>
        Private ClientDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientUpdateAsync. The results it receives hold both the
        ''' Integer return value and the updated concurrency flag.
        ''' </summary>
        Private ClientUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientContactLoginSelectAsync. It is created on first
        ''' use.
        ''' </summary>
        Private ClientContactLoginSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientEmailExistSelectAsync. It is created on first use.
        ''' </summary>
        Private ClientEmailExistSelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientSubmitOrder2Async. It is created on first use.
        ''' </summary>
        Private ClientSubmitOrder2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientDiaryInsertWithClientTimeAsync. The operation
        ''' returns no value.
        ''' </summary>
        Private ClientDiaryInsertWithClientTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for CurrencySelectAsync. It is created on first use.
        ''' </summary>
        Private CurrencySelectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for ClientOrderConfirmationEmail2Async. It is created on
        ''' first use.
        ''' </summary>
        Private ClientOrderConfirmationEmail2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for zzDummyAsync. The operation returns no value.
        ''' </summary>
        Private zzDummyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when the credential choice should be left alone: either a caller assigned
        ''' UseDefaultCredentials, or the constructor found a non-local endpoint. The Url setter
        ''' clears default credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The order of steps matters. The URL is assigned first, so that the local-host test runs
        ''' on the final endpoint, and the flag is settled last.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This assignment goes through the shadowed Url setter rather than straight to the
            ' base property. The flag still holds its default of False at this point.
            Me.Url = "http://webservices.example/RegistrationWebService/Registration_v2.asmx"
            ' The test is True only for a localhost host on a port of 1024 or more. This endpoint
            ' names no port, so Uri reports the scheme default of 80, and the Else branch runs.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting the shadowed property here also sets the flag to True as a side effect.
                Me.UseDefaultCredentials = true
                ' This must follow the assignment above. It resets the flag that the property
                ' setter just raised, which marks the credentials as automatic so that a later
                ' move to a remote Url can turn them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the choice counts as explicit, so later Url changes
                ' never clear credentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that a change of endpoint can undo default credentials that were
        ''' switched on automatically for a local host.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credentials were
                ' never set explicitly, and the new URL is not local. For example, if credentials
                ' were turned on automatically for localhost on port 8080 and Url is then set to a
                ' remote host on port 80, they are cleared. The check reads MyBase.Url, so it has
                ' to run before the new value is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly. Going through
                    ' Me.UseDefaultCredentials would set the flag to True and mark an automatic
                    ' change as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment, True or False, records an explicit
        ''' choice that the Url setter will then respect.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is stored before the flag is set. Both steps are needed for the
                ' choice to stick.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from OnIsWebserviceAliveOperationCompleted after IsWebserviceAliveAsync finishes.
        ''' A handler must be attached before the Async call, because a call that ends with no
        ''' handler is not reported.
        ''' </summary>
        Public Event IsWebserviceAliveCompleted As IsWebserviceAliveCompletedEventHandler
        
        Public Event SelectProductsCompleted As SelectProductsCompletedEventHandler
        
        Public Event ProdRegistrationInfoCompleted As ProdRegistrationInfoCompletedEventHandler
        
        ''' <summary>
        ''' Carries plain AsyncCompletedEventArgs, because the operation returns nothing. Handlers
        ''' see only Error, Cancelled and UserState.
        ''' </summary>
        Public Event RemoveClientExtedTrialAbilityCompleted As RemoveClientExtedTrialAbilityCompletedEventHandler
        
        Public Event ClientDetailCompleted As ClientDetailCompletedEventHandler
        
        ''' <summary>
        ''' The event args are built from the whole results array, so both the return value and the
        ''' updated concurrency flag reach the handler through it.
        ''' </summary>
        Public Event ClientUpdateCompleted As ClientUpdateCompletedEventHandler
        
        Public Event ClientContactLoginSelectCompleted As ClientContactLoginSelectCompletedEventHandler
        
        Public Event ClientEmailExistSelectCompleted As ClientEmailExistSelectCompletedEventHandler
        
        Public Event ClientSubmitOrder2Completed As ClientSubmitOrder2CompletedEventHandler
        
        ''' <summary>
        ''' Carries plain AsyncCompletedEventArgs, because the diary insert returns no value.
        ''' </summary>
        Public Event ClientDiaryInsertWithClientTimeCompleted As ClientDiaryInsertWithClientTimeCompletedEventHandler
        
        Public Event CurrencySelectCompleted As CurrencySelectCompletedEventHandler
        
        Public Event ClientOrderConfirmationEmail2Completed As ClientOrderConfirmationEmail2CompletedEventHandler
        
        ''' <summary>
        ''' Carries plain AsyncCompletedEventArgs, because zzDummy returns no value.
        ''' </summary>
        Public Event zzDummyCompleted As zzDummyCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action, the namespaces, literal use and wrapped style set the shape of the
        ''' request and response elements. Invoke finds these through the calling method, so the
        ''' method name and the string passed to Invoke must stay in step.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsWebserviceAlive", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsWebserviceAlive() As Boolean
            ' New Object(-1) {} is a zero-length array, because the operation takes no parameters.
            ' Invoke blocks until the response is read, and a server fault surfaces as an
            ' exception instead of a False result.
            Dim results() As Object = Me.Invoke("IsWebserviceAlive", New Object(-1) {})
            ' The single return value sits at index 0 and is unboxed to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns at once. The callback runs when the reply arrives, and asyncState is handed back
        ''' through IAsyncResult.AsyncState. EndIsWebserviceAlive must later be called with the same
        ''' IAsyncResult.
        ''' </summary>
        Public Function BeginIsWebserviceAlive(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("IsWebserviceAlive", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndIsWebserviceAlive(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke waits if the call is still running, and it rethrows any error the call
            ' produced.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsWebserviceAliveAsync()
            Me.IsWebserviceAliveAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState object identifies this particular call in the Completed event and is the
        ''' key that CancelAsync uses. The overload without it passes Nothing.
        ''' </summary>
        Public Overloads Sub IsWebserviceAliveAsync(ByVal userState As Object)
            ' The delegate is created only once, so repeated async calls do not allocate a new one
            ' each time.
            If (Me.IsWebserviceAliveOperationCompleted Is Nothing) Then
                Me.IsWebserviceAliveOperationCompleted = AddressOf Me.OnIsWebserviceAliveOperationCompleted
            End If
            ' Returns immediately. When the call ends, the cached delegate receives an
            ' InvokeCompletedEventArgs as its Object argument.
            Me.InvokeAsync("IsWebserviceAlive", New Object(-1) {}, Me.IsWebserviceAliveOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsWebserviceAliveOperationCompleted(ByVal arg As Object)
            ' IsWebserviceAliveCompletedEvent is the hidden backing field that Visual Basic
            ' creates for the event. When no handler is attached, the cast and the args allocation
            ' are skipped and the outcome is silently dropped.
            If (Not (Me.IsWebserviceAliveCompletedEvent) Is Nothing) Then
                ' The argument is the completion object that InvokeAsync passes to its callback,
                ' so this cast matches that object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array, error, cancellation flag and user state are repackaged into
                ' the operation-specific args type before the event fires.
                RaiseEvent IsWebserviceAliveCompleted(Me, New IsWebserviceAliveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The item attribute on the return type declares the Product array elements as
        ''' non-nillable for XML serialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SelectProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SelectProducts(ByVal prodNameInRegistrationDLL As String, ByVal currencyID As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> Product()
            ' Array position maps to parameter position. Swapping the two values would send the
            ' currency id in the product-name element without any error on the client.
            Dim results() As Object = Me.Invoke("SelectProducts", New Object() {prodNameInRegistrationDLL, currencyID})
            ' The array returned by the service is cast directly. Its element count is whatever
            ' the service sent.
            Return CType(results(0),Product())
        End Function
        
        Public Function BeginSelectProducts(ByVal prodNameInRegistrationDLL As String, ByVal currencyID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SelectProducts", New Object() {prodNameInRegistrationDLL, currencyID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Mirrors SelectProducts, but reads the array from a completed IAsyncResult instead of
        ''' blocking on the call.
        ''' </summary>
        Public Function EndSelectProducts(ByVal asyncResult As System.IAsyncResult) As Product()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Product())
        End Function
        
        Public Overloads Sub SelectProductsAsync(ByVal prodNameInRegistrationDLL As String, ByVal currencyID As String)
            Me.SelectProductsAsync(prodNameInRegistrationDLL, currencyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The product name and currency id travel in the same order as in the blocking call, and
        ''' the results reach SelectProductsCompleted.
        ''' </summary>
        Public Overloads Sub SelectProductsAsync(ByVal prodNameInRegistrationDLL As String, ByVal currencyID As String, ByVal userState As Object)
            If (Me.SelectProductsOperationCompleted Is Nothing) Then
                Me.SelectProductsOperationCompleted = AddressOf Me.OnSelectProductsOperationCompleted
            End If
            Me.InvokeAsync("SelectProducts", New Object() {prodNameInRegistrationDLL, currencyID}, Me.SelectProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSelectProductsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SelectProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Product array is reached through the args type, which receives the raw
                ' results array.
                RaiseEvent SelectProductsCompleted(Me, New SelectProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ProdRegistrationInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProdRegistrationInfo(ByVal ProdName As String, ByVal intClientContactID As Integer) As clsRegistrationInfo
            ' The Integer contact id is boxed into the Object array and serialized as an XML
            ' integer element after ProdName.
            Dim results() As Object = Me.Invoke("ProdRegistrationInfo", New Object() {ProdName, intClientContactID})
            ' The response element is deserialized into a clsRegistrationInfo and cast without any
            ' further checks.
            Return CType(results(0),clsRegistrationInfo)
        End Function
        
        Public Function BeginProdRegistrationInfo(ByVal ProdName As String, ByVal intClientContactID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ProdRegistrationInfo", New Object() {ProdName, intClientContactID}, callback, asyncState)
        End Function
        
        Public Function EndProdRegistrationInfo(ByVal asyncResult As System.IAsyncResult) As clsRegistrationInfo
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),clsRegistrationInfo)
        End Function
        
        Public Overloads Sub ProdRegistrationInfoAsync(ByVal ProdName As String, ByVal intClientContactID As Integer)
            Me.ProdRegistrationInfoAsync(ProdName, intClientContactID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same two arguments, in the same order, are sent asynchronously, and the outcome
        ''' arrives through ProdRegistrationInfoCompleted.
        ''' </summary>
        Public Overloads Sub ProdRegistrationInfoAsync(ByVal ProdName As String, ByVal intClientContactID As Integer, ByVal userState As Object)
            If (Me.ProdRegistrationInfoOperationCompleted Is Nothing) Then
                Me.ProdRegistrationInfoOperationCompleted = AddressOf Me.OnProdRegistrationInfoOperationCompleted
            End If
            Me.InvokeAsync("ProdRegistrationInfo", New Object() {ProdName, intClientContactID}, Me.ProdRegistrationInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnProdRegistrationInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProdRegistrationInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ProdRegistrationInfoCompleted(Me, New ProdRegistrationInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RemoveClientExtedTrialAbility", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RemoveClientExtedTrialAbility(ByVal intClientContactID As Integer)
            ' The operation returns no value, so the results array from Invoke is discarded. The
            ' call still blocks, and it throws if the server reports a fault.
            Me.Invoke("RemoveClientExtedTrialAbility", New Object() {intClientContactID})
        End Sub
        
        Public Function BeginRemoveClientExtedTrialAbility(ByVal intClientContactID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RemoveClientExtedTrialAbility", New Object() {intClientContactID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' There is nothing to return, but EndInvoke is still needed to finish the call and to
        ''' surface any error.
        ''' </summary>
        Public Sub EndRemoveClientExtedTrialAbility(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub RemoveClientExtedTrialAbilityAsync(ByVal intClientContactID As Integer)
            Me.RemoveClientExtedTrialAbilityAsync(intClientContactID, Nothing)
        End Sub
        
        Public Overloads Sub RemoveClientExtedTrialAbilityAsync(ByVal intClientContactID As Integer, ByVal userState As Object)
            If (Me.RemoveClientExtedTrialAbilityOperationCompleted Is Nothing) Then
                Me.RemoveClientExtedTrialAbilityOperationCompleted = AddressOf Me.OnRemoveClientExtedTrialAbilityOperationCompleted
            End If
            Me.InvokeAsync("RemoveClientExtedTrialAbility", New Object() {intClientContactID}, Me.RemoveClientExtedTrialAbilityOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveClientExtedTrialAbilityOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveClientExtedTrialAbilityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No results are passed on, so there is no typed args class here. Success shows
                ' only as a Nothing Error with Cancelled False.
                RaiseEvent RemoveClientExtedTrialAbilityCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientDetail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientDetail(ByVal intContactID As Integer) As clsContactFullDetails
            ' A single contact id goes out, and a full contact-details object comes back at index
            ' 0.
            Dim results() As Object = Me.Invoke("ClientDetail", New Object() {intContactID})
            Return CType(results(0),clsContactFullDetails)
        End Function
        
        Public Function BeginClientDetail(ByVal intContactID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientDetail", New Object() {intContactID}, callback, asyncState)
        End Function
        
        Public Function EndClientDetail(ByVal asyncResult As System.IAsyncResult) As clsContactFullDetails
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),clsContactFullDetails)
        End Function
        
        Public Overloads Sub ClientDetailAsync(ByVal intContactID As Integer)
            Me.ClientDetailAsync(intContactID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the contact id asynchronously, and the details object arrives through
        ''' ClientDetailCompleted.
        ''' </summary>
        Public Overloads Sub ClientDetailAsync(ByVal intContactID As Integer, ByVal userState As Object)
            If (Me.ClientDetailOperationCompleted Is Nothing) Then
                Me.ClientDetailOperationCompleted = AddressOf Me.OnClientDetailOperationCompleted
            End If
            Me.InvokeAsync("ClientDetail", New Object() {intContactID}, Me.ClientDetailOperationCompleted, userState)
        End Sub
        
        Private Sub OnClientDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientDetailCompleted(Me, New ClientDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientUpdate(ByVal intContactID As Integer, ByVal objContactDetails As clsContactFullDetails, ByRef bolConcurrencyCheck As Boolean) As Integer
            ' bolConcurrencyCheck is sent as an input value, and the service also returns it as an
            ' output.
            Dim results() As Object = Me.Invoke("ClientUpdate", New Object() {intContactID, objContactDetails, bolConcurrencyCheck})
            ' The ByRef output sits at index 1, after the return value at index 0. It must be
            ' written back before Return, or the caller keeps the value it sent.
            bolConcurrencyCheck = CType(results(1),Boolean)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Begin form takes the flag ByVal because here it is only sent. Its updated value is
        ''' collected later by EndClientUpdate.
        ''' </summary>
        Public Function BeginClientUpdate(ByVal intContactID As Integer, ByVal objContactDetails As clsContactFullDetails, ByVal bolConcurrencyCheck As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientUpdate", New Object() {intContactID, objContactDetails, bolConcurrencyCheck}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The ByRef parameter receives the flag that the service returned. It is read from index 1
        ''' of the same results array as the return value.
        ''' </summary>
        Public Function EndClientUpdate(ByVal asyncResult As System.IAsyncResult, ByRef bolConcurrencyCheck As Boolean) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            bolConcurrencyCheck = CType(results(1),Boolean)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ClientUpdateAsync(ByVal intContactID As Integer, ByVal objContactDetails As clsContactFullDetails, ByVal bolConcurrencyCheck As Boolean)
            Me.ClientUpdateAsync(intContactID, objContactDetails, bolConcurrencyCheck, Nothing)
        End Sub
        
        ''' <summary>
        ''' The flag is passed ByVal. The updated value is available only through the results
        ''' carried by ClientUpdateCompleted.
        ''' </summary>
        Public Overloads Sub ClientUpdateAsync(ByVal intContactID As Integer, ByVal objContactDetails As clsContactFullDetails, ByVal bolConcurrencyCheck As Boolean, ByVal userState As Object)
            If (Me.ClientUpdateOperationCompleted Is Nothing) Then
                Me.ClientUpdateOperationCompleted = AddressOf Me.OnClientUpdateOperationCompleted
            End If
            Me.InvokeAsync("ClientUpdate", New Object() {intContactID, objContactDetails, bolConcurrencyCheck}, Me.ClientUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnClientUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientUpdateCompleted(Me, New ClientUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientContactLoginSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientContactLoginSelect(ByVal strEmail As String, ByVal strPassword As String, ByVal strScreenRes As String, ByVal strBrowserType As String, ByVal strNote As String) As Integer
            ' Five strings are sent in a fixed order: email, password, screen resolution, browser
            ' type and note. The service returns an Integer.
            Dim results() As Object = Me.Invoke("ClientContactLoginSelect", New Object() {strEmail, strPassword, strScreenRes, strBrowserType, strNote})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginClientContactLoginSelect(ByVal strEmail As String, ByVal strPassword As String, ByVal strScreenRes As String, ByVal strBrowserType As String, ByVal strNote As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientContactLoginSelect", New Object() {strEmail, strPassword, strScreenRes, strBrowserType, strNote}, callback, asyncState)
        End Function
        
        Public Function EndClientContactLoginSelect(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ClientContactLoginSelectAsync(ByVal strEmail As String, ByVal strPassword As String, ByVal strScreenRes As String, ByVal strBrowserType As String, ByVal strNote As String)
            Me.ClientContactLoginSelectAsync(strEmail, strPassword, strScreenRes, strBrowserType, strNote, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same five strings asynchronously, and the Integer result arrives through
        ''' ClientContactLoginSelectCompleted.
        ''' </summary>
        Public Overloads Sub ClientContactLoginSelectAsync(ByVal strEmail As String, ByVal strPassword As String, ByVal strScreenRes As String, ByVal strBrowserType As String, ByVal strNote As String, ByVal userState As Object)
            If (Me.ClientContactLoginSelectOperationCompleted Is Nothing) Then
                Me.ClientContactLoginSelectOperationCompleted = AddressOf Me.OnClientContactLoginSelectOperationCompleted
            End If
            Me.InvokeAsync("ClientContactLoginSelect", New Object() {strEmail, strPassword, strScreenRes, strBrowserType, strNote}, Me.ClientContactLoginSelectOperationCompleted, userState)
        End Sub
        
        Private Sub OnClientContactLoginSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientContactLoginSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientContactLoginSelectCompleted(Me, New ClientContactLoginSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientEmailExistSelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientEmailExistSelect(ByVal strEmail As String) As Integer
            ' A single email string goes out, and an Integer comes back at index 0.
            Dim results() As Object = Me.Invoke("ClientEmailExistSelect", New Object() {strEmail})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginClientEmailExistSelect(ByVal strEmail As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientEmailExistSelect", New Object() {strEmail}, callback, asyncState)
        End Function
        
        Public Function EndClientEmailExistSelect(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ClientEmailExistSelectAsync(ByVal strEmail As String)
            Me.ClientEmailExistSelectAsync(strEmail, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the email asynchronously, and the Integer arrives through
        ''' ClientEmailExistSelectCompleted.
        ''' </summary>
        Public Overloads Sub ClientEmailExistSelectAsync(ByVal strEmail As String, ByVal userState As Object)
            If (Me.ClientEmailExistSelectOperationCompleted Is Nothing) Then
                Me.ClientEmailExistSelectOperationCompleted = AddressOf Me.OnClientEmailExistSelectOperationCompleted
            End If
            Me.InvokeAsync("ClientEmailExistSelect", New Object() {strEmail}, Me.ClientEmailExistSelectOperationCompleted, userState)
        End Sub
        
        Private Sub OnClientEmailExistSelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientEmailExistSelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientEmailExistSelectCompleted(Me, New ClientEmailExistSelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientSubmitOrder2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientSubmitOrder2(ByVal intClientContactID As Integer, ByVal arrProdSubmitOrder() As Object, ByVal dciGSTPercent As Decimal, ByVal strNote As String) As Integer
            ' The order is contact id, order array, percentage and note. It differs from
            ' ClientOrderConfirmationEmail2, where the order array comes first, so the two calls
            ' must not be built by copying each other's argument lists.
            Dim results() As Object = Me.Invoke("ClientSubmitOrder2", New Object() {intClientContactID, arrProdSubmitOrder, dciGSTPercent, strNote})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginClientSubmitOrder2(ByVal intClientContactID As Integer, ByVal arrProdSubmitOrder() As Object, ByVal dciGSTPercent As Decimal, ByVal strNote As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientSubmitOrder2", New Object() {intClientContactID, arrProdSubmitOrder, dciGSTPercent, strNote}, callback, asyncState)
        End Function
        
        Public Function EndClientSubmitOrder2(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ClientSubmitOrder2Async(ByVal intClientContactID As Integer, ByVal arrProdSubmitOrder() As Object, ByVal dciGSTPercent As Decimal, ByVal strNote As String)
            Me.ClientSubmitOrder2Async(intClientContactID, arrProdSubmitOrder, dciGSTPercent, strNote, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the four order arguments asynchronously, and the Integer result arrives through
        ''' ClientSubmitOrder2Completed.
        ''' </summary>
        Public Overloads Sub ClientSubmitOrder2Async(ByVal intClientContactID As Integer, ByVal arrProdSubmitOrder() As Object, ByVal dciGSTPercent As Decimal, ByVal strNote As String, ByVal userState As Object)
            If (Me.ClientSubmitOrder2OperationCompleted Is Nothing) Then
                Me.ClientSubmitOrder2OperationCompleted = AddressOf Me.OnClientSubmitOrder2OperationCompleted
            End If
            Me.InvokeAsync("ClientSubmitOrder2", New Object() {intClientContactID, arrProdSubmitOrder, dciGSTPercent, strNote}, Me.ClientSubmitOrder2OperationCompleted, userState)
        End Sub
        
        Private Sub OnClientSubmitOrder2OperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientSubmitOrder2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientSubmitOrder2Completed(Me, New ClientSubmitOrder2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientDiaryInsertWithClientTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ClientDiaryInsertWithClientTime(ByVal intContactID As Integer, ByVal strCategoryID As String, ByVal strDownloadVersionNo As String, ByVal prodNameInRegistrationDLL As String, ByVal strRegistrationUnlockKey As String, ByVal strRegistrationComputerID As String, ByVal strRegistrationComputerName As String, ByVal dteClientTime As Date)
            ' Eight values are sent in a fixed order, ending with the client-side Date. No value
            ' is returned, so the call succeeds unless it throws.
            Me.Invoke("ClientDiaryInsertWithClientTime", New Object() {intContactID, strCategoryID, strDownloadVersionNo, prodNameInRegistrationDLL, strRegistrationUnlockKey, strRegistrationComputerID, strRegistrationComputerName, dteClientTime})
        End Sub
        
        Public Function BeginClientDiaryInsertWithClientTime(ByVal intContactID As Integer, ByVal strCategoryID As String, ByVal strDownloadVersionNo As String, ByVal prodNameInRegistrationDLL As String, ByVal strRegistrationUnlockKey As String, ByVal strRegistrationComputerID As String, ByVal strRegistrationComputerName As String, ByVal dteClientTime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientDiaryInsertWithClientTime", New Object() {intContactID, strCategoryID, strDownloadVersionNo, prodNameInRegistrationDLL, strRegistrationUnlockKey, strRegistrationComputerID, strRegistrationComputerName, dteClientTime}, callback, asyncState)
        End Function
        
        Public Sub EndClientDiaryInsertWithClientTime(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub ClientDiaryInsertWithClientTimeAsync(ByVal intContactID As Integer, ByVal strCategoryID As String, ByVal strDownloadVersionNo As String, ByVal prodNameInRegistrationDLL As String, ByVal strRegistrationUnlockKey As String, ByVal strRegistrationComputerID As String, ByVal strRegistrationComputerName As String, ByVal dteClientTime As Date)
            Me.ClientDiaryInsertWithClientTimeAsync(intContactID, strCategoryID, strDownloadVersionNo, prodNameInRegistrationDLL, strRegistrationUnlockKey, strRegistrationComputerID, strRegistrationComputerName, dteClientTime, Nothing)
        End Sub
        
        ''' <summary>
        ''' The eight diary values are sent asynchronously. Completion reports only error,
        ''' cancellation and user state.
        ''' </summary>
        Public Overloads Sub ClientDiaryInsertWithClientTimeAsync(ByVal intContactID As Integer, ByVal strCategoryID As String, ByVal strDownloadVersionNo As String, ByVal prodNameInRegistrationDLL As String, ByVal strRegistrationUnlockKey As String, ByVal strRegistrationComputerID As String, ByVal strRegistrationComputerName As String, ByVal dteClientTime As Date, ByVal userState As Object)
            If (Me.ClientDiaryInsertWithClientTimeOperationCompleted Is Nothing) Then
                Me.ClientDiaryInsertWithClientTimeOperationCompleted = AddressOf Me.OnClientDiaryInsertWithClientTimeOperationCompleted
            End If
            Me.InvokeAsync("ClientDiaryInsertWithClientTime", New Object() {intContactID, strCategoryID, strDownloadVersionNo, prodNameInRegistrationDLL, strRegistrationUnlockKey, strRegistrationComputerID, strRegistrationComputerName, dteClientTime}, Me.ClientDiaryInsertWithClientTimeOperationCompleted, userState)
        End Sub
        
        Private Sub OnClientDiaryInsertWithClientTimeOperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientDiaryInsertWithClientTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientDiaryInsertWithClientTimeCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CurrencySelect", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrencySelect() As System.Data.DataSet
            ' Takes no parameters. The DataSet is rebuilt on the client from the response XML and
            ' cast from index 0.
            Dim results() As Object = Me.Invoke("CurrencySelect", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginCurrencySelect(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CurrencySelect", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndCurrencySelect(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Overloads Sub CurrencySelectAsync()
            Me.CurrencySelectAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the currency query asynchronously, and the DataSet arrives through
        ''' CurrencySelectCompleted.
        ''' </summary>
        Public Overloads Sub CurrencySelectAsync(ByVal userState As Object)
            If (Me.CurrencySelectOperationCompleted Is Nothing) Then
                Me.CurrencySelectOperationCompleted = AddressOf Me.OnCurrencySelectOperationCompleted
            End If
            Me.InvokeAsync("CurrencySelect", New Object(-1) {}, Me.CurrencySelectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCurrencySelectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CurrencySelectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CurrencySelectCompleted(Me, New CurrencySelectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientOrderConfirmationEmail2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientOrderConfirmationEmail2(ByVal arrProdSubmitOrder() As Object, ByVal dciTax As Decimal, ByVal dciTotal As Decimal, ByVal intInvoiceNumber As Integer, ByVal strPaymentMethod As String, ByVal strToName As String, ByVal EmailAddress As String, ByVal strCurrency As String) As Boolean
            ' Eight values are sent, with the order array first, followed by the tax and total
            ' decimals, the invoice number, then four strings. The service returns a Boolean at
            ' index 0.
            Dim results() As Object = Me.Invoke("ClientOrderConfirmationEmail2", New Object() {arrProdSubmitOrder, dciTax, dciTotal, intInvoiceNumber, strPaymentMethod, strToName, EmailAddress, strCurrency})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginClientOrderConfirmationEmail2(ByVal arrProdSubmitOrder() As Object, ByVal dciTax As Decimal, ByVal dciTotal As Decimal, ByVal intInvoiceNumber As Integer, ByVal strPaymentMethod As String, ByVal strToName As String, ByVal EmailAddress As String, ByVal strCurrency As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientOrderConfirmationEmail2", New Object() {arrProdSubmitOrder, dciTax, dciTotal, intInvoiceNumber, strPaymentMethod, strToName, EmailAddress, strCurrency}, callback, asyncState)
        End Function
        
        Public Function EndClientOrderConfirmationEmail2(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ClientOrderConfirmationEmail2Async(ByVal arrProdSubmitOrder() As Object, ByVal dciTax As Decimal, ByVal dciTotal As Decimal, ByVal intInvoiceNumber As Integer, ByVal strPaymentMethod As String, ByVal strToName As String, ByVal EmailAddress As String, ByVal strCurrency As String)
            Me.ClientOrderConfirmationEmail2Async(arrProdSubmitOrder, dciTax, dciTotal, intInvoiceNumber, strPaymentMethod, strToName, EmailAddress, strCurrency, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the eight confirmation values asynchronously, and the Boolean arrives through
        ''' ClientOrderConfirmationEmail2Completed.
        ''' </summary>
        Public Overloads Sub ClientOrderConfirmationEmail2Async(ByVal arrProdSubmitOrder() As Object, ByVal dciTax As Decimal, ByVal dciTotal As Decimal, ByVal intInvoiceNumber As Integer, ByVal strPaymentMethod As String, ByVal strToName As String, ByVal EmailAddress As String, ByVal strCurrency As String, ByVal userState As Object)
            If (Me.ClientOrderConfirmationEmail2OperationCompleted Is Nothing) Then
                Me.ClientOrderConfirmationEmail2OperationCompleted = AddressOf Me.OnClientOrderConfirmationEmail2OperationCompleted
            End If
            Me.InvokeAsync("ClientOrderConfirmationEmail2", New Object() {arrProdSubmitOrder, dciTax, dciTotal, intInvoiceNumber, strPaymentMethod, strToName, EmailAddress, strCurrency}, Me.ClientOrderConfirmationEmail2OperationCompleted, userState)
        End Sub
        
        Private Sub OnClientOrderConfirmationEmail2OperationCompleted(ByVal arg As Object)
            If (Not (Me.ClientOrderConfirmationEmail2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ClientOrderConfirmationEmail2Completed(Me, New ClientOrderConfirmationEmail2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/zzDummy", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub zzDummy(ByVal a As ProdSubmitOrder)
            ' The single argument is wrapped in a one-element array, and the results are
            ' discarded.
            Me.Invoke("zzDummy", New Object() {a})
        End Sub
        
        Public Function BeginzzDummy(ByVal a As ProdSubmitOrder, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("zzDummy", New Object() {a}, callback, asyncState)
        End Function
        
        Public Sub EndzzDummy(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub zzDummyAsync(ByVal a As ProdSubmitOrder)
            Me.zzDummyAsync(a, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the object asynchronously. Completion reports only error, cancellation and user
        ''' state.
        ''' </summary>
        Public Overloads Sub zzDummyAsync(ByVal a As ProdSubmitOrder, ByVal userState As Object)
            If (Me.zzDummyOperationCompleted Is Nothing) Then
                Me.zzDummyOperationCompleted = AddressOf Me.OnzzDummyOperationCompleted
            End If
            Me.InvokeAsync("zzDummy", New Object() {a}, Me.zzDummyOperationCompleted, userState)
        End Sub
        
        Private Sub OnzzDummyOperationCompleted(ByVal arg As Object)
            If (Not (Me.zzDummyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent zzDummyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes the user state given to an Async call on to the base class, which cancels the
        ''' pending call started with that state. That call's Completed event then reports
        ''' Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, in any letter case, and the port is 1024
        ''' or more. This answer drives both the constructor and the Url setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty URL counts as not local, and returning here keeps the Uri
            ' constructor from receiving it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw, and the exception leaves
            ' through whichever of the Url setter or the constructor called this function.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Examples: localhost on port 8080 gives True. Localhost with no port gives False,
            ' because http defaults to 80. A loopback IP address gives False, because only the
            ' host text is compared, not the address.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
