Imports System.Net
Imports System.Net.Sockets
Imports K2SPSListStub

''' <summary>
''' Starts the K2SPSList replacement of stubs/ on a free loopback port for each test, with a client pointed at it.
''' </summary>
Public MustInherit Class ServiceTest
    Implements IDisposable

    Protected ReadOnly Root As String
    Protected ReadOnly Service As New Global.k2spslist.K2SPSList
    Protected ReadOnly Utils As New SourceCode.K2SPUtilities.SPSUtilities()
    Protected ErrorMessage As String
    Private ReadOnly Server As SoapServer

    Protected Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Root = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Server = New SoapServer(Root & "/", "DOMAIN\tester")
        Server.Start()
        Service.Url = Root & "/_vti_bin/K2SPSList.asmx"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Dispose()
    End Sub
End Class
