Imports DraraVelLibrary

''' <summary>
''' Base for calls made with the key from the login step; every request body is an AuthKeyDto that
''' holds the key and AppliConfig's API setting.
''' </summary>
Public MustInherit Class WebRequestAuthAbstract
    Inherits WebRequestAbstract

    Protected authKey As AuthKeyDto

    Public Sub New(appKey As String)
        authKey = New AuthKeyDto With {
                        .key = appKey,
                        .conf = AppliConfig.GetApiConf()
        }
    End Sub

    ''' <summary>
    ''' The text and byte variants pass that body to the base send methods.
    ''' </summary>
    Protected Function SendRequest() As String
        Dim res As String = MyBase.SendRequest(Of AuthKeyDto)(authKey)

        Return res
    End Function

    Protected Function SendRequestToStream() As Byte()
        Dim res() As Byte = MyBase.SendRequestToStream(Of AuthKeyDto)(authKey)

        Return res
    End Function

End Class
