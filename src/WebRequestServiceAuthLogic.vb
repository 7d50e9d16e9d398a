''' <summary>
''' Sends the login request. Its body carries the user and password instead of an auth key, and the
''' response text is returned as the key. GetRequestUrl exposes the serviceAuth URL that the base
''' constructor built.
''' </summary>
Public Class WebRequestServiceAuthLogic
    Inherits WebRequestAbstract

    Private ReadOnly userAuth As UserAuthDto

    Public Sub New(user As String, pwd As String)
        userAuth = New UserAuthDto With {
                        .user = user,
                        .pwd = pwd
        }
    End Sub

    Public Function Main() As String
        Dim res As String = MyBase.SendRequest(Of UserAuthDto)(userAuth)

        Return res
    End Function

    Public Function GetRequestUrl() As String
        Return requestUrl
    End Function

    Protected Overrides Function GetAppId() As String
        Return "serviceAuth"
    End Function

    Protected Overrides Function GetUrlParam() As String
        Return ""
    End Function

End Class
