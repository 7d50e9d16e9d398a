''' <summary>
''' Builds the plan that brings a local folder in line with the server's file list, one result per
''' action. Local files are first mapped to server-relative paths that start with ".\" and marked
''' Ignore, Delete, Skip or Replace. Server entries are then mapped back to local paths and marked
''' Download when no local file matches. Skip and Ignore results start with result True and the
''' others with False, which DownloadLogic counts to see whether any work remains. Each call to
''' Execute builds a new list.
''' </summary>
Public Class DownloadFileCheckLogic
    Private ReadOnly topDirPath As String
    Private originalFilePathDto As OriginalPathListDto
    Private ignorePathList As List(Of String)
    Private localPathList As List(Of LocalPathDto)

    Public Sub New(topPath As String, originalFilePathDto As OriginalPathListDto, ignorePathList As List(Of String), localPathList As List(Of LocalPathDto))
        topDirPath = topPath
        Me.originalFilePathDto = originalFilePathDto
        Me.ignorePathList = ignorePathList
        Me.localPathList = localPathList
    End Sub

    Public Function Execute() As List(Of DownloadFileCheckResultDto)
        Dim result As New List(Of DownloadFileCheckResultDto)

        For Each lpDto As LocalPathDto In localPathList
            Dim dto As New DownloadFileCheckResultDto
            dto.localFilePath = lpDto.Path
            ' Example: with topDirPath "C:\App\", the local path "C:\App\sub\a.txt" becomes
            ' ".\sub\a.txt"; Replace swaps every occurrence, not only a leading one.
            Dim originalFilePath As String = lpDto.Path.Replace(topDirPath, ".\")
            dto.originalFilePath = originalFilePath
            ' The ignore match is an exact, case-sensitive List.Contains on the relative path, and
            ' ignored files are never compared or deleted.
            If ignorePathList.Contains(originalFilePath) Then
                dto.executeType = ExecuteType.Ignore
                dto.result = True
                result.Add(dto)
                Continue For
            End If

            Dim oPathDto As OriginalPathDto = originalFilePathDto.paths.FirstOrDefault(Function(r) r.path = originalFilePath)
            ' A local file the server does not list is marked for deletion.
            If oPathDto Is Nothing Then
                dto.executeType = ExecuteType.Delete
                result.Add(dto)
                Continue For
            End If

            ' Equal hashes mean the local copy is current; any difference marks it for
            ' replacement.
            If oPathDto.hash = lpDto.hash Then
                dto.executeType = ExecuteType.Skip
                dto.result = True
                result.Add(dto)
            Else
                dto.executeType = ExecuteType.Replace
                result.Add(dto)
            End If
        Next

        For Each oPathDto In originalFilePathDto.paths
            Dim dto As New DownloadFileCheckResultDto
            ' This is the reverse mapping: ".\sub\a.txt" becomes "C:\App\sub\a.txt" under the same
            ' topDirPath.
            Dim localPath As String = oPathDto.path.Replace(".\", topDirPath)
            ' Server paths that resolve outside the top directory, for example through "..", are
            ' left out of the plan.
            If Not IsUnderTopDir(localPath) Then
                Continue For
            End If
            dto.localFilePath = localPath
            dto.originalFilePath = oPathDto.path

            ' Files already on disk were handled by the first loop, so only absent ones are added
            ' here.
            Dim lpDto As LocalPathDto = localPathList.FirstOrDefault(Function(r) r.path = localPath)
            If lpDto Is Nothing Then
                dto.executeType = ExecuteType.Download
                result.Add(dto)
            Else
                Continue For
            End If
        Next

        Return result
    End Function

    Private Function IsUnderTopDir(path As String) As Boolean
        Try
            ' An empty topDirPath stands for the current directory, and the trailing separator
            ' stops "C:\AppX" from counting as under "C:\App".
            Dim baseFull As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(topDirPath), ".", topDirPath))
            If Not baseFull.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                baseFull &= System.IO.Path.DirectorySeparatorChar
            End If
            Dim full As String = System.IO.Path.GetFullPath(path)
            ' The prefix comparison ignores case.
            Return full.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Any path that GetFullPath cannot resolve counts as outside.
            Return False
        End Try
    End Function

End Class
