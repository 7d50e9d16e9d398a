Imports System.Net
Imports System.Net.Sockets
Imports DraraVelServer

' The forms, AppliConfig.param and My.Settings are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A temporary folder with dist (a.txt, sub/b.txt, settings.ini), an install folder and app.sh,
''' which records its arguments in args.txt, and the stand-in server on a free loopback port,
''' with the settings pointed at it. The server's top path goes through %DRARAVEL_TEST_ROOT%.
''' </summary>
Public Class ServerFixture
    Implements IDisposable

    Friend Shared ReadOnly Property Settings As Global.DraraVel.My.MySettings = Global.DraraVel.My.MySettings.Default

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "draravel-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Port As Integer
    Private ReadOnly server As StandInServer

    Public Sub New(ParamArray extraArgs As String())
        Directory.CreateDirectory(Path.Combine(Root, "dist", "sub"))
        Directory.CreateDirectory(Install)
        File.WriteAllText(Path.Combine(Root, "dist", "a.txt"), "new a")
        File.WriteAllText(Path.Combine(Root, "dist", "sub", "b.txt"), "b")
        File.WriteAllText(Path.Combine(Root, "dist", "settings.ini"), "server settings")
        Dim app As String = Path.Combine(Root, "app.sh")
        File.WriteAllText(app, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Path.Combine(Root, "args.txt") & """" & vbLf)
        Process.Start("chmod", "+x """ & app & """").WaitForExit()
        Environment.SetEnvironmentVariable("DRARAVEL_TEST_ROOT", Root)

        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()

        Dim args As New List(Of String) From {
            "url=http://localhost:" & Port & "/drara/v1/", "dist=" & Path.Combine(Root, "dist"),
            "top=%DRARAVEL_TEST_ROOT%/install/", "exec=" & app, "ignore=.\settings.ini",
            "user=" & Settings.User, "pwd=" & Settings.Pwd}
        args.AddRange(extraArgs)
        server = New StandInServer(args.ToArray())
        server.Start()
        Settings.HostName = "localhost:" & Port
        Settings.ServiceName = "drara|v1"
        AppliConfig.param = Nothing
    End Sub

    Public ReadOnly Property Install As String
        Get
            Return Path.Combine(Root, "install") & Path.DirectorySeparatorChar
        End Get
    End Property

    ''' <summary>
    ''' An install folder with a changed a.txt, a gone.txt the server doesn't list, a settings.ini
    ''' of its own (ignored) and no sub\b.txt.
    ''' </summary>
    Public Sub MakeOutOfDate()
        File.WriteAllText(Install & "a.txt", "old a")
        File.WriteAllText(Install & "gone.txt", "gone")
        File.WriteAllText(Install & "settings.ini", "mine")
    End Sub

    ''' <summary>
    ''' The arguments app.sh recorded, waiting for it a while; Nothing when it never ran.
    ''' </summary>
    Public Function WaitForAppArgs() As String
        Dim argsFile As String = Path.Combine(Root, "args.txt")
        For i As Integer = 1 To 100
            If File.Exists(argsFile) AndAlso File.ReadAllText(argsFile).EndsWith(vbLf) Then
                Return File.ReadAllText(argsFile).TrimEnd()
            End If
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
        Directory.Delete(Root, True)
    End Sub

End Class
