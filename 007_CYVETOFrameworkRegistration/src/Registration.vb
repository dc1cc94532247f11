' Keeps a product's licence state and its link to the online registration service. Init creates
' two setting stores, a file and a registry key. LoadSetting reads both, picks the setting to
' keep, ends expired trials, resets for newer versions and writes the result back through
' SaveSetting. IsRegistered is the usual entry point: it shows the wizard when the product is not
' registered, takes one trial use and returns the status encrypted. Login, UserRegisterInfo, Log
' and SaveContactDetail call the web service up to three times each. The contact ID, contact
' detail, currency table and product list are cached in fields shared between those calls.
Imports System.Management
Imports System.Security.Cryptography
Imports CYVETO.Framework.Registration.CYVETOWebService
Imports CYVETO.Framework.WindowsUI
Imports Microsoft.ApplicationBlocks.ExceptionManagement

Public Class Registration

#Region "Fields"

    ''' <summary>
    ''' The setting in force, chosen by LoadSetting; CheckInit treats Nothing here as an instance
    ''' that has not been loaded.
    ''' </summary>
    Private m_Setting As RegistrationSetting
    ''' <summary>
    ''' Built once by Init: index 0 is the file store and index 1 the registry store; LoadSetting
    ''' reads them in that order, so the file's setting is the first candidate.
    ''' </summary>
    Private m_SettingAdapters() As RegistrationSettingAdapter

    ''' <summary>
    ''' Zero means no contact; Login sets it, and SaveContactDetail adopts the ID the service
    ''' returns for a new contact.
    ''' </summary>
    Private m_ContactID As Integer
    Private m_ContactDetail As clsContactFullDetails

    Private m_TrialType As enumRegisterType
    ''' <summary>
    ''' Read as a count of uses or of days depending on m_TrialType; CreateDefaultSetting uses it
    ''' for both the starting UsesRemaining and the day-based expiry.
    ''' </summary>
    Private m_TrialUses As Integer

    ''' <summary>
    ''' Shared, so each Init overwrites the product name seen by every instance.
    ''' </summary>
    Public Shared m_ProductName As String
    Private m_ProductVersion As Version
    Private m_ProductFeatures As String
    Private m_ProductDocoLink As String
    Private m_ProductLink As String

    Private m_HasAcceptedUserAgreement As Boolean
    Private m_UpgradeRequired As Boolean = False
    Private m_IsSilentMode As Boolean = False
    ''' <summary>
    ''' Limits DecrementRemainingUses to one use per instance, however often IsRegistered is called.
    ''' </summary>
    Private m_HasDecreasedUsage As Boolean = False

    Private m_MachineID As String

    Private m_RegisterMethod As RegistrationMethodDetail
    Private m_Order As RegistrationOrder

    Private m_ProductInfo As Product

    ''' <summary>
    ''' Fetched on the first successful login and kept; its first row's CurrencyID selects the price
    ''' list loaded into m_products.
    ''' </summary>
    Dim m_currencyDataTable As DataTable = Nothing
    Private m_products As Product()

