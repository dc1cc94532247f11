' Represents one foreign-key relationship read from the schema source and scripts it as T-SQL.
' Scalar values such as names, owners and flags are filled through the property setters by
' SQLSchemaRelationList. The two column lists are built lazily: the first getter or Script call
' that reaches CheckSchemaLoaded runs LoadSchema, which creates both SQLSchemaColumnList objects
' from the SQL strings passed to the constructor. Script joins these values into an ALTER TABLE
' statement, and GetRelationshipDescription builds a one-line summary of a given relation.
Option Compare Text


Imports System.Text

Namespace Schema
Public Class SQLSchemaRelation
	Inherits SQLSchemaObjectBase

	'------------------------------------------------------------------
	'  DECLARATIONS
	'------------------------------------------------------------------

	'----------
	' PROTECTED
	Protected mintID As Integer
	''' <summary>
	''' Columns of the referencing table, built by LoadSchema from
	''' mstrSchemaRelationColumnReferencingSQL; Nothing until a getter triggers the load.
	''' </summary>
	Protected mColumnReferencingList As SQLSchemaColumnList
	Protected mColumnReferencedList As SQLSchemaColumnList
	''' <summary>
	''' Queries for the two column lists, kept from the constructor and run only when LoadSchema
	''' builds the lists.
	''' </summary>
	Protected mstrSchemaRelationColumnReferencingSQL As String
	Protected mstrSchemaRelationColumnReferencedSQL As String
	Protected mbolChecked As Boolean
	Protected mbolClustered As Boolean
	Protected mbolExcludeReplication As Boolean
	Protected mintFillFactor As Integer
	Protected mstrName As String
	Protected mstrReferencedKey As String
	Protected mstrObjectOwner As String
	Protected mstrObjectName As String
	Protected mstrReferencedTableOwner As String
	Protected mstrReferencedTableName As String

	Protected mbolIsUpdateCascade As Boolean
	Protected mbolIsDeleteCascade As Boolean

	'------------------------------------------------------------------
	'  METHODS
	'------------------------------------------------------------------

	Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
				   ByVal pstrRelationColumnSQL As String, _
				   ByVal pstrRelationColumnReferencedSQL As String)

		' Only stores the connection and the two column queries; nothing is read until a getter or
		' Script calls CheckSchemaLoaded.
		mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
		mstrSchemaRelationColumnReferencingSQL = pstrRelationColumnSQL
		mstrSchemaRelationColumnReferencedSQL = pstrRelationColumnReferencedSQL

	End Sub

	'------------------------------------------------------------------
	'  PROPERTIES
	'------------------------------------------------------------------

	Public Property ID() As Integer
		Get
			' Getters load the column lists first, but the scalar value itself comes from the
			' setter, since LoadSchema does not read it.
			Call CheckSchemaLoaded()
			Return mintID
		End Get
		Set(ByVal Value As Integer)
			mintID = Value
		End Set
	End Property

	Public ReadOnly Property Columns() As SQLSchemaColumnList
		Get
			Call CheckSchemaLoaded()
			Return mColumnReferencingList
		End Get
	End Property

	Public ReadOnly Property ColumnsReferenced() As SQLSchemaColumnList
		Get
			Call CheckSchemaLoaded()
			Return mColumnReferencedList
		End Get
	End Property

	Public Property IsChecked() As Boolean
		Get
			Call CheckSchemaLoaded()
			Return mbolChecked
		End Get
		Set(ByVal Value As Boolean)
			mbolChecked = Value
		End Set
	End Property

	Public Property IsClustered() As Boolean
		Get
			Call CheckSchemaLoaded()
			Return mbolClustered
		End Get
		Set(ByVal Value As Boolean)
			mbolClustered = Value
		End Set
	End Property

	Public Property IsExcludedFromReplication() As Boolean
		Get
			Call CheckSchemaLoaded()
			Return mbolExcludeReplication
		End Get
		Set(ByVal Value As Boolean)
			mbolExcludeReplication = Value
		End Set
	End Property

	Public Property FillFactor() As Integer
		Get
			Call CheckSchemaLoaded()
			Return mintFillFactor
		End Get
		Set(ByVal Value As Integer)
			mintFillFactor = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrName
		End Get
		Set(ByVal Value As String)
			mstrName = Value
		End Set
	End Property

	Public Property TableName() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrObjectName
		End Get
		Set(ByVal Value As String)
			mstrObjectName = Value
		End Set
	End Property

	Public Property TableOwner() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrObjectOwner
		End Get
		Set(ByVal Value As String)
			mstrObjectOwner = Value
		End Set
	End Property

	Public Property ReferencedKeyName() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrReferencedKey
		End Get
		Set(ByVal Value As String)
			mstrReferencedKey = Value
		End Set
	End Property

	Public Property ReferencedTableName() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrReferencedTableName
		End Get
		Set(ByVal Value As String)
			mstrReferencedTableName = Value
		End Set
	End Property

	Public Property ReferencedTableOwner() As String
		Get
			Call CheckSchemaLoaded()
			Return mstrReferencedTableOwner
		End Get
		Set(ByVal Value As String)
			mstrReferencedTableOwner = Value
		End Set
	End Property

	''' <summary>
	''' Unlike the other getters, the cascade flags do not call CheckSchemaLoaded, so reading them
	''' never triggers a load.
	''' </summary>
	Public Property IsUpdateCascade() As Boolean
		Get
			Return mbolIsUpdateCascade
		End Get
		Set(ByVal Value As Boolean)
			mbolIsUpdateCascade = Value
		End Set
	End Property

	Public Property IsDeleteCascade() As Boolean
		Get
			Return mbolIsDeleteCascade
		End Get
		Set(ByVal Value As Boolean)
			mbolIsDeleteCascade = Value
		End Set
	End Property

	'------------------------------------------------------------------
	' Class Methods
	'------------------------------------------------------------------

	Protected Overrides Function LoadSchema() As Boolean

		' Each list gets its own SQL; setting both flags afterwards stops CheckSchemaLoaded from
		' rebuilding the lists until ResetSchema clears them.
		mColumnReferencingList = New SQLSchemaColumnList(mstrSchemaSourceConnectionString, mstrSchemaRelationColumnReferencingSQL)
		mColumnReferencedList = New SQLSchemaColumnList(mstrSchemaSourceConnectionString, mstrSchemaRelationColumnReferencedSQL)
		mbolIsSchemaLoaded = True
		mbolIsSchemaCurrent = True

	End Function

	''' <summary>
	''' Alter and Create produce the same ADD CONSTRAINT text, Drop produces DROP CONSTRAINT, and
	''' any other type leaves only the ALTER TABLE prefix; two new lines are appended in every case.
	''' </summary>
	Public Overloads Function Script(ByVal scriptType As SQLScriptType, ByVal checkType As SQLSchemaRelationCheckType) As String

		Call CheckSchemaLoaded()

		Dim strScript As New StringBuilder(50)
		Dim objColumn As SQLSchemaColumn
		Dim bolDoNotCheck As Boolean

		strScript.Append("ALTER TABLE [" & mstrObjectOwner & "].[" & mstrObjectName & "] ")

		Select Case scriptType
			Case SQLScriptType.Alter, SQLScriptType.Create
				' Determine whether to include the 
				' WITH NOCHECK part of the script
				If checkType = SQLSchemaRelationCheckType.UseLogic Then
					If mbolChecked Then
						bolDoNotCheck = False
					Else
						bolDoNotCheck = True
					End If
				ElseIf checkType = SQLSchemaRelationCheckType.IgnoreDataIntegrityOnCreate Then
					bolDoNotCheck = True
				ElseIf checkType = SQLSchemaRelationCheckType.CheckDataIntegrityOnCreate Then
					bolDoNotCheck = False
				Else
					MsgBox("Logic Error: Unknown checkType", MsgBoxStyle.Exclamation)
					bolDoNotCheck = True
				End If
				If bolDoNotCheck Then
					strScript.Append("WITH NOCHECK ")
				End If
				strScript.Append("ADD CONSTRAINT " & Environment.NewLine & _
				vbTab & "[" & mstrName & "] FOREIGN KEY" & Environment.NewLine & _
				vbTab & "(" & Environment.NewLine)
				For Each objColumn In mColumnReferencingList
					strScript.Append(vbTab & "[" & objColumn.Name & "]," & Environment.NewLine)
				Next
				' remove the trailing ",<New Line>" from the last column
				strScript.Remove(strScript.Length - 1 - Environment.NewLine.Length, 1 + Environment.NewLine.Length)
				strScript.Append(Environment.NewLine & _
				vbTab & ") REFERENCES [" & mstrReferencedTableOwner & "].[" & mstrReferencedTableName & "]" & Environment.NewLine & _
				vbTab & "(" & Environment.NewLine)
				For Each objColumn In mColumnReferencedList
					strScript.Append(vbTab & "[" & objColumn.Name & "]," & Environment.NewLine)
				Next
				' remove the trailing ",<NewLine>" from the last column
				strScript.Remove(strScript.Length - 1 - Environment.NewLine.Length, 1 + Environment.NewLine.Length)
				strScript.Append(Environment.NewLine & _
								 vbTab & ")" & Environment.NewLine)
				If mbolIsUpdateCascade = True Then
					strScript.Append(vbTab & "ON UPDATE CASCADE" & Environment.NewLine)
				End If
				If mbolIsDeleteCascade = True Then
					strScript.Append(vbTab & "ON DELETE CASCADE" & Environment.NewLine)
				End If
				If mbolExcludeReplication Then
					strScript.Append(vbTab & "NOT FOR REPLICATION" & Environment.NewLine)
				End If
				' An unchecked constraint is also disabled after creation by a second ALTER TABLE
				' ... NOCHECK CONSTRAINT statement, whatever checkType chose for the creation
				' itself.
				If Not mbolChecked Then
					' Build a new script after the check script to  turn off the check constraint

					strScript.Append("ALTER TABLE [" & mstrObjectOwner & "].[" & mstrObjectName & "] " & Environment.NewLine & _
					vbTab & "NOCHECK CONSTRAINT [" & mstrName & "]" & Environment.NewLine)
				End If

			Case SQLScriptType.Drop
				strScript.Append(Environment.NewLine & _
								 vbTab & "DROP CONSTRAINT [" & mstrName & "]" & Environment.NewLine)
		End Select
		strScript.Append(Environment.NewLine & Environment.NewLine)
		Return strScript.ToString

	End Function

	''' <summary>
	''' The single-argument override, reached through the base class, always applies UseLogic.
	''' </summary>
	Public Overrides Function Script(ByVal scriptType As SQLScriptType) As String

		Return Script(scriptType, SQLSchemaRelationCheckType.UseLogic)

	End Function

	''' <summary>
	''' Describes the relation passed in, not this instance; for example FK_X on Orders(CustID)
	''' referencing Customers(ID) gives "Relationship [FK_X]: Orders(CustID)--&gt;Customers(ID)".
	''' </summary>
	Public Function GetRelationshipDescription(ByVal relation As SQLSchemaRelation) As String

		Dim strDescription As String
		Dim objColumn As SQLSchemaColumn

		strDescription = "Relationship [" & relation.Name & "]: "

		strDescription &= relation.TableName & "("
		For Each objColumn In relation.Columns
			strDescription &= objColumn.Name & ","
		Next
		' Drops the trailing comma left by the loop, using the base Left, which returns
		' String.Empty for lengths below 1.
		strDescription = Left(strDescription, Len(strDescription) - 1)

		strDescription &= ")-->"

		strDescription &= relation.ReferencedTableName & "("
		For Each objColumn In relation.ColumnsReferenced
			strDescription &= objColumn.Name & ","
		Next
		strDescription = Left(strDescription, Len(strDescription) - 1)
		strDescription &= ")"


		Return strDescription

	End Function

End Class
End Namespace
