' Exposes the application's settings as shared properties backed by the Configuration Management
' Application Block's ConfigurationManager.Items store. Each getter falls back to a built-in
' default when the key is missing, empty, or fails to convert. The shared constructor fills the
' non-constant defaults, the local Access connection strings and the schema time-cost dictionary
' once, before any member is used. Setters go through SetConfigurationValue, which stores text, so
' getters convert back from strings. Two integer codes pick a date validation range and a database
' choice, and DateFrom, DateTo and CurrentConnectionString derive their results from those codes.
Option Compare Text

Imports CYVETO.Framework.Registration
Imports CYVETO.Framework.Utilities
Imports CYVETO.Framework.Configuration
Imports Microsoft.ApplicationBlocks.ConfigurationManagement

''' <summary>
''' All members are Shared. Persisted values live in ConfigurationManager.Items and a few flags live
''' in shared fields for the life of the process, so every caller in the program sees one common
''' state.
''' </summary>
Public Class Configuration

    ''' <summary>
    ''' The shared constructor builds both default connection strings from this value, and
    ''' ServerName also falls back to it, so changing it changes all three.
    ''' </summary>
    Public Const ServerNameDefaultValue As String = "(local)"
    Public Const ConnectionTimeoutDefaultValue As Integer = 5
    Public Const CommandTimeoutDefaultValue As Integer = 30
    ''' <summary>
    ''' Assigned in the shared constructor, which is allowed for Shared ReadOnly fields. It becomes
    ''' "Data Source=(local);Integrated Security=SSPI" and is what ResetDefault writes into
    ''' ConnectionString.
    ''' </summary>
    Public Shared ReadOnly ConnectionStringDefaultValue As String
    ''' <summary>
    ''' Also the fallback for DatabaseCollation when no collation is stored, and the value compared
    ''' by IsUSADefaultCollationSelected.
    ''' </summary>
    Public Shared DatabaseCollationUSADefaultValue As String
    Public Shared DatabaseCollationNonUSADefaultValue As String
    Public Const IsCheckAllDatabaseCollationDefaultValue As Boolean = False

    ''' <summary>
    ''' These smalldatetime bounds are the fallback range. The 0/1 date validation mode returns
    ''' them, and DateFromDefaultValue and DateToDefaultValue are formatted from them.
    ''' </summary>
    Public Shared ReadOnly MinValueOfSmallDateTime As New DateTime(1900, 1, 1, 0, 0, 0, 0)
    Public Shared ReadOnly MaxValueOfSmallDateTime As New DateTime(2079, 6, 6, 23, 59, 0, 0)
    Public Shared ReadOnly MinValueOfDateTime As DateTime
    Public Shared ReadOnly MaxValueOfDateTime As DateTime
    Public Shared ReadOnly DateFromDefaultValue As String

    ''' <summary>
    ''' Mode code stored under the IsSmallDateTimeValidationSelected key. Codes 0 and 1 both mean
    ''' the smalldatetime range, so this default selects it.
    ''' </summary>
    Public Const DateDataValidationSelectedValueDefaultValue As Integer = 0
    Public Shared ReadOnly DateToDefaultValue As String
    Public Const ExcludedTablesDefaultValue As String = ""
    Public Const ISQLFileNameDefaultValue As String = "ISqlw.exe"
    Public Const ISQL2005FileNameDefaultValue As String = "Sqlwb.exe"
    Public Shared TimestampColumnNameDefaultValue As String
    Public Shared LastModifiedColumnNameDefaultValue As String
    Public Shared LastReportPathDefaultValue As String
    Public Shared StandardProcDescriptionRegexDefaultValue As String
    Public Shared StandardProcDescriptionDefaultValue As String
    ''' <summary>
    ''' Parsed once in the shared constructor from ServerDatabaseRefreshSchemaTimeCost, using ';' as
    ''' the separator, and kept as the in-memory copy. SetSchemaDatabaseTime writes it back to the
    ''' store after each change.
    ''' </summary>
    Private Shared m_schemaDatabaseTimeCostDic As CommonStringDictionary
    Public Shared RuleDefinitionDirectoryDefaultValue As String
    Public Const AllowSendUsageLogToCYVETODefaultValue As Boolean = True
    ''' <summary>
    ''' Mode code for the database choice: 0 and 1 select the sample database, 2 the user's own
    ''' database, and 3 none.
    ''' </summary>
    Public Const DatabaseSelectedDefaultValue As Integer = 0
    Public Shared SampleConnectionStringDefaultValue As String
    ''' <summary>
    ''' Default patterns returned by the three RegexForReplaceTableNameStep properties when nothing
    ''' usable is stored. Doubled quote characters inside these literals are the VB escape for a
    ''' single quote character.
    ''' </summary>
    Public Const RegexForReplaceTableNameStep1DefaultValue As String = "\b[\s]*[[|""]{1}[\s]*(dbo{2})[\s]*[]|""]{1}\.[\s]*[[|""]{1}[\s]*{0}[\s]*[]|""]{1}[\s]*[]|""]{1}"
    Public Const RegexForReplaceTableNameStep2DefaultValue As String = "\b[[|""]{1}[\s]*{0}[\s]*[]|""]{1}[\s]*\.\b"
    Public Const RegexForReplaceTableNameStep3DefaultValue As String = "\b[^\.'][\s]*[[|""]{1}[\s]*[\(]*{0}[\s]*[]|""]{1}[\s]*[\.\*]*[^'=\-\+\*\/][\s]*\b"
    Public Const IsProvideFeedbackWithSoundDefaultValue As Boolean = True
    Public Shared StoredProcedureSystemPrefixDefaultValue As String
    Public Shared StoredProcedureExcludedPrefixDefaultValue As String
    ''' <summary>
    ''' Shared mutable list. The ExWordsEndWithId getter adds to it and hands out this same
    ''' instance, so any change a caller makes to the returned list lasts for the rest of the
    ''' process.
    ''' </summary>
    Public Shared ExWordsEndWithIdDefaultValue As ArrayList
    Public Const ClusteredIndexFromPercentageDefaultValue As String = "10%"
    Public Const ClusteredIndexToPercentageDefaultValue As String = "40%"
    Public Const IngoreRuleVoteFormDefaultValue As Boolean = True

    ''' <summary>
    ''' Held only in memory and never written to the configuration store, so it starts False each
    ''' run until IsRegistered is set.
    ''' </summary>
    Private Shared _isRegistered As Boolean

    Public Const RegexExpGroupNameForOnwer As String = "owner"
    Public Const RegexExpGroupNameForObjectName As String = "procname"

    ''' <summary>
    ''' The data files NorreTorData2002.mdb and NorreTorAppInfo2002.mdb lie beside the program.
    ''' </summary>
    Shared Sub New()
        ' Must be set before the connection strings below, which embed it. It is a plain Shared
        ' field declared further down, so it gets its value here rather than at its declaration.
        SAMPLES_DB_NAME = "SQLAuditorSample"
        ApplicationAccessFileNames = New String() {"NorreTorData2002.mdb", "NorreTorAppInfo2002.mdb"}
        ' Both Access connection strings and the rule directory default are built from this
        ' folder, so they follow wherever the program is installed.
        Dim programDirectory As String = AppDomain.CurrentDomain.BaseDirectory
        ' Index 0 of ApplicationAccessFileNames feeds this data connection string and index 1 the
        ' app-info string on the next line; reordering the array swaps them.
        CnnStringForNorreTorData2002 = CYVETO.Framework.Data.ConnectionStringMaker.GetOleDbAccessConnectionString(IO.Path.Combine(programDirectory, ApplicationAccessFileNames(0)))
        CnnStrAccessAppInfo = CYVETO.Framework.Data.ConnectionStringMaker.GetOleDbAccessConnectionString(IO.Path.Combine(programDirectory, ApplicationAccessFileNames(1)))

        ConnectionStringDefaultValue = "Data Source=" & ServerNameDefaultValue & ";Integrated Security=SSPI"
        ' With the defaults this yields "Data Source=(local);Initial
        ' Catalog=SQLAuditorSample;Integrated Security=SSPI". CurrentConnectionString uses it when
        ' no sample connection string is stored.
        SampleConnectionStringDefaultValue = "Data Source=" & ServerNameDefaultValue & ";Initial Catalog=" & SAMPLES_DB_NAME & ";Integrated Security=SSPI"
        DatabaseCollationUSADefaultValue = "SQL_Latin1_General_CP1_CI_AS"
        DatabaseCollationNonUSADefaultValue = "Latin1_General_CI_AS"

        ' The SQL Server datetime limits; the defaults are the narrower smalldatetime ones.
        MinValueOfDateTime = New DateTime(1753, 1, 1, 0, 0, 0, 0)
        MaxValueOfDateTime = New DateTime(9999, 12, 31, 23, 59, 59, 0)
        ' ToShortDateString uses the current culture at type initialization, so under en-US these
        ' become "1/1/1900" and "6/6/2079". Stored DateFrom and DateTo text after a reset follows
        ' that format.
        DateFromDefaultValue = MinValueOfSmallDateTime.ToShortDateString
        DateToDefaultValue = MaxValueOfSmallDateTime.ToShortDateString

        TimestampColumnNameDefaultValue = "CYVETOTimestamp"
        LastModifiedColumnNameDefaultValue = "DateUpdated"
        ' Personal is the user's documents folder.
        LastReportPathDefaultValue = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        StandardProcDescriptionDefaultValue = "/* Description: */"
        StandardProcDescriptionRegexDefaultValue = "/\*\s*Description:"
        RuleDefinitionDirectoryDefaultValue = IO.Path.Combine(programDirectory, "Rules")
        StoredProcedureSystemPrefixDefaultValue = "sp_"
        StoredProcedureExcludedPrefixDefaultValue = "dt_"
        ' Starts empty. The ExWordsEndWithId getter adds "paid" the first time it falls back to
        ' this list.
        ExWordsEndWithIdDefaultValue = New ArrayList

        ' Runs last because it reads the ServerDatabaseRefreshSchemaTimeCost property, which goes
        ' to ConfigurationManager.Items. That getter returns an empty string if the read throws,
        ' so the read cannot fail type initialization.
        m_schemaDatabaseTimeCostDic = New CommonStringDictionary(ServerDatabaseRefreshSchemaTimeCost, ";"c)
    End Sub

