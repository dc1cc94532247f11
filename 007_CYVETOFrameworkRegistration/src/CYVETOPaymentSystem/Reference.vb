' Wraps a remote SOAP payment service so callers can submit a card payment, check a card, or run a
' test submission as ordinary method calls. It also defines the serializable request and response
' types those calls carry. PaymentSystem exposes each operation three ways: a blocking call, a
' Begin/End pair, and an event-based Async overload whose completion handler raises a matching
' Completed event with a typed event-args object. Every variant packs its arguments into an object
' array in the order the service expects, and reads the single return value from element 0 of the
' result array. The Url and UseDefaultCredentials properties share one flag that decides whether
' moving off a localhost endpoint also turns off default credentials.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CYVETOPaymentSystem
    
    ''' <summary>
    ''' Client proxy built on SoapHttpClientProtocol; the binding attribute names the SOAP binding
    ''' that every operation method below is sent through.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PaymentSystemSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class PaymentSystem
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for SubmitPaymentAsync, created on first use and then reused for
        ''' every later call, so only one delegate instance exists per proxy.
        ''' </summary>
        Private SubmitPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsCreditCardValidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestSubmitPaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen credentials, or once the constructor finds a non-local
        ''' endpoint; while false, the Url setter may clear default credentials on the caller's
        ''' behalf.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below; MyBase.Url is still Nothing here, so the
            ' local check on the old value returns false and nothing is reset before the address
            ' is stored.
            Me.Url = "https://webservices.example/paymentsystem.webservice/Paymen"& _
                "tSystem.asmx"
            ' A localhost endpoint on port 1024 or above gets default credentials, and the flag
            ' stays false so a later switch to a remote URL can undo that. Any other endpoint
            ' marks the flag true, so Url changes never touch credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so this logic runs only when the proxy is used through a
        ''' PaymentSystem reference; a reference typed as the base class reaches the base property
        ''' directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold. For example, if the old URL is on localhost port
                ' 8080, credentials were never set explicitly, and the new URL is a remote host,
                ' then default credentials are switched off. The old value must be read before the
                ' assignment below replaces it.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the shadowed setter's side effect of marking the
                    ' flag true is skipped, leaving the Url setter free to act again.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, true or false, stops the Url setter from changing
                ' credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the thread context captured by InvokeAsync once SubmitPaymentAsync finishes;
        ''' it fires only if at least one handler is attached when the call completes.
        ''' </summary>
        Public Event SubmitPaymentCompleted As SubmitPaymentCompletedEventHandler
        
        Public Event IsCreditCardValidCompleted As IsCreditCardValidCompletedEventHandler
        
        Public Event TestSubmitPaymentCompleted As TestSubmitPaymentCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action and wrapped literal style fix the element names on the wire, so renaming
        ''' this method or its parameters changes the message the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SubmitPayment", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SubmitPayment(ByVal creditCardDetails As CreditCardDetails, ByVal paymentDetails As PaymentDetails, ByVal orderInfo As OrderInfo) As PaymentResult
            ' The array order (card, payment, order) must match the parameter order of the service
            ' operation; Invoke blocks until the response arrives and throws on a SOAP fault or
            ' transport error.
            Dim results() As Object = Me.Invoke("SubmitPayment", New Object() {creditCardDetails, paymentDetails, orderInfo})
            ' Element 0 holds the deserialized return value; with Option Strict Off the cast is
            ' checked only at run time.
            Return CType(results(0),PaymentResult)
        End Function
        
        ''' <summary>
        ''' Starts the call and returns immediately; the returned IAsyncResult must be passed to
        ''' EndSubmitPayment to collect the result or the exception.
        ''' </summary>
        Public Function BeginSubmitPayment(ByVal creditCardDetails As CreditCardDetails, ByVal paymentDetails As PaymentDetails, ByVal orderInfo As OrderInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SubmitPayment", New Object() {creditCardDetails, paymentDetails, orderInfo}, callback, asyncState)
        End Function
        
        Public Function EndSubmitPayment(ByVal asyncResult As System.IAsyncResult) As PaymentResult
            ' Blocks if the call is still running, then rethrows any failure from the request
            ' before the result is read.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PaymentResult)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, so the call cannot be singled out from other stateless
        ''' calls in CancelAsync or in the Completed handler.
        ''' </summary>
        Public Overloads Sub SubmitPaymentAsync(ByVal creditCardDetails As CreditCardDetails, ByVal paymentDetails As PaymentDetails, ByVal orderInfo As OrderInfo)
            Me.SubmitPaymentAsync(creditCardDetails, paymentDetails, orderInfo, Nothing)
        End Sub
        
        Public Overloads Sub SubmitPaymentAsync(ByVal creditCardDetails As CreditCardDetails, ByVal paymentDetails As PaymentDetails, ByVal orderInfo As OrderInfo, ByVal userState As Object)
            ' Lazily binds the completion callback once; later calls reuse the same delegate.
            If (Me.SubmitPaymentOperationCompleted Is Nothing) Then
                Me.SubmitPaymentOperationCompleted = AddressOf Me.OnSubmitPaymentOperationCompleted
            End If
            ' userState travels with the operation, comes back in the event args, and is the key
            ' that CancelAsync uses to cancel this call.
            Me.InvokeAsync("SubmitPayment", New Object() {creditCardDetails, paymentDetails, orderInfo}, Me.SubmitPaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnSubmitPaymentOperationCompleted(ByVal arg As Object)
            ' SubmitPaymentCompletedEvent is the hidden delegate field behind the event; checking
            ' it skips building event args when no handler is attached.
            If (Not (Me.SubmitPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results, error and cancel flag are forwarded unchanged; the error is
                ' surfaced only when a handler reads Result.
                RaiseEvent SubmitPaymentCompleted(Me, New SubmitPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter order here (card, order, payment) differs from SubmitPayment, and the
        ''' array below must keep this exact order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsCreditCardValid", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsCreditCardValid(ByVal creditCardDetails As CreditCardDetails, ByVal orderInfo As OrderInfo, ByVal paymentDetails As PaymentDetails) As CCValidationResult
            ' Blocks for the response; element 0 of the returned array is the validation result
            ' object.
            Dim results() As Object = Me.Invoke("IsCreditCardValid", New Object() {creditCardDetails, orderInfo, paymentDetails})
            Return CType(results(0),CCValidationResult)
        End Function
        
        Public Function BeginIsCreditCardValid(ByVal creditCardDetails As CreditCardDetails, ByVal orderInfo As OrderInfo, ByVal paymentDetails As PaymentDetails, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking start of IsCreditCardValid; pair it with EndIsCreditCardValid using the
            ' returned handle.
            Return Me.BeginInvoke("IsCreditCardValid", New Object() {creditCardDetails, orderInfo, paymentDetails}, callback, asyncState)
        End Function
        
        Public Function EndIsCreditCardValid(ByVal asyncResult As System.IAsyncResult) As CCValidationResult
            ' Waits for completion and rethrows any request failure before the cast.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CCValidationResult)
        End Function
        
        Public Overloads Sub IsCreditCardValidAsync(ByVal creditCardDetails As CreditCardDetails, ByVal orderInfo As OrderInfo, ByVal paymentDetails As PaymentDetails)
            ' Convenience overload with no user state; see the four-argument overload for the
            ' callback setup.
            Me.IsCreditCardValidAsync(creditCardDetails, orderInfo, paymentDetails, Nothing)
        End Sub
        
        Public Overloads Sub IsCreditCardValidAsync(ByVal creditCardDetails As CreditCardDetails, ByVal orderInfo As OrderInfo, ByVal paymentDetails As PaymentDetails, ByVal userState As Object)
            ' Same lazy, one-time callback binding as SubmitPaymentAsync, using its own field so
            ' the two operations never share a handler.
            If (Me.IsCreditCardValidOperationCompleted Is Nothing) Then
                Me.IsCreditCardValidOperationCompleted = AddressOf Me.OnIsCreditCardValidOperationCompleted
            End If
            ' Arguments keep the card, order, payment order; completion arrives in
            ' OnIsCreditCardValidOperationCompleted.
            Me.InvokeAsync("IsCreditCardValid", New Object() {creditCardDetails, orderInfo, paymentDetails}, Me.IsCreditCardValidOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsCreditCardValidOperationCompleted(ByVal arg As Object)
            ' No event args are built unless a handler is attached to IsCreditCardValidCompleted.
            If (Not (Me.IsCreditCardValidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsCreditCardValidCompleted(Me, New IsCreditCardValidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns a Boolean from the service, which lets the caller probe
        ''' the endpoint without card data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestSubmitPayment", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestSubmitPayment() As Boolean
            ' New Object(-1) {} is a zero-length array, because the upper bound -1 gives no
            ' elements, so the request body carries no parameters.
            Dim results() As Object = Me.Invoke("TestSubmitPayment", New Object(-1) {})
            ' The Boolean reply sits in element 0 like every other operation's return value.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginTestSubmitPayment(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same empty argument array as the blocking call; pass the returned handle to
            ' EndTestSubmitPayment.
            Return Me.BeginInvoke("TestSubmitPayment", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndTestSubmitPayment(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Rethrows any failure, then converts element 0 to Boolean.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub TestSubmitPaymentAsync()
            ' Starts the test call with Nothing as its user state.
            Me.TestSubmitPaymentAsync(Nothing)
        End Sub
        
        Public Overloads Sub TestSubmitPaymentAsync(ByVal userState As Object)
            ' Third independent lazily created callback, one for each operation.
            If (Me.TestSubmitPaymentOperationCompleted Is Nothing) Then
                Me.TestSubmitPaymentOperationCompleted = AddressOf Me.OnTestSubmitPaymentOperationCompleted
            End If
            Me.InvokeAsync("TestSubmitPayment", New Object(-1) {}, Me.TestSubmitPaymentOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestSubmitPaymentOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached.
            If (Not (Me.TestSubmitPaymentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestSubmitPaymentCompleted(Me, New TestSubmitPaymentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending Async call that was started with this same userState object; calls
        ''' still in progress then complete with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when its host is localhost in any letter case and its port is
        ''' 1024 or higher; for example, localhost on port 80 counts as not local.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the shared empty string return false before parsing, so the
            ' constructor's first pass through the Url setter never throws.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, so such a value passed
            ' to the Url setter fails here before it is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body describing the card; each public property becomes an XML element in the service
    ''' namespace, and string properties left as Nothing are omitted from the message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CreditCardDetails
        
        Private creditCardNumberField As String
        
        Private creditCardNameField As String
        
        ''' <summary>
        ''' Expiry year and month are kept as strings with no format or range check on this side;
        ''' whatever the caller sets is sent as is.
        ''' </summary>
        Private expiryYearField As String
        
        Private expiryMonthField As String
        
        Private verificationNumberField As String
        
        ''' <summary>
        ''' Defaults to VISA, the only member and value 0, so an unset card type still serializes as
        ''' VISA.
        ''' </summary>
        Private creditCardTypeField As CreditCardType
        
        Public Property CreditCardNumber() As String
            Get
                Return Me.creditCardNumberField
            End Get
            Set
                Me.creditCardNumberField = value
            End Set
        End Property
        
        Public Property CreditCardName() As String
            Get
                Return Me.creditCardNameField
            End Get
            Set
                Me.creditCardNameField = value
            End Set
        End Property
        
        Public Property ExpiryYear() As String
            Get
                Return Me.expiryYearField
            End Get
            Set
                Me.expiryYearField = value
            End Set
        End Property
        
        Public Property ExpiryMonth() As String
            Get
                Return Me.expiryMonthField
            End Get
            Set
                Me.expiryMonthField = value
            End Set
        End Property
        
        Public Property VerificationNumber() As String
            Get
                Return Me.verificationNumberField
            End Get
            Set
                Me.verificationNumberField = value
            End Set
        End Property
        
        Public Property CreditCardType() As CreditCardType
            Get
                Return Me.creditCardTypeField
            End Get
            Set
                Me.creditCardTypeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response from IsCreditCardValid, filled in by the XML deserializer from the reply element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CCValidationResult
        
        ''' <summary>
        ''' Defaults to false when the reply omits the element.
        ''' </summary>
        Private resultField As Boolean
        
        Private resultTextField As String
        
        Private encryptedOrderNumberField As String
        
        Public Property Result() As Boolean
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
        
        Public Property ResultText() As String
            Get
                Return Me.resultTextField
            End Get
            Set
                Me.resultTextField = value
            End Set
        End Property
        
        Public Property EncryptedOrderNumber() As String
            Get
                Return Me.encryptedOrderNumberField
            End Get
            Set
                Me.encryptedOrderNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response from SubmitPayment; all fields except the status are strings exactly as the service
    ''' returned them, including the settlement date, which is not parsed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PaymentResult
        
        Private responseTextField As String
        
        Private responseCodeDescriptionField As String
        
        Private transactionIdentifierField As String
        
        Private transactionRecordNumberField As String
        
        Private settlementDateField As String
        
        Private orderNumberField As String
        
        Private receiptNumberField As String
        
        Private orderNumberSignatureField As String
        
        ''' <summary>
        ''' A new or partly filled PaymentResult reads as Declined, because Declined is value 0, so
        ''' a missing status element looks like a decline rather than an approval.
        ''' </summary>
        Private paymentStatusField As PaymentStatusEnum
        
        Public Property ResponseText() As String
            Get
                Return Me.responseTextField
            End Get
            Set
                Me.responseTextField = value
            End Set
        End Property
        
        Public Property ResponseCodeDescription() As String
            Get
                Return Me.responseCodeDescriptionField
            End Get
            Set
                Me.responseCodeDescriptionField = value
            End Set
        End Property
        
        Public Property TransactionIdentifier() As String
            Get
                Return Me.transactionIdentifierField
            End Get
            Set
                Me.transactionIdentifierField = value
            End Set
        End Property
        
        Public Property TransactionRecordNumber() As String
            Get
                Return Me.transactionRecordNumberField
            End Get
            Set
                Me.transactionRecordNumberField = value
            End Set
        End Property
        
        Public Property SettlementDate() As String
            Get
                Return Me.settlementDateField
            End Get
            Set
                Me.settlementDateField = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        Public Property ReceiptNumber() As String
            Get
                Return Me.receiptNumberField
            End Get
            Set
                Me.receiptNumberField = value
            End Set
        End Property
        
        Public Property OrderNumberSignature() As String
            Get
                Return Me.orderNumberSignatureField
            End Get
            Set
                Me.orderNumberSignatureField = value
            End Set
        End Property
        
        Public Property PaymentStatus() As PaymentStatusEnum
            Get
                Return Me.paymentStatusField
            End Get
            Set
                Me.paymentStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Order identifiers sent with both SubmitPayment and IsCreditCardValid; the sender IP address
    ''' is a plain string with no format check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class OrderInfo
        
        Private senderIPAddressField As String
        
        Private orderNumberField As String
        
        Private invoiceIDField As String
        
        Public Property SenderIPAddress() As String
            Get
                Return Me.senderIPAddressField
            End Get
            Set
                Me.senderIPAddressField = value
            End Set
        End Property
        
        Public Property OrderNumber() As String
            Get
                Return Me.orderNumberField
            End Get
            Set
                Me.orderNumberField = value
            End Set
        End Property
        
        Public Property InvoiceID() As String
            Get
                Return Me.invoiceIDField
            End Get
            Set
                Me.invoiceIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Amount and currency for SubmitPayment and IsCreditCardValid.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PaymentDetails
        
        ''' <summary>
        ''' Double, so the amount is sent in the XML floating-point form and fractional values are
        ''' not rounded on this side.
        ''' </summary>
        Private amountField As Double
        
        ''' <summary>
        ''' Defaults to AUD, the only member and value 0.
        ''' </summary>
        Private currencyField As CurrencyType
        
        Public Property Amount() As Double
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        Public Property Currency() As CurrencyType
            Get
                Return Me.currencyField
            End Get
            Set
                Me.currencyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Event args for SubmitPaymentCompleted, carrying the raw result array alongside the error,
    ''' cancel flag and user state held by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SubmitPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the array from InvokeCompletedEventArgs; it may be Nothing when the call failed,
        ''' which is why Result checks for errors first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, in practice the proxy's completion handler,
        ''' creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PaymentResult
            Get
                ' Throws if the call failed or was cancelled, so a handler must check Error or
                ' Cancelled first, or catch the exception, before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call, so element 0 holds the deserialized
                ' PaymentResult.
                Return CType(Me.results(0),PaymentResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event args for IsCreditCardValidCompleted; same structure as the SubmitPayment args but
    ''' typed for CCValidationResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsCreditCardValidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CCValidationResult
            Get
                ' Guards the array access the same way: a failed or cancelled call throws here
                ' instead of returning a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CCValidationResult)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Event args for TestSubmitPaymentCompleted, exposing the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestSubmitPaymentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' On failure or cancellation this throws rather than returning false, so false
                ' always means the service itself answered false.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Card types the service accepts in this binding; values are serialized by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum CreditCardType
        VISA
    End Enum
    
    ''' <summary>
    ''' Currencies the service accepts in this binding, serialized by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum CurrencyType
        AUD
    End Enum
    
    ''' <summary>
    ''' Outcome of SubmitPayment; Declined comes first and so is the default value 0 for any unset
    ''' status.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Enum PaymentStatusEnum
        Declined
        Approved
    End Enum
    
    ''' <summary>
    ''' Handler signature for SubmitPaymentCompleted; sender is the PaymentSystem proxy that ran the
    ''' call.
    ''' </summary>
    Public Delegate Sub SubmitPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As SubmitPaymentCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for IsCreditCardValidCompleted.
    ''' </summary>
    Public Delegate Sub IsCreditCardValidCompletedEventHandler(ByVal sender As Object, ByVal e As IsCreditCardValidCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for TestSubmitPaymentCompleted.
    ''' </summary>
    Public Delegate Sub TestSubmitPaymentCompletedEventHandler(ByVal sender As Object, ByVal e As TestSubmitPaymentCompletedEventArgs)
End Namespace
