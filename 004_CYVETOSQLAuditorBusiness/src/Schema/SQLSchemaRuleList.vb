' Loads every rule row from the schemaRules source into an in-memory list of SQLSchemaRule objects
' sorted by name. The rules are served by name, by position, by count and through For Each. Each
' accessor calls CheckSchemaLoaded before touching the list, and LoadSchema fills the list and
' only then sets the loaded and current flags.
Option Compare Text

#Region " SQL Constants "

Option Strict On 
Option Explicit On

#Region " Imports "

Imports System.Data.OleDb

#End Region

#End Region

Namespace Schema

    Public Class SQLSchemaRuleList : Inherits SQLSchemaObjectBase : Implements IEnumerable

#Region " Class Member Declarations "

        Protected maylRule As ArrayList = New ArrayList

#End Region

#Region " Class Methods "

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaRules"
        End Sub

#End Region

#Region " Class Properties "

        Default Public ReadOnly Property Item(ByVal pstrRuleName As String) As SQLSchemaRule
            Get
                CheckSchemaLoaded()

                Dim objRule As SQLSchemaRule
                For Each objRule In Me.maylRule
                    ' Option Compare Text makes this match case-insensitive. The first match in
                    ' name order wins, and no match returns Nothing.
                    If objRule.Name = pstrRuleName Then
                        Return objRule
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaRule
            Get
                CheckSchemaLoaded()
                ' An index outside 0 to Count - 1 makes the ArrayList throw
                ' ArgumentOutOfRangeException.
                Return CType(maylRule(index), SQLSchemaRule)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                CheckSchemaLoaded()
                Return Me.maylRule.Count
            End Get
        End Property

#End Region

#Region " Class Functions "

        Protected Overrides Function LoadSchema() As Boolean
            Dim objReader As OleDbDataReader = GetSchemaDataReader("SELECT * FROM [schemaRules] ORDER BY [Name]")
            Try
            ' Clearing first keeps a reload from adding each rule a second time.
            maylRule.Clear()
            Do While objReader.Read
                Dim objRule As SQLSchemaRule = New SQLSchemaRule(Me.mstrSchemaSourceConnectionString)
                ' A NULL CreateDate makes Convert.ToDateTime throw. The Finally still closes the
                ' reader, and the flags below stay unset. NULL text columns simply become empty
                ' strings through Convert.ToString.
                objRule.CreateDate = Convert.ToDateTime(objReader.Item("CreateDate"))
                objRule.Name = Convert.ToString(objReader.Item("Name"))
                objRule.Owner = Convert.ToString(objReader.Item("Owner"))
                objRule.SQLScript = Convert.ToString(objReader.Item("SQLScript"))
                objRule.Text = Convert.ToString(objReader.Item("Text"))
                maylRule.Add(objRule)
            Loop
            Finally
            objReader.Close()
            End Try

            Me.mbolIsSchemaLoaded = True
            Me.mbolIsSchemaCurrent = True
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator _
                Implements System.Collections.IEnumerable.GetEnumerator
            CheckSchemaLoaded()
            Return maylRule.GetEnumerator
        End Function

#End Region

    End Class

End Namespace
