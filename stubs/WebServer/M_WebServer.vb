' Stand-in for the web servers You Need A Cash Plan downloads from (the user-guide index, the
' holiday file list, the holiday files and the published version for the update check). The
' real servers can't be reached here. It serves the plain files of one folder, as they are, at
' http://127.0.0.1:<port>/<file name>; a missing file gets 404. It has no logic of its own.
'
' Usage: mono WebServer.exe [port] [folder]    (defaults: 8765 and the folder "files" in the
' current directory). It runs until it is killed.
Module M_WebServer

    Sub Main(ByVal Args As String())
        Dim tPort As String = If(Args.Length > 0, Args(0), "8765")
        Dim tRoot As String = Path.GetFullPath(If(Args.Length > 1, Args(1), "files"))

        Dim oListener As New HttpListener
        oListener.Prefixes.Add("http://127.0.0.1:" & tPort & "/")
        oListener.Start()
        Console.WriteLine("Serving " & tRoot & " at http://127.0.0.1:" & tPort & "/")

        Do
            Dim oContext As HttpListenerContext = oListener.GetContext()
            Dim tName As String = Uri.UnescapeDataString(oContext.Request.Url.AbsolutePath).TrimStart("/"c)
            Dim tFile As String = Path.GetFullPath(Path.Combine(tRoot, tName))

            If tFile.StartsWith(tRoot & Path.DirectorySeparatorChar) AndAlso File.Exists(tFile) Then
                Dim bContent As Byte() = File.ReadAllBytes(tFile)
                oContext.Response.ContentType = ContentType(tFile)
                oContext.Response.ContentLength64 = bContent.Length
                oContext.Response.OutputStream.Write(bContent, 0, bContent.Length)
            Else
                oContext.Response.StatusCode = 404
            End If

            Console.WriteLine(oContext.Request.HttpMethod & " /" & tName & " " & oContext.Response.StatusCode)
            oContext.Response.Close()
        Loop
    End Sub

    Private Function ContentType(ByVal FilePath As String) As String
        Select Case Path.GetExtension(FilePath).ToLowerInvariant()
            Case ".txt"
                Return "text/plain; charset=utf-8"
            Case ".xml"
                Return "application/xml"
            Case Else
                Return "application/octet-stream"
        End Select
    End Function

End Module
