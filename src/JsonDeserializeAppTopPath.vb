''' <summary>
''' Reads an app-top-path response and returns only its topPath field.
''' </summary>
Public Class JsonDeserializeAppTopPath
    Inherits JsonDeserializeAbstract

    Public Sub New(res As String)
        Me.res = res
    End Sub

    Public Function Main() As String
        Dim dto As AppTopPathDto = MyBase.Deserialize(Of AppTopPathDto)()

        Return dto.topPath
    End Function

End Class
