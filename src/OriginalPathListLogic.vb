''' <summary>
''' Fetches the server's file list with the auth key, deserializes it and keeps it in
''' OriginalPathListDto for the check step; Execute returns True whenever it does not throw.
''' </summary>
Public Class OriginalPathListLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property OriginalPathListDto As OriginalPathListDto

    Public Sub New(authKey As String)
        Me.AuthKey = authKey
    End Sub

    Public Function Execute() As Boolean
        Dim apiOriginalPathList As New WebRequestOriginalPathListLogic(AuthKey)
        Dim res As String = apiOriginalPathList.Main()

        Dim jsonDeserializer As New JsonDeserializeOriginalPathList(res)
        Dim pathListDto As OriginalPathListDto = jsonDeserializer.Main()

        _OriginalPathListDto = pathListDto

        Return True
    End Function

End Class
