Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace CYVETOWebService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Product
        
        ''' <summary>
        ''' Holds one product record as exchanged with the web service. XmlSerializer maps each
        ''' public read/write property to an XML element of the same name, so renaming a property
        ''' changes the wire format. When an element is absent on deserialization, its backing field
        ''' keeps its default: Nothing for the Strings, 0 for the Doubles and Date.MinValue for the
        ''' Date.
        ''' </summary>
        Private prodIDField As String
        
        ''' <summary>
        ''' Kept as text, not a number, so the value passes through exactly as the service sent it,
        ''' leading zeros included.
        ''' </summary>
        Private categoryIDField As String
        
        Private prodNameField As String
        
        ''' <summary>
        ''' As a Double this cannot be Nothing, so a missing element and an explicit zero both read
        ''' back as 0 and cannot be told apart from this field alone.
        ''' </summary>
        Private productSellAmtField As Double
        
        ''' <summary>
        ''' Free text; nothing in this class links it to the amount fields, so keeping currency and
        ''' amounts consistent is up to whoever fills the object.
        ''' </summary>
        Private productCurrencyField As String
        
        ''' <summary>
        ''' A separately stored value, not computed from ProductSellAmt and ProductCurrencyRate;
        ''' setting one of those never updates this field.
        ''' </summary>
        Private productSellAmtAUDField As Double
        
        ''' <summary>
        ''' Also just stored; no property in this class derives it from the others.
        ''' </summary>
        Private productSellAmtUSERField As Double
        
        ''' <summary>
        ''' Stored as received; 0 after deserialization can mean the element was missing, so a
        ''' caller dividing by it must check first.
        ''' </summary>
        Private productCurrencyRateField As Double
        
        ''' <summary>
        ''' Serialized in XML dateTime form; an absent element leaves Date.MinValue, never Nothing,
        ''' because Date is a value type.
        ''' </summary>
        Private productCurrencyRateUpdatedField As Date
        
        '''<remarks/>
        Public Property ProdID() As String
            Get
                Return Me.prodIDField
            End Get
            Set
                ' The setter does no validation. A Nothing string is left out of the serialized
                ' XML entirely rather than sent as an empty element.
                Me.prodIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CategoryID() As String
            Get
                Return Me.categoryIDField
            End Get
            Set
                Me.categoryIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProdName() As String
            Get
                Return Me.prodNameField
            End Get
            Set
                Me.prodNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductSellAmt() As Double
            Get
                Return Me.productSellAmtField
            End Get
            Set
                ' Any Double is accepted, including negatives and NaN, and is serialized
                ' unchanged.
                Me.productSellAmtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCurrency() As String
            Get
                Return Me.productCurrencyField
            End Get
            Set
                Me.productCurrencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductSellAmtAUD() As Double
            Get
                Return Me.productSellAmtAUDField
            End Get
            Set
                Me.productSellAmtAUDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductSellAmtUSER() As Double
            Get
                Return Me.productSellAmtUSERField
            End Get
            Set
                Me.productSellAmtUSERField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCurrencyRate() As Double
            Get
                Return Me.productCurrencyRateField
            End Get
            Set
                Me.productCurrencyRateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCurrencyRateUpdated() As Date
            Get
                Return Me.productCurrencyRateUpdatedField
            End Get
            Set
                Me.productCurrencyRateUpdatedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class ProdSubmitOrder
        
        ''' <summary>
        ''' Groups three values for submission: a product ID, a quantity and a discount percentage.
        ''' No arithmetic happens here, so any total is computed elsewhere.
        ''' </summary>
        Private prodIDField As String
        
        ''' <summary>
        ''' No range check: zero or negative quantities are serialized as given, and a missing
        ''' element reads back as 0.
        ''' </summary>
        Private quantityField As Integer
        
        ''' <summary>
        ''' This class does not fix whether 10 or 0.1 means ten percent; it only carries the number,
        ''' so the caller and the service must agree on the scale.
        ''' </summary>
        Private discountPercentField As Double
        
        '''<remarks/>
        Public Property ProdID() As String
            Get
                Return Me.prodIDField
            End Get
            Set
                ' Same as Product.ProdID: no validation, and Nothing is omitted from the XML.
                Me.prodIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As Integer
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DiscountPercent() As Double
            Get
                Return Me.discountPercentField
            End Get
            Set
                Me.discountPercentField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class clsContactFullDetails
        
        ''' <summary>
        ''' A flat set of contact values serialized field by field. Every member except Concurrency
        ''' is a String, so dates, counts and marker values all travel as text and must be parsed by
        ''' whoever reads them. Unset strings stay Nothing and are left out of the outgoing XML.
        ''' </summary>
        Private emailField As String
        
        Private firstNameField As String
        
        Private surnameField As String
        
        Private coNameField As String
        
        Private positionField As String
        
        Private industryField As String
        
        Private addressField As String
        
        Private suburbField As String
        
        Private stateField As String
        
        Private postcodeField As String
        
        Private countryField As String
        
        ''' <summary>
        ''' The P-prefixed fields form a second address set, parallel to Address through Country;
        ''' nothing in this class copies one set into the other.
        ''' </summary>
        Private pAddressField As String
        
        Private pSuburbField As String
        
        Private pStateField As String
        
        Private pPostcodeField As String
        
        Private pCountryField As String
        
        ''' <summary>
        ''' Phone and fax numbers are strings, so formatting, spaces and leading zeros survive the
        ''' round trip unchanged.
        ''' </summary>
        Private phoneWField As String
        
        Private faxWField As String
        
        Private phoneHField As String
        
        Private faxHField As String
        
        Private phoneOtherField As String
        
        Private wWWField As String
        
        Private referredByField As String
        
        Private searchEngineField As String
        
        Private noteField As String
        
        ''' <summary>
        ''' These three are strings, not Booleans, so whatever markers the service uses must be
        ''' compared as text, not tested as True/False.
        ''' </summary>
        Private offMailingEmailField As String
        
        Private offMailingPostalField As String
        
        Private offMailingFaxField As String
        
        ''' <summary>
        ''' Held as text like the other identifiers; there is no lookup or check against a currency
        ''' list here.
        ''' </summary>
        Private currencyIDField As String
        
        ''' <summary>
        ''' The only numeric member; as an Integer it reads back as 0 when the element is missing,
        ''' never Nothing.
        ''' </summary>
        Private concurrencyField As Integer
        
        ''' <summary>
        ''' Serialized like every other String field; the class applies no special handling to it.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' A String, not a Date, so no date conversion happens during serialization; the text is
        ''' passed through exactly as received, and a reader must parse it in a format agreed with
        ''' the service.
        ''' </summary>
        Private dateUpdatedField As String
        
        ''' <summary>
        ''' Also text; a reader wanting a number must convert it and handle non-numeric content.
        ''' </summary>
        Private employeeCountField As String
        
        '''<remarks/>
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Surname() As String
            Get
                Return Me.surnameField
            End Get
            Set
                Me.surnameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CoName() As String
            Get
                Return Me.coNameField
            End Get
            Set
                Me.coNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Industry() As String
            Get
                Return Me.industryField
            End Get
            Set
                Me.industryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Suburb() As String
            Get
                Return Me.suburbField
            End Get
            Set
                Me.suburbField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set
                Me.postcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PAddress() As String
            Get
                Return Me.pAddressField
            End Get
            Set
                Me.pAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PSuburb() As String
            Get
                Return Me.pSuburbField
            End Get
            Set
                Me.pSuburbField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PState() As String
            Get
                Return Me.pStateField
            End Get
            Set
                Me.pStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PPostcode() As String
            Get
                Return Me.pPostcodeField
            End Get
            Set
                Me.pPostcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PCountry() As String
            Get
                Return Me.pCountryField
            End Get
            Set
                Me.pCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneW() As String
            Get
                Return Me.phoneWField
            End Get
            Set
                Me.phoneWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaxW() As String
            Get
                Return Me.faxWField
            End Get
            Set
                Me.faxWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneH() As String
            Get
                Return Me.phoneHField
            End Get
            Set
                Me.phoneHField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FaxH() As String
            Get
                Return Me.faxHField
            End Get
            Set
                Me.faxHField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PhoneOther() As String
            Get
                Return Me.phoneOtherField
            End Get
            Set
                Me.phoneOtherField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WWW() As String
            Get
                Return Me.wWWField
            End Get
            Set
                Me.wWWField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferredBy() As String
            Get
                Return Me.referredByField
            End Get
            Set
                Me.referredByField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchEngine() As String
            Get
                Return Me.searchEngineField
            End Get
            Set
                Me.searchEngineField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OffMailingEmail() As String
            Get
                Return Me.offMailingEmailField
            End Get
            Set
                Me.offMailingEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OffMailingPostal() As String
            Get
                Return Me.offMailingPostalField
            End Get
            Set
                Me.offMailingPostalField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OffMailingFax() As String
            Get
                Return Me.offMailingFaxField
            End Get
            Set
                Me.offMailingFaxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyID() As String
            Get
                Return Me.currencyIDField
            End Get
            Set
                Me.currencyIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Concurrency() As Integer
            Get
                Return Me.concurrencyField
            End Get
            Set
                Me.concurrencyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DateUpdated() As String
            Get
                Return Me.dateUpdatedField
            End Get
            Set
                Me.dateUpdatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EmployeeCount() As String
            Get
                Return Me.employeeCountField
            End Get
            Set
                Me.employeeCountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class clsRegistrationInfo
        
        ''' <summary>
        ''' Four values about a registration. All are value types, so none can be Nothing: a missing
        ''' element yields Date.MinValue, 0 or False, and that reads the same as the service sending
        ''' those values.
        ''' </summary>
        Private upgradeExpiryDateField As Date
        
        ''' <summary>
        ''' A Decimal keeps a value such as 2.1 exactly, so comparisons of versions with = or &gt;
        ''' are not disturbed by binary rounding as a Double's would be.
        ''' </summary>
        Private newestVersionRegisteredField As Decimal
        
        ''' <summary>
        ''' A Boolean defaults to False, so an absent element looks like an explicit "no" to the
        ''' reader.
        ''' </summary>
        Private hasRegisteredToManyTimesThisMonthField As Boolean
        
        Private canExtendTrialField As Boolean
        
        '''<remarks/>
        Public Property UpgradeExpiryDate() As Date
            Get
                Return Me.upgradeExpiryDateField
            End Get
            Set
                Me.upgradeExpiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewestVersionRegistered() As Decimal
            Get
                Return Me.newestVersionRegisteredField
            End Get
            Set
                Me.newestVersionRegisteredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HasRegisteredToManyTimesThisMonth() As Boolean
            Get
                Return Me.hasRegisteredToManyTimesThisMonthField
            End Get
            Set
                Me.hasRegisteredToManyTimesThisMonthField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CanExtendTrial() As Boolean
            Get
                Return Me.canExtendTrialField
            End Get
            Set
                Me.canExtendTrialField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class IsWebserviceAliveCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Completion data for an asynchronous call. The base class holds Error, Cancelled and
        ''' UserState; results holds what the call returned, with index 0 the return value. The
        ''' Friend constructor means only this assembly creates instances.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array reference is kept as given, so the caller must not reuse or change that array
        ''' after handing it over.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                ' RaiseExceptionIfNecessary throws before any result is read: a
                ' TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled. Handlers should check e.Error
                ' and e.Cancelled first, or read Result inside a Try.
                Me.RaiseExceptionIfNecessary
                ' If results(0) is Nothing, CType to Boolean yields False rather than throwing.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SelectProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as IsWebserviceAliveCompletedEventArgs; index 0 holds the product array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Product()
            Get
                Me.RaiseExceptionIfNecessary
                ' Casting an array reference: Nothing passes through as Nothing, and an array of
                ' another element type throws InvalidCastException.
                Return CType(Me.results(0),Product())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ProdRegistrationInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout; index 0 holds a clsRegistrationInfo.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As clsRegistrationInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing stays Nothing, so callers must check before reading members of the
                ' result.
                Return CType(Me.results(0),clsRegistrationInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientDetailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout; index 0 holds a clsContactFullDetails.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As clsContactFullDetails
            Get
                Me.RaiseExceptionIfNecessary
                ' As above, a Nothing result is returned as Nothing, not as an empty object.
                Return CType(Me.results(0),clsContactFullDetails)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reads two slots: index 0 is the call's return value and index 1 is a value handed back
        ''' through a by-reference parameter, so the array must have at least two elements or
        ''' bolConcurrencyCheck throws IndexOutOfRangeException.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing entry converts to 0 under VB conversion rules.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property bolConcurrencyCheck() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Like Result, this throws first if the call failed or was cancelled, so both
                ' properties fail the same way; a Nothing entry converts to False.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientContactLoginSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Integer result read from index 0; Nothing becomes 0, so a caller cannot tell a
                ' missing value from a zero.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientEmailExistSelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Same conversion as ClientContactLoginSelect: Nothing yields 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientSubmitOrder2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Same rule: index 0, Nothing yields 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CurrencySelectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' A DataSet cast; Nothing is returned as Nothing, and the tables inside are
                ' whatever the service sent.
                Return CType(Me.results(0),DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ClientOrderConfirmationEmail2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Nothing yields False, the same as an explicit false from the service.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for the matching completion event; sender is the object that raised it and
    ''' e carries the typed Result.
    ''' </summary>
    Public Delegate Sub IsWebserviceAliveCompletedEventHandler(ByVal sender As Object, ByVal e As IsWebserviceAliveCompletedEventArgs)
    
    Public Delegate Sub SelectProductsCompletedEventHandler(ByVal sender As Object, ByVal e As SelectProductsCompletedEventArgs)
    
    Public Delegate Sub ProdRegistrationInfoCompletedEventHandler(ByVal sender As Object, ByVal e As ProdRegistrationInfoCompletedEventArgs)
    
    Public Delegate Sub ClientDetailCompletedEventHandler(ByVal sender As Object, ByVal e As ClientDetailCompletedEventArgs)
    
    ''' <summary>
    ''' Handlers of this type can read both e.Result and e.bolConcurrencyCheck; each throws if the
    ''' call failed.
    ''' </summary>
    Public Delegate Sub ClientUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As ClientUpdateCompletedEventArgs)
    
    Public Delegate Sub ClientContactLoginSelectCompletedEventHandler(ByVal sender As Object, ByVal e As ClientContactLoginSelectCompletedEventArgs)
    
    Public Delegate Sub ClientEmailExistSelectCompletedEventHandler(ByVal sender As Object, ByVal e As ClientEmailExistSelectCompletedEventArgs)
    
    Public Delegate Sub ClientSubmitOrder2CompletedEventHandler(ByVal sender As Object, ByVal e As ClientSubmitOrder2CompletedEventArgs)
    
    Public Delegate Sub CurrencySelectCompletedEventHandler(ByVal sender As Object, ByVal e As CurrencySelectCompletedEventArgs)
    
    Public Delegate Sub ClientOrderConfirmationEmail2CompletedEventHandler(ByVal sender As Object, ByVal e As ClientOrderConfirmationEmail2CompletedEventArgs)
    
    ''' <summary>
    ''' This and the next two handlers take the plain AsyncCompletedEventArgs, so e carries only
    ''' Error, Cancelled and UserState and there is no Result to read.
    ''' </summary>
    Public Delegate Sub RemoveClientExtedTrialAbilityCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Delegate Sub ClientDiaryInsertWithClientTimeCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Delegate Sub zzDummyCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
End Namespace
