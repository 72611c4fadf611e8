Imports System.Net

Public Class UpdateCheckTests

    ''' <summary>
    ''' The result is True only when the offered version is strictly greater. 1.10 beats 1.9 because
    ''' Version compares each field as a number, and an equal or lower version gives False.
    ''' </summary>
    <Theory>
    <InlineData("1.10.0.0", "1.9.0.0", True)>
    <InlineData("2.3.4.5", "2.3.4.5", False)>
    <InlineData("2.3.4.5", "2.3.4.6", False)>
    Public Sub VersionComparison(offered As String, installed As String, newer As Boolean)
        Assert.Equal(newer, BeamModelIO.IsVersionNewer(New Version(offered), New Version(installed)))
    End Sub

    ''' <summary>The start-up's steps (frmMain.Startup.vb): fetch the reply, parse the first version, compare.</summary>
    <Fact>
    Public Sub StartUpCheckFindsNewerVersionOnStandIn()
        ' Port 0 lets the system pick a free port, and the listener is stopped so that the local
        ' HTTP server can take that port.
        Dim free As New Sockets.TcpListener(IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
        Dim installed As Version = ZalroVio.My.Application.Info.Version
        ' The server offers a version whose minor number is one above the installed one, so the
        ' comparison has to report it as newer.
        Dim server As HttpListener = UpdateServer.Program.Start(port, {New Version(installed.Major, installed.Minor + 1, 0, 0).ToString()})
        Dim settings = Global.ZalroVio.My.MySettings.Default
        Dim rootUrl As String = settings.App_CompanyRootURL
        Dim productUrl As String = settings.App_ProductInformationURL
        Try
            ' DownloadProductInfo reads these two settings, so the local server's values are
            ' written through EncryptText, and the originals are restored in Finally.
            settings("App_CompanyRootURL") = Utilities.EncryptText("http://127.0.0.1:" & port & "/", "URL_KEY_PLACEHOLDER")
            settings("App_ProductInformationURL") = Utilities.EncryptText(UpdateServer.Program.ProductInfoPath, "URL_KEY_PLACEHOLDER")

            Dim reply As String() = BeamModelIO.DownloadProductInfo()
            Assert.Equal(4, reply.Length)
            ' The version is on the fourth reply line, and Trim removes surrounding whitespace
            ' before parsing.
            Dim latest As Version = BeamModelIO.ParseVersion(reply(3).Trim)
            Assert.True(BeamModelIO.IsVersionNewer(latest, installed))
        Finally
            settings("App_CompanyRootURL") = rootUrl
            settings("App_ProductInformationURL") = productUrl
            server.Stop()
        End Try
    End Sub

End Class