#End Region

    Friend Property RegisterMethod() As RegistrationMethodDetail
        Get
            Return m_RegisterMethod
        End Get
        Set(ByVal Value As RegistrationMethodDetail)
            m_RegisterMethod = Value
        End Set
    End Property

    ''' <summary>
    ''' Created on first read, so callers never receive Nothing.
    ''' </summary>
    Friend ReadOnly Property Order() As RegistrationOrder
        Get
            If m_Order Is Nothing Then
                m_Order = New RegistrationOrder
            End If

            Return m_Order
        End Get
    End Property

    Friend Property ProductInfo() As Product
        Get
            Return m_ProductInfo
        End Get
        Set(ByVal Value As Product)
            m_ProductInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Sends ContactDetail to the service, trying up to three times; only the third failure is
    ''' rethrown. When no contact exists yet (ID 0), the returned value becomes the contact ID, so
    ''' later calls update that contact instead of creating another.
    ''' </summary>
    Friend Sub SaveContactDetail()
        Dim intReturn As Integer = 0

        For i As Integer = 0 To 2      're-try it 3 times
            Try
                intReturn = Service.ClientUpdate(m_ContactID, ContactDetail, False)
                Exit For
            Catch ex As Exception
                If (i = 2) Then
                    Throw ex
                End If
            End Try
        Next

        If m_ContactID = 0 Then
            m_ContactID = intReturn
        End If

    End Sub

    ''' <summary>
    ''' Each read asks WebServiceHelper for the service object.
    ''' </summary>
    Friend ReadOnly Property Service() As CYVETOWebService.Registration
        Get
            Return WebServiceHelper.GetRegistrationService
        End Get
    End Property

    Friend ReadOnly Property MachineID() As String
        Get
            If m_MachineID Is Nothing Then
                m_MachineID = LockHelper.GetLockKey()
            End If

            Return m_MachineID
        End Get

    End Property

    Friend ReadOnly Property HasContactDetail() As Boolean
        Get
            Return (Not ContactDetail Is Nothing)
        End Get
    End Property

    Friend ReadOnly Property HasContact() As Boolean
        Get
            Return (Not ContactID = 0)
        End Get
    End Property


    Public ReadOnly Property ContactID() As Integer
        Get
            Return m_ContactID
        End Get
    End Property

    Friend ReadOnly Property ContactDetail() As clsContactFullDetails
        Get
            Return m_ContactDetail
        End Get
    End Property

    Public ReadOnly Property ContactName() As String
        Get

            ' A space is added only when there is a surname: "Ann" and "Lee" give "Ann Lee", and
            ' "Ann" with an empty surname gives "Ann". When both are empty the contact ID is
            ' returned instead, e.g. "0" before login.
            Dim strName As String = ContactDetail.FirstName + IIf(ContactDetail.Surname = String.Empty, String.Empty, " " + ContactDetail.Surname).ToString
            If strName = String.Empty Then
                Return ContactID.ToString
            Else
                Return strName
            End If

        End Get
    End Property

    Public ReadOnly Property TrialType() As enumRegisterType
        Get
            Return m_TrialType
        End Get
    End Property

    Public ReadOnly Property TrialUses() As Integer
        Get
            Return m_TrialUses
        End Get
    End Property

    Public ReadOnly Property ProductName() As String
        Get
            Return m_ProductName
        End Get
    End Property

    Public ReadOnly Property ProductVersion() As Version
        Get
            Return m_ProductVersion
        End Get
    End Property


    Public ReadOnly Property ProductVersionString() As String
        Get
            ' Minor is padded to two digits: 3.5 gives "3.05" and 3.12 gives "3.12".
            ' RegisterOnline converts this text to Decimal, and the padding keeps 3.05 below 3.12
            ' as the versions are ordered.
            Return String.Format("{0}.{1}", m_ProductVersion.Major, m_ProductVersion.Minor.ToString("00"))
        End Get
    End Property

    Public ReadOnly Property ProductFeatures() As String
        Get
            Return m_ProductFeatures
        End Get
    End Property

    Public ReadOnly Property ProductDocLink() As String
        Get
            Return m_ProductDocoLink
        End Get
    End Property

    Public ReadOnly Property ProductLink() As String
        Get
            Return m_ProductLink
        End Get
    End Property

    Public Property RegistrationStatus() As RegistrationStatus
        Get
            ' A stored Trialling status is reported as DeniedUserAgreement until the agreement is
            ' accepted, unless running silently. The stored value is not changed. The setter
            ' writes to the setting in memory only, until SaveSetting runs.
            If Setting.RegistrationStatus = RegistrationStatus.Trialling Then
                If HasAcceptedUserAgreement Or IsSilentMode Then
                    Return RegistrationStatus.Trialling
                Else
                    Return RegistrationStatus.DeniedUserAgreement
                End If
            Else
                Return Setting.RegistrationStatus
            End If
        End Get
        Set(ByVal Value As RegistrationStatus)
            Setting.RegistrationStatus = Value
        End Set

    End Property

    Public Property HasAcceptedUserAgreement() As Boolean
        Get
            Return m_HasAcceptedUserAgreement
        End Get
        Set(ByVal Value As Boolean)
            m_HasAcceptedUserAgreement = Value
        End Set
    End Property

    Friend Property UpgradeRequired() As Boolean
        Get
            Return m_UpgradeRequired
        End Get
        Set(ByVal Value As Boolean)
            m_UpgradeRequired = Value
        End Set
    End Property

    Public Property IsSilentMode() As Boolean
        Get
            Return m_IsSilentMode
        End Get
        Set(ByVal Value As Boolean)
            m_IsSilentMode = Value
        End Set
    End Property

    Friend ReadOnly Property Setting() As RegistrationSetting
        Get
            CheckInit()
            Return m_Setting
        End Get
    End Property

    Friend ReadOnly Property CurrencySelectTable() As DataTable
        Get
            Return m_currencyDataTable
        End Get
    End Property

    Friend Property ProductsByCurrency() As Product()
        Get
            Return m_products
        End Get

        Set(ByVal Value As Product())
            m_products = Value
        End Set
    End Property

    ''' <summary>
    ''' Delegates to Init, so a constructed instance has already loaded and possibly saved its
    ''' setting.
    ''' </summary>
    Public Sub New(ByVal trialType As enumRegisterType, ByVal intNoOfTrialUses As Integer, ByVal strProductName As String, ByVal ProductVersion As Version, ByVal strProductFeatures As String, ByVal strProductDocoLink As String, ByVal strProductsLink As String)
        Init(trialType, intNoOfTrialUses, strProductName, ProductVersion, strProductFeatures, strProductDocoLink, strProductsLink)

    End Sub

    ''' <summary>
    ''' Login compares the lowercased email and the password against the two fields below; on a
    ''' match it returns this value without calling the service.
    ''' </summary>
    Dim result As LoginResult = Nothing
    Dim m_currentEmail As String = String.Empty
    Dim m_currentPassword As String = String.Empty

    ''' <summary>
    ''' Sets the product fields and clears the agreement flag. It then creates the stores only the
    ''' first time, loads the setting, and clears the contact last.
    ''' </summary>
    Public Sub Init(ByVal trialType As enumRegisterType, ByVal trialUses As Integer, ByVal productName As String, ByVal productVersion As Version, ByVal productFeatures As String, ByVal productDocoLink As String, ByVal productsLink As String)
        m_TrialType = trialType
        m_ProductName = productName
        m_TrialUses = trialUses
        m_ProductVersion = productVersion
        m_ProductFeatures = productFeatures
        m_ProductDocoLink = productDocoLink
        m_ProductLink = productsLink
        m_HasAcceptedUserAgreement = False

        ' Must follow the assignment of m_ProductName, because GetRegistryLocation derives the
        ' registry path from the encrypted product name; a later Init keeps the paths built here.
        If m_SettingAdapters Is Nothing Then
            ReDim m_SettingAdapters(1)
            m_SettingAdapters(0) = New RegistrationSettingFileAdapter(GetDefaultLocation)
            m_SettingAdapters(1) = New RegistrationSettingRegistryAdapter(GetRegistryLocation)
        End If

        ' LoadSetting can show message boxes and write to both stores before the constructor
        ' returns.
        LoadSetting()

        m_ContactID = 0
        m_ContactDetail = New clsContactFullDetails()

    End Sub

    ''' <summary>
    ''' Checks the stored status first and, when it is not Registered and the call is not silent,
    ''' runs the wizard, which may change it. It then reads the effective status through the
    ''' property. A trial is counted only when the agreement has been accepted or the call is
    ''' silent; otherwise the property reports DeniedUserAgreement.
    ''' </summary>
    Public Function IsRegistered(ByVal silent As Boolean) As String

        CheckInit()
        IsSilentMode = silent

        If Setting.RegistrationStatus <> RegistrationStatus.Registered Then
            If Not silent Then
                ShowWizard()
            End If
        End If

        If RegistrationStatus = RegistrationStatus.Trialling Then
            DecrementRemainingUses()
        End If

        ' The status name, e.g. "Trialling", is returned encrypted; Decrypt with the matching key
        ' turns it back into the enum.
        Return CryptographyHelper.Encrypt(RegistrationStatus.ToString)

    End Function

    Public Function IsRegistered() As String
        Return IsRegistered(False)
    End Function

    ''' <summary>
    ''' Opens the wizard modally at the intro page, passing this instance so the pages can change
    ''' its state.
    ''' </summary>
    Public Sub ShowWizard()

        CheckInit()

        Dim wizard As New WizardForm(Me)

        wizard.PushPage(New ctl00Intro)
        wizard.ShowDialog()

    End Sub

    Public Sub ShowAbout()
        Dim wizard As New WizardForm(Me)
        wizard.IsWarningClose = False
        wizard.PushPage(New ctl01About)
        wizard.ShowDialog()

    End Sub

    ''' <summary>
    ''' Enum.Parse throws when the decrypted text is not a RegistrationStatus member name.
    ''' </summary>
    Public Function Decrypt(ByVal encryptedValue As String, ByVal key() As Byte) As RegistrationStatus
        Dim regStatus As String = CryptographyHelper.Decrypt(encryptedValue, key)
        Return System.Enum.Parse(GetType(RegistrationStatus), regStatus)
    End Function

    ''' <summary>
    ''' Splits pasted text at the first hyphen into key and registered name. "ABC-Jane" gives key
    ''' "ABC" and name "Jane", and "ABC-" gives key "ABC" and name "Unknown". Text with no hyphen,
    ''' or one only at position 0, is used whole with name "Unknown". Company is always empty here.
    ''' </summary>
    Friend Function Register(ByVal key As String) As Boolean
        Dim name As String = "Unknown"
        Dim company As String = String.Empty
        Dim sep As Integer = key.IndexOf("-"c)

        If sep > 0 Then
            If sep + 1 < key.Length Then
                name = key.Substring(sep + 1)
            End If

            key = key.Substring(0, sep)
        End If

        Return Register(key, name, company)
    End Function

    ''' <summary>
    ''' Sets invariant culture on the calling thread, which stays set after return.
    ''' </summary>
    Friend Function Register(ByVal key As String, ByVal name As String, ByVal company As String) As Boolean
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        ' A match with this machine's unlock key stores full registration with name, company and
        ' running version, and writes it to every store.
        If key = LockHelper.GetUnlockKey(MachineID, ProductName) Then
            Setting.RegistrationStatus = RegistrationStatus.Registered
            Setting.RegistrationKey = key
            Setting.RegisteredName = name
            Setting.RegisteredCompany = company
            Setting.ProductVersion = ProductVersion

            SaveSetting()

            Return True

        ElseIf key = LockHelper.GetTemporaryKey(MachineID, ProductName) Then
            'make sure this key has not been used previously
            If Setting.RegistrationKey = key Then
                MessageBoxHelper.ShowWarning(Nothing, "Sorry but you have already used this extend key", "Invalid Key")
                Return False
            End If

            ' Storing the temporary key in RegistrationKey is what lets the check above refuse a
            ' second use of the same key on this setting. Each use grants 15 uses and seven days.
            Setting.RegistrationStatus = RegistrationStatus.Trialling
            Setting.RegistrationKey = key
            Setting.UsesRemaining = 15
            Try
                Setting.ExpiryDate = Date.Today.AddDays(7.0#)
            Catch
                ' Falls back to today when adding seven days would pass the largest date.
                Setting.ExpiryDate = Date.Today
            End Try
            SaveSetting()

            Return True

        Else
            ' Any other key leaves the setting unchanged.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Records a diary entry with the category code, version string, product, stored key (empty
    ''' when none), machine ID, user text and client clock; the third failure is rethrown.
    ''' </summary>
    Friend Sub Log(ByVal category As String)
        For i As Integer = 0 To 2      're-try it 3 times
            Try
                Service.ClientDiaryInsertWithClientTime(ContactID, category, ProductVersionString, ProductName, IIf(Setting.RegistrationKey Is Nothing, "", Setting.RegistrationKey).ToString, MachineID, GetUserName, Date.Now)
                Exit For
            Catch ex As Exception
                If (i = 2) Then
                    Throw ex
                End If
            End Try
        Next
    End Sub

    ''' <summary>
    ''' True when the service counts no contact with this address. The Return inside Try ends the
    ''' loop on the first successful call.
    ''' </summary>
    Friend Function CheckIsNewEmail(ByVal email As String) As Boolean

        For i As Integer = 0 To 2      're-try it 3 times
            Try
                Return Service.ClientEmailExistSelect(email) = 0
            Catch ex As Exception
                If (i = 2) Then
                    Throw ex
                End If
            End Try
        Next

    End Function

    Friend Function GetUserName() As String
        ' For example "user/DOMAIN/HOST".
        Return String.Format("{0}/{1}/{2}", Environment.UserName, Environment.UserDomainName, Environment.MachineName)
    End Function

    ''' <summary>
    ''' Returns the cached result for repeated credentials. Otherwise it asks the service for a
    ''' contact ID, where 0 means the login failed. On the first successful call it also loads the
    ''' currency table and product list once. For a found contact it then fetches the full detail
    ''' and keeps the typed password on it, so SaveContactDetail sends it back.
    ''' </summary>
    Public Function Login(ByVal email As String, ByVal password As String) As LoginResult

        If email.ToLower = m_currentEmail AndAlso password = m_currentPassword Then
            Return result
        End If
        Try
            Dim ver As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            For i As Integer = 0 To 2      're-try it 3 times
                Try

                    m_ContactID = Service.ClientContactLoginSelect(email, password, "", "", "Login from Registration " + String.Format("Ver {0}.{1:00}", ver.Major, ver.Minor))
                    If m_currencyDataTable Is Nothing Then
                        m_currencyDataTable = Service.CurrencySelect.Tables(0)
                    End If
                    ' Loaded only once, and only when the currency table has rows. With an empty
                    ' table m_products stays Nothing and is tried again on the next login.
                    If m_products Is Nothing AndAlso m_currencyDataTable.Rows.Count > 0 Then
                        ContactDetail.CurrencyID = m_currencyDataTable.Rows(0)("CurrencyID").ToString
                        m_products = Service.SelectProducts(ProductName, ContactDetail.CurrencyID)
                    End If
                    Exit For
                Catch ex As Exception
                    If (i = 2) Then
                        ' Returning here skips the outer handler, so nothing is published and
                        ' m_ContactID is not reset.
                        Return LoginResult.ConnectionError
                    End If
                End Try
            Next
            If HasContact Then
                'get contact detail
                For i As Integer = 0 To 2      're-try it 3 times
                    Try
                        m_ContactDetail = Service.ClientDetail(ContactID)
                        Exit For
                    Catch ex As Exception
                        If (i = 2) Then
                            Throw ex
                        End If
                    End Try
                Next

                m_ContactDetail.Password = password

                Return LoginResult.Success
            Else
                Return LoginResult.Failed
            End If
        Catch ex As Exception
            Dim statistics As Collections.Specialized.NameValueCollection = New Collections.Specialized.NameValueCollection
            statistics("Name") = "Registration"

            ExceptionManager.Publish(ex, statistics)
            ' Clearing the ID makes HasContact False after any unexpected failure, including a
            ' failed detail fetch.
            m_ContactID = 0
            Return LoginResult.ConnectionError
        End Try
    End Function

    'Get the user register ability
    Friend Function UserRegisterInfo() As UserRegisterAbility
        ' Fetches this contact's registration info for the product, rethrowing the third failure.
        Dim regInfo As clsRegistrationInfo = Nothing

        For i As Integer = 0 To 2      're-try it 3 times
            Try
                regInfo = Service.ProdRegistrationInfo(Me.ProductName, Me.ContactID)
                Exit For
            Catch ex As Exception
                If (i = 2) Then
                    Throw ex
                End If
            End Try
        Next

        ' New Date is the default DateTime. Days is therefore 0 only when UpgradeExpiryDate is
        ' less than a day after that default, such as an unset date. That case tries a trial
        ' extension; every other date goes to RegisterOnline.
        Dim ts As TimeSpan = regInfo.UpgradeExpiryDate.Subtract(New Date)

        If ts.Days = 0 Then
            If ExtendTrialOnline(regInfo) Then
                Return UserRegisterAbility.ProductTrialExtended
            Else
                Return UserRegisterAbility.None
            End If
        Else
            Return RegisterOnline(regInfo)
        End If

    End Function

#Region "Private methods"

    ''' <summary>
    ''' Throws when no setting is loaded; every path through the Setting property passes through
    ''' here.
    ''' </summary>
    Private Sub CheckInit()
        If m_Setting Is Nothing Then
            Throw New Exception("Init() method must be called before Registration can be used.")
        End If
    End Sub

    ''' <summary>
    ''' Produces this machine's unlock key the same way Register checks it and registers with the
    ''' contact's names, e.g. "Ann Lee" and the company name.
    ''' </summary>
    Private Sub ForceRegisterByContact()

        Dim registrationKey As String = LockHelper.GetUnlockKey(MachineID, ProductName)
        Dim name As String = String.Format("{0} {1}", ContactDetail.FirstName, ContactDetail.Surname)
        Dim company As String = ContactDetail.CoName

        Register(registrationKey, name, company)

    End Sub

    ''' <summary>
    ''' Checks, in order: too many registrations this month logs PRDFU and refuses. Otherwise it
    ''' registers when the newest registered version is at least the running one. Failing that, it
    ''' registers while the upgrade period is still open, and returns NeedUpgrade after it.
    ''' </summary>
    Private Function RegisterOnline(ByVal regInfo As clsRegistrationInfo) As UserRegisterAbility
        Dim registrationKey As String = LockHelper.GetUnlockKey(MachineID, ProductName)

        If regInfo.HasRegisteredToManyTimesThisMonth Then
            'show 'already registered'
            Log("PRDFU")
            Return UserRegisterAbility.RegisteredToManyTimesThisMonth
        End If

        ' Compares decimals, e.g. newest registered 3.12 against running "3.05": 3.12 >= 3.05, so
        ' the product is registered directly.
        If regInfo.NewestVersionRegistered >= Convert.ToDecimal(ProductVersionString) Then
            'directly register
            ForceRegisterByContact()

            'show register succes
            Log("PRDREG")
            Return UserRegisterAbility.ProductRegistered
        Else
            ' Recorded before the upgrade-date check, so it is set whether or not registration
            ' follows.
            gdblNewestVersion = regInfo.NewestVersionRegistered

            If Date.Now < regInfo.UpgradeExpiryDate Then
                'directly register
                ForceRegisterByContact()

                'show register succes
                Log("PRDREG")
                Return UserRegisterAbility.ProductRegistered
            Else
                'show new version not register
                Return UserRegisterAbility.NeedUpgrade
            End If
        End If

    End Function

    ''' <summary>
    ''' Runs only when the service allows an extension. The temporary key goes through the
    ''' hyphen-splitting Register overload, then a PRDTEX diary entry is written, then the service
    ''' removes the contact's extension ability. Register's result is not checked; True follows once
    ''' both service calls succeed.
    ''' </summary>
    Private Function ExtendTrialOnline(ByVal regInfo As clsRegistrationInfo) As Boolean

        If regInfo.CanExtendTrial Then

            Dim temporaryKey As String = LockHelper.GetTemporaryKey(MachineID, ProductName)
            Register(temporaryKey)

            Dim user As String = GetUserName()
            For i As Integer = 0 To 2      're-try it 3 times
                Try
                    Service.ClientDiaryInsertWithClientTime(ContactID, "PRDTEX", ProductVersionString, ProductName, temporaryKey, MachineID, user, Date.Now)
                    Exit For
                Catch ex As Exception
                    If (i = 2) Then
                        Throw ex
                    End If
                End Try
            Next

            For i As Integer = 0 To 2      're-try it 3 times
                Try
                    Service.RemoveClientExtedTrialAbility(ContactID)
                    Exit For
                Catch ex As Exception
                    If (i = 2) Then
                        Throw ex
                    End If
                End Try
            Next

            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Only use-based trials are counted here, once per instance, and the new count is saved at
    ''' once. Day-based trials end through the expiry check in LoadSetting.
    ''' </summary>
    Private Sub DecrementRemainingUses()
        CheckInit()

        If TrialType = enumRegisterType.Uses And Not m_HasDecreasedUsage Then
            Setting.UsesRemaining -= 1

            SaveSetting()

            m_HasDecreasedUsage = True
        End If

    End Sub

    Friend Function GetDefaultLocation() As String
        Dim assemblyLocation As String = System.Reflection.Assembly.GetCallingAssembly.Location
        ' The settings file "common.cyveto" lives in the folder of the calling assembly.
        Return IO.Path.Combine(IO.Path.GetDirectoryName(assemblyLocation), "common.cyveto")
    End Function

    Private Function GetHiddenLocation() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) + "\System\indirect32.dll"
    End Function

    Private Function GetRegistryLocation() As String
        ' The encrypted product name ends the subkey path, so each product has its own registry
        ' key.
        Dim encryptedName As String = CryptographyHelper.Encrypt(ProductName)
        Return "SOFTWARE\Microsoft\Internet Explorer\Filters\" + encryptedName
    End Function

    ''' <summary>
    ''' Builds a new trial setting and also assigns it to m_Setting. A day trial with TrialUses 30
    ''' expires today plus 30 days. A use trial gets Date.MaxValue and relies on UsesRemaining
    ''' alone.
    ''' </summary>
    Private Function CreateDefaultSetting() As RegistrationSetting
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        m_Setting = New RegistrationSetting()
        m_Setting.ProductName = ProductName
        m_Setting.ProductVersion = ProductVersion
        m_Setting.RegistrationStatus = RegistrationStatus.Trialling
        m_Setting.UsesRemaining = TrialUses
        If TrialType = enumRegisterType.Days Then
            m_Setting.ExpiryDate = Date.Today.AddDays(TrialUses)
        Else
            m_Setting.ExpiryDate = Date.MaxValue
        End If

        Return m_Setting

    End Function

    ''' <summary>
    ''' Merges the stores and validates the result. A store with nothing, a replaced candidate, a
    ''' status change or a version reset sets shouldSave. One SaveSetting at the end then brings
    ''' every store back to the same setting.
    ''' </summary>
    Friend Sub LoadSetting()
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        If m_SettingAdapters Is Nothing Then
            Return
        End If

        Dim traceSwitch As New TraceSwitch("myTraceSwitch", "Will get value from config file if it exists")
        Dim shouldSave As Boolean = False
        m_Setting = Nothing 'Default RegistrationSetting is Nothing

        For Each adapter As RegistrationSettingAdapter In m_SettingAdapters

            Dim adapterSetting As RegistrationSetting = adapter.Read()

            ' An empty store forces the final save, which fills it from the chosen setting.
            If adapterSetting Is Nothing Then
                shouldSave = True
                Trace.WriteLineIf(traceSwitch.TraceVerbose, "Registration.LoadSetting: adapter Is Nothing")
            Else
                If m_Setting Is Nothing Then
                    m_Setting = adapterSetting
                Else
                    ' And binds tighter than Or, so a Registered candidate wins when its major is
                    ' higher, or its major is not lower and its minor not lower. Registry 2.3
                    ' replaces file 2.1, equal versions replace, and 1.9 does not replace 2.0.
                    If (adapterSetting.RegistrationStatus = RegistrationStatus.Registered) AndAlso (((adapterSetting.ProductVersion.Major > m_Setting.ProductVersion.Major) Or (adapterSetting.ProductVersion.Major >= m_Setting.ProductVersion.Major) And (adapterSetting.ProductVersion.Minor >= m_Setting.ProductVersion.Minor))) Then
                        shouldSave = True
                        m_Setting = adapterSetting
                    End If
                    ' Then a non-registered candidate with fewer uses left wins, so the lower
                    ' count of the two stores is kept.
                    If m_Setting.UsesRemaining > adapterSetting.UsesRemaining And (Not adapterSetting.RegistrationStatus = RegistrationStatus.Registered) Then
                        shouldSave = True
                        m_Setting = adapterSetting
                    End If
                End If

                Trace.WriteLineIf(traceSwitch.TraceVerbose, "Registration.LoadSetting: ProductVersion=" + m_Setting.ProductVersion.ToString + " RegistrationStatus=" + m_Setting.RegistrationStatus.ToString)
            End If
        Next

        If m_Setting Is Nothing Then
            shouldSave = True
            ' No store held a setting, so a new trial starts.
            m_Setting = CreateDefaultSetting()
        End If

        If m_Setting.RegistrationStatus = RegistrationStatus.Trialling Then
            ' A trial ends when its date has passed, when no uses remain, or when a bounded expiry
            ' lies more than TrialUses days ahead. For example, TrialUses 30 with expiry 45 days
            ' away becomes Unregistered.
            If (m_Setting.ExpiryDate < Date.Now) Or (m_Setting.UsesRemaining <= 0) Or (m_Setting.ExpiryDate < DateTime.MaxValue) And (m_Setting.ExpiryDate.Subtract(Date.Now).Days > TrialUses) Then
                m_Setting.RegistrationStatus = RegistrationStatus.Unregistered
                shouldSave = True
            End If
        End If

        If m_Setting.RegistrationStatus = RegistrationStatus.Registered Then

            ' A stored key that differs from this machine's unlock key demotes to Unregistered.
            ' When GetVolumeSerialNumber returns 0, the stored status is kept.
            If Not m_Setting.RegistrationKey = LockHelper.GetUnlockKey(MachineID, ProductName) Then
                If LockHelper.GetVolumeSerialNumber(String.Empty) <> 0 Then
                    m_Setting.RegistrationStatus = RegistrationStatus.Unregistered
                    shouldSave = True
                End If
            End If

            ' Compares major and minor only: running 3.1 over stored 3.0 or 2.9 starts a new trial
            ' and shows the message, while 3.0 over 3.0 keeps the registration.
            If (ProductVersion.Major > m_Setting.ProductVersion.Major) Or (ProductVersion.Major >= m_Setting.ProductVersion.Major) And (ProductVersion.Minor > m_Setting.ProductVersion.Minor) Then
                m_Setting = CreateDefaultSetting()
                shouldSave = True

                Dim Message As String = "Welcome to the new version of " + ProductName + Environment.NewLine + Environment.NewLine + "This is a newer version of this product than you had previously registered." + Environment.NewLine + "If you have purchased the product within the last 6 months you are able to re-register this newer version for free. So on the next form click on the first option 'Register Now' then the 2nd option 'I am an existing client...'"
                Dim ver As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
                Dim Header As String = "Registration"
                ' The message is skipped for non-interactive processes such as services.
                If Environment.UserInteractive Then
                    MessageBoxHelper.ShowInformation(Nothing, Message, Header)
                End If
            End If
        End If

        ' A setting demoted above also reaches this check, but one already reset by the
        ' newer-version branch is now Trialling and skips it, so at most one message shows.
        If (m_Setting.RegistrationStatus = RegistrationStatus.Unregistered) And ((ProductVersion.Major > m_Setting.ProductVersion.Major) Or (ProductVersion.Major >= m_Setting.ProductVersion.Major) And (ProductVersion.Minor > m_Setting.ProductVersion.Minor)) Then
            m_Setting = CreateDefaultSetting()
            shouldSave = True

            Dim Message As String = "Welcome to the new version of " + ProductName + Environment.NewLine + Environment.NewLine + "This is a newer version of this product than you had previously evaluated."
            Dim ver As Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version
            Dim Header As String = "Registration"
            If Environment.UserInteractive Then
                MessageBoxHelper.ShowInformation(Nothing, Message, Header)
            End If
        End If

        If shouldSave Then
            SaveSetting()
        End If
    End Sub

    Friend Sub SaveSetting()
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        If m_SettingAdapters Is Nothing Then
            Return
        End If

        For Each adapter As RegistrationSettingAdapter In m_SettingAdapters
            ' The same in-memory setting is written to every store; reading Setting runs CheckInit
            ' first.
            adapter.Write(Setting)
        Next

    End Sub

    ''' <summary>
    ''' Asks each store to clear its data; the setting in memory is left as it is.
    ''' </summary>
    Friend Sub CleanSetting()
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        If m_SettingAdapters Is Nothing Then
            Return
        End If

        For Each adapter As RegistrationSettingAdapter In m_SettingAdapters
            adapter.Clean()
        Next
    End Sub


#End Region

End Class
