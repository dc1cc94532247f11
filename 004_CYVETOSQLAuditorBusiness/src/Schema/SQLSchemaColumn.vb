' Represents one table column and turns it into T-SQL ALTER TABLE text for adding, altering or
' dropping that column. SQLSchemaColumnList fills the fields through the property setters, which
' never call CheckSchemaLoaded. Every getter except ParentTable, and Script itself, call
' CheckSchemaLoaded first. LoadSchema builds the column's index, constraint, relation and default
' lists from the shared connection string plus the table and column names, then marks the base
' flags loaded and current. Script reads the fields directly, and for a non-empty Collation it
' reaches through ParentTable to the database collation.
Option Compare Text
Option Strict On
Option Explicit On

#Region " Imports "

Imports CYVETO.SQLAuditor.Common.Utilities
Imports System.Windows.Forms

#End Region

Namespace Schema

    ''' <summary>
    ''' Takes the connection string, source name and the loaded and current flags from
    ''' SQLSchemaObjectBase and overrides its LoadSchema and Script.
    ''' </summary>
    Public Class SQLSchemaColumn
        Inherits SQLSchemaObjectBase

#Region " Private Variables "

        ''' <summary>
        ''' Script reads this only to compare the column collation with
        ''' ParentTable.ParentDatabase.Collation; it stays Nothing unless a caller sets it.
        ''' </summary>
        Protected mParentTable As SQLSchemaTable
        ''' <summary>
        ''' These five lists stay Nothing until LoadSchema creates them, and their getters call
        ''' CheckSchemaLoaded before handing them out.
        ''' </summary>
        Protected mIndexList As SQLSchemaIndexList
        Protected mConstraintList As SQLSchemaConstraintList
        Protected mRelationChildList As SQLSchemaRelationList
        Protected mRelationParentList As SQLSchemaRelationList
        Protected mDefaultList As SQLSchemaDefaultList
        Protected mstrTableNameOwner As String
        Protected mbolAllow_Nulls As Boolean
        Protected mstrCollation As String
        Protected mstrDatatype As String
        ''' <summary>
        ''' Starts as None, and only the DefaultType setter changes it; Script never reads it.
        ''' </summary>
        Protected mDefaultType As SQLSchemaDefaultType = SQLSchemaDefaultType.None
        Protected mstrDefaultOwner As String
        ''' <summary>
        ''' Holds the inline default expression; Script writes a DEFAULT clause only for Create and
        ''' only when this is neither Nothing nor empty, because VB string comparison treats Nothing
        ''' as empty.
        ''' </summary>
        Protected mstrDefaultValue As String
        Protected mstrDefaultName As String
        Protected mstrDescription As String
        Protected mstrFormula As String
        ''' <summary>
        ''' The seed and increment below are scripted only when this flag is set and only for
        ''' Create.
        ''' </summary>
        Protected mbolIdentity As Boolean
        Protected mintIdentity_Increment As Int32
        Protected mintIdentity_Seed As Int32
        Protected mbolIs_RowGUID As Boolean
        Protected mbolKey As Boolean
        ''' <summary>
        ''' For the binary and character types, a length of 0 is scripted as (MAX).
        ''' </summary>
        Protected mintLength As Int32
        Protected mstrName As String
        Protected mstrObjectName As String
        ''' <summary>
        ''' Starts as dbo, so the ALTER TABLE header still names an owner when ObjectOwner is never
        ''' set.
        ''' </summary>
        Protected mstrObjectOwner As String = "dbo"
        Protected mstrObjectType As String
        ''' <summary>
        ''' Used for decimal, numeric and float; for float a zero precision writes no size suffix at
        ''' all.
        ''' </summary>
        Protected mintPrecision As Int32
        Protected mstrRule As String
        Protected mstrRule_Owner As String
        Protected mintScale As Int32
        ''' <summary>
        ''' The column list loader stores 1 here when the source row has no Order value.
        ''' </summary>
        Protected mintColumnOrder As Int32

#End Region

#Region " Methods and Constructors  "

        ''' <summary>
        ''' The base connection string set here is the one LoadSchema passes to each child list it
        ''' builds.
        ''' </summary>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)
            MyBase.mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            MyBase.mstrSchemaSourceSQL = "schemaColumns"
        End Sub

#End Region

