' Models one CHECK constraint and scripts it as ALTER TABLE statements. LoadSchema only marks the
' base flags loaded and current, so the values come from the setters, which skip
' CheckSchemaLoaded; the getters and Script do call it. Script reads the fields directly: Create
' and Alter produce the same add-constraint text, and Drop removes the constraint by name.
Option Compare Text
Option Strict On
Option Explicit On

#Region " Imports "

Imports System.Data.OleDb
Imports System.Text

#End Region

Namespace Schema

    Public Class SQLSchemaConstraint
        Inherits SQLSchemaObjectBase

#Region " Private Variables "

        ''' <summary>
        ''' When false, Script adds the constraint WITH NOCHECK and then disables it with a second
        ''' statement.
        ''' </summary>
        Protected mbolChecked As Boolean
        Protected mstrConstraintName As String
        Protected mbolExcludeFromReplication As Boolean
        Protected mstrTableName As String
        Protected mstrTableOwner As String
        ''' <summary>
        ''' Holds the check expression without outer parentheses; Script wraps it in them.
        ''' </summary>
        Protected mstrText As String

#End Region

#Region " Methods and Constructors "

        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            Me.mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            Me.mstrSchemaSourceSQL = "schemaConstraints"
        End Sub
#End Region

#Region " Public properties "

        Public Property IsChecked() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolChecked
            End Get
            Set(ByVal value As Boolean)
                mbolChecked = value
            End Set
        End Property

        Public Property ConstraintName() As String
            Get
                CheckSchemaLoaded()
                Return mstrConstraintName
            End Get
            Set(ByVal Value As String)
                Me.mstrConstraintName = Value
            End Set
        End Property

        Public Property IsExcludedFromReplication() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolExcludeFromReplication
            End Get
            Set(ByVal Value As Boolean)
                Me.mbolExcludeFromReplication = Value
            End Set
        End Property

        Public Property TableName() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrTableName
            End Get
            Set(ByVal Value As String)
                Me.mstrTableName = Value
            End Set
        End Property

        Public Property TableOwner() As String
            Get
                CheckSchemaLoaded()
                Return mstrTableOwner
            End Get
            Set(ByVal Value As String)
                Me.mstrTableOwner = Value
            End Set
        End Property

        Public Property Text() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrText
            End Get
            Set(ByVal Value As String)
                Me.mstrText = Value
            End Set
        End Property

#End Region

#Region " Public methods, delegate methods, constructors "

        ''' <summary>
        ''' Loads nothing from the schema source; it only sets the flags so later getters and Script
        ''' pass their CheckSchemaLoaded call.
        ''' </summary>
        Protected Overloads Overrides Function LoadSchema() As Boolean

            MyBase.mbolIsSchemaLoaded = True
            MyBase.mbolIsSchemaCurrent = True

        End Function
        ''' <summary>
        ''' For owner dbo, table Orders, constraint CK_Qty, text [Qty] &gt; 0 and checked false, the
        ''' output is ALTER TABLE [dbo].[Orders] WITH NOCHECK, then ADD CONSTRAINT [CK_Qty] CHECK
        ''' ([Qty] &gt; 0), then a second ALTER TABLE with NOCHECK CONSTRAINT [CK_Qty].
        ''' </summary>
        Public Overloads Overrides Function Script(ByVal scriptType As SQLScriptType) As String

            CheckSchemaLoaded()

            Dim sbScript As New StringBuilder(50)

            Select Case scriptType

                Case SQLScriptType.Create, SQLScriptType.Alter

                    sbScript.Append("ALTER TABLE [" & mstrTableOwner & "].[" & mstrTableName & "] ")

                    ' WITH NOCHECK makes T-SQL add the constraint without validating rows that
                    ' already exist; it is written only when the constraint is unchecked.
                    If mbolChecked Then
                    Else
                        sbScript.Append("WITH NOCHECK ")
                    End If

                    sbScript.Append(Environment.NewLine & "   ADD CONSTRAINT [" & mstrConstraintName & "] CHECK ")

                    ' T-SQL requires NOT FOR REPLICATION between the CHECK keyword and the
                    ' parenthesised expression, which is why it is written here.
                    If mbolExcludeFromReplication Then
                        sbScript.Append("NOT FOR REPLICATION ")
                    End If

                    sbScript.Append("(" & mstrText & ")" & Environment.NewLine)

                    ' Adding a constraint WITH NOCHECK still leaves it enabled, so this second
                    ' statement disables it to match the unchecked state.
                    If Not mbolChecked Then
                        sbScript.Append(Environment.NewLine & "ALTER TABLE [" & mstrTableOwner & "].[" & mstrTableName & "] " & Environment.NewLine & _
                            vbTab & "NOCHECK CONSTRAINT [" & mstrConstraintName & "]" & Environment.NewLine)
                    End If

                Case SQLScriptType.Drop

                    sbScript.Append("ALTER TABLE [" & mstrTableOwner & "].[" & mstrTableName & "] " & Environment.NewLine & _
                        vbTab & "DROP CONSTRAINT [" & mstrConstraintName & "]" & Environment.NewLine)

            End Select

            ' Any script type other than Create, Alter or Drop returns only this newline.
            sbScript.Append(Environment.NewLine)

            Return sbScript.ToString

        End Function

#End Region

    End Class

End Namespace
