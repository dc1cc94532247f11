Imports System
Imports System.Text
Imports System.Data.OleDb


Namespace Schema

    '''<summary> A SQL schema view.</summary>
    Public Class SQLSchemaView
        Inherits SQLSchemaObjectBase

        'The name of the view
        Protected mstrName As String
        'The name of the view in the sql script
        Protected mstrNameInSQLScript As String
        'The owner of this view
        Protected mstrOwner As String
        'Creation date
        Protected mdteCreateDate As DateTime
        'Is verified
        Protected mblnIsVerified As Boolean
        'The SQL Script for this view
        Protected mstrSQLScript As String
        'Problem with view
        Protected mstrViewProblem As String


        '''<summary>
        '''Constructor
        '''</summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            ' The object keeps the connection string and store table name so it can check its own
            ' load state.
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaViews"

        End Sub

#Region "Property accessors"

        '''<summary>
        ''' Gets and sets the name of the view.
        '''</summary>
        Public Property Name() As String

            Get
                ' Getters call CheckSchemaLoaded but setters do not, so the list can fill every
                ' field while loading.
                CheckSchemaLoaded()
                Return mstrName
            End Get
            Set(ByVal Value As String)
                mstrName = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the name of the view in the sql script.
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
        ''' Gets and sets the owner of the view.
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
        ''' Gets and sets the create date of the view.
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
        ''' Gets if the view is verified.
        '''</summary>
        Public Property IsVerified() As Boolean

            Get
                CheckSchemaLoaded()
                Return mblnIsVerified
            End Get
            Set(ByVal Value As Boolean)
                mblnIsVerified = Value
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the sql script of the view.
        '''</summary>
        Public Property SQLScript() As String

            Get
                CheckSchemaLoaded()
                Return mstrSQLScript
            End Get
            Set(ByVal Value As String)
                ' The stored script is always trimmed and ends with exactly one line break. A
                ' Nothing value throws here because Trim is called on it.
                mstrSQLScript = Value.Trim()
                mstrSQLScript &= Environment.NewLine
            End Set

        End Property

        '''<summary>
        ''' Gets and sets the problem with view.
        '''</summary>
        Public Property ViewProblem() As String

            Get
                CheckSchemaLoaded()
                Return mstrViewProblem
            End Get
            Set(ByVal Value As String)
                mstrViewProblem = Value
            End Set

        End Property

#End Region


        '''<summary>
        ''' Gets the schema from the local store
        '''</summary>
        '''<returns>
        ''' true if the schema was successfully loaded.
        '''</returns>
        Protected Overrides Function LoadSchema() As Boolean

            ' A single view reads nothing itself, because SQLSchemaViewList fills its fields.
            ' Loading only marks it loaded and current.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType) As String

            ' Returns the stored script after ReplaceObjectName has swapped NameInSQLScript for
            ' Name. The script type does not change the result.
            Return ReplaceObjectName(DatabaseObjectType.View, mstrSQLScript, NameInSQLScript, Name)

        End Function

        Protected Function UpdateSQLScript(ByVal pScriptType As SQLScriptType, ByVal strOwner As String, ByVal pDatabaseObjectType As DatabaseObjectType) As String

            ' The owner argument is passed on, so Script(type, owner) can write the view under
            ' another owner.
            Return ReplaceObjectName(DatabaseObjectType.View, mstrSQLScript, NameInSQLScript, Name, strOwner)

        End Function


        '''<summary>
        ''' Script data for current object.
        '''</summary>
        '''<param name="scriptType">
        ''' Type of SQL script that is being requested.
        '''</param>
        '''<returns>
        ''' Returns the SQL script.
        '''</returns>
        Public Function Script(ByVal scriptType As SQLScriptType) As String

            Dim strBuilder As New StringBuilder(50)

            CheckSchemaLoaded()

            ' With no view prefix, the caller gets a single SQL comment line instead of a script
            ' or an exception.
            If NamingConventions.IsEmptyPrefixView Then
                Return "-- You didn't enter any valid prefix for view, the script cannot be generated."

            End If

            ' Create and Alter take the same path with the same arguments, so they return the same
            ' text, which is the stored script itself.
            Select Case scriptType

                Case SQLScriptType.Create

                    strBuilder.Append(UpdateSQLScript(SQLScriptType.Create, mstrOwner, DatabaseObjectType.View))

                Case SQLScriptType.Alter

                    strBuilder.Append(UpdateSQLScript(SQLScriptType.Alter, mstrOwner, DatabaseObjectType.View))

                Case SQLScriptType.Drop

                    ' Format item {0} is the line break, placed before and after the statement.
                    ' Example: owner dbo and name vSales give a newline, DROP VIEW [dbo].[vSales],
                    ' then a newline.
                    strBuilder.Append(String.Format("{0}DROP VIEW [{1}].[{2}]{0}", Environment.NewLine, Owner, mstrName))

            End Select

            ' Every script type ends with two more line breaks, so concatenated scripts are
            ' separated by blank lines.
            strBuilder.Append(Environment.NewLine)
            strBuilder.Append(Environment.NewLine)

            Return strBuilder.ToString()

        End Function

        '''<summary>
        ''' Script data for current object.
        '''</summary>
        '''<param name="scriptType">
        ''' Type of SQL script that is being requested.
        '''</param>
        '''<returns>
        ''' Returns the SQL script.
        '''</returns>
        Public Function Script(ByVal scriptType As SQLScriptType, ByVal strOwner As String) As String


            CheckSchemaLoaded()  'Can throw

            Dim strbSQL As New StringBuilder(50)

            If NamingConventions.IsEmptyPrefixView Then
                Return "-- You didn't enter any valid prefix for view, the script cannot be generated."

            End If

            Select Case scriptType
                Case SQLScriptType.Create
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Create, strOwner, DatabaseObjectType.View))

                Case SQLScriptType.Alter
                    strbSQL.Append(UpdateSQLScript(SQLScriptType.Alter, strOwner, DatabaseObjectType.View))

                Case SQLScriptType.Drop
                    ' In this overload DROP names the view under strOwner.
                    strbSQL.Append(Environment.NewLine)
                    strbSQL.Append("DROP VIEW [")
                    strbSQL.Append(strOwner)
                    strbSQL.Append("].[")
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