#Region " Public properties "

        Public Property ParentTable() As SQLSchemaTable
            Get
                Return mParentTable
            End Get
            Set(ByVal value As SQLSchemaTable)
                mParentTable = value
            End Set
        End Property


        ''' <summary>
        ''' This getter and the four list getters after it return Nothing unless LoadSchema has
        ''' already run.
        ''' </summary>
        Public ReadOnly Property Indexes() As SQLSchemaIndexList
            Get
                CheckSchemaLoaded()
                Return mIndexList
            End Get
        End Property

        Public ReadOnly Property Constraints() As SQLSchemaConstraintList
            Get
                CheckSchemaLoaded()
                Return mConstraintList
            End Get
        End Property

        Public ReadOnly Property ChildRelations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return mRelationChildList
            End Get
        End Property

        Public ReadOnly Property ParentRelations() As SQLSchemaRelationList
            Get
                CheckSchemaLoaded()
                Return mRelationParentList
            End Get
        End Property

        Public ReadOnly Property Defaults() As SQLSchemaDefaultList
            Get
                CheckSchemaLoaded()
                Return mDefaultList
            End Get
        End Property

        ''' <summary>
        ''' The getter checks the schema state before returning the value, but the setter only
        ''' stores it, so the list loader can fill the field without that check.
        ''' </summary>
        Public Property IsAllow_Nulls() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolAllow_Nulls
            End Get
            Set(ByVal Value As Boolean)
                Me.mbolAllow_Nulls = Value
            End Set
        End Property

        Public Property Collation() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrCollation
            End Get
            Set(ByVal Value As String)
                Me.mstrCollation = Value
            End Set
        End Property

        Public Property Datatype() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrDatatype
            End Get
            Set(ByVal Value As String)
                Me.mstrDatatype = Value
            End Set
        End Property

        Public Property DefaultType() As SQLSchemaDefaultType
            Get
                Me.CheckSchemaLoaded()
                Return mDefaultType
            End Get
            Set(ByVal Value As SQLSchemaDefaultType)
                Me.mDefaultType = Value
            End Set
        End Property

        Public Property DefaultOwner() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrDefaultOwner
            End Get
            Set(ByVal Value As String)
                Me.mstrDefaultOwner = Value
            End Set
        End Property

        Public Property DefaultValue() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrDefaultValue
            End Get
            Set(ByVal Value As String)
                Me.mstrDefaultValue = Value
            End Set
        End Property

        Public Property DefaultName() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrDefaultName
            End Get
            Set(ByVal Value As String)
                Me.mstrDefaultName = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrDescription
            End Get
            Set(ByVal Value As String)
                Me.mstrDescription = Value
            End Set
        End Property

        Public Property Formula() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrFormula
            End Get
            Set(ByVal Value As String)
                Me.mstrFormula = Value
            End Set
        End Property

        Public Property IsIdentity() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolIdentity
            End Get
            Set(ByVal Value As Boolean)
                Me.mbolIdentity = Value
            End Set
        End Property

        Public Property Identity_Increment() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintIdentity_Increment
            End Get
            Set(ByVal Value As Int32)
                Me.mintIdentity_Increment = Value
            End Set
        End Property

        Public Property Identity_Seed() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintIdentity_Seed
            End Get
            Set(ByVal Value As Int32)
                Me.mintIdentity_Seed = Value
            End Set
        End Property

        Public Property Is_RowGUID() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolIs_RowGUID
            End Get
            Set(ByVal Value As Boolean)
                Me.mbolIs_RowGUID = Value
            End Set
        End Property

        Public Property IsKey() As Boolean
            Get
                Me.CheckSchemaLoaded()
                Return mbolKey
            End Get
            Set(ByVal Value As Boolean)
                Me.mbolKey = Value
            End Set
        End Property

        Public Property Length() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintLength
            End Get
            Set(ByVal Value As Int32)
                Me.mintLength = Value
            End Set
        End Property

        ''' <summary>
        ''' LoadSchema keys the index, relation and default lists on this value, so it must hold the
        ''' column name before LoadSchema runs.
        ''' </summary>
        Public Property Name() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrName
            End Get
            Set(ByVal Value As String)
                Me.mstrName = Value
            End Set
        End Property

        ''' <summary>
        ''' Used as the table name both by LoadSchema for all five child lists and by the ALTER
        ''' TABLE header in Script.
        ''' </summary>
        Public Property ObjectName() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrObjectName
            End Get
            Set(ByVal Value As String)
                Me.mstrObjectName = Value
            End Set
        End Property

        Public Property ObjectOwner() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrObjectOwner
            End Get
            Set(ByVal Value As String)
                Me.mstrObjectOwner = Value
            End Set
        End Property

        Public Property ObjectType() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrObjectType
            End Get
            Set(ByVal Value As String)
                Me.mstrObjectType = Value
            End Set
        End Property

        Public Property Precision() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintPrecision
            End Get
            Set(ByVal Value As Int32)
                Me.mintPrecision = Value
            End Set
        End Property

        Public Property Rule() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrRule
            End Get
            Set(ByVal Value As String)
                Me.mstrRule = Value
            End Set
        End Property

        Public Property Rule_Owner() As String
            Get
                Me.CheckSchemaLoaded()
                Return mstrRule_Owner
            End Get
            Set(ByVal Value As String)
                Me.mstrRule_Owner = Value
            End Set
        End Property

        Public Property Scale() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintScale
            End Get
            Set(ByVal Value As Int32)
                Me.mintScale = Value
            End Set
        End Property

        Public Property ColumnOrder() As Int32
            Get
                Me.CheckSchemaLoaded()
                Return mintColumnOrder
            End Get
            Set(ByVal Value As Int32)
                Me.mintColumnOrder = Value
            End Set
        End Property