#Region " Configuration Properties "
    Public Shared Property DatabaseName() As String
        Get

            ' Most properties share this getter pattern. Read the raw item and treat Nothing or an
            ' empty string as absent via IsNullObject. Otherwise convert with CType, and return
            ' the default if the conversion throws.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.DatabaseName.ToString)
            If IsNullObject(TempValue) Then
                Return SAMPLES_DB_NAME
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return SAMPLES_DB_NAME
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Stores Value.ToString, so Value must not be Nothing. An empty string is stored, but
            ' the getter then reads it back as the sample database name.
            SetConfigurationValue(EConfigurationFields.DatabaseName.ToString, Value)
        End Set
    End Property

    Public Shared Property ServerName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ServerName.ToString)
            If IsNullObject(TempValue) Then
                Return ServerNameDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return ServerNameDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ServerName.ToString, Value)
        End Set
    End Property

    Public Shared Property ConnectionTimeout() As Integer
        Get
            ' Values arrive as text because SetConfigurationValue stores strings. CType converts
            ' "15" to 15, while "abc" throws InvalidCastException and the getter returns 5.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ConnectionTimeout.ToString)
            If IsNullObject(TempValue) Then
                Return ConnectionTimeoutDefaultValue
            Else
                Try
                    Return CType(TempValue, Integer)
                Catch
                    Return ConnectionTimeoutDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            SetConfigurationValue(EConfigurationFields.ConnectionTimeout.ToString, Value)
        End Set
    End Property

    Public Shared Property CommandTimeout() As Integer
        Get
            'By Request, Set 30 Sec
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.CommandTimeout.ToString)
            If IsNullObject(TempValue) Then
                Return CommandTimeoutDefaultValue
            Else
                Try
                    Return CType(TempValue, Integer)
                Catch
                    Return CommandTimeoutDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            SetConfigurationValue(EConfigurationFields.CommandTimeout.ToString, Value)
        End Set
    End Property

    Public Shared Property ConnectionString() As String
        Get

            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ConnectionString.ToString)
            If IsNullObject(TempValue) Then
                ' Unlike most properties, an absent value yields an empty string rather than
                ' ConnectionStringDefaultValue. That default reaches the store only when
                ' ResetDefault runs.
                Return String.Empty
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return String.Empty
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ConnectionString.ToString, Value)
        End Set
    End Property

    Public Shared Property DatabaseCollation() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.DatabaseCollation.ToString)
            If IsNullObject(TempValue) Then
                Return DatabaseCollationUSADefaultValue
            Else
                ' No Try here. Values written through the setter are strings, so CType to String
                ' succeeds for them; an absent or empty value gives the USA default.
                Return CType(TempValue, String)
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.DatabaseCollation.ToString, Value)
        End Set
    End Property

    Public Shared ReadOnly Property IsUSADefaultCollationSelected() As Boolean
        Get
            ' Option Compare Text already makes <> ignore case in this file, and both sides are
            ' lowered as well. Not (a <> b) is plain equality, so this is True exactly when the
            ' effective collation equals the USA default in any case.
            Return Not (DatabaseCollationUSADefaultValue.ToLower <> DatabaseCollation.ToLower)
        End Get
    End Property

    Public Shared ReadOnly Property IsNonUSADefaultCollationSelected() As Boolean
        Get
            ' Same test against the non-USA default, so a stored "LATIN1_GENERAL_CI_AS" also
            ' counts as selected.
            Return Not (DatabaseCollationNonUSADefaultValue.ToLower <> DatabaseCollation.ToLower)
        End Get
    End Property

    Public Shared ReadOnly Property IsCustomizeCollationSelected() As Boolean
        Get
            ' True when the collation matches neither default, e.g. "Latin1_General_CS_AS". A
            ' missing key reads as the USA default, so in that case this is False.
            Return Not (IsUSADefaultCollationSelected OrElse IsNonUSADefaultCollationSelected)
        End Get
    End Property

    Public Shared Property IsCheckAllDatabaseCollation() As Boolean
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.IsCheckAllDatabaseCollation.ToString)
            If IsNullObject(TempValue) Then
                Return IsCheckAllDatabaseCollationDefaultValue
            Else
                Try
                    Return CType(TempValue, Boolean)
                Catch
                    Return IsCheckAllDatabaseCollationDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Boolean)
            SetConfigurationValue(EConfigurationFields.IsCheckAllDatabaseCollation.ToString, Value)
        End Set
    End Property

    Public Shared Property HasRefreshSchemaForSampleDatabase() As Boolean
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.HasRefreshSchemaForSampleDatabase.ToString)
            If IsNullObject(TempValue) Then
                Return False
            Else
                Try
                    Return CType(TempValue, Boolean)
                Catch
                    Return False
                End Try
            End If
        End Get
        Set(ByVal Value As Boolean)
            SetConfigurationValue(EConfigurationFields.HasRefreshSchemaForSampleDatabase.ToString, Value)
        End Set
    End Property

    Private Shared Property DateDataValidationSelectedValue() As Integer
        Get
            ' The integer mode code is read from the key named IsSmallDateTimeValidationSelected.
            ' The three public Boolean properties below are views over this one value, which keeps
            ' the modes mutually exclusive.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.IsSmallDateTimeValidationSelected.ToString)
            If IsNullObject(TempValue) Then
                Return DateDataValidationSelectedValueDefaultValue
            Else
                Try
                    Return CType(TempValue, Integer)
                Catch
                    Return DateDataValidationSelectedValueDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            SetConfigurationValue(EConfigurationFields.IsSmallDateTimeValidationSelected.ToString, Value)
        End Set
    End Property

    Public Shared Property IsSmallDateTimeValidationSelected() As Boolean
        Get
            ' Codes 0 and 1 both mean smalldatetime, and so does any negative code. A code of 4 or
            ' more makes all three Boolean mode properties False.
            Return DateDataValidationSelectedValue <= 1
        End Get
        Set(ByVal Value As Boolean)
            ' Assigning False does nothing. A mode is cleared only by setting another mode
            ' property to True, which overwrites the shared code.
            If Value Then DateDataValidationSelectedValue = 1
        End Set
    End Property

    ''' <summary>
    ''' True only for code 2. Setting it writes 2, which clears the smalldatetime and custom modes
    ''' at once.
    ''' </summary>
    Public Shared Property IsDateTimeValidationSelected() As Boolean
        Get
            Return DateDataValidationSelectedValue = 2
        End Get
        Set(ByVal Value As Boolean)
            If Value Then DateDataValidationSelectedValue = 2
        End Set
    End Property

    Public Shared Property IsCustomDateTimeValidationSelected() As Boolean
        Get
            Return DateDataValidationSelectedValue = 3
        End Get
        Set(ByVal Value As Boolean)
            If Value Then DateDataValidationSelectedValue = 3
        End Set
    End Property

    Public Shared Property DateFrom() As String
        Get
            ' In the two fixed modes the stored DateFrom is ignored, and the bound is formatted
            ' afresh in the current culture. Only a code of 3 or higher reaches the stored value.
            If IsSmallDateTimeValidationSelected Then
                Return MinValueOfSmallDateTime.ToShortDateString
            ElseIf IsDateTimeValidationSelected Then
                Return MinValueOfDateTime.ToShortDateString
            End If

            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.DateFrom.ToString)
            If IsNullObject(TempValue) Then
                Return DateFromDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return DateFromDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Writes the custom start even while a fixed mode is active. The getter returns it
            ' only after the mode switches to code 3 or higher.
            SetConfigurationValue(EConfigurationFields.DateFrom.ToString, Value)
        End Set
    End Property

    Public Shared Property DateTo() As String
        Get
            ' Mirrors DateFrom. In mode 2, for example, this returns MaxValueOfDateTime as a short
            ' date, "12/31/9999" under en-US, whatever DateTo holds.
            If IsSmallDateTimeValidationSelected Then
                Return MaxValueOfSmallDateTime.ToShortDateString
            ElseIf IsDateTimeValidationSelected Then
                Return MaxValueOfDateTime.ToShortDateString
            End If

            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.DateTo.ToString)
            If IsNullObject(TempValue) Then
                Return DateToDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return DateToDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.DateTo.ToString, Value)
        End Set
    End Property

    Public Shared Property ExcludedTables() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ExcludedTables.ToString)
            If IsNullObject(TempValue) Then
                Return ExcludedTablesDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return ExcludedTablesDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ExcludedTables.ToString, Value)
        End Set
    End Property

    Public Shared Property ISQLFileName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ISQLFileName.ToString)
            If IsNullObject(TempValue) Then
                Return ISQLFileNameDefaultValue
            Else
                Return CType(TempValue, String)
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ISQLFileName.ToString, Value)
        End Set
    End Property

    Public Shared Property ISQL2005FileName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ISQL2005FileName.ToString)
            If IsNullObject(TempValue) Then
                Return ISQL2005FileNameDefaultValue
            Else
                Return CType(TempValue, String)
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ISQL2005FileName.ToString, Value)
        End Set
    End Property

    Public Shared Property TimestampColumnName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.TimestampColumnName.ToString)
            If IsNullObject(TempValue) Then
                Return TimestampColumnNameDefaultValue
            Else
                Return CType(TempValue, String)
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.TimestampColumnName.ToString, Value)
        End Set
    End Property

    Public Shared Property LastModifiedColumnName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.LastModifiedColumnName.ToString)
            If IsNullObject(TempValue) Then
                Return LastModifiedColumnNameDefaultValue
            Else
                Return CType(TempValue, String)
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.LastModifiedColumnName.ToString, Value)
        End Set
    End Property

    Public Shared Property LastReportPath() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.LastReportPath.ToString)
            If IsNullObject(TempValue) Then
                Return LastReportPathDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return LastReportPathDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.LastReportPath.ToString, Value)
        End Set
    End Property

    Public Shared Property StandardProcDescriptionRegex() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.StandardProcDescriptionRegex.ToString)
            If IsNullObject(TempValue) Then
                Return StandardProcDescriptionRegexDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return StandardProcDescriptionRegexDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.StandardProcDescriptionRegex.ToString, Value)
        End Set
    End Property

    Public Shared Property StandardProcDescription() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.StandardProcDescription.ToString)
            If IsNullObject(TempValue) Then
                Return StandardProcDescriptionDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return StandardProcDescriptionDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.StandardProcDescription.ToString, Value)
        End Set
    End Property

    Public Shared Sub SetSchemaDatabaseTime(ByVal serverDatabaseName As String, ByVal timeCost As TimeSpan)
        ' Formats the span through TimeSpanFormatter and delegates to the string overload, so both
        ' overloads store the same text form.
        SetSchemaDatabaseTime(serverDatabaseName, TimeSpanFormatter.ToCYVETOTimeSpanFormat(timeCost))
    End Sub

    Public Shared Sub SetSchemaDatabaseTime(ByVal serverDatabaseName As String, ByVal timeCost As String)
        ' Updates the in-memory dictionary first, then serializes the whole dictionary back into
        ' the single ServerDatabaseRefreshSchemaTimeCost setting. Entries for every server and
        ' database therefore persist together in one string.
        m_schemaDatabaseTimeCostDic.Add(serverDatabaseName, timeCost)
        ServerDatabaseRefreshSchemaTimeCost = m_schemaDatabaseTimeCostDic.ToString
    End Sub

    Public Shared Function GetSchemaDatabaseTime(ByVal serverDatabaseName As String) As String
        ' Looks up the dictionary loaded at type initialization, plus any entries added through
        ' SetSchemaDatabaseTime in this process. Assigning ServerDatabaseRefreshSchemaTimeCost
        ' directly does not reload it.
        Return m_schemaDatabaseTimeCostDic.GetValue(serverDatabaseName, "")
    End Function

    Public Shared Property ServerDatabaseRefreshSchemaTimeCost() As String
        Get
            Try
                ' No IsNullObject check. A missing key gives CType(Nothing, String), which is
                ' Nothing, and only a thrown exception maps to an empty string.
                Return CType(ConfigurationManager.Items(EConfigurationFields.ServerDatabaseRefreshSchemaTimeCost.ToString), String)
            Catch
                Return String.Empty
            End Try
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ServerDatabaseRefreshSchemaTimeCost.ToString, Value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only here, so the directory changes only through the store itself. An absent value
    ''' means the Rules folder beside the program.
    ''' </summary>
    Public Shared ReadOnly Property RuleDefinitionDirectory() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.RuleDefinitionDirectory.ToString)
            If IsNullObject(TempValue) Then
                Return RuleDefinitionDirectoryDefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return RuleDefinitionDirectoryDefaultValue
                End Try
            End If
        End Get
    End Property

    Public Shared Property AllowSendUsageLogToCYVETO() As Boolean
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.AllowSendUsageLogToCYVETO.ToString)
            If IsNullObject(TempValue) Then
                Return AllowSendUsageLogToCYVETODefaultValue
            Else
                Try
                    Return CType(TempValue, Boolean)
                Catch
                    Return AllowSendUsageLogToCYVETODefaultValue
                End Try
            End If

        End Get
        Set(ByVal Value As Boolean)
            ' ToString is explicit here, but SetConfigurationValue converts anyway. Either way the
            ' stored text is "True" or "False", which CType reads back.
            SetConfigurationValue(EConfigurationFields.AllowSendUsageLogToCYVETO.ToString, Value.ToString)
        End Set
    End Property

    Private Shared Property DatabaseSelectedValue() As Integer
        Get
            ' The integer database code is stored under the IsSampleDatabaseSelected key. The
            ' three Boolean properties below are views over it, like the date validation modes.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.IsSampleDatabaseSelected.ToString)
            If IsNullObject(TempValue) Then
                Return DatabaseSelectedDefaultValue
            Else
                Try
                    Return CType(TempValue, Integer)
                Catch
                    Return DatabaseSelectedDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            SetConfigurationValue(EConfigurationFields.IsSampleDatabaseSelected.ToString, Value)
        End Set
    End Property

    Public Shared Property IsSampleDatabaseSelected() As Boolean
        Get
            ' Codes 0 and 1, and any negative code, mean the sample database. Since 0 is the
            ' default, a fresh configuration selects the sample.
            Return DatabaseSelectedValue <= 1
        End Get
        Set(ByVal Value As Boolean)
            If Value Then DatabaseSelectedValue = 1
        End Set
    End Property

    Public Shared Property IsMyDatabaseSelected() As Boolean
        Get
            ' Code 2 makes CurrentConnectionString use the value held in ConnectionString.
            Return DatabaseSelectedValue = 2
        End Get
        Set(ByVal Value As Boolean)
            If Value Then DatabaseSelectedValue = 2
        End Set
    End Property

    Public Shared Property IsNoDatabaseSelected() As Boolean
        Get
            Return DatabaseSelectedValue = 3
        End Get
        Set(ByVal Value As Boolean)
            If Value Then DatabaseSelectedValue = 3
        End Set
    End Property

    Public Shared Property SampleDatabaseConnectionString() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.SampleDatabaseConnectionString.ToString)
            If IsNullObject(TempValue) Then
                Return String.Empty
            Else
                Try
                    ' Stored encrypted through EncryptManager. If decryption throws, the getter
                    ' returns an empty string, which CurrentConnectionString then treats as
                    ' absent.
                    Return EncryptManager.DescryptString(CType(TempValue, String))
                Catch
                    Return String.Empty
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            ' Encrypts before storing, so this setter writes only the encrypted form of the
            ' caller's string.
            SetConfigurationValue(EConfigurationFields.SampleDatabaseConnectionString.ToString, EncryptManager.EncryptString(Value))
        End Set
    End Property

    Public Shared ReadOnly Property CurrentConnectionString() As String
        Get
            Dim sourceConnectionString As String
            If IsSampleDatabaseSelected Then
                ' IIf evaluates both branches, so SampleDatabaseConnectionString is read and
                ' decrypted twice. An empty result falls back to the built-in sample string on
                ' (local).
                sourceConnectionString = IIf(SampleDatabaseConnectionString = String.Empty, SampleConnectionStringDefaultValue, SampleDatabaseConnectionString).ToString
            ElseIf IsMyDatabaseSelected Then
                sourceConnectionString = ConnectionString
            Else
                ' Code 3, or any code of 4 or more, selects no database and returns an empty
                ' string without parsing.
                Return String.Empty
            End If

            Dim sqlConnectionString As CYVETO.Framework.Data.ConnectionString = New CYVETO.Framework.Data.ConnectionString(sourceConnectionString)
            ' Removes any Provider entry. For example, "Provider=SQLOLEDB;Data Source=x;Initial
            ' Catalog=y" comes back without the Provider part, and the other entries pass through
            ' the ConnectionString object's ToString.
            sqlConnectionString.PropertyRemove("Provider")
            Return sqlConnectionString.ToString
        End Get
    End Property


    Public Shared Property RegexForReplaceTableNameStep1() As String
        Get
            ' Each of the three step patterns can be overridden in the store independently. An
            ' empty stored value reads as the built-in default.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.RegexForReplaceTableNameStep1.ToString)
            If IsNullObject(TempValue) Then
                Return RegexForReplaceTableNameStep1DefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return RegexForReplaceTableNameStep1DefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.RegexForReplaceTableNameStep1.ToString, Value)
        End Set
    End Property

    Public Shared Property RegexForReplaceTableNameStep2() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.RegexForReplaceTableNameStep2.ToString)
            If IsNullObject(TempValue) Then
                Return RegexForReplaceTableNameStep2DefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return RegexForReplaceTableNameStep2DefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.RegexForReplaceTableNameStep2.ToString, Value)
        End Set
    End Property

    Public Shared Property RegexForReplaceTableNameStep3() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.RegexForReplaceTableNameStep3.ToString)
            If IsNullObject(TempValue) Then
                Return RegexForReplaceTableNameStep3DefaultValue
            Else
                Try
                    Return CType(TempValue, String)
                Catch
                    Return RegexForReplaceTableNameStep3DefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.RegexForReplaceTableNameStep3.ToString, Value)
        End Set
    End Property

    Public Shared Property IsProvideFeedbackWithSound() As Boolean
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.IsProvideFeedbackWithSound.ToString)
            If IsNullObject(TempValue) Then
                Return IsProvideFeedbackWithSoundDefaultValue
            Else
                Try
                    Return CType(TempValue, Boolean)
                Catch
                    Return IsProvideFeedbackWithSoundDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Boolean)
            SetConfigurationValue(EConfigurationFields.IsProvideFeedbackWithSound.ToString, Value)
        End Set
    End Property

    Public Shared Property StoredProcedureSystemPrefix() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.StoredProcedureSystemPrefix.ToString)
            If IsNullObject(TempValue) Then
                Return StoredProcedureSystemPrefixDefaultValue
            Else
                ' Uses ToString instead of CType, so no conversion exception can arise here. An
                ' empty stored value still reads as "sp_".
                Return TempValue.ToString
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.StoredProcedureSystemPrefix.ToString, Value)
        End Set
    End Property

    Public Shared Property StoredProcedureExcludedPrefix() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.StoredProcedureExcludedPrefix.ToString)
            If IsNullObject(TempValue) Then
                Return StoredProcedureExcludedPrefixDefaultValue
            Else
                Return TempValue.ToString
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.StoredProcedureExcludedPrefix.ToString, Value)
        End Set
    End Property

    Public Shared Property ExWordsEndWithId() As ArrayList
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ExWordsEndWithId.ToString)
            ' Only an actual ArrayList instance counts as stored. Anything else, including text
            ' written through SetConfigurationValue, falls back to the shared default list.
            If Not TypeOf TempValue Is ArrayList Then 'PAID
                ' The Contains check stops "paid" from being added again on later reads, so the
                ' default list holds it once.
                If Not ExWordsEndWithIdDefaultValue.Contains("paid") Then
                    ExWordsEndWithIdDefaultValue.Add("paid")
                End If
                Return ExWordsEndWithIdDefaultValue
            Else
                Return CType(TempValue, ArrayList)
            End If
        End Get
        Set(ByVal Value As ArrayList)
            ' Uses Write rather than SetConfigurationValue so the ArrayList is stored as an
            ' object, not as its ToString text. The getter's TypeOf check depends on that.
            Write(EConfigurationFields.ExWordsEndWithId.ToString, Value)
        End Set
    End Property

    Public Shared Property ClusteredIndexFromPercentage() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ClusteredIndexFromPercentage.ToString)
            If IsNullObject(TempValue) Then
                Return ClusteredIndexFromPercentageDefaultValue
            Else
                ' Appends a missing percent sign, so a stored "25" reads as "25%" and "25%" is
                ' unchanged. The setter stores whatever text it is given.
                Dim percentage As String = TempValue.ToString
                If Not percentage.EndsWith("%") Then
                    percentage = percentage & "%"
                End If
                Return percentage
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ClusteredIndexFromPercentage.ToString, Value)
        End Set
    End Property

    Public Shared Property ClusteredIndexToPercentage() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.ClusteredIndexToPercentage.ToString)
            If IsNullObject(TempValue) Then
                Return ClusteredIndexToPercentageDefaultValue
            Else
                Dim percentage As String = TempValue.ToString
                If Not percentage.EndsWith("%") Then
                    percentage = percentage & "%"
                End If
                Return percentage
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.ClusteredIndexToPercentage.ToString, Value)
        End Set
    End Property

    Public Shared Property EnablePopularity() As Boolean
        Get
            ' Reads and writes the IngoreRuleVoteForm key, with True as its default. The property
            ' name and the key name differ.
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.IngoreRuleVoteForm.ToString)
            If IsNullObject(TempValue) Then
                Return IngoreRuleVoteFormDefaultValue
            Else
                Try
                    Return CType(TempValue, Boolean)
                Catch ex As Exception
                    Return IngoreRuleVoteFormDefaultValue
                End Try
            End If
        End Get
        Set(ByVal Value As Boolean)
            SetConfigurationValue(EConfigurationFields.IngoreRuleVoteForm.ToString, Value)
        End Set
    End Property

    Public Shared Property CYVETOContactID() As Integer
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.CYVETOContactID.ToString())
            If IsNullObject(TempValue) Then
                Return 0
            Else
                Try
                    ' Integer.Parse is stricter than the CType used elsewhere. "42" gives 42, but
                    ' in a culture with '.' as decimal mark "4.2" throws FormatException and
                    ' yields 0, where CType would have rounded it to 4.
                    Return Integer.Parse(TempValue.ToString())
                Catch
                    Return 0
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            SetConfigurationValue(EConfigurationFields.CYVETOContactID.ToString(), Value)
        End Set
    End Property

    Public Shared Property CYVETOContactName() As String
        Get
            Dim TempValue As Object = ConfigurationManager.Items(EConfigurationFields.CYVETOContactName.ToString())
            If IsNullObject(TempValue) Then
                Return String.Empty
            Else
                Return TempValue.ToString
            End If
        End Get
        Set(ByVal Value As String)
            SetConfigurationValue(EConfigurationFields.CYVETOContactName.ToString(), Value)
        End Set
    End Property

    Public Shared Property IsAnonymousVote() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' The setter still stores the value under the IsAnonymousVote key, but the getter
            ' never reads it.
            SetConfigurationValue(EConfigurationFields.IsAnonymousVote.ToString, Value)
        End Set
    End Property

    ''' <summary>
    ''' Because IsAnonymousVote always reads False, this returns CYVETOContactID in every case.
    ''' </summary>
    Public Shared ReadOnly Property CYVETOContactIDForLogUsage() As Integer
        Get
            If IsAnonymousVote Then
                Return 0
            Else
                Return CYVETOContactID
            End If
        End Get
    End Property

    Public Shared Property IsRegistered() As Boolean
        Get
            Return _isRegistered
        End Get
        Set(ByVal Value As Boolean)
            _isRegistered = Value
        End Set
    End Property

    Public Shared ReadOnly Property CYVETOWebsiteURL() As String
        Get
            ' These come from the assembly's resources, not from the configuration store, so the
            ' store cannot change them.
            Return My.Resources.SQLAuditorCommonResource.CYVETOWebsiteURL
        End Get
    End Property

    Public Shared ReadOnly Property RegexExpForReplaceStoreProcedureName() As String
        Get
            Return My.Resources.SQLAuditorCommonResource.RegexExpForReplaceStoreProcedureName
        End Get
    End Property

    Public Shared ReadOnly Property RegexExpForReplaceTriggerName() As String
        Get
            Return My.Resources.SQLAuditorCommonResource.RegexExpForReplaceTriggerName
        End Get
    End Property

    Public Shared ReadOnly Property RegexExpForReplaceViewName() As String
        Get
            Return My.Resources.SQLAuditorCommonResource.RegexExpForReplaceViewName
        End Get
    End Property

    ''' <summary>
    ''' Held only in memory, like the registration flag. It defaults to False each run and decides
    ''' which name SQLServerManagementApplicationName returns.
    ''' </summary>
    Private Shared m_isSql2005 As Boolean
    Public Shared Property IsSQLServer2005() As Boolean
        Get
            Return m_isSql2005
        End Get
        Set(ByVal value As Boolean)
            m_isSql2005 = value
        End Set
    End Property

    Public Shared ReadOnly Property SQLServerManagementApplicationName() As String
        Get
            If IsSQLServer2005() Then
                Return "SQL Server Management Studio"
            End If
            Return "Enterprise Manager"
        End Get
    End Property

    ''' <summary>
    ''' Plain mutable field assigned in the shared constructor. Changing it later does not update
    ''' SampleConnectionStringDefaultValue, which was built from it once.
    ''' </summary>
    Public Shared SAMPLES_DB_NAME As String

    ''' <summary>
    ''' Index 0 feeds the data connection string and index 1 the app-info connection string. Both
    ''' are built once in the shared constructor, so editing the array later does not rebuild them.
    ''' </summary>
    Public Shared ApplicationAccessFileNames As String()

    Public Shared CnnStrAccessAppInfo As String

    ''' <summary>
    ''' Reads CnnStringForNorreTorData2002 at call time, so later assignments to that field
    ''' show through here.
    ''' </summary>
    Public Shared ReadOnly Property CnnStrAccessAuditorData() As String
        Get
            Return CnnStringForNorreTorData2002
        End Get
    End Property

    Public Shared CnnStringForNorreTorData2002 As String

    Public Shared CnnStringForSSWNorreTorDataShowTime As String

#End Region

#Region " Default Handle "

    Public Shared Sub Write(ByVal key As String, ByVal value As Object)
        ' Stores the object as is, without ToString, which ExWordsEndWithId relies on to keep its
        ' ArrayList.
        ConfigurationManager.Items(key) = value
    End Sub

    Public Shared Function Read(ByVal key As String) As Object
        ' Returns the raw item with no default or empty-string handling. The two-argument
        ' GetConfigurationValue is the variant that supplies a fallback.
        Return GetConfigurationValue(key)
    End Function

    Public Shared Sub ResetDefault()
        ' Resets only a subset of settings and leaves the date validation and database mode codes
        ' untouched. DateFrom and DateTo receive the culture-formatted smalldatetime bounds
        ' computed at type initialization.
        ResetTimeoutDefault()
        ConnectionString = ConnectionStringDefaultValue
        ' After a reset the collation reads as the non-USA default, whereas a key that was never
        ' set reads as the USA default.
        DatabaseCollation = DatabaseCollationNonUSADefaultValue
        DateFrom = DateFromDefaultValue
        DateTo = DateToDefaultValue
        ExcludedTables = ExcludedTablesDefaultValue
        ISQLFileName = ISQLFileNameDefaultValue
        TimestampColumnName = TimestampColumnNameDefaultValue
    End Sub

    Public Const DEFAULT_OWNERNAME As String = "dbo"

    Public Shared Sub ResetTimeoutDefault()
        CommandTimeout = CommandTimeoutDefaultValue
        ConnectionTimeout = ConnectionTimeoutDefaultValue
    End Sub
#End Region

#Region " Configuration Manager "

    Public Shared Function GetConfigurationValue(ByVal key As String) As Object
        Return ConfigurationManager.Items(key)
    End Function

    Public Shared Function GetConfigurationValue(ByVal key As String, ByVal default_value As Object) As Object
        Dim obj As Object

        obj = ConfigurationManager.Items(key)
        ' Nothing and the empty string both count as absent. A stored "" returns default_value,
        ' while a stored "0" is returned as is.
        If IsNullObject(obj) Then
            Return default_value
        End If

        Return obj
    End Function

    Public Shared Sub SetConfigurationValue(ByVal key As String, ByVal value As Object)
        ' Every value is stored as its ToString text, e.g. True becomes "True" and 30 becomes
        ' "30", and the getters convert back with CType. A Nothing value throws
        ' NullReferenceException here.
        ConfigurationManager.Items(key) = value.ToString
    End Sub

    Public Shared Function IsNullObject(ByRef val As Object) As Boolean
        ' Or evaluates both sides, so CStr runs even for Nothing. VB compares a Nothing string as
        ' equal to String.Empty, so the result is True in that case too; val is declared ByRef but
        ' never changed.
        If val Is Nothing Or CStr(val) = String.Empty Then
            Return True
        End If
        Return False
    End Function

#End Region

End Class
