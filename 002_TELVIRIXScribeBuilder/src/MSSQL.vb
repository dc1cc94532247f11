' Gives shared entry points that pass server, database and credential arguments unchanged to a
' SchemaQuery and return the DataSet it builds, plus a process-wide cancel flag. The five-argument
' overload calls the six-argument one with NeedTestSQLDMO set to True.
Option Strict On
Option Explicit On 

Imports System.Data
Imports System.Data.SqlClient

Public Class MSSQL
    ''' <summary>
    ''' Shared, so one value serves every caller in the process; BuildDataSet here neither reads nor
    ''' resets it.
    ''' </summary>
    Private Shared _hasCanceled As Boolean = False

#Region "Data Set Function"

    Public Overloads Shared Function BuildDataSet(ByVal DatabaseServerName As String, ByVal DatabaseName As String, _
    ByVal UserID As String, ByVal Password As String, _
    ByVal integratedSecurity As String, ByVal NeedTestSQLDMO As Boolean) As DataSet
        ' A new SchemaQuery is made on each call, so no query state carries over between calls.
        Dim _SchemaQuery As New SchemaQuery

        Return _SchemaQuery.BuildDataSet(DatabaseServerName, DatabaseName, UserID, Password, integratedSecurity, NeedTestSQLDMO)
    End Function
    Public Overloads Shared Function BuildDataSet(ByVal DatabaseServerName As String, ByVal DatabaseName As String, _
    ByVal UserID As String, ByVal Password As String, _
    ByVal integratedSecurity As String) As DataSet

        Return BuildDataSet(DatabaseServerName, DatabaseName, UserID, Password, integratedSecurity, True)
    End Function

    Public Shared Property HasCanceled() As Boolean
        Get
            Return _hasCanceled
        End Get
        Set(ByVal Value As Boolean)
            _hasCanceled = Value
        End Set
    End Property

#End Region


End Class
