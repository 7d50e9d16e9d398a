Imports DraraVelLibrary

Public Class AppliConfig
    ''' <summary>
    ''' Must be assigned before any Get method is called, since each one reads from it first.
    ''' </summary>
    Public Shared param As CommandParams

    Public Shared Function GetHostName() As String
        Dim value As String = param.GetApiHost()
        ' An empty command value falls back to the stored setting.
        If value = "" Then
            value = My.Settings.HostName
        End If
        Return value
    End Function

    Public Shared Function GetApiServiceName() As String
        Dim value As String = param.GetApiServiceName()
        If value = "" Then
            value = My.Settings.ServiceName
        End If
        ' Pipes become slashes after the fallback, so the setting is converted too: "api|v1"
        ' yields "api/v1".
        value = value.Replace("|", "/")
        Return value
    End Function

    Public Shared Function GetApiConf() As String
        Dim value As String = param.GetApiConf()
        If value = "" Then
            value = My.Settings.ApiConf
        End If
        Return value
    End Function

    ''' <summary>
    ''' Has no settings fallback; the command value is returned as given.
    ''' </summary>
    Public Shared Function GetExecuteArgs() As String
        Dim value As String = param.GetAppCommandParams()
        Return value
    End Function

    Public Shared Function GetApiUrlScheme() As String
        Dim value As String = param.GetApiUrlScheme()
        If value = "" Then
            value = My.Settings.ApiUrlScheme
        End If
        Return value
    End Function
End Class
