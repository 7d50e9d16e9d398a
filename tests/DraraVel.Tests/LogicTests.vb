Imports DraraVelLibrary

Public Class LogicTests

    ''' <summary>
    ''' Builds the server list from path and hash pairs: (".\a.txt", "h1", ".\b.txt", "h2") gives
    ''' two entries, and an odd count throws on the missing hash.
    ''' </summary>
    Private Shared Function Original(ParamArray pathAndHash As String()) As OriginalPathListDto
        Dim dto As New OriginalPathListDto With {.paths = New List(Of OriginalPathDto)}
        For i As Integer = 0 To pathAndHash.Length - 1 Step 2
            dto.paths.Add(New OriginalPathDto With {.path = pathAndHash(i), .hash = pathAndHash(i + 1)})
        Next
        Return dto
    End Function

    ''' <summary>
    ''' Same pairing for the local list, with top put in front of each name, so "gone.txt" becomes
    ''' top &amp; "gone.txt".
    ''' </summary>
    Private Shared Function Local(top As String, ParamArray nameAndHash As String()) As List(Of LocalPathDto)
        Dim list As New List(Of LocalPathDto)
        For i As Integer = 0 To nameAndHash.Length - 1 Step 2
            list.Add(New LocalPathDto With {.path = top & nameAndHash(i), .hash = nameAndHash(i + 1)})
        Next
        Return list
    End Function

    <Fact>
    Public Sub CheckListClassifiesEveryFileAndLeavesOutPathsOutsideTheInstallFolder()
        Dim top As String = Path.Combine(Path.GetTempPath(), "top") & Path.DirectorySeparatorChar
        ' The last server entry is a full path under the temp folder rather than under top;
        ' settings.ini is on both sides with different hashes but is on the ignore list.
        Dim logic As New DownloadFileCheckLogic(top,
            Original(".\same.txt", "h1", ".\changed.txt", "new", ".\new.txt", "h3", ".\settings.ini", "server", Path.Combine(Path.GetTempPath(), "outside.txt"), "h4"),
            New List(Of String) From {".\settings.ini"},
            Local(top, "same.txt", "h1", "changed.txt", "old", "gone.txt", "h5", "settings.ini", "mine"))

        Dim result = logic.Execute().ToDictionary(Function(r) r.originalFilePath)

        ' Five: every name from both lists except outside.txt; gone.txt is only local, yet it is
        ' keyed by its ".\" form.
        Assert.Equal(5, result.Count)
        Assert.Equal(ExecuteType.Skip, result(".\same.txt").executeType)
        Assert.Equal(ExecuteType.Replace, result(".\changed.txt").executeType)
        Assert.Equal(ExecuteType.Download, result(".\new.txt").executeType)
        Assert.Equal(top & "new.txt", result(".\new.txt").localFilePath)
        Assert.Equal(ExecuteType.Delete, result(".\gone.txt").executeType)
        Assert.Equal(ExecuteType.Ignore, result(".\settings.ini").executeType)
        ' Before anything is carried out, only the Skip and Ignore entries count as done.
        Assert.Equal({".\same.txt", ".\settings.ini"}, result.Values.Where(Function(r) r.result).Select(Function(r) r.originalFilePath).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Public Sub ExistsDownloadFileOnlyWhenAnEntryIsNotDoneYet()
        Dim top As String = Path.Combine(Path.GetTempPath(), "top") & Path.DirectorySeparatorChar
        Dim ignore As New List(Of String) From {".\settings.ini"}
        ' settings.ini is local only but ignored, so it is not a Delete, and the hashes of a.txt
        ' match, so nothing is left to do.
        Dim upToDate As New DownloadLogic("key", top, Original(".\a.txt", "h1"), ignore, Local(top, "a.txt", "h1", "settings.ini", "mine"))
        upToDate.GetCheckList()
        Assert.False(upToDate.ExistsDownloadFile())

        ' Changing the server hash of a.txt from h1 to h2 turns it into a Replace, which is still
        ' to do.
        Dim changed As New DownloadLogic("key", top, Original(".\a.txt", "h2"), ignore, Local(top, "a.txt", "h1", "settings.ini", "mine"))
        changed.GetCheckList()
        Assert.True(changed.ExistsDownloadFile())
    End Sub

    <Fact>
    Public Sub AppliConfigFallsBackToTheSettingsAndTurnsPipesIntoSlashes()
        ' A fresh CommandParams reads the test runner's command line, where these tests expect
        ' none of host, service, conf, scheme or args, so each value falls back to the settings.
        AppliConfig.param = New CommandParams
        ServerFixture.Settings.ServiceName = "drara|v1"

        Assert.Equal(ServerFixture.Settings.HostName, AppliConfig.GetHostName())
        Assert.Equal("drara/v1", AppliConfig.GetApiServiceName())
        Assert.Equal(ServerFixture.Settings.ApiConf, AppliConfig.GetApiConf())
        Assert.Equal("http", AppliConfig.GetApiUrlScheme())
        Assert.Equal("", AppliConfig.GetExecuteArgs())
    End Sub

    <Fact>
    Public Sub DownloadFileLogicCarriesOutEachEntryAndKeepsTheErrorOfAFailedRequest()
        Using f As New ServerFixture()
            AppliConfig.param = New CommandParams
            Dim auth As New ServiceAuthLogic()
            auth.Execute()
            File.WriteAllText(f.Install & "a.txt", "old a")
            File.WriteAllText(f.Install & "gone.txt", "gone")
            Dim entry = Function(name As String, type As ExecuteType) New DownloadFileCheckResultDto With {
                .originalFilePath = ".\" & name, .localFilePath = f.Install & name, .executeType = type}
            Dim logic As New DownloadFileLogic(auth.AuthKey, New List(Of DownloadFileCheckResultDto) From {
                entry("sub\b.txt", ExecuteType.Download), entry("a.txt", ExecuteType.Replace),
                entry("gone.txt", ExecuteType.Delete), entry("missing.txt", ExecuteType.Download)})

            ' One result for each entry, in list order.
            Dim result = logic.FileDownload()

            Assert.Equal({True, True, True, False}, result.Select(Function(r) r.result))
            Assert.Equal("b", File.ReadAllText(f.Install & "sub\b.txt"))
            Assert.Equal("new a", File.ReadAllText(f.Install & "a.txt"))
            Assert.False(File.Exists(f.Install & "gone.txt"))
            ' The failed download leaves no file behind.
            Assert.False(File.Exists(f.Install & "missing.txt"))
            Assert.False(String.IsNullOrEmpty(result(3).errorMsg))
        End Using
    End Sub

End Class
