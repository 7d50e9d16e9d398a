Imports System.Security.Principal

''' <summary>
''' frmProgress as SubMain.Main uses it, against the stand-in server.
''' </summary>
Public Class LauncherTests

    ''' <summary>
    ''' Gives the install folder the same contents as dist for a.txt and sub\b.txt, so their hashes
    ''' match, and its own settings.ini, which the server's ignore list keeps.
    ''' </summary>
    Private Shared Sub MakeUpToDate(f As ServerFixture)
        File.WriteAllText(f.Install & "a.txt", "new a")
        File.WriteAllText(f.Install & "sub\b.txt", "b")
        File.WriteAllText(f.Install & "settings.ini", "mine")
    End Sub

    <Fact>
    Public Sub LauncherStartsAnUpToDateAppWithTheCommandLinesArgs()
        Using f As New ServerFixture()
            MakeUpToDate(f)
            ' The settings' host and service don't reach the server: only the command line does.
            Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DraraVel.exe")
            ' scheme= is passed empty, the pipe in service stands for a slash, and the quotes keep
            ' "args=--name launcher" one argument, whose value should reach app.sh.
            Dim launcher = Process.Start("mono", String.Format("""{0}"" host=localhost:{1} service=drara|v1 scheme= ""args=--name launcher""", exe, f.Port))
            ' Waits at most 60000 ms, one minute, for the launcher to exit.
            Assert.True(launcher.WaitForExit(60000))

            Assert.Equal("--name launcher", f.WaitForAppArgs())
            Assert.Equal("mine", File.ReadAllText(f.Install & "settings.ini"))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDownloadsReplacesDeletesAndIgnoresBeforeTheStart()
        Using f As New ServerFixture()
            ' One file to replace, one to delete, one to download and one ignored, so a difference
            ' exists.
            f.MakeOutOfDate()
            Using frm As New frmProgress
                Assert.True(frm.ExistsFileDiff())
                Assert.False(frm.ExistsError())
                Assert.False(frm.IsElevatedRunAs())
                Assert.True(frm.FileDownload())
                Assert.Equal("new a", File.ReadAllText(f.Install & "a.txt"))
                Assert.Equal("b", File.ReadAllText(f.Install & "sub\b.txt"))
                Assert.False(File.Exists(f.Install & "gone.txt"))
                Assert.Equal("mine", File.ReadAllText(f.Install & "settings.ini"))

                frm.RunProcess()
                ' The test runner's command line carries no args=, so app.sh gets no arguments; ""
                ' rather than Nothing shows that it ran.
                Assert.Equal("", f.WaitForAppArgs())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrAStoppedServerIsAnErrorAndNothingIsDownloaded()
        Using f As New ServerFixture()
            Dim pwd As String = ServerFixture.Settings.Pwd
            ServerFixture.Settings.Pwd = "wrong"
            Try
                Using frm As New frmProgress
                    Assert.False(frm.ExistsFileDiff())
                    Assert.True(frm.ExistsError())
                End Using
            Finally
                ' Settings are shared by all tests, so the password is put back even when an
                ' assert fails.
                ServerFixture.Settings.Pwd = pwd
            End Try
            ' Nothing listens on port 1, so sign-in cannot reach a server; the next fixture's
            ' constructor sets HostName again.
            ServerFixture.Settings.HostName = "localhost:1"
            Using frm As New frmProgress
                Assert.False(frm.ExistsFileDiff())
                Assert.True(frm.ExistsError())
            End Using
            ' Neither failed sign-in wrote anything into the install folder.
            Assert.Empty(Directory.GetFiles(f.Install))
        End Using
    End Sub

    <Fact>
    Public Sub TheServersRunElevatedReachesIsElevatedRunAsUnlessAlreadyAdministrator()
        Dim isAdmin As Boolean = New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator)
        Using f As New ServerFixture("elevated=true"), frm As New frmProgress
            Assert.True(frm.ExistsFileDiff())
            Assert.Equal(Not isAdmin, frm.IsElevatedRunAs())
        End Using
    End Sub

End Class
