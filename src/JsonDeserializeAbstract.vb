Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

''' <summary>
''' Base for the JSON readers; a subclass stores the response text in res before it calls
''' Deserialize.
''' </summary>
Public MustInherit Class JsonDeserializeAbstract
    Protected res As String

    ''' <summary>
    ''' Reads res as UTF-8 through a read-only stream and maps property names through camel case; an
    ''' empty response gives the default of T.
    ''' </summary>
    Protected Function Deserialize(Of T)() As T
        Dim result As T

        Dim serializer As New JsonSerializer With {.ContractResolver = New CamelCasePropertyNamesContractResolver()}
        With serializer
            Using ms As New MemoryStream(UTF8Encoding.UTF8.GetBytes(res), writable:=False)
                Using sr As New StreamReader(ms)
                    Using jtr As New JsonTextReader(sr)
                        result = .Deserialize(Of T)(jtr)
                    End Using
                End Using
            End Using
        End With

        Return result
    End Function

End Class
