' Loads and holds SQLSchemaRelation objects for all relationships, or for those of one table, and
' optionally one column, in the parent or child direction. Construction only records the
' connection, relation type and filters; the indexers, Count and enumeration call
' CheckSchemaLoaded, which runs LoadSchema to query the schema source, fill each relation's scalar
' properties from its reader row and give it two column queries built from the constants. Each
' relation then loads its own columns only when they are first read.
Option Compare Text


Namespace Schema
Public Class SQLSchemaRelationList
	Inherits SQLSchemaObjectBase
	Implements IEnumerable

	'------------------------------------------------------------------
	' CONSTANTS
	'------------------------------------------------------------------
	Public Const RELATION_COLUMNS_SQL_REFERENCING As String = "SELECT * FROM [qrySchemaRelationColumnListReferencing] WHERE [RelationName] = '{0}'"
	''' <summary>
	''' Both constants take the relation name as {0}, with single quotes doubled by LoadSchema, to
	''' build each relation's referencing and referenced column queries.
	''' </summary>
	Public Const RELATION_COLUMNS_SQL_REFERENCED As String = "SELECT * FROM [qrySchemaRelationColumnListReferenced] WHERE [RelationName] = '{0}'"

	'------------------------------------------------------------------
	' DECLARATIONS
	'------------------------------------------------------------------
	Protected mrelationType As SQLSchemaRelationType
	''' <summary>
	''' Relations read by LoadSchema in reader order; cleared at the start of each load so a reload
	''' after ResetSchema does not duplicate entries.
	''' </summary>
	Protected maylRelation As New ArrayList
	Protected mstrTableName As String
	Protected mstrColumnName As String

	'------------------------------------------------------------------
	' METHODS
	'------------------------------------------------------------------
	Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
				   ByVal prelationType As SQLSchemaRelationType)
		ConstructorInternal(pstrSchemaSourceConnectionString, prelationType)
	End Sub

	Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
				   ByVal prelationType As SQLSchemaRelationType, ByVal pstrTableName As String)
		' The filters are stored before ConstructorInternal; they matter only for ParentRelations
		' and ChildRelations, since the AllRelations query ignores them.
		mstrTableName = pstrTableName
		ConstructorInternal(pstrSchemaSourceConnectionString, prelationType)
	End Sub

	Public Sub New(ByVal pstrSchemaSourceConnectionString As String, _
				   ByVal prelationType As SQLSchemaRelationType, _
				   ByVal pstrTableName As String, ByVal pstrColumnName As String)
		mstrTableName = pstrTableName
		mstrColumnName = pstrColumnName
		ConstructorInternal(pstrSchemaSourceConnectionString, prelationType)
	End Sub


	Protected Sub ConstructorInternal(ByVal pstrSchemaSourceConnectionString As String, _
									  ByVal prelationType As SQLSchemaRelationType)
		mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
		mrelationType = prelationType
	End Sub
	'------------------------------------------------------------------
	' PROPERTIES
	'------------------------------------------------------------------

	Default Public ReadOnly Property Item(ByVal pstrRelationName As String) As SQLSchemaRelation
		Get
			Dim objRelation As SQLSchemaRelation

			Call CheckSchemaLoaded()
			For Each objRelation In maylRelation
				' With Option Compare Text this match is case-insensitive; the first matching
				' relation wins, and Nothing is returned when none matches.
				If objRelation.Name = pstrRelationName Then
					Return objRelation
				End If
			Next

			Return Nothing

		End Get
	End Property

	Default Public ReadOnly Property Item(ByVal index As Integer) As SQLSchemaRelation
		Get
			Call CheckSchemaLoaded()
			Return maylRelation.Item(index)
		End Get
	End Property

	''' <summary>
	''' Changing TableName or ColumnName after a load does not reload; ResetSchema must be called
	''' for LoadSchema to use the new filter.
	''' </summary>
	Public Property TableName() As String
		Get
			Return mstrTableName
		End Get
		Set(ByVal Value As String)
			mstrTableName = Value
		End Set
	End Property

	Public Property ColumnName() As String
		Get
			Return mstrColumnName
		End Get
		Set(ByVal Value As String)
			mstrColumnName = Value
		End Set
	End Property

	Public ReadOnly Property Count() As Integer
		Get
			Call CheckSchemaLoaded()
			Return maylRelation.Count
		End Get
	End Property


	'------------------------------------------------------------------
	' Class Methods
	'------------------------------------------------------------------
	Protected Overrides Function LoadSchema() As Boolean
		Dim myDataReader As OleDb.OleDbDataReader
		Dim objRelation As SQLSchemaRelation
		Dim strSQL As New System.Text.StringBuilder(50)

		maylRelation.Clear()

		Select Case mrelationType
			Case SQLSchemaRelationType.AllRelations
				strSQL.Append("SELECT * FROM [qrySchemaRelationList] ")

			Case SQLSchemaRelationType.ParentRelations
				strSQL.Append("SELECT * FROM [schemaKeys] WHERE [ReferencedTableName]='" & Replace(mstrTableName, "'", "''") & "' ")
				' A Nothing column name compares equal to String.Empty in Visual Basic, so no
				' column filter is added in that case.
				If mstrColumnName <> String.Empty Then
					strSQL.Append("AND [ReferencedColumn] = '" & Replace(mstrColumnName, "'", "''") & "' ")
				End If

			Case SQLSchemaRelationType.ChildRelations
				strSQL.Append("SELECT * FROM [schemaKeys] WHERE [ObjectName]='" & Replace(mstrTableName, "'", "''") & "' ")
				If mstrColumnName <> String.Empty Then
					strSQL.Append("AND [KeyColumn] = '" & Replace(mstrColumnName, "'", "''") & "' ")
				End If
		End Select

		' The reader is opened with CommandBehavior.CloseConnection, so closing it in the Finally
		' block also closes its connection.
		myDataReader = GetSchemaDataReader(strSQL.ToString)
		Try
		Do While myDataReader.Read

			objRelation = New SQLSchemaRelation(mstrSchemaSourceConnectionString, _
												String.Format(RELATION_COLUMNS_SQL_REFERENCING, Replace(Convert.ToString(myDataReader("Name")), "'", "''")), _
												String.Format(RELATION_COLUMNS_SQL_REFERENCED, Replace(Convert.ToString(myDataReader("Name")), "'", "''")))
			' Values set here go through the relation's setters, so they are present without the
			' relation loading; only its column lists are fetched later.
			objRelation.IsChecked = Convert.ToBoolean(myDataReader("Checked"))
			objRelation.IsClustered = Convert.ToBoolean(myDataReader("Clustered"))
			objRelation.IsExcludedFromReplication = Convert.ToBoolean(myDataReader("ExcludeReplication"))
			objRelation.FillFactor = Convert.ToInt32(myDataReader("FillFactor"))
			objRelation.ID = Convert.ToInt32(myDataReader("ID"))
			objRelation.Name = Convert.ToString(myDataReader("Name"))
			objRelation.TableName = Convert.ToString(myDataReader("ObjectName"))
			objRelation.TableOwner = Convert.ToString(myDataReader("ObjectOwner"))
			objRelation.ReferencedKeyName = Convert.ToString(myDataReader("ReferencedKey"))
			objRelation.ReferencedTableName = Convert.ToString(myDataReader("ReferencedTableName"))
			objRelation.ReferencedTableOwner = Convert.ToString(myDataReader("ReferencedTableOwner"))

			objRelation.IsUpdateCascade = Convert.ToBoolean(myDataReader("IsUpdateCascade"))
			objRelation.IsDeleteCascade = Convert.ToBoolean(myDataReader("IsDeleteCascade"))

			maylRelation.Add(objRelation)
		Loop

		Finally
		myDataReader.Close()
		End Try
		' The flags are set after the loop, so an exception while reading leaves the list marked
		' unloaded and the next access calls LoadSchema again.
		mbolIsSchemaLoaded = True
		mbolIsSchemaCurrent = True

	End Function

	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		Call CheckSchemaLoaded()
		Return maylRelation.GetEnumerator

	End Function

End Class
End Namespace
