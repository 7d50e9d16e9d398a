''' <summary>
''' The program's own command line, read once: each argument has the form name=value, names
''' host, service, conf, scheme and args in any case. Other arguments are ignored.
''' </summary>
Public Class CommandParams
    Private ReadOnly values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New()
        For Each arg As String In Environment.GetCommandLineArgs().Skip(1)
            Dim pos As Integer = arg.IndexOf("="c)
            If pos > 0 Then
                values(arg.Substring(0, pos)) = arg.Substring(pos + 1)
            End If
        Next
    End Sub

    Private Function GetValue(name As String) As String
        Dim value As String = Nothing
        If values.TryGetValue(name, value) Then
            Return value
        End If
        Return ""
    End Function

    Public Function GetApiHost() As String
        Return GetValue("host")
    End Function

    Public Function GetApiServiceName() As String
        Return GetValue("service")
    End Function

    Public Function GetApiConf() As String
        Return GetValue("conf")
    End Function

    Public Function GetApiUrlScheme() As String
        Return GetValue("scheme")
    End Function

    Public Function GetAppCommandParams() As String
        Return GetValue("args")
    End Function

End Class
