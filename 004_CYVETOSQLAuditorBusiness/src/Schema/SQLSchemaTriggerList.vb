Option Compare Text

Imports System
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Data.OleDb


Namespace Schema


    '''<summary>
    '''A collection of SQLScriptTrigger objects in this list
    '''</summary>
    Public Class SQLSchemaTriggerList
        Inherits SQLSchemaObjectBase
        Implements IEnumerable


        'Collection of SQLScriptTrigger objects in this list
        Protected maylTrigger As New ArrayList


        '''<summary>
        ''' Gets the specified SQLScriptTrigger object
        '''</summary>
        Default Public ReadOnly Property Item(ByVal pstrTriggerName As String) As SQLSchemaTrigger

            Get

                ' Matching ignores case under Option Compare Text. Returns Nothing when no trigger
                ' has that name.
                Dim trg As SQLSchemaTrigger
                CheckSchemaLoaded()
                For Each trg In maylTrigger
                    If trg.Name = pstrTriggerName Then Return trg
                Next

                Return Nothing

            End Get

        End Property


        '''<summary>
        '''Gets the specified SQLScriptTrigger object
        '''</summary>
        Default Public ReadOnly Property Item(ByVal pintDBIndex As Integer) As SQLSchemaTrigger

            Get

                CheckSchemaLoaded()

                ' Positions follow the TriggerName order of the last load. An index out of range
                ' throws.
                Return CType(maylTrigger(pintDBIndex), SQLSchemaTrigger)

            End Get

        End Property


        '''<summary>
        '''Gets the number of SQLScriptTrigger objects in this list
        '''</summary>
        Public ReadOnly Property Count() As Integer

            Get

                CheckSchemaLoaded()

                Return maylTrigger.Count()

            End Get

        End Property

        '''<summary>
        '''Gets the schema from the local store
        '''</summary>
        '''<returns>
        '''true if the schema was successfully loaded
        '''</returns>
        Protected Overrides Function LoadSchema() As Boolean

            Dim rdr As OleDbDataReader
            Dim trg As SQLSchemaTrigger


            'Get the store
            rdr = GetSchemaDataReader("SELECT * FROM [schemaTriggers] ORDER BY [TriggerName]")
            Try

            ' Clearing before the read makes a reload replace the earlier triggers.
            maylTrigger.Clear()

            While (rdr.Read())

                trg = New SQLSchemaTrigger(mstrSchemaSourceConnectionString)

                ' Convert.ToString maps a null column to an empty string. Convert.ToBoolean and
                ' Convert.ToDateTime throw on a null column.
                trg.Name = Convert.ToString(rdr("TriggerName"))
                ' Owner must be set before the next line, which passes trg.Owner when taking the
                ' name out of the script.
                trg.Owner = Convert.ToString(rdr("TriggerOwner"))
                trg.NameInSQLScript = GetNameFromSQLScript(Convert.ToString(rdr("SQLScript")), DatabaseObjectType.Trigger, trg.Owner)
                trg.TriggerForObject = Convert.ToString(rdr("TriggerFor"))
                trg.TriggerForName = Convert.ToString(rdr("TriggerForName"))
                trg.TriggerForOwner = Convert.ToString(rdr("TriggerForOwner"))
                ' Insert, Update and Delete are independent flags, so one trigger can have several
                ' set.
                trg.IsInsert = Convert.ToBoolean(rdr("Insert"))
                trg.IsUpdate = Convert.ToBoolean(rdr("Update"))
                trg.IsDelete = Convert.ToBoolean(rdr("Delete"))
                trg.Type = Convert.ToString(rdr("Type"))
                trg.CreateDate = Convert.ToDateTime(rdr("CreateDate"))
                trg.SQLScript = Convert.ToString(rdr("SQLScript"))


                maylTrigger.Add(trg)

            End While

            Finally
            rdr.Close()
            End Try

            ' These flags are reached only after the reader has been read to the end and closed.
            mbolIsSchemaLoaded = True
            mbolIsSchemaCurrent = True

            Return True

        End Function


        '''<summary>
        '''Constructor
        '''</summary>
        '''<param name="pstrSchemaSourceConnectionString">Connection string of the local schema store.</param>
        Public Sub New(ByVal pstrSchemaSourceConnectionString As String)

            mstrSchemaSourceConnectionString = pstrSchemaSourceConnectionString
            mstrSchemaSourceSQL = "schemaTriggers"

        End Sub


#Region "IEnumerable Interface"

        '''<summary>
        '''Gets the enumerator for the list
        '''</summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator

            CheckSchemaLoaded()

            Return Me.maylTrigger.GetEnumerator()

        End Function

#End Region
    End Class


End Namespace
