Imports System.IO

Public Class ExecutePathLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property ExecuteFilePath As String

    Public Sub New(authKey As String)
        Me.AuthKey = authKey
    End Sub

    ''' <summary>
    ''' The response is used as a raw path string, not JSON; False means no file exists at the
    ''' converted path, which ExecuteFilePath still holds.
    ''' </summary>
    Public Function Execute() As Boolean
        Dim apiExecutePath As New WebRequestExecutePathLogic(AuthKey)
        Dim res As String = apiExecutePath.Main()

        Dim wpLogic As New DraraVelLibrary.WindowsPathLogic(res)
        _ExecuteFilePath = wpLogic.GetPathString()

        If Not File.Exists(ExecuteFilePath) Then
            Return False
        End If

        Return True
    End Function

End Class
