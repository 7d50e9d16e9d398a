Imports System.Security.Principal
Imports DraraVelLibrary

''' <summary>
''' The launcher's window. SubMain calls its steps in order: ExistsFileDiff, then either
''' ShowDialog on an error, RunAsAdmin, FileDownload and RunProcess, or RunProcess alone. The
''' label shows what it is doing or what went wrong.
''' </summary>
Public Class frmProgress

    Private pAuthKey As String
    Private pDownloadLogic As DownloadLogic
    Private pErrorMsg As String = ""

    Public Sub New()
        InitializeComponent()
        ' Nothing else hands the command line to the launcher's requests.
        AppliConfig.param = New CommandParams
    End Sub

    Private Sub SetError(message As String)
        pErrorMsg = message
        Me.lblMessage.Text = message
    End Sub

    ''' <summary>
    ''' Signs in and builds the check list as FrmMain's steps 0 to 5 do. An empty auth key or an
    ''' exception is kept as the error, and then it returns False.
    ''' </summary>
    Public Function ExistsFileDiff() As Boolean
        Try
            Dim authLogic = New ServiceAuthLogic()
            authLogic.Execute()
            pAuthKey = authLogic.AuthKey
            If pAuthKey = "" Then
                SetError("認証に失敗しました：" & authLogic.RequestUrl)
                Return False
            End If

            Dim topPathLogic = New AppTopPathLogic(pAuthKey)
            topPathLogic.Execute()
            Dim originalLogic = New OriginalPathListLogic(pAuthKey)
            originalLogic.Execute()
            Dim ignoreLogic = New IgnorePathListLogic(pAuthKey)
            ignoreLogic.Execute()
            Dim localLogic = New WindowsFileListLogic(topPathLogic.AppRootPath)
            localLogic.Execute()

            pDownloadLogic = New DownloadLogic(pAuthKey, topPathLogic.AppRootPath, originalLogic.OriginalPathListDto, ignoreLogic.IgnorePathList, localLogic.LocalPathList)
            pDownloadLogic.GetCheckList()
            Return pDownloadLogic.ExistsDownloadFile()
        Catch ex As Exception
            SetError(ex.Message)
            Return False
        End Try
    End Function

    Public Function ExistsError() As Boolean
        Return pErrorMsg <> ""
    End Function

    ''' <summary>
    ''' The server asks for elevation, and only while this process is not already administrator,
    ''' so that the restarted launcher downloads.
    ''' </summary>
    Public Function IsElevatedRunAs() As Boolean
        Dim logic = New RunElevatedLogic(pAuthKey)
        If Not logic.Execute() Then
            Return False
        End If
        Dim principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())
        Return Not principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    Public Sub RunAsAdmin()
        Dim args = Environment.GetCommandLineArgs().Skip(1).Select(Function(a) """" & a & """")
        Dim info As New ProcessStartInfo(Application.ExecutablePath, String.Join(" ", args)) With {
            .UseShellExecute = True,
            .Verb = "runas"
        }
        Process.Start(info)
    End Sub

    ''' <summary>
    ''' Carries out every entry of the check list while the window shows progress. When an entry
    ''' fails, its errorMsg stays on view until the window is closed, and it returns False.
    ''' </summary>
    Public Function FileDownload() As Boolean
        Me.Show()
        pDownloadLogic.InitDownload()
        Dim count As Integer = pDownloadLogic.CheckList.Count
        Me.ProgressBar1.Maximum = count
        Dim failed As DownloadFileCheckResultDto = Nothing
        For index As Integer = 0 To count - 1
            Dim dto = pDownloadLogic.Download(index)
            If Not dto.result AndAlso failed Is Nothing Then
                failed = dto
            End If
            Me.lblMessage.Text = dto.ToString
            Me.ProgressBar1.Value = index + 1
            Application.DoEvents()
        Next
        Me.Hide()

        If failed IsNot Nothing Then
            SetError(failed.ToString)
            Me.ShowDialog()
            Return False
        End If
        Return True
    End Function

    Public Sub RunProcess()
        Dim logic = New ExecutePathLogic(pAuthKey)
        If Not logic.Execute() Then
            SetError("実行ファイルがありません：" & logic.ExecuteFilePath)
            Me.ShowDialog()
            Exit Sub
        End If
        Process.Start(logic.ExecuteFilePath, AppliConfig.GetExecuteArgs())
    End Sub

End Class
