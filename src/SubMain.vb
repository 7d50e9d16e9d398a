Module SubMain

    <STAThread>
    Public Sub Main()

        Dim frm As New frmProgress
        Dim ret As Boolean = frm.ExistsFileDiff()

        ' When an error is reported, only the progress window is shown, with no download or
        ' launch.
        If frm.ExistsError() Then
            frm.ShowDialog()
        Else
            If ret Then
                Dim isAdmin As Boolean = frm.IsElevatedRunAs()
                ' Elevation replaces the download with a restart as administrator; otherwise the
                ' application starts only after a successful download.
                If isAdmin Then
                    frm.RunAsAdmin()
                Else
                    Dim result As Boolean = frm.FileDownload()
                    If result Then
                        frm.RunProcess()
                    End If
                End If
            Else
                frm.RunProcess()
            End If
        End If
    End Sub

End Module
