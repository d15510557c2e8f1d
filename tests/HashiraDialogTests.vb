Imports hashira3

''' <summary>
''' Every test here first resets the shared g_HashiraDataMain through MainForm, because the dialogs
''' and F_CheckErrHashiraFile read that module data rather than the form.
''' </summary>
Public Class HashiraDialogTests
    ' frmMain3 as the program creates it, cleared to the defaults and shown on the form.
    Private Shared Function MainForm() As frmMain3
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        ' The data is cleared before F_LoadMyData copies it onto the controls; in the other order
        ' the form would keep whatever an earlier test left.
        F_ClearGlobalData(g_HashiraDataMain)
        f.F_LoadMyData()
        Return f
    End Function

    <Fact>
    Public Sub AddInfoOkChangesPreviewCancelDoesNot()
        Dim f = MainForm()
        f.TB_K_AddBefore.Text = "["
        f.TB_K_AddAfter.Text = "]"
        f.F_SaveMyData3()
        Dim before = f.TB_Preview_KISU_Before.Text
        ' The expected preview is the add-before "[" and the add-after "]" around the two
        ' placeholders, read only after F_SaveMyData3 has stored the boxes.
        Assert.Equal("[【柱文字】【柱文字】]", before)

        ' Cancel runs first, so its check is against the untouched preview; OK then has to wrap
        ' that same text in "<S>" and "<E>".
        For Each ok In {False, True}
            Using d As New frmBefReplace
                d.Show()
                Assert.Equal("<C HSRAUTO>", d.TB_K_AddHashiraStart.Text)
                d.CB_AddHashiraString.Checked = True
                d.TB_K_AddHashiraStart.Text = "<S>"
                d.TB_K_AddHashiraEnd.Text = "<E>"
                If ok Then d.Btn_OK.PerformClick() Else d.Btn_Cancel.PerformClick()
            End Using
            ' The preview is rebuilt after the dialog is disposed, so it can show only what the
            ' dialog handed back on closing.
            f.F_SetPreviewAll()
            Assert.Equal(If(ok, "<S>[【柱文字】【柱文字】]<E>", before), f.TB_Preview_KISU_Before.Text)
        Next
    End Sub

    <Fact>
    Public Sub AddInfoRefusesWhatTheRunRefuses()
        ' Only the reset matters here; the returned form is not used.
        MainForm()
        Using d As New frmBefReplace
            d.Show()
            d.CB_BeforeReplace.Checked = True
            d.CB_BefRepUseTable.Checked = True
            d.TB_BefRepUseTableName.Text = Path.Combine(Path.GetTempPath(), "nopretbl.txt")
            Dim msg = ""
            ' The named table is never created, so the dialog's own check fails with the same
            ' missing-table message that a run gives.
            Assert.False(d.F_ErrCheckValue(msg))
            Assert.Equal("入力ファイルの前処理で指定されている変換テーブルが存在しないため、実行できません。", msg)
            d.CB_BefRepUseTable.Checked = False
            d.CB_BefRepSameKIGU.Checked = False
            d.TB_BefRepEndChara2.Text = ""
            ' With the table off and "same" unchecked, the even-page delete range needs its own
            ' start and end characters; clearing the end gives the next refusal.
            Assert.False(d.F_ErrCheckValue(msg))
            Assert.Equal("偶数ページの削除文字列範囲の先頭文字と末尾文字が両方指定されていないため、実行できません。", msg)
        End Using
    End Sub

    <Fact>
    Public Sub TableOkSetsTablesTheRunAccepts()
        Dim f = MainForm()
        Dim dir = Path.GetTempPath()
        Dim inFile = Path.Combine(dir, "hdt_in.txt")
        Dim table = Path.Combine(dir, "hdt_tbl.txt")
        File.WriteAllText(inFile, "<C POSI s=S1 p=1,1 b=1>" & vbCrLf & "■第1章" & vbCrLf)
        File.WriteAllText(table, "第／第" & vbCrLf)
        f.TB_InFile.Text = inFile
        f.TB_OutFile.Text = Path.Combine(dir, "hdt_out.txt")
        f.CB_UseTable.Checked = True
        f.RBtn_KPage.Checked = True
        f.F_SaveMyData3()
        F_GetJPerlPath(g_PerlPath)
        Dim msg = "", check = ""
        ' Table use is on with no odd-page table named, so the run check refuses before the dialog
        ' is opened.
        Assert.False(F_CheckErrHashiraFile(g_HashiraDataMain, msg, check))
        Assert.Equal("奇数ページの変換テーブルファイルが指定されていないため、実行できません。", msg)

        Using d As New frmTable
            d.Show()
            ' Only the odd-side box is enabled because RBtn_KPage limits the run to odd pages.
            Assert.True(d.TB_K_UseTable.Enabled)
            Assert.False(d.TB_G_UseTable.Enabled)
            d.TB_K_UseTable.Text = Path.Combine(dir, "hdt_none.txt")
            Assert.False(d.F_ErrCheckValue(msg))
            Assert.Equal("奇数ページの変換テーブルファイルが存在しないため、実行できません。", msg)
            d.TB_K_UseTable.Text = table
            d.Btn_OK.PerformClick()
        End Using
        Assert.Equal(table, g_HashiraDataMain.HSR_KisuPara.P_TB_UseTable)
        ' OK writes the path into g_HashiraDataMain, so the same check that failed now passes.
        Assert.True(F_CheckErrHashiraFile(g_HashiraDataMain, msg, check), msg)
    End Sub
End Class
