' Loads every database recorded for one server from the schemaDatabases table, ordered by name,
' and keeps them in an ArrayList for lookup by name, by position and through enumeration. While
' reading, it also remembers the row flagged as current, exposed through Current. Option Compare
' Text makes the by-name lookup ignore case.
Option Compare Text

Imports System.Collections
Imports System.Data.OleDb

Namespace Schema

    Public Class SQLSchemaDatabaseList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable

        '-------------------
        ' Member Variables
        '-------------------
        Protected maylDatabase As New ArrayList
        ''' <summary>
        ''' Nothing when no loaded row is flagged current.
        ''' </summary>
        Protected mdbCurrent As SQLSchemaDatabase
        Protected mstrServerNameOwner As String

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, ByVal pstrServerNameOwner As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrServerNameOwner = pstrServerNameOwner
            mstrSchemaSourceSQL = "schemaDatabases"
        End Sub

        ''' <summary>
        ''' Returns the first database whose Name matches without regard to case, or Nothing. Each
        ''' Name read also runs that database's own CheckSchemaLoaded.
        ''' </summary>
        Public ReadOnly Property Item(ByVal pstrDBName As String) As SQLSchemaDatabase
            Get
                CheckSchemaLoaded()

                For Each db As SQLSchemaDatabase In maylDatabase
                    If db.Name = pstrDBName Then
                        Return db
                    End If
                Next
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' An index outside 0 to Count - 1 raises ArgumentOutOfRangeException from the ArrayList.
        ''' </summary>
        Public ReadOnly Property Item(ByVal pintDBIndex As Integer) As SQLSchemaDatabase
            Get
                CheckSchemaLoaded()
                Return CType(maylDatabase.Item(pintDBIndex), SQLSchemaDatabase)
            End Get

        End Property

        Public Property ServerNameOwner() As String
            Get
                CheckSchemaLoaded()
                Return mstrServerNameOwner
            End Get
            Set(ByVal Value As String)
                mstrServerNameOwner = Value
            End Set
        End Property

        Public ReadOnly Property Current() As SQLSchemaDatabase
            Get
                CheckSchemaLoaded()
                Return mdbCurrent
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return maylDatabase.Count
            End Get
        End Property

        Protected Overrides Function LoadSchema() As Boolean

            Dim dr As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [" & mstrSchemaSourceSQL & "] WHERE DatabaseServer = '" & Replace(mstrServerNameOwner, "'", "''") & "' ORDER BY [DatabaseName]")
            Dim db As SQLSchemaDatabase

            ' Both are reset before reading so a reload that finds no current row leaves Current
            ' as Nothing rather than the previous database.
            maylDatabase.Clear()
            mdbCurrent = Nothing

            Try
            Do While dr.Read()
                ' Each new database's constructor builds its name sets from its tables, views and
                ' stored procedures, so that work runs once per row while this reader is still
                ' open.
                db = New SQLSchemaDatabase(mstrSchemaSourceConnectionString)

                db.Collation = Convert.ToString(dr("Collation"))

                db.IsCurrentDatabase = Convert.ToBoolean(dr("DatabaseCurrent"))
                db.Name = Convert.ToString(dr("DatabaseName"))
                db.ServerName = Convert.ToString(dr("DatabaseServer"))

                ' Nullable columns are tested for DBNull before conversion: a missing date becomes
                ' DateTime.MinValue and missing counts become 0. Collation, DatabaseName,
                ' DatabaseServer and Version instead turn DBNull into an empty string through
                ' Convert.ToString.
                If dr("LastProcessedDate") Is DBNull.Value Then
                    db.LastProcessedDate = DateTime.MinValue
                Else
                    db.LastProcessedDate = Convert.ToDateTime(dr("LastProcessedDate"))
                End If

                If dr("SecondsAverage") Is DBNull.Value Then
                    db.SecondsAverage = 0
                Else
                    db.SecondsAverage = Convert.ToInt32(dr("SecondsAverage"))
                End If

                If dr("TimesProcessed") Is DBNull.Value Then
                    db.TimesProcessed = 0
                Else
                    db.TimesProcessed = Convert.ToInt32(dr("TimesProcessed"))
                End If

                ' Beta 5
                db.CompatibilityLevel = Convert.ToString(dr("Version"))

                maylDatabase.Add(db)
                ' A later current row overwrites an earlier one, so with rows A and B both flagged
                ' current, Current ends up as B.
                If db.IsCurrentDatabase = True Then mdbCurrent = db
            Loop
            Finally
                dr.Close()
            End Try
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            CheckSchemaLoaded()
            Return maylDatabase.GetEnumerator()
        End Function

    End Class

End Namespace
