''' <summary>
''' Drives a sync run. GetCheckList builds the plan from the server list, the ignore list and the
''' local listing, ExistsDownloadFile tells whether any entry still needs work, and Download runs
''' the plan. GetCheckList must be called first because the other methods read CheckList. For
''' step-by-step use, InitDownload must run before Download(index). Both download paths work on the
''' same CheckList entries, so their outcomes show up there.
''' </summary>
Public Class DownloadLogic

    Public ReadOnly Property AuthKey As String

    Private ReadOnly topDirPath As String
    Private ReadOnly originalFilePathDto As OriginalPathListDto
    Private ReadOnly ignorePathList As List(Of String)
    Private ReadOnly localPathList As List(Of LocalPathDto)

    Public ReadOnly Property CheckList As List(Of DownloadFileCheckResultDto)

    Public Sub New(authKey As String, topPath As String, originalFilePathDto As OriginalPathListDto, ignorePathList As List(Of String), localPathList As List(Of LocalPathDto))
        Me.AuthKey = authKey
        topDirPath = topPath
        Me.originalFilePathDto = originalFilePathDto
        Me.ignorePathList = ignorePathList
        Me.localPathList = localPathList
    End Sub

    Public Function GetCheckList() As List(Of DownloadFileCheckResultDto)
        Dim checkLogic As New DownloadFileCheckLogic(topDirPath, originalFilePathDto, ignorePathList, localPathList)
        _CheckList = checkLogic.Execute()

        Return CheckList
    End Function

    Public Function ExistsDownloadFile() As Boolean
        ' Returns False when every entry already has result True, for example a plan of only Skip
        ' and Ignore entries; an empty plan also gives False.
        Dim resultCount As Integer = CheckList.FindAll(Function(r) r.result = True).Count
        If CheckList.Count = resultCount Then
            Return False
        End If

        Return True
    End Function

    Private fileDownloader As DownloadFileLogic
    Public Sub InitDownload()
        fileDownloader = New DownloadFileLogic(AuthKey, CheckList)
    End Sub

    Public Function Download(index As Integer) As DownloadFileCheckResultDto
        Dim result As DownloadFileCheckResultDto = fileDownloader.FileDownload(index)
        Return result
    End Function

    ''' <summary>
    ''' Builds its own downloader instead of using the one from InitDownload, and stores the
    ''' returned list, which is CheckList itself.
    ''' </summary>
    Public Function Download() As List(Of DownloadFileCheckResultDto)
        Dim downloader As New DownloadFileLogic(AuthKey, CheckList)
        _CheckList = downloader.FileDownload()

        Return CheckList
    End Function

End Class
