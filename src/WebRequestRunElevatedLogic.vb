''' <summary>
''' Posts the auth key to the runElevated endpoint with no extra URL segment and returns the body
''' text, which is empty if the response fails.
''' </summary>
Public Class WebRequestRunElevatedLogic
    Inherits WebRequestAuthAbstract

    Public Sub New(appKey As String)
        MyBase.New(appKey)
    End Sub

    Public Function Main()
        Return MyBase.SendRequest()
    End Function

    Protected Overrides Function GetAppId() As String
        Return "runElevated"
    End Function

    Protected Overrides Function GetUrlParam() As String
        Return ""
    End Function

End Class
