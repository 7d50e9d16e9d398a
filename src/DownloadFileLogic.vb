''' <summary>
''' Carries out the actions in a check list, either one entry at a time or all at once, and writes
''' each outcome back into its entry. Ignore and Skip only set result, and Delete removes the file
''' and then its folder if that folder is empty. Replace and Download fetch bytes from the
''' fileDownload endpoint and swap them in through a ".new" file. An exception is caught per entry
''' and its message is stored in errorMsg, with result left unchanged so the entry still counts as
''' pending.
''' </summary>
Public Class DownloadFileLogic
    Private ReadOnly appKey As String
    Private ReadOnly checkList As List(Of DownloadFileCheckResultDto)

    Public Sub New(appKey As String, checkList As List(Of DownloadFileCheckResultDto))
        Me.appKey = appKey
        Me.checkList = checkList
    End Sub

    ''' <summary>
    ''' Example: with 3 entries, index 3 gives 2 &lt; 3, so the method returns Nothing.
    ''' </summary>
    Public Function FileDownload(index As Integer) As DownloadFileCheckResultDto
        If checkList.Count - 1 < index Then
            Return Nothing
        End If

        Dim dto As DownloadFileCheckResultDto = checkList(index)
        dto = Execute(dto)

        Return dto
    End Function

    ''' <summary>
    ''' Runs every entry in order and returns the same list that was passed to the constructor.
    ''' </summary>
    Public Function FileDownload() As List(Of DownloadFileCheckResultDto)
        For Each dto As DownloadFileCheckResultDto In checkList
            dto = Execute(dto)
        Next

        Return checkList
    End Function

    Private Function Execute(dto As DownloadFileCheckResultDto) As DownloadFileCheckResultDto
        Try
            Select Case dto.executeType
                Case ExecuteType.Ignore
                    dto.result = True
                Case ExecuteType.Skip
                    dto.result = True
                Case ExecuteType.Delete
                    System.IO.File.Delete(dto.localFilePath)
                    Dim directoryPath As String = System.IO.Path.GetDirectoryName(dto.localFilePath)
                    ' Only the file's immediate folder is removed, and only when it has no files
                    ' or subfolders left; folders above it stay.
                    If System.IO.Directory.GetFiles(directoryPath).Count = 0 AndAlso System.IO.Directory.GetDirectories(directoryPath).Count = 0 Then
                        System.IO.Directory.Delete(directoryPath)
                    End If
                    dto.result = True
                Case ExecuteType.Replace
                    DownloadFile(dto)
                    dto.result = True
                Case ExecuteType.Download
                    Dim dirPath As String = System.IO.Path.GetDirectoryName(dto.localFilePath)
                    If Not System.IO.Directory.Exists(dirPath) Then
                        System.IO.Directory.CreateDirectory(dirPath)
                    End If
                    DownloadFile(dto)
                    dto.result = True
            End Select
        Catch ex As Exception
            dto.errorMsg = ex.Message
        End Try

        Return dto
    End Function


    Private Sub DownloadFile(dto As DownloadFileCheckResultDto)
        ' Encodes the relative path for the URL segment, so ".\sub\a.txt" becomes ";|sub|a;txt".
        Dim originalFilePath As String = dto.originalFilePath.Replace("\", "|").Replace(".", ";")
        Dim downloadRequest As New WebRequestFileDownloadLogic(appKey, originalFilePath)
        ' A failed request gives Nothing, which makes WriteAllBytes throw; Execute then records
        ' the error and the local file is left untouched.
        Dim buf() As Byte = downloadRequest.Main
        ' Written beside the local file first, so that a failed write leaves the old copy in place.
        System.IO.File.WriteAllBytes(dto.localFilePath & ".new", buf)
        ' Delete does nothing when the file is absent, which is the case for a new Download.
        System.IO.File.Delete(dto.localFilePath)
        System.IO.File.Move(dto.localFilePath & ".new", dto.localFilePath)
    End Sub

End Class
