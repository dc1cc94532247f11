' Represents one database from the schema source. Its property values are assigned from outside
' through the setters, while LoadSchema creates the child lists of tables, relations, defaults,
' rules, stored procedures, views and triggers, all sharing one connection string. The constructor
' builds lower-cased name sets for tables, views and stored procedures by enumerating the Tables,
' Views and StoredProcedures properties, so those lists are reached as soon as the object exists.
' The Find, Add, Rename and Remove methods keep those sets in step with name changes without
' rereading the schema, and ResetObjectNameCollection rebuilds them from the current lists.
Imports System.Collections.Specialized
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Common

Namespace Schema

    Public Class SQLSchemaDatabase
        Inherits SQLSchemaObjectBase


        '---------------------------
        ' Protected Member Variables
        '---------------------------
        Protected mTableList As SQLSchemaTableList
        Protected mRelationList As SQLSchemaRelationList
        Protected mDefaultList As SQLSchemaDefaultList
        Protected mRuleList As SQLSchemaRuleList
        Protected mStoredProcedureList As SQLSchemaStoredProcedureList
        Protected mViewList As SQLSchemaViewList
        Protected mTriggerList As SQLSchemaTriggerList

        ''' <summary>
        ''' The scalar fields below are never set by LoadSchema; the getters only gate on
        ''' CheckSchemaLoaded and return whatever a setter last stored.
        ''' </summary>
        Protected mstrDatabaseName As String
        Protected mstrCollation As String
        Protected mbolDatabaseCurrent As Boolean
        Protected mstrDatabaseServer As String
        ''' <summary>
        ''' Holds DateTime.MinValue when the database list reads a null LastProcessedDate;
        ''' SecondsAverage and TimesProcessed likewise fall back to 0 there.
        ''' </summary>
        Protected mdteLastProcessedDate As DateTime
        Protected mintSecondsAverage As Integer
        Protected mintTimesProcessed As Integer
        ''' <summary>
        ''' Backs the CompatibilityLevel property; the database list fills it from the Version
        ''' column.
        ''' </summary>
        Protected mstrVersion As String    ' Beta 5

        ''' <summary>
        ''' Each name set holds lower-cased names. They start as Nothing and are created only in
        ''' LoadObjectNameCollection, which the constructor calls, so the lookup methods rely on the
        ''' constructor having finished.
        ''' </summary>
        Private m_tableNameCollection As StringCollection
        Private m_viewNameCollection As StringCollection
        Private m_storedProcedureNameCollection As StringCollection

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            ' The connection string must be set before LoadObjectNameCollection runs, because the
            ' child lists it enumerates are created in LoadSchema with this string.
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaDatabases"
            LoadObjectNameCollection()

        End Sub

        ''' <summary>
        ''' Like every getter here, calls CheckSchemaLoaded first; the list fields are assigned only
        ''' in LoadSchema, so they are Nothing until that has run.
        ''' </summary>
        Public ReadOnly Property Tables() As SQLSchemaTableList
            Get
                CheckSchemaLoaded()
                Return mTableList
            End Get
        End Property

        Public ReadOnly Property Relations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return mRelationList
            End Get
        End Property

        Public ReadOnly Property Rules() As SQLSchemaRuleList
            Get
                CheckSchemaLoaded()
                Return mRuleList
            End Get
        End Property

        Public ReadOnly Property Defaults() As SQLSchemaDefaultList
            Get
                CheckSchemaLoaded()
                Return mDefaultList
            End Get
        End Property

        Public ReadOnly Property StoredProcedures() As SQLSchemaStoredProcedureList
            Get
                CheckSchemaLoaded()
                Return mStoredProcedureList
            End Get
        End Property

        Public ReadOnly Property Views() As SQLSchemaViewList
            Get
                CheckSchemaLoaded()
                Return mViewList
            End Get
        End Property

        Public ReadOnly Property Triggers() As SQLSchemaTriggerList
            Get
                CheckSchemaLoaded()
                Return mTriggerList
            End Get
        End Property

        Public Property Collation() As String
            Get
                CheckSchemaLoaded()
                Return mstrCollation
            End Get
            Set(ByVal Value As String)
                mstrCollation = Value
            End Set
        End Property

        Public Property IsCurrentDatabase() As Boolean
            Get
                CheckSchemaLoaded()
                Return mbolDatabaseCurrent
            End Get
            Set(ByVal Value As Boolean)
                mbolDatabaseCurrent = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                CheckSchemaLoaded()
                Return mstrDatabaseName
            End Get
            Set(ByVal Value As String)
                mstrDatabaseName = Value
            End Set
        End Property

        Public Property ServerName() As String
            Get
                CheckSchemaLoaded()
                Return mstrDatabaseServer
            End Get
            Set(ByVal Value As String)
                mstrDatabaseServer = Value
            End Set
        End Property

        Public Property LastProcessedDate() As DateTime
            Get
                CheckSchemaLoaded()
                Return mdteLastProcessedDate
            End Get
            Set(ByVal Value As DateTime)
                mdteLastProcessedDate = Value
            End Set
        End Property

        Public Property SecondsAverage() As Integer
            Get
                CheckSchemaLoaded()
                Return mintSecondsAverage
            End Get
            Set(ByVal Value As Integer)
                mintSecondsAverage = Value
            End Set
        End Property

        Public Property TimesProcessed() As Integer
            Get
                CheckSchemaLoaded()
                Return mintTimesProcessed
            End Get
            Set(ByVal Value As Integer)
                mintTimesProcessed = Value
            End Set
        End Property

        ' Beta 5
        Public Property CompatibilityLevel() As String
            Get
                CheckSchemaLoaded()
                Return mstrVersion
            End Get
            Set(ByVal Value As String)
                mstrVersion = Value
            End Set
        End Property

        '----------------------
        ' Protected Methods
        '----------------------
        Protected Overrides Function LoadSchema() As Boolean

            ' Each call replaces all seven lists with new instances, so references previously
            ' handed out by the properties keep pointing at the old lists.
            mTableList = New SQLSchemaTableList(mstrSchemaSourceConnectionString)
            ' Only the table list receives a back-reference to this database.
            mTableList.ParentDatabase = Me
            ' The relation list is asked for all relation types, not filtered to one table.
            mRelationList = New SQLSchemaRelationList(mstrSchemaSourceConnectionString, SQLSchemaRelationType.AllRelations)
            mDefaultList = New SQLSchemaDefaultList(mstrSchemaSourceConnectionString)
            mRuleList = New SQLSchemaRuleList(mstrSchemaSourceConnectionString)
            mStoredProcedureList = New SQLSchemaStoredProcedureList(mstrSchemaSourceConnectionString)
            mViewList = New SQLSchemaViewList(mstrSchemaSourceConnectionString)
            mTriggerList = New SQLSchemaTriggerList(mstrSchemaSourceConnectionString)

            ' LoadSchema does not touch the name sets, so they still reflect the lists enumerated
            ' at construction until ResetObjectNameCollection is called.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        ''' <summary>
        ''' Rebuilds all three sets from scratch in the order tables, views, stored procedures.
        ''' Names are lower-cased on the way in, and a name that occurs twice in a list is added
        ''' twice because StringCollection does not reject duplicates.
        ''' </summary>
        Private Sub LoadObjectNameCollection()

            '
            ' Build table name collection.
            '
            m_tableNameCollection = New StringCollection()

            Dim table As SQLSchemaTable
            For Each table In Tables
                m_tableNameCollection.Add(table.Name.ToLower())
            Next

            '
            ' Build view name collection.
            '
            m_viewNameCollection = New StringCollection()

            Dim view As SQLSchemaView
            For Each view In Views
                m_viewNameCollection.Add(view.Name.ToLower())
            Next

            '
            ' Build stored procedure name collection.
            '
            m_storedProcedureNameCollection = New StringCollection()

            Dim stp As SQLSchemaStoredProcedure
            For Each stp In StoredProcedures
                m_storedProcedureNameCollection.Add(stp.Name.ToLower())
            Next

        End Sub

        ''' <summary>
        ''' Discards every name added, renamed or removed through the methods below and replaces the
        ''' sets with names read again from the current lists.
        ''' </summary>
        Public Sub ResetObjectNameCollection()

            LoadObjectNameCollection()

        End Sub

        ''' <summary>
        ''' Lower-cases the argument to match the stored form, so FindObjectName(Table, "Orders") is
        ''' True when the set holds "orders". A Nothing objName throws from ToLower.
        ''' </summary>
        Public Function FindObjectName(ByVal objType As EDatabaseObject, ByVal objName As String) As Boolean

            Return GetObjectNameCollection(objType).Contains(objName.ToLower())

        End Function

        ''' <summary>
        ''' Checks before adding so repeated calls keep at most one copy of a name.
        ''' </summary>
        Public Sub AddObjectName(ByVal objType As EDatabaseObject, ByVal objName As String)

            If Not GetObjectNameCollection(objType).Contains(objName.ToLower()) Then
                GetObjectNameCollection(objType).Add(objName.ToLower())
            End If

        End Sub

        ''' <summary>
        ''' Returns False and changes nothing when objName is not in the set. The new name is added
        ''' only when it is not already present.
        ''' </summary>
        Public Function RenameObjectName(ByVal objType As EDatabaseObject, ByVal objName As String, ByVal objNewName As String) As Boolean

            ' Worked case: tables {"a", "b"}; RenameObjectName(Table, "a", "B") removes "a", finds
            ' "b" already present, returns True and leaves the set as {"b"}, one entry smaller.
            If (GetObjectNameCollection(objType).Contains(objName.ToLower())) Then
                ' StringCollection.Remove drops only the first occurrence, so a name added twice
                ' by LoadObjectNameCollection still matches after one removal.
                GetObjectNameCollection(objType).Remove(objName.ToLower())
                If Not GetObjectNameCollection(objType).Contains(objNewName.ToLower()) Then
                    GetObjectNameCollection(objType).Add(objNewName.ToLower())
                End If

                Return True
            Else
                Return False

            End If

        End Function

        Public Function RemoveObjectName(ByVal objType As EDatabaseObject, ByVal objName As String) As Boolean

            If (GetObjectNameCollection(objType).Contains(objName.ToLower())) Then
                ' As in RenameObjectName, only the first occurrence is removed, so True here does
                ' not guarantee the name is gone.
                GetObjectNameCollection(objType).Remove(objName.ToLower())
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Maps the three supported object kinds to their set; every other EDatabaseObject value
        ''' throws NullReferenceException, which propagates out of all four public name methods.
        ''' </summary>
        Private Function GetObjectNameCollection(ByVal objType As EDatabaseObject) As StringCollection

            If (objType = EDatabaseObject.Table) Then
                Return m_tableNameCollection
            ElseIf (objType = EDatabaseObject.View) Then
                Return m_viewNameCollection
            ElseIf (objType = EDatabaseObject.StoredProcedure) Then
                Return m_storedProcedureNameCollection
            Else
                Throw New NullReferenceException("Unknow Object Type -> Null reference object.")
            End If

        End Function

    End Class

End Namespace
