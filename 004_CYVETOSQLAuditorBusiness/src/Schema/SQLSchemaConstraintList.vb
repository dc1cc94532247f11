' Loads the constraints of one table from the schema source's schemaConstraints table and exposes
' them by name, by position, by count and through enumeration. Every accessor calls
' CheckSchemaLoaded before reading the list. LoadSchema is what fills the ArrayList and sets the
' loaded and current flags. Option Compare Text makes the name lookup below ignore case.
Option Compare Text

Imports System.Collections
Imports System.Data.OleDb
Imports CYVETO.SQLAuditor.Common

Namespace Schema

    Public Class SQLSchemaConstraintList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable

        '-------------------
        ' Member Variables
        '-------------------
        Protected maylConstraint As New ArrayList
        ''' <summary>
        ''' Value matched against the [TableName] column in LoadSchema; changing it through
        ''' TableNameOwner does not itself clear or refill the list.
        ''' </summary>
        Protected mstrTableNameOwner As String

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String, ByVal pstrTableNameOwner As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrTableNameOwner = pstrTableNameOwner
            mstrSchemaSourceSQL = "schemaConstraints"

        End Sub

        ''' <summary>
        ''' Linear scan in load order, which is sorted by ConstraintName. Returns the first
        ''' constraint whose name matches without regard to case, or Nothing when none does, so
        ''' callers must test for Nothing.
        ''' </summary>
        Public ReadOnly Property Item(ByVal pstrConstraintName As String) As SQLSchemaConstraint
            Get
                Dim constraintEnumerator As IEnumerator
                CheckSchemaLoaded()

                constraintEnumerator = maylConstraint.GetEnumerator()

                While constraintEnumerator.MoveNext()
                    Dim constraint As SQLSchemaConstraint = CType(constraintEnumerator.Current, SQLSchemaConstraint)
                    If constraint.ConstraintName = pstrConstraintName Then
                        Item = constraint
                        Exit Property
                    End If
                End While
                Item = Nothing
            End Get
        End Property

        ''' <summary>
        ''' Positional access straight into the ArrayList; an index outside 0 to Count - 1 raises
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaConstraint
            Get
                CheckSchemaLoaded()
                Return CType(maylConstraint.Item(index), SQLSchemaConstraint)
            End Get
        End Property

        Public Property TableNameOwner() As String
            Get
                Return mstrTableNameOwner
            End Get
            Set(ByVal Value As String)
                mstrTableNameOwner = Value
            End Set
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return maylConstraint.Count
            End Get
        End Property

        '----------------------
        ' Protected Methods
        '-----------------------
        Protected Overrides Function LoadSchema() As Boolean

            Dim constraint As SQLSchemaConstraint
            ' Single quotes in the table name are doubled so it stays one string literal, e.g.
            ' Order's becomes 'Order''s'. Rows come back ordered by ConstraintName, which sets the
            ' positional order used by Item(index).
            Dim dr As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [" & mstrSchemaSourceSQL & "] WHERE [TableName]='" & Replace(mstrTableNameOwner, "'", "''") & "' ORDER BY [ConstraintName]")
            Try
            ' Clearing first means a reload replaces the previous constraints instead of appending
            ' to them.
            maylConstraint.Clear()
            Do While dr.Read()
                constraint = New SQLSchemaConstraint(mstrSchemaSourceConnectionString)
                ' Convert.ToBoolean throws on a DBNull Checked or Exclude value, while
                ' Convert.ToString turns a DBNull text column into an empty string.
                constraint.IsChecked = Convert.ToBoolean(dr("Checked"))
                constraint.ConstraintName = Convert.ToString(dr("ConstraintName"))
                constraint.IsExcludedFromReplication = Convert.ToBoolean(dr("Exclude"))
                constraint.TableName = Convert.ToString(dr("TableName"))
                constraint.TableOwner = Convert.ToString(dr("TableOwner"))
                constraint.Text = Convert.ToString(dr("Text"))

                maylConstraint.Add(constraint)
            Loop
            Finally
            ' The reader is closed even when a row fails to convert; in that case the exception
            ' propagates and the flags below are left unset.
            dr.Close()
            End Try
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

        End Function

        '-----------------------
        ' Public Methods
        '------------------------
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            CheckSchemaLoaded()
            Return maylConstraint.GetEnumerator()
        End Function

    End Class

End Namespace
