' Stand-in for the add-on disk web server (addon.example and addon-disk.example, port 80),
' which can't be had. It serves the pages that the client calls, answered from a data folder:
' accounts.txt (one account a line: "id password") and UserData/<id>/IAD.zip for each upload.
' Start: mono AddonServer.exe <data folder> [prefix, default http://*:80/]
Public Module AddonServer

    Sub Main(ByVal args As String())
        Dim data = If(args.Length > 0, args(0), "data")
        Start(data, If(args.Length > 1, args(1), "http://*:80/"))
        Console.WriteLine("Serving " & Path.GetFullPath(data))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start(ByVal data As String, ByVal prefix As String) As HttpListener
        Directory.CreateDirectory(Path.Combine(data, "UserData"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim serving As New Threading.Thread(Sub() Serve(listener, data)) With {.IsBackground = True}
        serving.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal data As String)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Try
                Answer(context, data)
            Catch ex As Exception
                Console.WriteLine(ex)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext, ByVal data As String)
        Dim query = context.Request.QueryString
        Dim id As String = query("id")
        Dim zip As String = Path.Combine(data, "UserData", If(id, ""), "IAD.zip")
        Dim body As String = ""
        Select Case context.Request.Url.AbsolutePath
            Case "/IDisk/html/result.php"
                Dim password = AccountPassword(data, id)
                body = If(password Is Nothing, "002", If(password = query("pw"), "+OK id=" & id, "003"))
            Case "/IDisk/html/addon.php"
                If AccountPassword(data, id) = query("pw") AndAlso File.Exists(zip) Then
                    body = If(query("file") = "update", File.GetLastWriteTime(zip).ToString("yyyy-MM-dd HH:mm:ss"), New FileInfo(zip).Length & " bytes")
                End If
            Case "/IDisk/html/new_addon.php"
                Dim uploads = Directory.GetFiles(Path.Combine(data, "UserData"), "IAD.zip", SearchOption.AllDirectories).OrderByDescending(Function(f) File.GetLastWriteTimeUtc(f)).ToList()
                Dim num As Integer
                If Integer.TryParse(query("num"), num) AndAlso num >= 1 AndAlso num <= uploads.Count Then body = Path.GetFileName(Path.GetDirectoryName(uploads(num - 1)))
            Case "/IDisk/html/file_test.php"
                Directory.CreateDirectory(Path.GetDirectoryName(zip))
                File.WriteAllBytes(zip, UploadedFile(context.Request))
            Case "/IDisk/html/logo.html"
                body = "<html><body>IAD</body></html>"
            Case Else
                Dim stored = Path.Combine(data, context.Request.Url.AbsolutePath.Substring("/IDisk/".Length))
                If context.Request.Url.AbsolutePath.StartsWith("/IDisk/UserData/") AndAlso File.Exists(stored) Then
                    Dim bytes = File.ReadAllBytes(stored)
                    context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                Else
                    context.Response.StatusCode = 404
                End If
                Return
        End Select
        Dim answer = Encoding.UTF8.GetBytes(body)
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.OutputStream.Write(answer, 0, answer.Length)
    End Sub

    ' The password of the account, or Nothing for an unknown id.
    Private Function AccountPassword(ByVal data As String, ByVal id As String) As String
        For Each line In File.ReadAllLines(Path.Combine(data, "accounts.txt"))
            Dim fields = line.Split(New Char() {" "c}, 2)
            If fields.Length = 2 AndAlso fields(0) = id Then Return fields(1)
        Next
        Return Nothing
    End Function

    ' The file part of a multipart/form-data POST.
    Private Function UploadedFile(ByVal request As HttpListenerRequest) As Byte()
        Dim latin1 = Encoding.GetEncoding(28591)
        Dim body As String
        Using reader As New StreamReader(request.InputStream, latin1)
            body = reader.ReadToEnd()
        End Using
        Dim boundary = "--" & request.ContentType.Substring(request.ContentType.IndexOf("boundary=") + "boundary=".Length).Trim(""""c)
        Dim start = body.IndexOf(vbCrLf & vbCrLf, body.IndexOf(boundary)) + 4
        Return latin1.GetBytes(body.Substring(start, body.IndexOf(vbCrLf & boundary, start) - start))
    End Function
End Module
