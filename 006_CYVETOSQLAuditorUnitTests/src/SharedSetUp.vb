Imports NUnit.Framework
Imports CYVETO.Framework.Data
Imports CYVETO.SQLAuditor.Business
Imports CYVETO.SQLAuditor.Business.Rules
Imports CYVETO.SQLAuditor.Business.Schema
Imports CYVETO.SQLAuditor.Common

''' <summary>
''' A fixture whose each test runs over its own copy of the local data file NorreTorData2002.mdb,
''' which the build makes beside the tests and whose sample schema stands in for a database read
''' from SQL Server.
''' </summary>
Public MustInherit Class DataFileFixture

    Private dataFile As String

    Public Shared Function CopyDataFile() As String
        Dim copy As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".mdb")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorreTorData2002.mdb"), copy)
        Return copy
    End Function

    ''' <summary>Points the program's data file, schema and rules at the file.</summary>
    Public Shared Sub UseDataFile(ByVal file As String)
        CYVETOGeneral.gstrCnnStrAccessAuditorData = ConnectionStringMaker.GetOleDbAccessConnectionString(file)
        Configuration.CnnStringForNorreTorData2002 = CYVETOGeneral.gstrCnnStrAccessAuditorData
        CYVETOGeneral.SQLServerCurr = New SQLSchemaServer(CYVETOGeneral.gstrCnnStrAccessAuditorData)
        CYVETOGeneral.RuleCollection = New SQLAuditorRuleCollection
    End Sub

    <SetUp()> _
    Public Sub UseCopyOfDataFile()
        dataFile = CopyDataFile()
        UseDataFile(dataFile)
    End Sub

    <TearDown()> _
    Public Sub DeleteCopy()
        CYVETOGeneral.RuleCollection = Nothing
        IO.File.Delete(dataFile)
    End Sub

    Protected Shared Function Rule(ByVal ruleID As String) As SQLAuditorRuleBase
        Return CYVETOGeneral.RuleCollection.GetRule(ruleID)
    End Function

End Class

''' <summary>
''' The web-service stand-in on a free port of this machine, keeping what it is sent in a temporary
''' file, and an application domain whose settings point one service's setting at it.
''' </summary>
Public Class StandInDomain
    Implements IDisposable

    Private ReadOnly domain As AppDomain
    Private ReadOnly config As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".config")
    Private ReadOnly store As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")

    Public Sub New(ByVal settingKey As String, ByVal servicePath As String)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim server As New Threading.Thread(Sub() Global.WebServices.Program.Main(New String() {port.ToString(), store}))
        server.IsBackground = True
        server.Start()

        IO.File.WriteAllText(config, "<configuration><appSettings><add key=""" & settingKey & """ value=""http://127.0.0.1:" & _
            port & "/" & servicePath & """ /></appSettings></configuration>")
        Dim setup As New AppDomainSetup
        setup.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory
        setup.ConfigurationFile = config
        domain = AppDomain.CreateDomain(settingKey, Nothing, setup)
    End Sub

    ''' <summary>An object of the type, made in the application domain.</summary>
    Public Function Create(Of T)() As T
        Return CType(domain.CreateInstanceAndUnwrap(GetType(T).Assembly.FullName, GetType(T).FullName), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        AppDomain.Unload(domain)
        IO.File.Delete(config)
        IO.File.Delete(store)
    End Sub

End Class
