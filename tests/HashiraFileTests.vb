Imports hashira3

''' <summary>
''' The tests share the frmMain3 default instance and fixed hft_ file names in the temp folder, so
''' MainForm and Dispose must leave each test with new settings.
''' </summary>
Public Class HashiraFileTests
    Implements IDisposable

    Private Shared ReadOnly Dir As String = Path.GetTempPath()

    ' frmMain3 as the program creates it, shown (its Load runs once) and set to new settings.
    Friend Shared Function MainForm() As frmMain3
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        f.Show()
        ' DoEvents lets Load finish before F_NewFile, so the new settings are the last thing
        ' applied.
        Application.DoEvents()
        f.F_NewFile()
        Return f
    End Function

    ' Every value the form shows in its input controls, with the control names.
    Friend Shared Function Shown(ByVal c As Control) As String
        Dim s = ""
        ' The recursion reaches controls inside tab pages and group boxes; the order follows each
        ' Controls collection, so two calls on an unchanged form give equal strings.
        For Each x As Control In c.Controls
            ' A ComboBox contributes its shown text, so a change of SelectedIndex shows up as a
            ' change of text.
            If TypeOf x Is TextBox OrElse TypeOf x Is ComboBox Then s &= x.Name & "=" & x.Text & ";"
            If TypeOf x Is CheckBox Then s &= x.Name & "=" & CType(x, CheckBox).Checked & ";"
            If TypeOf x Is RadioButton Then s &= x.Name & "=" & CType(x, RadioButton).Checked & ";"
            s &= Shown(x)
        Next
        Return s
    End Function

    ' No unsaved edit is left behind, so closing asks nothing; the next test gets a new form.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        f.F_NewFile()
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingsOnTheFormSurviveSaveAndOpen()
        Dim f = MainForm()
        Dim hsr = Path.Combine(Dir, "hft_rt.hsr")
        ' Two passes: one saves the even side as edited directly, the other saves it while tied to
        ' the odd side.
        For Each same In {False, True}
            f.F_NewFile()
            f.TB_InFile.Text = Path.Combine(Dir, "in.txt") : f.TB_OutFile.Text = Path.Combine(Dir, "out.txt")
            f.CB_DelPageInfo.Checked = False : f.RBtn_MihirakiPage.Checked = True : f.CB_KaishiTanPage.Checked = False
            f.CB_UseTable.Checked = True
            f.Cmb_K_AbstRow.SelectedIndex = 1 : f.TB_K_Condition.Text = "■" : f.TB_K_Before.Text = "「" : f.TB_K_After.Text = "」"
            f.Cmb_K_Range.SelectedIndex = 2 : f.TB_K_Count.Text = "5"
            f.RBtn_K_AbstSE.Checked = True : f.CB_K_AbstSE.Checked = True : f.CB_K_UseHashira.Checked = True
            f.TB_K_AddBefore.Text = "[" : f.TB_K_AddAfter.Text = "]" : f.TB_K_BetweenHashira.Text = "／"
            f.Cmb_G_AbstRow.SelectedIndex = 2 : f.TB_G_Condition.Text = "●" : f.TB_G_Before.Text = "(" : f.TB_G_After.Text = ")"
            f.Cmb_G_Range.SelectedIndex = 1 : f.TB_G_Count.Text = "3"
            f.RBtn_G_AbstS.Checked = True : f.CB_G_UseHashira.Checked = True
            f.TB_G_AddBefore.Text = "<" : f.TB_G_AddAfter.Text = ">" : f.TB_G_BetweenHashira.Text = "・"
            ' Even pages only, or all pages with the even side kept equal to the odd side.
            If same Then f.CB_SameSetteiPage.Checked = True Else f.RBtn_GPage.Checked = True
            ' The snapshot is taken after every edit, so the whole form is compared after
            ' reopening.
            Dim settings = Shown(f)

            Assert.True(f.F_SaveFile(hsr))
            f.F_NewFile()
            ' Proves that F_NewFile really changed the form; without it, the equality after
            ' opening would prove nothing.
            Assert.NotEqual(settings, Shown(f))
            Assert.True(f.F_OpenFile(hsr))
            Assert.Equal(settings, Shown(f))
            ' Opening puts the file name in the title, and the full path first in the recent menu
            ' and in the UseFile1 setting.
            Assert.Equal("柱抽出ユーティリティ - [hft_rt.hsr]", f.Text)
            Assert.Equal(hsr, f.UsedFileMenu1.Text)
            Assert.Equal(hsr, hashira3.My.MySettings.Default.UseFile1)
        Next
    End Sub

    <Fact>
    Public Sub NewClearsTheFormToTheDefaults()
        Dim f = MainForm()
        Dim defaults = Shown(f)
        f.RBtn_KPage.Checked = True
        f.TB_K_Condition.Text = "■"
        f.RBtn_G_AbstE.Checked = True
        ' Saving first means F_NewFile must also clear a form tied to a saved, named file.
        Assert.True(f.F_SaveFile(Path.Combine(Dir, "hft_new.hsr")))

        f.F_NewFile()
        Assert.Equal(defaults, Shown(f))
        Assert.True(f.RBtn_AllPage.Checked)
        ' "全ての行の" is the default row choice on the odd side.
        Assert.Equal("全ての行の", f.Cmb_K_AbstRow.Text)
        Assert.Equal("柱抽出ユーティリティ - [新規.hsr]", f.Text)
    End Sub

    <Fact>
    Public Sub RecentFileOpensItsFileAndAMissingOneIsDropped()
        Dim f = MainForm()
        Dim a = Path.Combine(Dir, "hft_a.hsr"), b = Path.Combine(Dir, "hft_b.hsr")
        ' The recent list is emptied so the positions are known: each save puts its file first and
        ' moves earlier ones down.
        g_UsedFileList.Clear()
        f.TB_K_Condition.Text = "A" : Assert.True(f.F_SaveFile(a))
        f.TB_K_Condition.Text = "B" : Assert.True(f.F_SaveFile(b))
        Assert.Equal({b, a, "", "", ""}, {f.UsedFileMenu1.Text, f.UsedFileMenu2.Text, f.UsedFileMenu3.Text, f.UsedFileMenu4.Text, f.UsedFileMenu5.Text})
        ' Slots with no file are hidden, not shown empty.
        Assert.False(f.UsedFileMenu3.Available)

        f.F_NewFile()
        ' Position 2 is a here. An empty return means success, and opening moves a to the top, so
        ' the list becomes {a, b}.
        Assert.Equal("", f.F_OpenUsedFile(2))
        Assert.Equal("A", f.TB_K_Condition.Text)
        Assert.Equal("柱抽出ユーティリティ - [hft_a.hsr]", f.Text)
        Assert.Equal(a, hashira3.My.MySettings.Default.UseFile1)

        File.Delete(b)
        ' Position 2 is now the deleted b; the message starts with its file name, and the form
        ' keeps the values loaded from a.
        Assert.StartsWith("hft_b.hsrが見つかりません。", f.F_OpenUsedFile(2))
        Assert.Equal("A", f.TB_K_Condition.Text)
        Assert.Equal(a, f.UsedFileMenu1.Text)
        Assert.False(f.UsedFileMenu2.Available)
        ' The missing entry is dropped from the menu and from the saved settings.
        Assert.Equal("", hashira3.My.MySettings.Default.UseFile2)
    End Sub

    <Fact>
    Public Sub AFileThatDoesNotLoadIsRefusedAndTheFormKept()
        Dim f = MainForm()
        f.TB_K_Condition.Text = "keep"
        ' Both the shown values and F_compare3's result are kept, so a refused file can be shown
        ' to change neither.
        Dim settings = Shown(f), data = F_compare3()
        Dim bad = Path.Combine(Dir, "hft_bad.hsr")
        ' An empty file, and one whose single-page start flag is not True/False.
        For Each content In {"", "H0" & vbTab & "柱抽出ユーティリティ Version" & vbTab & "3.13" & vbCrLf & "H13" & vbTab & "単" & vbCrLf}
            File.WriteAllText(bad, content)
            Assert.False(f.F_OpenFile(bad))
            Assert.Equal(settings, Shown(f))
            Assert.Equal(data, F_compare3())
            ' The title keeps 新規.hsr, so the refused file is not taken as the current file.
            Assert.Equal("柱抽出ユーティリティ - [新規.hsr]", f.Text)
        Next
    End Sub

    <Fact>
    Public Sub AnEditIsSeenAsUnsavedUntilSaved()
        Dim f = MainForm()
        ' Right after F_NewFile nothing counts as unsaved; one edit does; a save clears it again.
        Assert.False(f.F_Mihozon())
        f.TB_G_AddAfter.Text = "》"
        Assert.True(f.F_Mihozon())
        Assert.True(f.F_SaveFile(Path.Combine(Dir, "hft_edit.hsr")))
        Assert.False(f.F_Mihozon())
    End Sub
End Class
