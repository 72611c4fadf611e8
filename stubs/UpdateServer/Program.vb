Imports System.Net

''' <summary>
''' Stand-in for the maker's update site, which can't be had. It serves, on 127.0.0.1, the
''' product-information reply that BeamModelIO.DownloadProductInfo fetches and the start-up and
''' About box parse: company page, release notes and release title (paths under the root), then
''' the versions, newest first, each as four space-separated parts (BeamModelIO.ParseVersion),
''' the fields separated by a line break (ProjectVersionHistory(59)). It also serves those three
''' pages. Usage: UpdateServer [port] [version ...] (defaults 8765 and 1.0.0.0).
''' </summary>
Public Module Program

    Public Const ProductInfoPath As String = "product-info"
    Public Const CompanyPath As String = "company"
    Public Const NotesPath As String = "release-notes"
    Public Const TitlePath As String = "release-title"

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        Dim versions As String() = If(args.Length > 1, args.Skip(1).ToArray(), {"1.0.0.0"})
        Dim root As String = "http://127.0.0.1:" & port & "/"
        Start(port, versions)
        Console.WriteLine("Serving " & root & ProductInfoPath & " (latest version " & versions(0) & "). Ctrl+C stops.")
        Console.WriteLine("Settings that point the program here (section ZalroVio.My.MySettings of ZalroVio.exe.config):")
        Console.WriteLine("<setting name=""App_CompanyRootURL"" serializeAs=""String""><value>" & ZalroVio.Utilities.EncryptText(root, "URL_KEY_PLACEHOLDER") & "</value></setting>")
        Console.WriteLine("<setting name=""App_ProductInformationURL"" serializeAs=""String""><value>" & ZalroVio.Utilities.EncryptText(ProductInfoPath, "URL_KEY_PLACEHOLDER") & "</value></setting>")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Starts serving on a background thread; Stop the returned listener to end.
    ''' </summary>
    Public Function Start(ByVal port As Integer, ByVal versions As String()) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub() Serve(listener, versions))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal versions As String())
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch
                Exit Do
            End Try
            Dim body As String = Nothing
            Select Case context.Request.Url.AbsolutePath.Trim("/"c)
                Case ProductInfoPath
                    Dim fields As New List(Of String) From {CompanyPath, NotesPath, TitlePath}
                    For Each v As String In versions
                        fields.Add(String.Join(" ", v.Split("."c)))
                    Next
                    body = String.Join(vbCrLf, fields)
                Case CompanyPath
                    body = "Update server stand-in"
                Case NotesPath
                    body = "Release notes of version " & versions(0)
                Case TitlePath
                    body = "Version " & versions(0)
                Case Else
                    context.Response.StatusCode = 404
                    body = String.Empty
            End Select
            Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(body)
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

End Module
