''' <summary>
''' One check-list entry and its outcome; ToString joins all but the local path with full-width
''' spaces.
''' </summary>
Public Class DownloadFileCheckResultDto
    Public Property localFilePath As String
    Public Property originalFilePath As String
    Public Property executeType As ExecuteType
    Public Property result As Boolean
    Public Property errorMsg As String

    Public Overrides Function ToString() As String
        Return String.Format("{0}　{1}　{2}　{3}", executeType, originalFilePath, result, errorMsg)
    End Function
End Class
