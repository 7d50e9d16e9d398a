''' <summary>
''' Fetches the ignore list from the server with the auth key, deserializes its paths array and
''' keeps it in IgnorePathList; Execute returns True whenever it does not throw.
''' </summary>
Public Class IgnorePathListLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property IgnorePathList As List(Of String)

    Public Sub New(authKey As String)
        Me.AuthKey = authKey
    End Sub

    Public Function Execute() As Boolean
        Dim apiIgnorePathList As New WebRequestIgnorePathListLogic(AuthKey)
        Dim res As String = apiIgnorePathList.Main()

        Dim jsonDeserializer As New JsonDeserializeIgnorePathList(res)
        Dim lstIgnorePaths As List(Of String) = jsonDeserializer.Main()

        _IgnorePathList = lstIgnorePaths

        Return True
    End Function

End Class
