''' <summary>
''' Logs in with the user and password from settings, keeps the raw response as AuthKey and the
''' login URL as RequestUrl; a failed response leaves AuthKey empty.
''' </summary>
Public Class ServiceAuthLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property RequestUrl As String

    Public Sub New()
    End Sub

    Public Function Execute() As Boolean
        Dim user As String = My.Settings.User
        Dim pwd As String = My.Settings.Pwd

        Dim secAuth As New WebRequestServiceAuthLogic(user, pwd)
        Dim resKey As String = secAuth.Main()
        _AuthKey = resKey

        _RequestUrl = secAuth.GetRequestUrl()

        Return True
    End Function

End Class
