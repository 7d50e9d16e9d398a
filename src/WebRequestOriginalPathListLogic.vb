''' <summary>
''' Posts the auth key to the originalPathList endpoint with no extra URL segment and returns the
''' JSON text, which is empty if the response fails.
''' </summary>
Public Class WebRequestOriginalPathListLogic
    Inherits WebRequestAuthAbstract

    Public Sub New(appKey As String)
        MyBase.New(appKey)
    End Sub

    Public Function Main()
        Return MyBase.SendRequest()
    End Function

    Protected Overrides Function GetAppId() As String
        Return "originalPathList"
    End Function

    Protected Overrides Function GetUrlParam() As String
        Return ""
    End Function

End Class
