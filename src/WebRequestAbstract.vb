Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports DraraVelLibrary
Imports Newtonsoft.Json

''' <summary>
''' Base for every API call. The constructor fixes the endpoint URL from configuration and the
''' subclass's GetAppId, and the send methods POST a JSON body there.
''' </summary>
Public MustInherit Class WebRequestAbstract
    Private Const URL_TEMPLATE As String = "{0}://{1}/{2}/{3}"

    Protected requestUrl As String

    Protected MustOverride Function GetAppId() As String
    Protected MustOverride Function GetUrlParam() As String

    Public Sub New()
        ' GetAppId is called here, before any subclass field is set, so its overrides must not
        ' depend on instance state.
        requestUrl = String.Format(URL_TEMPLATE, {AppliConfig.GetApiUrlScheme(), AppliConfig.GetHostName(), AppliConfig.GetApiServiceName(), GetAppId()})

        ' Sets a process-wide callback, replaced on every construction, that accepts a certificate
        ' only when there are no SSL policy errors.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf MyRemoteCertificateValidationCallback)
    End Sub

    ''' <summary>
    ''' Each call appends another segment, so the fields that GetUrlParam reads must already be set.
    ''' </summary>
    Protected Sub SetUrlParam()
        requestUrl += "/" + GetUrlParam()
    End Sub

    ''' <summary>
    ''' Returns the body decoded as UTF-8, or "" if getting or reading the response fails; errors
    ''' that occur while opening the request stream reach the caller.
    ''' </summary>
    Protected Function SendRequest(Of T)(postParam As T) As String
        Dim res As String = ""

        Dim bytes() As Byte = Encoding.UTF8.GetBytes(Serialize(Of T)(postParam))

        Dim req As HttpWebRequest = CType(System.Net.WebRequest.Create(requestUrl), HttpWebRequest)
        req.Method = "POST"
        req.ContentType = "application/json"
        req.ContentLength = bytes.Length

        Dim reqStream As Stream = req.GetRequestStream()
        reqStream.Write(bytes, 0, bytes.Length)
        reqStream.Close()

        Dim reply As HttpWebResponse = Nothing
        Try
            reply = CType(req.GetResponse(), HttpWebResponse)

            Dim resStream As Stream = reply.GetResponseStream()
            Dim resStreamRead As New StreamReader(resStream, System.Text.Encoding.UTF8)
            res = resStreamRead.ReadToEnd()
        Catch ex As Exception
            res = ""
        Finally
            If reply IsNot Nothing Then
                reply.Close()
            End If
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Makes the same POST but returns the raw body bytes, or Nothing if the response fails.
    ''' </summary>
    Protected Function SendRequestToStream(Of T)(postParam As T) As Byte()
        Dim res As Byte() = Nothing

        Dim bytes() As Byte = Encoding.UTF8.GetBytes(Serialize(Of T)(postParam))

        Dim req As HttpWebRequest = CType(System.Net.WebRequest.Create(requestUrl), HttpWebRequest)
        req.Method = "POST"
        req.ContentType = "application/json"
        req.ContentLength = bytes.Length

        Dim reqStream As Stream = req.GetRequestStream()
        reqStream.Write(bytes, 0, bytes.Length)
        reqStream.Close()

        Dim reply As HttpWebResponse = Nothing
        Try
            reply = CType(req.GetResponse(), HttpWebResponse)

            Dim resStream As Stream = reply.GetResponseStream()
            ' New Byte(32768) holds 32769 bytes because VB takes the upper bound; chunks are
            ' appended until Read returns 0.
            Dim buffer = New Byte(32768) {}
            Using ms As New MemoryStream()
                While True
                    Dim read = resStream.Read(buffer, 0, buffer.Length)
                    If read <= 0 Then
                        res = ms.ToArray()
                        Exit While
                    End If
                    ms.Write(buffer, 0, read)
                End While
            End Using
        Catch ex As Exception
            res = Nothing
        Finally
            If reply IsNot Nothing Then
                reply.Close()
            End If
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Uses default settings, so property names are sent as they are declared.
    ''' </summary>
    Private Function Serialize(Of T)(param As T) As String
        Dim ser As String = JsonConvert.SerializeObject(param)

        Return ser
    End Function

    Private Function MyRemoteCertificateValidationCallback(sender As Object, certificate As X509Certificate, chain As X509Chain, policyErrors As SslPolicyErrors) As Boolean
        Return policyErrors = SslPolicyErrors.None
    End Function

End Class
