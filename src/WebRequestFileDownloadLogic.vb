Imports System.Web

''' <summary>
''' Downloads one file as bytes, with the encoded relative path added to the URL as an extra
''' segment.
''' </summary>
Public Class WebRequestFileDownloadLogic
    Inherits WebRequestAuthAbstract

    Private ReadOnly urlParam As String

    Public Sub New(appKey As String, urlParam As String)
        MyBase.New(appKey)
        Me.urlParam = urlParam
        ' Must run after urlParam is set, because SetUrlParam reads it through GetUrlParam.
        MyBase.SetUrlParam()
    End Sub

    Public Function Main()
        Return MyBase.SendRequestToStream()
    End Function

    Protected Overrides Function GetAppId() As String
        Return "fileDownload"
    End Function

    Protected Overrides Function GetUrlParam() As String
        Return HttpUtility.UrlEncode(urlParam)
    End Function

End Class
