''' <summary>
''' Reads the server's file-list response and returns the whole OriginalPathListDto, whose paths
''' carry each path and hash.
''' </summary>
Public Class JsonDeserializeOriginalPathList
    Inherits JsonDeserializeAbstract

    Public Sub New(res As String)
        Me.res = res
    End Sub

    Public Function Main() As OriginalPathListDto
        Dim dto As OriginalPathListDto = MyBase.Deserialize(Of OriginalPathListDto)()

        Return dto
    End Function

End Class
