Namespace Dbo.Models

    Public Class AuthKeyDto
        Public Property key As String
        Public Property conf As String
    End Class

    Public Class UserAuthDto
        Public Property user As String
        Public Property pwd As String
    End Class

    Public Class AppTopPathDto
        Public Property topPath As String
    End Class

    Public Class IgnorePathListDto
        Public Property paths As List(Of String)
    End Class

    Public Class OriginalPathListDto
        Public Property paths As List(Of OriginalPathDto)
    End Class

    ''' <summary>
    ''' path is ".\" plus the file's path under the install top with "\" separators; hash is the
    ''' Base64 MD5 of the file's content.
    ''' </summary>
    Public Class OriginalPathDto
        Public Property path As String
        Public Property hash As String
    End Class

    Public Class LocalPathDto
        Public Property path As String
        Public Property hash As String
    End Class

End Namespace
