Imports DraraVelLibrary.Dbo.Models

Public Class WindowsFileListLogic
    Private ReadOnly topFolderPath As String

    Public Sub New(ByVal path As String)
        Me.topFolderPath = path
    End Sub

    Public ReadOnly Property LocalPathList As List(Of LocalPathDto)

    ''' <summary>
    ''' Lists every file under the top folder, subfolders included, and pairs each full path with a
    ''' hash of its content. The property is set only after every file has been hashed, so an
    ''' exception leaves the earlier list in place. The function returns True whenever it finishes.
    ''' </summary>
    Public Function Execute() As Boolean
        Dim result As New List(Of LocalPathDto)()
        Dim filePath As String

        For Each filePath In System.IO.Directory.GetFiles(topFolderPath, "*", System.IO.SearchOption.AllDirectories)
            Dim model As New LocalPathDto With {
                .path = filePath,
                .hash = CreateHash(filePath)
            }
            result.Add(model)
        Next
        _LocalPathList = result
        Return True
    End Function

    ''' <summary>
    ''' Hashes the whole file content with MD5 and returns it Base64-encoded, a 24-character string
    ''' for the 16-byte digest.
    ''' </summary>
    Private Function CreateHash(ByVal filePath As String)
        Using fs As System.IO.Stream = System.IO.File.OpenRead(filePath)
            Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Dim hash As Byte() = md5.ComputeHash(fs)
                Dim value As String = System.Convert.ToBase64String(hash)
                Return value
            End Using
        End Using
    End Function
End Class
