Option Strict On
Imports DraraVelLibrary

''' <summary>
''' Drives the updater one step at a time, one button per step. Each step keeps its result in a
''' field for later steps, shows it in a read-only text box, and writes its elapsed milliseconds to
''' its label. The stopwatch covers both the logic call and the text box update.
''' </summary>
Public Class FrmMain
    Const ELAPSED_FORMAT As String = "処理時間：{0} ms"

    ''' <summary>
    ''' Set by step 0 and passed to steps 1, 2, 3 and 5. It is copied from the text box, so the
    ''' text-box guards and the field hold the same value.
    ''' </summary>
    Private pAuthKey As String
    ''' <summary>
    ''' Set by step 1. Step 4 walks this folder, and step 5 uses it as its download root.
    ''' </summary>
    Private pTopPath As String
    ''' <summary>
    ''' Set by step 2. Step 5 does nothing while this is Nothing or has no paths.
    ''' </summary>
    Private pOriginalFilePathDto As OriginalPathListDto
    ''' <summary>
    ''' Starts as an empty list, so step 5 can run without step 3 and then passes an empty ignore
    ''' list.
    ''' </summary>
    Private pIgnorePathList As New List(Of String)
    ''' <summary>
    ''' Starts empty, so if step 4 was skipped, step 5 compares against no local files.
    ''' </summary>
    Private pLocalPathList As New List(Of LocalPathDto)

    Private Sub Btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        Dim sw As New Stopwatch
        sw.Start()
        Dim cp = New CommandParams
        AppliConfig.param = cp
        Dim logic = New ServiceAuthLogic()
        logic.Execute()
        Me.txtAuthKey.Text = logic.AuthKey
        pAuthKey = Me.txtAuthKey.Text
        sw.Stop()

        Me.Label0.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub
    Private Sub Btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        ' Steps 1 to 4 check the text boxes, not the fields, before running.
        If Me.txtAuthKey.Text = "" Then
            Exit Sub
        End If

        Dim sw As New Stopwatch
        sw.Start()
        Dim logic = New AppTopPathLogic(pAuthKey)
        logic.Execute()
        Me.txtAppRootPath.Text = logic.AppRootPath
        pTopPath = Me.txtAppRootPath.Text
        sw.Stop()

        Me.Label1.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub

    ''' <summary>
    ''' This step needs both the key and the install path to be filled in, though only the key goes
    ''' to the logic object.
    ''' </summary>
    Private Sub Btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        If Me.txtAuthKey.Text = "" Then
            Exit Sub
        End If
        If Me.txtAppRootPath.Text = "" Then
            Exit Sub
        End If

        Dim sw As New Stopwatch
        sw.Start()
        Dim logic = New OriginalPathListLogic(pAuthKey)
        logic.Execute()
        Dim dto = logic.OriginalPathListDto
        Dim list As New List(Of String)
        Me.txtOriginalFilePathList.Text = ""
        Dim tmp = ""
        For Each path In dto.paths
            tmp = ""
            tmp &= path.path
            tmp &= "　"
            tmp &= path.hash
            list.Add(tmp)
        Next
        Me.txtOriginalFilePathList.Text = String.Join(Environment.NewLine, list.ToArray)

        pOriginalFilePathDto = dto
        sw.Stop()

        Me.Label2.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub

    Private Sub Btn_3_Click(sender As Object, e As EventArgs) Handles btn_3.Click
        If Me.txtAuthKey.Text = "" Then
            Exit Sub
        End If

        Dim sw As New Stopwatch
        sw.Start()
        Dim logic = New IgnorePathListLogic(pAuthKey)
        logic.Execute()
        Dim resultList = logic.IgnorePathList
        Dim list As New List(Of String)
        Me.txtIgnorePathList.Text = ""
        For Each path In resultList
            list.Add(path)
        Next
        Me.txtIgnorePathList.Text = String.Join(Environment.NewLine, list.ToArray)
        pIgnorePathList = resultList
        sw.Stop()
        Me.Label3.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub

    Private Sub Btn_4_Click(sender As Object, e As EventArgs) Handles btn_4.Click
        If Me.txtAuthKey.Text = "" Then
            Exit Sub
        End If
        If Me.txtAppRootPath.Text = "" Then
            Exit Sub
        End If

        Dim sw As New Stopwatch
        sw.Start()
        ' Hashes files under the folder from step 1; the auth key is not passed.
        Dim logic = New WindowsFileListLogic(pTopPath)
        logic.Execute()
        Dim resultList = logic.LocalPathList
        Dim list As New List(Of String)
        Me.txtLocalPathList.Text = ""
        For Each row In resultList
            Dim tmp = ""
            tmp &= row.path
            tmp &= "　"
            tmp &= row.hash
            list.Add(tmp)
        Next
        Me.txtLocalPathList.Text = String.Join(Environment.NewLine, list.ToArray)
        pLocalPathList = resultList
        sw.Stop()

        Me.Label4.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub
    Private Sub Btn_5_Click(sender As Object, e As EventArgs) Handles btn_5.Click
        ' Checks the fields instead of the text boxes. An unset Nothing field equals "" in a VB
        ' string comparison, so this also exits before step 0 has run.
        If pAuthKey = "" Then
            Exit Sub
        End If
        If pTopPath = "" Then
            Exit Sub
        End If
        If pOriginalFilePathDto Is Nothing OrElse pOriginalFilePathDto.paths.Count = 0 Then
            Exit Sub
        End If
        Dim sw As New Stopwatch
        sw.Start()
        Dim logic = New DownloadLogic(pAuthKey, pTopPath, pOriginalFilePathDto, pIgnorePathList, pLocalPathList)
        ' The check list is always built first. When ExistsDownloadFile is False, only that list
        ' is shown and nothing is downloaded.
        Dim result = logic.GetCheckList()
        Dim list As New List(Of String)
        If Not logic.ExistsDownloadFile() Then
            Me.txtExecuteResult.Text = ""
            For Each row In result
                Dim tmp = row.ToString
                list.Add(tmp)
            Next
            Me.txtExecuteResult.Text = String.Join(Environment.NewLine, list.ToArray)
            sw.Stop()
            Me.Label5.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
            Exit Sub
        End If

        ' Download's result replaces the check list. The list is still empty here because the
        ' other branch exits, and the elapsed time includes the download.
        result = logic.Download()

        Me.txtExecuteResult.Text = ""
        For Each row In result
            Dim tmp = row.ToString
            list.Add(tmp)
        Next
        Me.txtExecuteResult.Text = String.Join(Environment.NewLine, list.ToArray)
        sw.Stop()
        Me.Label5.Text = String.Format(ELAPSED_FORMAT, sw.ElapsedMilliseconds.ToString)
    End Sub

End Class
