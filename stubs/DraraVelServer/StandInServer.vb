' A stand-in for DraraVel's update server, which can't be had here. It answers the client's API
' (POST of JSON to {prefix}{appId}) from its own arguments and from the files of a dist folder, on
' HttpListener bound to localhost only. Arguments are name=value: url, dist, top, exec, user, pwd,
' elevated and ignore (paths separated by ";").
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Web
Imports Newtonsoft.Json

''' <summary>
''' Answers JSON POSTs on an HttpListener, with name=value arguments overriding the built-in
''' defaults. Start runs Serve on a background thread, which handles one request at a time until
''' Stop closes the listener. A serviceAuth call with the configured user and pwd gets a new GUID
''' key, kept in a locked set. Every other call is served only when it carries a key from that set.
''' fileDownload decodes the path, reads that file under dist and returns it, or 404 when it is
''' missing.
''' </summary>
Public Class StandInServer
    Private ReadOnly settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"url", "http://localhost:50080/api/"}, {"dist", "."}, {"top", ""}, {"exec", ""},
        {"user", ""}, {"pwd", ""}, {"elevated", "false"}, {"ignore", ""}}
    Private ReadOnly keys As New HashSet(Of String)
    Private ReadOnly listener As New HttpListener

    Public Sub New(args As String())
        For Each arg As String In args
            Dim pos As Integer = arg.IndexOf("="c)
            If pos > 0 Then
                settings(arg.Substring(0, pos)) = arg.Substring(pos + 1)
            End If
        Next
        listener.Prefixes.Add(settings("url"))
    End Sub

    Public Sub Start()
        listener.Start()
        Dim worker As New Thread(AddressOf Serve) With {.IsBackground = True}
        worker.Start()
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Answer(context)
            Catch ex As Exception
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        End While
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim body As String
        Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        Dim rest As String = context.Request.RawUrl.Substring(New Uri(settings("url")).AbsolutePath.Length)
        Dim appId As String = rest.Split("/"c)(0)

        If appId = "serviceAuth" Then
            Dim userAuth = JsonConvert.DeserializeObject(Of UserAuthDto)(body)
            If userAuth.user <> settings("user") OrElse userAuth.pwd <> settings("pwd") Then
                context.Response.StatusCode = 401
                Exit Sub
            End If
            Dim key As String = Guid.NewGuid().ToString()
            SyncLock keys
                keys.Add(key)
            End SyncLock
            Write(context, key)
            Exit Sub
        End If

        Dim authKey = JsonConvert.DeserializeObject(Of AuthKeyDto)(body)
        SyncLock keys
            If authKey Is Nothing OrElse Not keys.Contains(authKey.key) Then
                context.Response.StatusCode = 401
                Exit Sub
            End If
        End SyncLock

        Select Case appId
            Case "appTopPath"
                Write(context, JsonConvert.SerializeObject(New AppTopPathDto With {.topPath = settings("top")}))
            Case "originalPathList"
                Write(context, JsonConvert.SerializeObject(New OriginalPathListDto With {.paths = ListDist()}))
            Case "ignorePathList"
                Dim paths = settings("ignore").Split({";"c}, StringSplitOptions.RemoveEmptyEntries).ToList()
                Write(context, JsonConvert.SerializeObject(New IgnorePathListDto With {.paths = paths}))
            Case "executePath"
                Write(context, settings("exec"))
            Case "runElevated"
                Write(context, settings("elevated"))
            Case "fileDownload"
                ' The param is the path with "\" written "|" and "." written ";", URL-encoded.
                Dim param As String = HttpUtility.UrlDecode(rest.Substring(appId.Length + 1))
                Dim relative As String = param.Replace("|", "\").Replace(";", ".").Substring(2)
                Dim filePath As String = Path.Combine(settings("dist"), relative.Replace("\"c, Path.DirectorySeparatorChar))
                If Not File.Exists(filePath) Then
                    context.Response.StatusCode = 404
                    Exit Sub
                End If
                Dim bytes As Byte() = File.ReadAllBytes(filePath)
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            Case Else
                context.Response.StatusCode = 404
        End Select
    End Sub

    ''' <summary>
    ''' Every file under dist, as ".\" and its relative path with "\" separators, and the Base64
    ''' MD5 of its content.
    ''' </summary>
    Private Function ListDist() As List(Of OriginalPathDto)
        Dim distPath As String = Path.GetFullPath(settings("dist")).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim result As New List(Of OriginalPathDto)
        For Each filePath As String In Directory.GetFiles(distPath, "*", SearchOption.AllDirectories)
            Using md5 As MD5 = MD5.Create(), stream As Stream = File.OpenRead(filePath)
                result.Add(New OriginalPathDto With {
                    .path = ".\" & filePath.Substring(distPath.Length).Replace(Path.DirectorySeparatorChar, "\"c),
                    .hash = Convert.ToBase64String(md5.ComputeHash(stream))
                })
            End Using
        Next
        Return result
    End Function

    Private Sub Write(context As HttpListenerContext, text As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(text)
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

End Class