#End Region

#Region " Public methods "

        ''' <summary>
        ''' Builds the child lists from fields that are already set. The constraint list is filtered
        ''' by table only, while the index, relation and default lists are filtered by table and
        ''' column. The method then sets the base flags, and it runs no query of its own.
        ''' </summary>
        Protected Overloads Overrides Function LoadSchema() As Boolean

            mIndexList = New SQLSchemaIndexList(MyBase.mstrSchemaSourceConnectionString, mstrObjectName, mstrName)
            mConstraintList = New SQLSchemaConstraintList(MyBase.mstrSchemaSourceConnectionString, mstrObjectName)
            mRelationChildList = New SQLSchemaRelationList(MyBase.mstrSchemaSourceConnectionString, SQLSchemaRelationType.ChildRelations, mstrObjectName, mstrName)
            mRelationParentList = New SQLSchemaRelationList(MyBase.mstrSchemaSourceConnectionString, SQLSchemaRelationType.ParentRelations, mstrObjectName, mstrName)
            mDefaultList = New SQLSchemaDefaultList(MyBase.mstrSchemaSourceConnectionString, mstrObjectName, mstrName)

            MyBase.mbolIsSchemaLoaded = True
            MyBase.mbolIsSchemaCurrent = True

        End Function

        Public Overloads Overrides Function Script(ByVal scriptType As SQLScriptType) As String

            Dim strScript As SQLScript

            CheckSchemaLoaded()

            ' The header is shared by every script type; Create follows it with ADD, Alter with
            ' ALTER COLUMN, and Drop with DROP COLUMN.
            strScript = New SQLScript
            'Build common header        
            strScript.Append("ALTER TABLE [" & mstrObjectOwner & "].[" & mstrObjectName & "]" & Environment.NewLine)

            'Build specific sections
            Select Case scriptType

                Case SQLScriptType.Create, SQLScriptType.Alter

                    If scriptType = SQLScriptType.Create Then
                        strScript.Append(vbTab & "ADD")
                    Else
                        If scriptType = SQLScriptType.Alter Then
                            strScript.Append(vbTab & "ALTER COLUMN")
                        End If
                    End If

                    'Script new column
                    strScript.Append(" [" & mstrName & "] " & mstrDatatype)

                    Select Case mstrDatatype.ToLower          'This is important so don't miss any columns
                        ' Precision 10 and scale 2 give decimal(10, 2); with scale 0 the output is
                        ' decimal(10), because the scale is left out.
                        Case "decimal", "numeric"
                            strScript.Append("(" & mintPrecision)
                            If mintScale <> 0 Then
                                strScript.Append(", " & mintScale)
                            End If
                            strScript.Append(")")

                        ' A precision of 53 gives float(53); a precision of 0 leaves plain float.
                        Case "float"
                            If mintPrecision <> 0 Then
                                strScript.Append("(" & mintPrecision & ")")
                            End If

                        ' A length of 50 gives varchar(50), and a length of 0 gives varchar(MAX).
                        Case "binary", "varbinary", "char", "nchar", "varchar", "nvarchar"
                            'Fixed to deal with varchar(max)
                            If mintLength = 0 Then
                                strScript.Append("(MAX)")
                            Else
                                strScript.Append("(" & mintLength & ")")
                            End If

                        ' A scale of 7 gives datetime2(7); a scale of 0 is still written, as (0).
                        Case "datetime2", "time", "datetimeoffset"
                            ' Fractional seconds precision is held in the scale.
                            strScript.Append("(" & mintScale & ")")

                        ' These types take no size arguments, so nothing is appended after the
                        ' type name.
                        Case "smallint", "tinyint", "int", "bigint", "bit", "money", "smallmoney", "datetime", "smalldatetime", "ntext", "text", "image", "timestamp", "uniqueidentifier", "sql_variant", "sysname", "real"
                            'No length properties available, do nothing
                        Case Else
                            ' After the warning the script carries on with the bare type name and
                            ' no size suffix.
                            MessageBox.Show("Unexpected data type: " & mstrDatatype, Application.ProductName & " " & New Version(Application.ProductVersion).ToString(2), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Select

                    ' Separates the type from the COLLATE, NULL or NOT NULL text that follows.
                    strScript.Append(" ")

                    ' COLLATE goes right after the type and before NULL or NOT NULL. It
                    ' dereferences ParentTable.ParentDatabase, so ParentTable must be set whenever
                    ' Collation is not empty.
                    If Not mstrCollation = String.Empty Then
                        ' If the column's collation equals the database collation, GetCollation
                        ' returns an empty string and only the space is added.
                        strScript.Append(GetCollation(mParentTable.ParentDatabase.Collation, mstrCollation) & " ")
                    End If

                    ' Both Create and Alter state nullability explicitly, so an Alter can switch a
                    ' column between NULL and NOT NULL.
                    If mbolAllow_Nulls Then
                        strScript.Append("NULL ")
                    Else
                        strScript.Append("NOT NULL ")
                    End If

                    ' Identity and default clauses are written only for ADD, because T-SQL ALTER
                    ' COLUMN accepts neither.
                    If scriptType = SQLScriptType.Create Then

                        If mbolIdentity Then
                            ' A seed of 1 and an increment of 1 give IDENTITY (1, 1).
                            strScript.Append("IDENTITY (" & mintIdentity_Seed & ", " & mintIdentity_Increment & ") ")
                        End If

                        If mstrDefaultValue <> String.Empty Then
                            strScript.Append(Environment.NewLine & vbTab & vbTab)
                            ' With a default name, the default becomes a named constraint; without
                            ' one, the server picks the name.
                            If mstrDefaultName <> String.Empty Then
                                strScript.Append("CONSTRAINT [" & mstrDefaultName & "] ")
                            End If

                            strScript.Append("DEFAULT " & mstrDefaultValue & " ")

                            ' In T-SQL, WITH VALUES makes ADD store the default in rows that
                            ' already exist; here it is added only for NOT NULL columns.
                            If mbolAllow_Nulls = False Then
                                strScript.Append("WITH VALUES ")
                            End If
                        End If

                    End If

                    ' ROWGUIDCOL is written for Create only, because T-SQL ALTER COLUMN does not
                    ' accept it. A standard column carries no Is_RowGUID flag, so a uniqueidentifier
                    ' whose name holds rowguid also qualifies; under Option Compare Text both the
                    ' Like and the "=" match regardless of case.
                    If scriptType = SQLScriptType.Create AndAlso (mbolIs_RowGUID OrElse (mstrName Like "*rowguid*" And mstrDatatype = "uniqueidentifier")) Then
                        strScript.Append(Environment.NewLine & vbTab & vbTab & "ROWGUIDCOL ")
                    End If

                ' Drop needs only the column name; the type, nullability and default fields are
                ' ignored.
                Case SQLScriptType.Drop

                    strScript.Append(vbTab & "DROP COLUMN [" & mstrName & "]")

            End Select

            strScript.AppendNewLine(2)
            Return strScript.ToString

        End Function

        ''' <summary>
        ''' Returns an empty string when the two collations match and a COLLATE clause otherwise, so
        ''' the script names a collation only when it differs from the database's.
        ''' </summary>
        Private Function GetCollation(ByVal databaseCollation As String, ByVal currentCollation As String) As String

            ' The comparison ignores case, so Latin1_General_CI_AS against latin1_general_ci_as
            ' returns an empty string, while any other name returns COLLATE followed by that name.
            If String.Compare(databaseCollation, currentCollation, True) = 0 Then
                Return String.Empty
            Else
                Return "COLLATE " & currentCollation
            End If

        End Function

#End Region

    End Class

End Namespace
