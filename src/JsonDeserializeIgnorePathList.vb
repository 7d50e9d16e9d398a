''' <summary>
''' Reads an ignore-list response and returns only its paths list, the relative paths that the sync
''' leaves alone.
''' </summary>
Public Class JsonDeserializeIgnorePathList
    Inherits JsonDeserializeAbstract

    Public Sub New(res As String)
        Me.res = res
    End Sub

    Public Function Main() As List(Of String)
        Dim dto As IgnorePathListDto = MyBase.Deserialize(Of IgnorePathListDto)()

        Return dto.paths
    End Function

End Class
