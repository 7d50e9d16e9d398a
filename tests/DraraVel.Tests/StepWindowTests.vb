Imports System.Windows.Forms

''' <summary>
''' FrmMain as the Steps build starts it, its buttons clicked in turn against the stand-in server.
''' </summary>
Public Class StepWindowTests

    ''' <summary>
    ''' Shows a new FrmMain and clicks the given step buttons in that order; the caller's Using
    ''' disposes the returned form.
    ''' </summary>
    Private Shared Function ShowAndClick(ParamArray steps As Integer()) As FrmMain
        Dim frm As New FrmMain
        frm.Show()
        Dim buttons As Button() = {frm.btn_0, frm.btn_1, frm.btn_2, frm.btn_3, frm.btn_4, frm.btn_5}
        For Each stepIndex As Integer In steps
            buttons(stepIndex).PerformClick()
        Next
        Return frm
    End Function

    <Fact>
    Public Sub Step0ShowsTheAuthKey()
        Using f As New ServerFixture(), frm = ShowAndClick(0)
            Assert.True(Guid.TryParse(frm.txtAuthKey.Text, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub Step1ShowsAndCreatesTheExpandedInstallFolder()
        Using f As New ServerFixture()
            ' Removed first, so step 1 has to create it.
            Directory.Delete(f.Install)
            Using frm = ShowAndClick(0, 1)
                ' The top path %DRARAVEL_TEST_ROOT%/install/ comes back with the variable expanded
                ' and its forward slashes kept.
                Assert.Equal(f.Root & "/install/", frm.txtAppRootPath.Text)
                Assert.True(Directory.Exists(f.Install))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Step2ListsTheServersPathsAndHashes()
        Using f As New ServerFixture(), frm = ShowAndClick(0, 1, 2)
            ' Sorted because the listing's order is not fixed; each line is a path, a full-width
            ' space and the Base64 MD5 of the file.
            Dim lines = frm.txtOriginalFilePathList.Lines.OrderBy(Function(l) l)
            Assert.Equal({".\a.txt　SXRpCaxu3mp6hfVXohKgZg==", ".\settings.ini　YzIHLZ8T6kVMxyTjVyGapg==", ".\sub\b.txt　kutf/uauL+w61xx3dTFXjw=="}, lines)
        End Using
    End Sub

    <Fact>
    Public Sub Step3ShowsTheIgnoreList()
        Using f As New ServerFixture(), frm = ShowAndClick(0, 3)
            Assert.Equal(".\settings.ini", frm.txtIgnorePathList.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Step4ListsTheInstallFolderWithMd5Hashes()
        Using f As New ServerFixture()
            File.WriteAllText(f.Install & "a.txt", "old a")
            Using frm = ShowAndClick(0, 1, 4)
                ' Only a.txt is in the install folder, listed by its full path.
                Assert.Equal(f.Install & "a.txt　GC2MkNPmK/meWBKyeoYhxA==", frm.txtLocalPathList.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Step5CarriesOutTheCheckListThenShowsItWhenNothingIsLeft()
        Using f As New ServerFixture()
            f.MakeOutOfDate()
            Using frm = ShowAndClick(0, 1, 2, 3, 4, 5)
                ' The four ToString lines, sorted; an empty errorMsg leaves a trailing full-width
                ' space.
                Assert.Equal({"Delete　.\gone.txt　True　", "Download　.\sub\b.txt　True　", "Ignore　.\settings.ini　True　", "Replace　.\a.txt　True　"},
                             frm.txtExecuteResult.Lines.OrderBy(Function(l) l))
                Assert.Equal("new a", File.ReadAllText(f.Install & "a.txt"))
                Assert.Equal("mine", File.ReadAllText(f.Install & "settings.ini"))

                ' Relisting the install folder and rerunning the check against the step 2 and 3
                ' lists now finds a.txt and b.txt up to date and gone.txt no longer there to
                ' delete.
                frm.btn_4.PerformClick()
                frm.btn_5.PerformClick()
                Assert.Equal({"Ignore　.\settings.ini　True　", "Skip　.\a.txt　True　", "Skip　.\sub\b.txt　True　"},
                             frm.txtExecuteResult.Lines.OrderBy(Function(l) l))
            End Using
        End Using
    End Sub

End Class
