Imports System.IO

Public Class AppTopPathLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property AppRootPath As String

    Public Sub New(authKey As String)
        Me.AuthKey = authKey
    End Sub

    Public Function Execute() As Boolean
        Dim apiTopPath As New WebRequestAppTopPathLogic(AuthKey)
        Dim res As String = apiTopPath.Main()

        Dim jsonDeserializer As New JsonDeserializeAppTopPath(res)
        Dim resTopPath As String = jsonDeserializer.Main()

        Dim wpLogic As New DraraVelLibrary.WindowsPathLogic(resTopPath)
        _AppRootPath = wpLogic.GetPathString()

        If Not Directory.Exists(AppRootPath) Then
            Directory.CreateDirectory(AppRootPath)
        End If

        Return True
    End Function

End Class
