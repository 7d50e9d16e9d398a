''' <summary>
''' Asks the server whether to run elevated and returns True only for a body equal to "true" in any
''' case; an empty response gives False.
''' </summary>
Public Class RunElevatedLogic

    Public ReadOnly Property AuthKey As String
    Public ReadOnly Property ExecuteFilePath As String

    Public Sub New(authKey As String)
        Me.AuthKey = authKey
    End Sub

    Public Function Execute() As Boolean
        Dim apiRunElevated As New WebRequestRunElevatedLogic(AuthKey)
        Dim res As String = apiRunElevated.Main()

        Dim result As Boolean = res.ToUpper = "TRUE"

        Return result
    End Function

End Class
