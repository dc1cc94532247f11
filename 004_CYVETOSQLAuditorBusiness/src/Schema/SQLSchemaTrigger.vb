Imports System
Imports System.Text
Imports System.Data.OleDb


Namespace Schema


    '''<summary>
    '''An SQLSchemaTrigger object
    '''</summary>
    Public Class SQLSchemaTrigger
        Inherits SQLSchemaObjectBase

        'The name of the trigger
        Protected mstrName As String
        'The name of the trigger in the sql script
        Protected mstrNameInSQLScript As String
        ''' <summary>
        ''' The owner of the trigger. It is passed when the list extracts NameInSQLScript from the
        ''' script.
        ''' </summary>
        Protected mstrOwner As String
        'The type of object the trigger is for
        Protected mstrTriggerForObject As String
        'The name of the object the trigger is for
        Protected mstrTriggerForName As String
        'The owner of the table this trigger is for
        Protected mstrTriggerForOwner As String
        'True if this trigger is for insert
        Protected mblnIsInsert As Boolean
        'True if this trigger is for update
        Protected mblnIsUpdate As Boolean
        'True if this trigger is for delete
        Protected mblnIsDelete As Boolean
        'The type of this trigger
        Protected mstrType As String
        'The creation date of this trigger
        Protected mdteCreateDate As DateTime
        'The sql for this trigger
        Protected mstrSQLScript As String


        '''<summary>
        '''Constructor
        '''</summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaTriggers"

        End Sub

#Region "Property accessors"

        '''<summary>
        ''' Gets and sets the name of the trigger.
        '''</summary>
        Public Property Name() As String

            Get
                ' Every getter calls CheckSchemaLoaded first and no setter does. This lets
                ' SQLSchemaTriggerList fill the fields before the object is marked loaded.
                CheckSchemaLoaded()
                Return mstrName
            End Get
            Set(ByVal Value As String)
                mstrName = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the name of the trigger in the sql script.
        '''</summary>
        Public Property NameInSQLScript() As String

            Get
                CheckSchemaLoaded()
                Return mstrNameInSQLScript
            End Get
            Set(ByVal Value As String)
                mstrNameInSQLScript = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the owner of the trigger.
        '''</summary>
        Public Property Owner() As String

            Get
                CheckSchemaLoaded()
                Return mstrOwner
            End Get
            Set(ByVal Value As String)
                mstrOwner = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the TriggerForOwner of the trigger.
        '''</summary>
        Public Property TriggerForOwner() As String

            Get
                CheckSchemaLoaded()
                Return mstrTriggerForOwner
            End Get
            Set(ByVal Value As String)
                mstrTriggerForOwner = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the TriggerForObject of the trigger.
        '''</summary>
        Public Property TriggerForObject() As String

            Get
                CheckSchemaLoaded()
                Return mstrTriggerForObject
            End Get
            Set(ByVal Value As String)
                mstrTriggerForObject = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the TriggerForName  of the trigger.
        '''</summary>
        Public Property TriggerForName() As String

            Get
                CheckSchemaLoaded()
                Return mstrTriggerForName
            End Get
            Set(ByVal Value As String)
                mstrTriggerForName = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the type of TriggerFor.
        '''</summary>
        Public Property Type() As String

            Get
                CheckSchemaLoaded()
                Return mstrType
            End Get
            Set(ByVal Value As String)
                ' Plain text copied from the store's Type column. Nothing here checks its value.
                mstrType = Value
            End Set

        End Property

        '''<summary>
        ''' Gets if the trigger is for an insert.
        '''</summary>
        Public Property IsInsert() As Boolean

            Get
                CheckSchemaLoaded()
                Return mblnIsInsert
            End Get
            Set(ByVal Value As Boolean)
                mblnIsInsert = Value
            End Set

        End Property

        '''<summary>
        ''' Gets if the trigger is for an update.
        '''</summary>
        Public Property IsUpdate() As Boolean

            Get
                CheckSchemaLoaded()
                Return mblnIsUpdate
            End Get
            Set(ByVal Value As Boolean)
                mblnIsUpdate = Value
            End Set

        End Property

        '''<summary>
        ''' Gets if the trigger is for a delete.
        '''</summary>
        Public Property IsDelete() As Boolean

            Get
                CheckSchemaLoaded()
                Return mblnIsDelete
            End Get
            Set(ByVal Value As Boolean)
                mblnIsDelete = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the create date for the trigger.
        '''</summary>
        Public Property CreateDate() As DateTime

            Get
                CheckSchemaLoaded()
                Return mdteCreateDate
            End Get
            Set(ByVal Value As DateTime)
                mdteCreateDate = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the sql of the trigger.
        '''</summary>
        Public Property SQLScript() As String

            Get
                CheckSchemaLoaded()
                Return mstrSQLScript
            End Get
            Set(ByVal Value As String)
                ' The script is trimmed and always ends with one line break. A Nothing value
                ' throws here because Trim is called on it.
                mstrSQLScript = Value.Trim()
                mstrSQLScript &= Environment.NewLine
            End Set

        End Property


