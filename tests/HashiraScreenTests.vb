Imports System.Reflection
Imports hashira3

''' <summary>
''' Each test gets a shown form with new settings from HashiraFileTests.MainForm and is reset by
''' Dispose, as in that class.
''' </summary>
Public Class HashiraScreenTests
    Implements IDisposable

    ' No unsaved edit is left behind, so closing asks nothing; the next test gets a new form.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        f.F_NewFile()
        f.Close()
    End Sub

    ' Raises the control's KeyPress event as typing does, so the handler joined to it runs.
    Private Shared Function Typed(ByVal c As Control, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        ' OnKeyPress is protected, so it is reached through reflection; this runs the handlers the
        ' form attached, with no real keyboard input.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        ' A handler refuses a key by setting Handled, so True means the key was accepted.
        Return Not e.Handled
    End Function

    <Fact>
    Public Sub PageChoiceGovernsSameBoxTabsAndPreview()
        Dim f = HashiraFileTests.MainForm()
        f.TB_K_AddBefore.Text = "[" : f.TB_G_AddBefore.Text = "<"

        f.RBtn_KPage.Checked = True
        ' With only odd pages chosen, the same-settings box and the even tab are disabled, the odd
        ' tab is selected and the even preview is empty.
        Assert.Equal({False, True, False}, {f.CB_SameSetteiPage.Enabled, f.TP_Kisu.Enabled, f.TP_Gusu.Enabled})
        Assert.Equal(0, f.TabC_Settei.SelectedIndex)
        Assert.Equal({"[【柱文字】【柱文字】", ""}, {f.TB_Preview_KISU_Before.Text, f.TB_Preview_GUSU_Before.Text})

        f.RBtn_GPage.Checked = True
        Assert.Equal({False, False, True}, {f.CB_SameSetteiPage.Enabled, f.TP_Kisu.Enabled, f.TP_Gusu.Enabled})
        ' Choosing even pages switches the selected tab to 1 and empties the odd preview instead.
        Assert.Equal(1, f.TabC_Settei.SelectedIndex)
        Assert.Equal({"", "<【柱文字】【柱文字】"}, {f.TB_Preview_KISU_Before.Text, f.TB_Preview_GUSU_Before.Text})

        f.RBtn_AllPage.Checked = True
        ' With all pages, everything is enabled again, tab 0 is selected and each preview shows
        ' its own prefix, "[" or "<".
        Assert.Equal({True, True, True}, {f.CB_SameSetteiPage.Enabled, f.TP_Kisu.Enabled, f.TP_Gusu.Enabled})
        Assert.Equal(0, f.TabC_Settei.SelectedIndex)
        Assert.Equal({"[【柱文字】【柱文字】", "<【柱文字】【柱文字】"}, {f.TB_Preview_KISU_Before.Text, f.TB_Preview_GUSU_Before.Text})

        ' Same settings: the even side follows the odd one and cannot be edited.
        f.CB_SameSetteiPage.Checked = True
        Assert.False(f.TP_Gusu.Enabled)
        ' The even preview takes the odd "[" in place of its own "<".
        Assert.Equal("[【柱文字】【柱文字】", f.TB_Preview_GUSU_Before.Text)
    End Sub

    <Fact>
    Public Sub OddSideControlsEnableWhatTheyGovernAsTheEvenSide()
        Dim f = HashiraFileTests.MainForm()
        ' Row choice 0 asks for a condition, so the condition box is enabled and the label reads
        ' "で始まる行の"; setting the text to "全ての行の" disables the box again.
        f.Cmb_K_AbstRow.SelectedIndex = 0
        Assert.True(f.TB_K_Condition.Enabled)
        Assert.Equal("で始まる行の", f.Lbl_K_AbstRow.Text)
        f.Cmb_K_AbstRow.Text = "全ての行の"
        Assert.False(f.TB_K_Condition.Enabled)

        f.Cmb_K_Range.SelectedIndex = 2
        ' Range choice 2 needs a count and choice 0 does not.
        Assert.True(f.TB_K_Count.Enabled)
        f.Cmb_K_Range.SelectedIndex = 0
        Assert.False(f.TB_K_Count.Enabled)

        f.RBtn_K_AbstSE.Checked = True
        ' Start-end extraction disables the all-lines box and enables its own box.
        Assert.Equal({False, True}, {f.CB_K_AbstAll.Enabled, f.CB_K_AbstSE.Enabled})

        f.CB_UseTable.Checked = True
        Assert.True(f.Btn_Table.Enabled)
        f.CB_UseTable.Checked = False
        Assert.False(f.Btn_Table.Enabled)
    End Sub

    <Fact>
    Public Sub CountBoxesTakeDigits()
        Dim f = HashiraFileTests.MainForm()
        ' Digits, backspace (8) and Enter (13) must all be accepted, and a digit in the
        ' start-number box too.
        For Each key In {"0"c, "9"c, ChrW(8), ChrW(13)}
            Assert.True(Typed(f.TB_K_Count, key))
        Next
        Assert.True(Typed(f.TB_KaishiNombre, "1"c))
    End Sub

    <Fact>
    Public Sub HeadingUseDialogWritesTheSideItWasOpenedFor()
        Dim f = HashiraFileTests.MainForm()
        ' Side 1 is the odd side and 0 the even side: afterwards odd holds "柱1" and even "柱0", and
        ' the free-entry choice is stored as 2 on both.
        For Each side In {1, 0}
            Using d As New frmUseHashira
                f.F_LoadFormUseHashira(side, d)
                d.Show()
                d.RBtn_NiniSet.Checked = True
                d.TB_NiniSet.Text = "柱" & side
                d.Btn_OK.PerformClick()
            End Using
        Next
        Assert.Equal({2, 2}, {g_HashiraDataMain.HSR_KisuPara.P_RBtn_UseHashira, g_HashiraDataMain.HSR_GusuPara.P_RBtn_UseHashira})
        Assert.Equal({"柱1", "柱0"}, {g_HashiraDataMain.HSR_KisuPara.P_TB_UseHashiraNini, g_HashiraDataMain.HSR_GusuPara.P_TB_UseHashiraNini})
        ' Reopened, the dialog shows what was chosen for its side.
        Using d As New frmUseHashira
            ' F_LoadFormUseHashira alone fills the dialog from the stored even-side values; Show
            ' is not needed.
            f.F_LoadFormUseHashira(0, d)
            Assert.Equal({True, "柱0"}, {d.RBtn_NiniSet.Checked, d.TB_NiniSet.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SameSettingsKeepTheEvenSideEqualToTheOddSide()
        Dim f = HashiraFileTests.MainForm()
        f.TB_G_Condition.Text = "◆"
        f.CB_SameSetteiPage.Checked = True
        ' The even condition takes the odd value, which is empty after F_NewFile, so the typed "◆"
        ' is lost.
        Assert.Equal("", f.TB_G_Condition.Text)

        f.Cmb_K_AbstRow.SelectedIndex = 0 : f.TB_K_Condition.Text = "■" : f.TB_K_After.Text = "$"
        f.Cmb_K_Range.SelectedIndex = 1 : f.TB_K_Count.Text = "4"
        f.RBtn_K_AbstS.Checked = True : f.CB_K_UseHashira.Checked = True
        f.TB_K_AddBefore.Text = "[" : f.TB_K_BetweenHashira.Text = "／"
        ' The odd values are listed in the same order as their even counterparts, with booleans
        ' turned into strings so that both arrays have one type.
        Dim odd = {f.Cmb_K_AbstRow.Text, f.TB_K_Condition.Text, f.TB_K_After.Text, f.Cmb_K_Range.Text, f.TB_K_Count.Text, f.RBtn_K_AbstS.Checked.ToString, f.CB_K_UseHashira.Checked.ToString, f.TB_K_AddBefore.Text, f.TB_K_BetweenHashira.Text}
        Assert.Equal(odd, {f.Cmb_G_AbstRow.Text, f.TB_G_Condition.Text, f.TB_G_After.Text, f.Cmb_G_Range.Text, f.TB_G_Count.Text, f.RBtn_G_AbstS.Checked.ToString, f.CB_G_UseHashira.Checked.ToString, f.TB_G_AddBefore.Text, f.TB_G_BetweenHashira.Text})
        ' What a run or a save reads has the even side equal too.
        Assert.Equal("■", g_HashiraDataMain.HSR_GusuPara.P_TB_Condition)
        Assert.Equal("／", g_HashiraDataMain.HSR_GusuPara.P_TB_BetweenHashira)

        f.CB_SameSetteiPage.Checked = False
        f.TB_K_Condition.Text = "●"
        ' Once unchecked, the even side keeps the last copied "■" and no longer follows the odd
        ' side.
        Assert.Equal("■", f.TB_G_Condition.Text)
    End Sub

    <Fact>
    Public Sub WideningKeepsTheBoxesBesideTheirLabels()
        Dim f = HashiraFileTests.MainForm()
        f.Width = 1000
        ' DoEvents lets the resize layout run before positions are read.
        Application.DoEvents()
        For Each row In {New Control() {f.TB_K_Before, f.Lbl_K_Pickup_To, f.TB_K_After}, New Control() {f.TB_K_AddBefore, f.Lbl_K_HasiraMoji, f.TB_K_AddAfter}}
            ' Within each row, each control must end before the next one starts, so nothing
            ' overlaps after widening.
            Assert.True(row(0).Right < row(1).Left AndAlso row(1).Right < row(2).Left, row(0).Name)
        Next
        ' The add-after box must stretch with the form, past 300.
        Assert.True(f.TB_K_AddAfter.Width > 300)
    End Sub
End Class
