Public Class WindowsPathLogic
    Private ReadOnly path As String

    Public Sub New(path As String)
        Me.path = path
    End Sub

    ''' <summary>
    ''' The path with its %VARIABLE% environment references expanded.
    ''' </summary>
    Public Function GetPathString() As String
        Return Environment.ExpandEnvironmentVariables(path)
    End Function

End Class