#End Region


        '''<summary>
        ''' Gets the schema from the local store
        '''</summary>
        '''<returns>
        ''' true if the schema was successfully loaded
        '''</returns>
        Protected Overrides Function LoadSchema() As Boolean

            ' Fields come from SQLSchemaTriggerList, so loading a single trigger reads nothing. It
            ' only marks the object loaded and current.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType) As String

            ' Returns the stored script with NameInSQLScript replaced by Name. The script type
            ' does not affect the result.
            Return ReplaceObjectName(DatabaseObjectType.Trigger, mstrSQLScript, NameInSQLScript, Name)
        End Function

        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType, ByVal strOwner As String, ByVal pDatabaseObjectType As DatabaseObjectType) As String

            ' Gives the same call as the one-argument overload: only the stored script,
            ' NameInSQLScript and Name reach ReplaceObjectName.
            Return ReplaceObjectName(DatabaseObjectType.Trigger, mstrSQLScript, NameInSQLScript, Name)
        End Function

        '''<summary>
        ''' Script data for current object.
        '''</summary>
        '''<param name="scriptType">
        ''' Type of SQL script that is being requested.
        '''</param>
        '''<returns>
        ''' The SQL script.
        '''</returns>
        Public Function Script(ByVal scriptType As SQLScriptType) As String

            Dim strbSQL As New StringBuilder(50)

            CheckSchemaLoaded()  'Can throw

            ' With no trigger prefix, the caller gets an SQL comment line instead of a script or
            ' an exception.
            If NamingConventions.IsEmptyPrefixTrigger Then
                Return "-- You didn't enter any valid prefix for trigger, the script cannot be generated."

            End If


            ' Create and Alter call UpdateSQLScript with the same arguments, so both return the
            ' same stored text.
            Select Case scriptType
                Case SQLScriptType.Create
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Create, mstrOwner, DatabaseObjectType.Trigger))

                Case SQLScriptType.Alter
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Alter, mstrOwner, DatabaseObjectType.Trigger))

                Case SQLScriptType.Drop
                    ' DROP TRIGGER uses the bare bracketed name with a line break on each side.
                    ' Example: trSales gives a newline, DROP TRIGGER [trSales], then a newline.
                    strbSQL.Append(Environment.NewLine)
                    strbSQL.Append("DROP TRIGGER [")
                    strbSQL.Append(mstrName)
                    strbSQL.Append("]")
                    strbSQL.Append(Environment.NewLine)
            End Select

            ' Two more line breaks end every script type, leaving a blank line before the next
            ' script.
            strbSQL.Append(Environment.NewLine)
            strbSQL.Append(Environment.NewLine)

            Return strbSQL.ToString
        End Function

        '''<summary>
        ''' Script data for current object.
        '''</summary>
        '''<param name="scriptType">
        '''Type of SQL script that is being requested.
        '''</param>
        '''<returns>
        '''The SQL script.
        '''</returns>
        Public Function Script(ByVal scriptType As SQLScriptType, ByVal strOwner As String) As String

            Dim strbSQL As New StringBuilder(50)

            CheckSchemaLoaded()

            If NamingConventions.IsEmptyPrefixTrigger Then
                Return "-- You didn't enter any valid prefix for trigger, the script cannot be generated."

            End If


            ' The steps match Script(scriptType). strOwner is handed only to the Create and Alter
            ' branches, and DROP ignores it.
            Select Case scriptType
                Case SQLScriptType.Create
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Create, strOwner, DatabaseObjectType.Trigger))

                Case SQLScriptType.Alter
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Alter, strOwner, DatabaseObjectType.Trigger))

                Case SQLScriptType.Drop
                    strbSQL.Append(Environment.NewLine)
                    strbSQL.Append("DROP TRIGGER [")
                    strbSQL.Append(mstrName)
                    strbSQL.Append("]")
                    strbSQL.Append(Environment.NewLine)
            End Select

            strbSQL.Append(Environment.NewLine)
            strbSQL.Append(Environment.NewLine)

            Return strbSQL.ToString
        End Function
    End Class

End Namespace
