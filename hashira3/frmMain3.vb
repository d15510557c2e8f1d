' Holds the 柱 extraction settings window: odd-page (K) and even-page (G) settings tabs, page-range
' choices, a preview of the combined line, and the commands that create, open and save .hsr
' settings files. F_SaveMyData3 writes the form into the shared g_HashiraDataMain, and
' F_LoadMyData writes it back onto the form. While loading, l_Loading stops odd-to-even copying.
' When same-settings applies, odd-page edits reach the even tab through F_CopyKisuToGusu. Unsaved
' changes are found by comparing F_compare3 with the keikoku baseline taken after new, open and
' save, and F_CheckSave runs before each command that would discard them.
Partial Public Class frmMain3
    Inherits System.Windows.Forms.Form

    '保存前または呼び出し元のデータ(F_compare3)
    Dim keikoku As String
    '使用中ファイル名
    Dim uwagaki As String = ""
    'F_LoadMyData中(フォーム作成中を含む)は奇数→偶数のコピーなどを行わない
    Dim l_Loading As Boolean = True

    ''' <summary>
    ''' Choosing odd pages shares the page-range handler. The newly checked radio and the one being
    ''' unchecked both raise CheckedChanged, so that handler runs twice per switch. It reads every
    ''' radio rather than sender, so both runs give the same result.
    ''' </summary>
    Private Sub RBtn_KPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_KPage.CheckedChanged
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' All four odd-page extraction radios share this handler. The state comes from which radio is
    ''' checked now, not from sender, so the extra call from the radio being unchecked changes
    ''' nothing. Only All enables CB_K_AbstAll, only SE enables CB_K_AbstSE, and S or E disables
    ''' both. If no radio is checked, the two boxes keep their state.
    ''' </summary>
    Private Sub RBtn_K_AbstAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_K_AbstAll.CheckedChanged

        If RBtn_K_AbstAll.Checked = True Then
            CB_K_AbstAll.Enabled = True
            CB_K_AbstSE.Enabled = False
        ElseIf RBtn_K_AbstSE.Checked = True Then
            CB_K_AbstAll.Enabled = False
            CB_K_AbstSE.Enabled = True
        ElseIf RBtn_K_AbstS.Checked = True Then
            CB_K_AbstAll.Enabled = False
            CB_K_AbstSE.Enabled = False
        ElseIf RBtn_K_AbstE.Checked = True Then
            CB_K_AbstAll.Enabled = False
            CB_K_AbstSE.Enabled = False
        End If

        ' The middle part of the preview depends on whether All or SE is chosen, so it is rebuilt
        ' on every change of this group.
        F_SetPreviewAll()

    End Sub

    ''' <summary>
    ''' Choosing even pages is routed the same way as choosing odd pages.
    ''' </summary>
    Private Sub RBtn_GPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_GPage.CheckedChanged
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Both radios of this pair route to one handler, so the dependent controls follow whichever
    ''' radio ends up checked.
    ''' </summary>
    Private Sub RBtn_TanPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_TanPage.CheckedChanged
        RBtn_MihirakiPage_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The start-page box, its label and the start-number field apply only while RBtn_MihirakiPage
    ''' is checked. With RBtn_TanPage checked, all three are disabled. F_LoadMyData always sets this
    ''' pair opposite to each other.
    ''' </summary>
    Private Sub RBtn_MihirakiPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_MihirakiPage.CheckedChanged

        If RBtn_MihirakiPage.Checked = True Then
            CB_KaishiTanPage.Enabled = True
            Lbl_KaishiNombre.Enabled = True
            TB_KaishiNombre.Enabled = True
        Else
            CB_KaishiTanPage.Enabled = False
            Lbl_KaishiNombre.Enabled = False
            TB_KaishiNombre.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' This is the even-page form of the odd-page rule: the same four-way choice decides which
    ''' check box can be used, and then the preview is rebuilt. It also runs when F_CopyKisuToGusu
    ''' sets the G radios.
    ''' </summary>
    Private Sub RBtn_G_AbstAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_G_AbstAll.CheckedChanged

        If RBtn_G_AbstAll.Checked = True Then
            CB_G_AbstAll.Enabled = True
            CB_G_AbstSE.Enabled = False
        ElseIf RBtn_G_AbstSE.Checked = True Then
            CB_G_AbstAll.Enabled = False
            CB_G_AbstSE.Enabled = True
        ElseIf RBtn_G_AbstS.Checked = True Then
            CB_G_AbstAll.Enabled = False
            CB_G_AbstSE.Enabled = False
        ElseIf RBtn_G_AbstE.Checked = True Then
            CB_G_AbstAll.Enabled = False
            CB_G_AbstSE.Enabled = False
        End If

        F_SetPreviewAll()

    End Sub

    Private Sub RBtn_G_AbstSE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_G_AbstSE.CheckedChanged
        RBtn_G_AbstAll_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_G_AbstS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_G_AbstS.CheckedChanged
        RBtn_G_AbstAll_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_G_AbstE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_G_AbstE.CheckedChanged
        RBtn_G_AbstAll_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Toggling same-settings changes whether the even tab can be edited. Outside loading it also
    ''' copies odd to even. The page-range handler does all of this.
    ''' </summary>
    Private Sub CB_SameSetteiPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_SameSetteiPage.CheckedChanged
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Copies each odd-page form value onto the matching even-page control. It then copies the four
    ''' odd use-柱 values, which exist only in g_HashiraDataMain, and writes the whole form back.
    ''' Setting the G controls raises their own handlers, so enabling and the preview follow.
    ''' Example: with all pages and same-settings on, an odd count of 3 and an even count of 5
    ''' become 3 and 3.
    ''' </summary>
    Private Sub F_CopyKisuToGusu()

        ' Copying is skipped unless the same-settings box is both checked and enabled. A disabled
        ' but still checked box does not copy. Nor does it while F_LoadMyData fills the form, whose
        ' F_SaveMyData3 below would write the half-loaded form back into g_HashiraDataMain.
        If l_Loading = True Or CB_SameSetteiPage.Checked = False Or CB_SameSetteiPage.Enabled = False Then
            Exit Sub
        End If

        'A=>B:柱設定値のコピー

        Cmb_G_AbstRow.SelectedIndex = Cmb_K_AbstRow.SelectedIndex
        ' Text boxes are copied as text, so an empty odd field empties the even one too.
        TB_G_Condition.Text = TB_K_Condition.Text
        TB_G_Before.Text = TB_K_Before.Text
        TB_G_After.Text = TB_K_After.Text
        Cmb_G_Range.SelectedIndex = Cmb_K_Range.SelectedIndex
        TB_G_Count.Text = TB_K_Count.Text
        RBtn_G_AbstAll.Checked = RBtn_K_AbstAll.Checked
        CB_G_AbstAll.Checked = CB_K_AbstAll.Checked
        RBtn_G_AbstSE.Checked = RBtn_K_AbstSE.Checked
        CB_G_AbstSE.Checked = CB_K_AbstSE.Checked
        RBtn_G_AbstS.Checked = RBtn_K_AbstS.Checked
        RBtn_G_AbstE.Checked = RBtn_K_AbstE.Checked
        CB_G_UseHashira.Checked = CB_K_UseHashira.Checked
        TB_G_AddBefore.Text = TB_K_AddBefore.Text
        TB_G_AddAfter.Text = TB_K_AddAfter.Text
        TB_G_BetweenHashira.Text = TB_K_BetweenHashira.Text ' ***V2.2.0.0追加
        ' These four values have no control on this form. They are copied inside g_HashiraDataMain
        ' itself, and F_SaveMyData3 below does not overwrite them.
        g_HashiraDataMain.HSR_GusuPara.P_RBtn_UseHashira = g_HashiraDataMain.HSR_KisuPara.P_RBtn_UseHashira ' ***V2.0.0.0追加
        g_HashiraDataMain.HSR_GusuPara.P_TB_UseHashiraNini = g_HashiraDataMain.HSR_KisuPara.P_TB_UseHashiraNini ' ***V2.0.0.0追加 
        g_HashiraDataMain.HSR_GusuPara.P_CB_NiniSet_Jyoken = g_HashiraDataMain.HSR_KisuPara.P_CB_NiniSet_Jyoken 'V3.1.3.0追加
        g_HashiraDataMain.HSR_GusuPara.P_TB_NiniSet_JyokenPage = g_HashiraDataMain.HSR_KisuPara.P_TB_NiniSet_JyokenPage 'V3.1.3.0追加

        'hashira3Iniファイル用データへの設定値書き込み
        F_SaveMyData3()

    End Sub

    Private Sub RBtn_K_AbstS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_K_AbstS.CheckedChanged
        RBtn_K_AbstAll_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_K_AbstE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_K_AbstE.CheckedChanged
        RBtn_K_AbstAll_CheckedChanged(sender, e)
    End Sub
    
    ''' <summary>
    ''' Indexes 0 to 2 choose how TB_G_Condition is matched against a line and set the label after
    ''' it. Index 3 uses no condition, so the box is disabled and the label emptied. Any other
    ''' index, such as -1 with nothing selected, changes nothing.
    ''' </summary>
    Private Sub Cmb_G_AbstRow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_G_AbstRow.SelectedIndexChanged

        Select Case Cmb_G_AbstRow.SelectedIndex

            Case 0
                TB_G_Condition.Enabled = True
                Lbl_G_AbstRow.Text = "で始まる行の"
            Case 1
                TB_G_Condition.Enabled = True
                Lbl_G_AbstRow.Text = "で終わる行の"
            Case 2
                TB_G_Condition.Enabled = True
                Lbl_G_AbstRow.Text = "を含む行の"
            Case 3
                TB_G_Condition.Enabled = False
                Lbl_G_AbstRow.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Index 0 uses no count, so TB_G_Count is disabled. Indexes 1 and 2 use it. An index of -1
    ''' leaves the box as it is.
    ''' </summary>
    Private Sub Cmb_G_Range_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_G_Range.SelectedIndexChanged

        Select Case Cmb_G_Range.SelectedIndex

            Case 0
                TB_G_Count.Enabled = False
            Case 1, 2
                TB_G_Count.Enabled = True
        End Select

    End Sub

    Private Sub RBtn_K_AbstSE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_K_AbstSE.CheckedChanged
        RBtn_K_AbstAll_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Kisu_SetteiChanged handles this same event, so a change here is also copied to the even side
    ''' when same-settings applies.
    ''' </summary>
    Private Sub Cmb_K_AbstRow_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_K_AbstRow.SelectedIndexChanged

        ' The odd-page counterpart of Cmb_G_AbstRow_SelectedIndexChanged.
        Select Case Cmb_K_AbstRow.SelectedIndex

            Case 0
                TB_K_Condition.Enabled = True
                Lbl_K_AbstRow.Text = "で始まる行の"
            Case 1
                TB_K_Condition.Enabled = True
                Lbl_K_AbstRow.Text = "で終わる行の"
            Case 2
                TB_K_Condition.Enabled = True
                Lbl_K_AbstRow.Text = "を含む行の"
            Case 3
                TB_K_Condition.Enabled = False
                Lbl_K_AbstRow.Text = ""
        End Select

    End Sub

    Private Sub Cmb_K_Range_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_K_Range.SelectedIndexChanged

        ' The odd-page counterpart of Cmb_G_Range_SelectedIndexChanged.
        Select Case Cmb_K_Range.SelectedIndex

            Case 0
                TB_K_Count.Enabled = False
            Case 1, 2
                TB_K_Count.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Only typed keys are filtered. Digits and backspace pass. Any other character shows the
    ''' warning and is dropped through e.Handled. Text set from code, as F_LoadMyData and
    ''' F_CopyKisuToGusu do, does not pass through this check.
    ''' </summary>
    Private Sub TB_K_Count_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_K_Count.KeyPress

        ' Enter returns before the digit test, so pressing it shows no warning.
        If e.KeyChar = vbCr Then
            Exit Sub
        End If

        '0〜9と、バックスペースキー以外の時はイベントをキャンセルする
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then

            'イベントをキャンセルする
            MessageBox.Show("数字以外は入力できません。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' While same-settings applies, every odd-page edit is copied to the even page (F_CopyKisuToGusu
    ''' does nothing otherwise), so a run and a save see equal sides.
    ''' </summary>
    Private Sub Kisu_SetteiChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_K_AbstRow.SelectedIndexChanged, TB_K_Condition.TextChanged, TB_K_Before.TextChanged, TB_K_After.TextChanged, Cmb_K_Range.SelectedIndexChanged, TB_K_Count.TextChanged, RBtn_K_AbstAll.CheckedChanged, CB_K_AbstAll.CheckedChanged, RBtn_K_AbstSE.CheckedChanged, CB_K_AbstSE.CheckedChanged, RBtn_K_AbstS.CheckedChanged, RBtn_K_AbstE.CheckedChanged, CB_K_UseHashira.CheckedChanged, TB_K_AddBefore.TextChanged, TB_K_AddAfter.TextChanged, TB_K_BetweenHashira.TextChanged
        F_CopyKisuToGusu()
    End Sub

    ''' <summary>
    ''' Writes every form setting into g_HashiraDataMain, the reverse of F_LoadMyData. Combo boxes
    ''' are stored by Text rather than index, and F_LoadMyData restores them by Text. The four use-柱
    ''' values are not touched here because the form has no control for them. F_Mihozon, F_NewFile,
    ''' F_OpenFile and F_SaveFile call this before F_compare3, so the comparison sees what is on
    ''' screen.
    ''' </summary>
    Sub F_SaveMyData3()

        'ファイル関連
        g_HashiraDataMain.HSR_InFile = TB_InFile.Text
        g_HashiraDataMain.HSR_OutFile = TB_OutFile.Text

        '範囲関連
        g_HashiraDataMain.HSR_DelPage = CB_DelPageInfo.Checked
        g_HashiraDataMain.HSR_AllPage = RBtn_AllPage.Checked
        g_HashiraDataMain.HSR_OddPage = RBtn_KPage.Checked
        g_HashiraDataMain.HSR_EvenPage = RBtn_GPage.Checked
        ' HSR_MihirakiPage follows RBtn_TanPage. F_LoadMyData sets RBtn_TanPage from it and
        ' RBtn_MihirakiPage from its negation, so the pair survives a save and load unchanged.
        g_HashiraDataMain.HSR_MihirakiPage = RBtn_TanPage.Checked
        g_HashiraDataMain.HSR_KaishiTanPage = CB_KaishiTanPage.Checked
        g_HashiraDataMain.HSR_KaishiNombre = TB_KaishiNombre.Text
        ' The same-settings flag is stored even while the box is disabled. F_CopyKisuToGusu and
        ' the page-range handler check Enabled as well, so a stored True without all pages copies
        ' nothing.
        g_HashiraDataMain.HSR_KiGuSamePage = CB_SameSetteiPage.Checked

        '奇数柱の設定値を取得
        g_HashiraDataMain.HSR_KisuPara.P_Cmb_AbstRow = Cmb_K_AbstRow.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_Condition = TB_K_Condition.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_Before = TB_K_Before.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_After = TB_K_After.Text
        g_HashiraDataMain.HSR_KisuPara.P_Cmb_Range = Cmb_K_Range.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_Count = TB_K_Count.Text
        g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstAll = RBtn_K_AbstAll.Checked
        g_HashiraDataMain.HSR_KisuPara.P_CB_AbstAll = CB_K_AbstAll.Checked
        g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstSE = RBtn_K_AbstSE.Checked
        g_HashiraDataMain.HSR_KisuPara.P_CB_AbstSE = CB_K_AbstSE.Checked
        g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstS = RBtn_K_AbstS.Checked
        g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstE = RBtn_K_AbstE.Checked
        g_HashiraDataMain.HSR_KisuPara.P_CB_UseHashira = CB_K_UseHashira.Checked
        g_HashiraDataMain.HSR_KisuPara.P_TB_AddBefore = TB_K_AddBefore.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_AddAfter = TB_K_AddAfter.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_BetweenHashira = TB_K_BetweenHashira.Text ' ***V2.2.0.0追加

        '偶数柱の設定値を取得
        g_HashiraDataMain.HSR_GusuPara.P_Cmb_AbstRow = Cmb_G_AbstRow.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_Condition = TB_G_Condition.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_Before = TB_G_Before.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_After = TB_G_After.Text
        g_HashiraDataMain.HSR_GusuPara.P_Cmb_Range = Cmb_G_Range.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_Count = TB_G_Count.Text
        g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstAll = RBtn_G_AbstAll.Checked
        g_HashiraDataMain.HSR_GusuPara.P_CB_AbstAll = CB_G_AbstAll.Checked
        g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstSE = RBtn_G_AbstSE.Checked
        g_HashiraDataMain.HSR_GusuPara.P_CB_AbstSE = CB_G_AbstSE.Checked
        g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstS = RBtn_G_AbstS.Checked
        g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstE = RBtn_G_AbstE.Checked
        g_HashiraDataMain.HSR_GusuPara.P_CB_UseHashira = CB_G_UseHashira.Checked
        g_HashiraDataMain.HSR_GusuPara.P_TB_AddBefore = TB_G_AddBefore.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_AddAfter = TB_G_AddAfter.Text
        g_HashiraDataMain.HSR_GusuPara.P_TB_BetweenHashira = TB_G_BetweenHashira.Text ' ***V2.2.0.0追加

        '変換テーブル関連
        g_HashiraDataMain.HSR_TableCheck = CB_UseTable.Checked

    End Sub

    ''' <summary>
    ''' Fills the form from g_HashiraDataMain. Setting each control raises its handlers, so
    ''' enabling, labels and the odd-to-even copy would run partway through loading. l_Loading holds
    ''' back the copy and the page-range handler's tab and preview work until every control is set.
    ''' The preview is then built once at the end.
    ''' </summary>
    Sub F_LoadMyData()

        '設定値(g_HashiraDataMainデータ)をフォームにロード
        '
        'hashira3Iniファイルからg_HashiraDataMainデータが更新される毎に
        '呼び出して実行する
        l_Loading = True

        'ファイル関連
        TB_InFile.Text = g_HashiraDataMain.HSR_InFile
        TB_OutFile.Text = g_HashiraDataMain.HSR_OutFile

        '範囲関連
        CB_DelPageInfo.Checked = g_HashiraDataMain.HSR_DelPage
        ' The page radios are set before CB_SameSetteiPage. When that box's value changes, its
        ' handler recomputes the tab enabling with the page choice already in place.
        RBtn_AllPage.Checked = g_HashiraDataMain.HSR_AllPage
        RBtn_KPage.Checked = g_HashiraDataMain.HSR_OddPage
        RBtn_GPage.Checked = g_HashiraDataMain.HSR_EvenPage
        RBtn_TanPage.Checked = g_HashiraDataMain.HSR_MihirakiPage
        RBtn_MihirakiPage.Checked = Not g_HashiraDataMain.HSR_MihirakiPage
        CB_KaishiTanPage.Checked = g_HashiraDataMain.HSR_KaishiTanPage
        TB_KaishiNombre.Text = g_HashiraDataMain.HSR_KaishiNombre
        CB_SameSetteiPage.Checked = g_HashiraDataMain.HSR_KiGuSamePage

        ' The tab is chosen here because the page-range handler returns early while l_Loading is
        ' True. Example: even pages only selects tab 1, and all pages or odd pages selects tab 0.
        If g_HashiraDataMain.HSR_AllPage = True Or g_HashiraDataMain.HSR_OddPage Then
            TabC_Settei.SelectTab(0)
        Else
            TabC_Settei.SelectTab(1)
        End If

        '奇数柱の設定値を取得
        Cmb_K_AbstRow.Text = g_HashiraDataMain.HSR_KisuPara.P_Cmb_AbstRow
        TB_K_Condition.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_Condition
        TB_K_Before.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_Before
        TB_K_After.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_After
        Cmb_K_Range.Text = g_HashiraDataMain.HSR_KisuPara.P_Cmb_Range
        TB_K_Count.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_Count
        RBtn_K_AbstAll.Checked = g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstAll
        CB_K_AbstAll.Checked = g_HashiraDataMain.HSR_KisuPara.P_CB_AbstAll
        RBtn_K_AbstSE.Checked = g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstSE
        CB_K_AbstSE.Checked = g_HashiraDataMain.HSR_KisuPara.P_CB_AbstSE
        RBtn_K_AbstS.Checked = g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstS
        RBtn_K_AbstE.Checked = g_HashiraDataMain.HSR_KisuPara.P_RBtn_AbstE
        CB_K_UseHashira.Checked = g_HashiraDataMain.HSR_KisuPara.P_CB_UseHashira
        TB_K_AddBefore.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_AddBefore
        TB_K_AddAfter.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_AddAfter
        TB_K_BetweenHashira.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_BetweenHashira ' ***V2.2.0.0追加

        '偶数柱の設定値を取得
        Cmb_G_AbstRow.Text = g_HashiraDataMain.HSR_GusuPara.P_Cmb_AbstRow
        TB_G_Condition.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_Condition
        TB_G_Before.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_Before
        TB_G_After.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_After
        Cmb_G_Range.Text = g_HashiraDataMain.HSR_GusuPara.P_Cmb_Range
        TB_G_Count.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_Count
        RBtn_G_AbstAll.Checked = g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstAll
        CB_G_AbstAll.Checked = g_HashiraDataMain.HSR_GusuPara.P_CB_AbstAll
        RBtn_G_AbstSE.Checked = g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstSE
        CB_G_AbstSE.Checked = g_HashiraDataMain.HSR_GusuPara.P_CB_AbstSE
        RBtn_G_AbstS.Checked = g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstS
        RBtn_G_AbstE.Checked = g_HashiraDataMain.HSR_GusuPara.P_RBtn_AbstE
        CB_G_UseHashira.Checked = g_HashiraDataMain.HSR_GusuPara.P_CB_UseHashira
        TB_G_AddBefore.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_AddBefore
        TB_G_AddAfter.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_AddAfter
        TB_G_BetweenHashira.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_BetweenHashira ' ***V2.2.0.0追加

        '変換テーブル関連
        CB_UseTable.Checked = g_HashiraDataMain.HSR_TableCheck
        ' Cleared only after the last control is set, so the preview below and later user edits
        ' run with copying allowed again.
        l_Loading = False

        'プレビューの設定
        F_SetPreviewAll()

    End Sub

    ''' <summary>
    ''' Applies the same filter as TB_K_Count_KeyPress, here to the even-page count.
    ''' </summary>
    Private Sub TB_G_Count_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_G_Count.KeyPress

        If e.KeyChar = vbCr Then
            Exit Sub
        End If

        '0〜9と、バックスペースキー以外の時はイベントをキャンセルする
        ' Only keys typed into the box are filtered. The check allows the digits 0 to 9 and
        ' backspace.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then

            'イベントをキャンセルする
            MessageBox.Show("数字以外は入力できません。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' The start-number box uses the same digits-and-backspace filter and lets Enter through
    ''' without a warning.
    ''' </summary>
    Private Sub TB_KaishiNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_KaishiNombre.KeyPress

        If e.KeyChar = vbCr Then
            Exit Sub
        End If

        '0〜9と、バックスペースキー以外の時はイベントをキャンセルする
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then

            'イベントをキャンセルする
            MessageBox.Show("数字以外は入力できません。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' frmKankyo is shown modally and disposed as soon as it closes. The form's own settings are
    ''' not reloaded afterwards.
    ''' </summary>
    Private Sub KankyoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KankyoMenu.Click

        Dim frmKankyoD As New frmKankyo
        frmKankyoD.ShowDialog()
        frmKankyoD.Dispose()

    End Sub

    ''' <summary>
    ''' The table button can be used only while the table option is checked.
    ''' </summary>
    Private Sub CB_UseTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_UseTable.CheckedChanged

        If CB_UseTable.Checked = False Then
            Btn_Table.Enabled = False
        Else
            Btn_Table.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Before the table dialog opens, only the three page choices are written to g_HashiraDataMain,
    ''' not the whole form, so those three values match the radios while frmTable is shown.
    ''' </summary>
    Private Sub Btn_Table_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Table.Click

        Dim frmTableD As New frmTable

        g_HashiraDataMain.HSR_AllPage = RBtn_AllPage.Checked
        g_HashiraDataMain.HSR_OddPage = RBtn_KPage.Checked
        g_HashiraDataMain.HSR_EvenPage = RBtn_GPage.Checked

        frmTableD.ShowDialog()
        frmTableD.Dispose()

    End Sub

    ''' <summary>
    ''' The odd-page use-柱 button can be used only while its box is checked. F_CopyKisuToGusu
    ''' mirrors the box onto the even side.
    ''' </summary>
    Private Sub CB_K_UseHashira_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_K_UseHashira.CheckedChanged

        If CB_K_UseHashira.Checked = True Then
            Btn_K_UseHashira.Enabled = True
        Else
            Btn_K_UseHashira.Enabled = False
        End If

    End Sub

    Private Sub CB_G_UseHashira_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_G_UseHashira.CheckedChanged

        If CB_G_UseHashira.Checked = True Then
            Btn_G_UseHashira.Enabled = True
        Else
            Btn_G_UseHashira.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Passes 0, so F_LoadFormUseHashira reads the even-side values. No copy follows, because
    ''' copying runs only from odd to even.
    ''' </summary>
    Private Sub Btn_G_UseHashira_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_G_UseHashira.Click

        Dim frmUseHashiraD As New frmUseHashira        'frmUseHashiraフォームタイプの変数宣言

        '偶数柱のg_HashiraDataMainデータをフォームにロード
        F_LoadFormUseHashira(0, frmUseHashiraD)

        '別ウィンドウをモーダル表示
        frmUseHashiraD.ShowDialog()

        'ダイアログボックスのリソースを破棄
        frmUseHashiraD.Dispose()

    End Sub

    ''' <summary>
    ''' Passes 1 to read the odd side. After the dialog closes, F_CopyKisuToGusu carries the odd
    ''' values to the even side when same-settings applies, and does nothing otherwise.
    ''' </summary>
    Private Sub Btn_K_UseHashira_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_K_UseHashira.Click

        Dim frmUseHashiraD As New frmUseHashira        'frmUseHashiraフォームタイプの変数宣言

        '奇数柱のg_HashiraDataMainデータをフォームにロード
        F_LoadFormUseHashira(1, frmUseHashiraD)

        '別ウィンドウをモーダル表示
        frmUseHashiraD.ShowDialog()

        'ダイアログボックスのリソースを破棄
        frmUseHashiraD.Dispose()

        '同じ設定の時は偶数ページにも反映する
        F_CopyKisuToGusu()

    End Sub

    ''' <summary>
    ''' Loads one side's use-柱 values into the dialog. KGPage 1 reads the odd side and any other
    ''' value reads the even side; l_KGPage records which. The stored integer chooses the radio: 1
    ''' checks BefSet, 2 checks NiniSet, and anything else, including 0, checks NonSet. Example: odd
    ''' P_RBtn_UseHashira 2 with KGPage 1 checks RBtn_NiniSet.
    ''' </summary>
    Sub F_LoadFormUseHashira(ByVal KGPage As Integer, ByRef frmUseHashiraD As frmUseHashira)

        Dim fUseHashira As Integer = 0
        Dim fUseHashiraNini As String = ""
        Dim fCB_NiniSet_Jyoken As Boolean = False
        Dim fTB_NiniSet_JyokenPage As String = ""

        'KGpageに応じたg_HashiraDataMainデータの読み込み変数を設定し、
        'g_HashiraDataMainデータ⇒フォームへ読み込み
        If KGPage = 1 Then
            fUseHashira = g_HashiraDataMain.HSR_KisuPara.P_RBtn_UseHashira
            fUseHashiraNini = g_HashiraDataMain.HSR_KisuPara.P_TB_UseHashiraNini
            fCB_NiniSet_Jyoken = g_HashiraDataMain.HSR_KisuPara.P_CB_NiniSet_Jyoken
            fTB_NiniSet_JyokenPage = g_HashiraDataMain.HSR_KisuPara.P_TB_NiniSet_JyokenPage
        Else
            fUseHashira = g_HashiraDataMain.HSR_GusuPara.P_RBtn_UseHashira
            fUseHashiraNini = g_HashiraDataMain.HSR_GusuPara.P_TB_UseHashiraNini
            fCB_NiniSet_Jyoken = g_HashiraDataMain.HSR_GusuPara.P_CB_NiniSet_Jyoken
            fTB_NiniSet_JyokenPage = g_HashiraDataMain.HSR_GusuPara.P_TB_NiniSet_JyokenPage
        End If

        frmUseHashiraD.l_KGPage = KGPage
        If fUseHashira = 1 Then
            frmUseHashiraD.RBtn_BefSet.Checked = True
        ElseIf fUseHashira = 2 Then
            frmUseHashiraD.RBtn_NiniSet.Checked = True
        Else
            frmUseHashiraD.RBtn_NonSet.Checked = True
        End If
        frmUseHashiraD.TB_NiniSet.Text = fUseHashiraNini
        frmUseHashiraD.CB_NiniSet_Jyoken.Checked = fCB_NiniSet_Jyoken ' V3.1.3追加
        frmUseHashiraD.TB_NiniSet_JyokenPage.Text = fTB_NiniSet_JyokenPage ' V3.1.3.0追加

    End Sub

    ''' <summary>
    ''' Re-runs the resize layout whenever the tab strip is clicked, so the rows on the tab just
    ''' shown are placed as well.
    ''' </summary>
    Private Sub TabC_Settei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC_Settei.Click

        frmMain_Resize(sender, e)

    End Sub

    ''' <summary>
    ''' The form is written to g_HashiraDataMain before the dialog, so the data it is shown with
    ''' matches the screen. The preview is rebuilt afterwards because F_SetPreviewAll reads
    ''' HSR_AddHashiraString and HSR_BefTableValue from that data.
    ''' </summary>
    Private Sub AddInfoSetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddInfoSetMenu.Click

        F_SaveMyData3()

        'V2.1.0.0追加
        Dim frmBefReplaceD As New frmBefReplace

        '別ウィンドウをモーダル表示
        frmBefReplaceD.ShowDialog()

        'ダイアログボックスのリソースを破棄
        frmBefReplaceD.Dispose()

        'プレビューの設定を行う
        F_SetPreviewAll()

    End Sub
    
    ''' <summary>
    ''' Writes all four preview boxes, keeping the Before and After parts apart. With add-string
    ''' off, each box shows the form's own text. With add-string on and before-set, it uses the
    ''' BefTableValue start and end strings: set 1 for odd, and set 1 or 2 for even according to
    ''' P_CB_BefRepSameKIGU. With add-string on and no before-set, it uses the K or G AddHashira
    ''' strings, and the K pair serves even too when P_CB_AddHashiraSameKIGU is set.
    ''' </summary>
    Sub F_SetPreview()

        'プレビューに表示
        If g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraString = True Then
            '柱を追加する置き換えを行う場合
            If g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True Then
                '柱を追加する置き換え後の文字列を設定している場合
                TB_Preview_KISU_Before.Text = _
                    g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1 _
                    & TB_K_AddBefore.Text
                TB_Preview_KISU_After.Text = _
                    TB_K_AddAfter.Text _
                    & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara1

                If g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepSameKIGU = True Then
                    TB_Preview_GUSU_Before.Text = _
                        g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1 _
                        & TB_G_AddBefore.Text
                    TB_Preview_GUSU_After.Text = _
                        TB_G_AddAfter.Text _
                        & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara1
                Else
                    TB_Preview_GUSU_Before.Text = _
                        g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara2 _
                        & TB_G_AddBefore.Text
                    TB_Preview_GUSU_After.Text = _
                        TB_G_AddAfter.Text _
                        & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara2
                End If

            Else
                '　奇数柱の柱追加前後文字列必須入力
                TB_Preview_KISU_Before.Text = _
                    g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraStart _
                    & TB_K_AddBefore.Text
                TB_Preview_KISU_After.Text = _
                    TB_K_AddAfter.Text _
                    & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraEnd


                ' In this branch the even side keeps its own form text, TB_G_AddBefore and
                ' TB_G_AddAfter; only the fixed start and end strings come from the K pair.
                If g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = True Then
                    '　偶数柱の柱追加前後文字列必須入力

                    TB_Preview_GUSU_Before.Text = _
                        g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraStart _
                        & TB_G_AddBefore.Text
                    TB_Preview_GUSU_After.Text = _
                        TB_G_AddAfter.Text _
                        & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraEnd

                Else
                    '　異なった文字列の時

                    TB_Preview_GUSU_Before.Text = _
                        g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraStart _
                        & TB_G_AddBefore.Text
                    TB_Preview_GUSU_After.Text = _
                        TB_G_AddAfter.Text _
                        & g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraEnd

                End If
            End If

        Else


            '柱を追加する置き換えを行わない場合
            TB_Preview_KISU_Before.Text = TB_K_AddBefore.Text
            TB_Preview_KISU_After.Text = TB_K_AddAfter.Text
            TB_Preview_GUSU_Before.Text = TB_G_AddBefore.Text
            TB_Preview_GUSU_After.Text = TB_G_AddAfter.Text

        End If

    End Sub

    ''' <summary>
    ''' Builds one line per side from three parts: the add-before part, the 【柱文字】 marker part and
    ''' the add-after part. Example: add-string off, odd All chosen, between text "-", AddBefore "["
    ''' and AddAfter "]" gives [【柱文字】-【柱文字】]. With S or E chosen, the same input gives [【柱文字】]. A
    ''' side outside the chosen page range shows an empty preview.
    ''' </summary>
    Sub F_SetPreviewAll()

        'V2.0.0.0追加


        Dim l_Moji As String = "【柱文字】"
        ' Only the _Before preview boxes are written here, each with the whole combined line. The
        ' _After boxes are not written.
        Dim fKisuBefore As String = ""
        Dim fGusuBefore As String = ""
        Dim fKisuAdBefore As String = ""
        Dim fKisuAdAfter As String = ""
        Dim fGusuAdBefore As String = ""
        Dim fGusuAdAfter As String = ""

        '柱文字(箇所見出し文字列)
        'BEF柱文字 XXXXXXX BEF柱文字
        If RBtn_K_AbstAll.Checked = True Or RBtn_K_AbstSE.Checked = True Then
            fKisuBefore = l_Moji & TB_K_BetweenHashira.Text & l_Moji ' ***V2.2.0.0追加
        Else
            fKisuBefore = l_Moji
        End If

        '柱文字(箇所見出し文字列)
        'BEF柱文字 XXXXXXX BEF柱文字
        If RBtn_G_AbstAll.Checked = True Or RBtn_G_AbstSE.Checked = True Then
            fGusuBefore = l_Moji & TB_G_BetweenHashira.Text & l_Moji ' ***V2.2.0.0追加
        Else
            fGusuBefore = l_Moji
        End If

        '柱が追加された文字列
        'ADD柱文字前XXXXXXXADD柱文字後
        'ADD柱文字前XXXXXXXADD柱文字における柱文字部分の文字列置き換え後文字列ADD柱文字後
        If g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraString = True Then
            '柱を追加する置き換えを行う場合
            ' This branch needs all three flags: before-replace, delete-between and
            ' before-set. F_SetPreview checks only P_CB_AddHashiraBeforeSet, so the two
            ' previews can take different branches for the same data.
            If g_HashiraDataMain.HSR_BefTableValue.P_CB_BeforeReplace = True And g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True And g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True Then
                '柱を追加する置き換え後の文字列を設定している場合 
                fKisuAdBefore = g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1 & TB_K_AddBefore.Text
                fKisuAdAfter = TB_K_AddAfter.Text & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara1
                If g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepSameKIGU = True Then
                    fGusuAdBefore = g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1 & TB_G_AddBefore.Text
                    fGusuAdAfter = TB_G_AddAfter.Text & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara1
                Else
                    fGusuAdBefore = g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara2 & TB_G_AddBefore.Text
                    fGusuAdAfter = TB_G_AddAfter.Text & g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepEndChara2
                End If
            Else
                '　奇数柱の柱追加前後文字列必須入力
                fKisuAdBefore = g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraStart & TB_K_AddBefore.Text
                fKisuAdAfter = TB_K_AddAfter.Text & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraEnd
                ' The even side takes the odd strings and the odd form text only when all pages
                ' are chosen and P_CB_AddHashiraSameKIGU is set. Otherwise it uses the G strings
                ' and the even form text.
                If RBtn_AllPage.Checked = True And g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraSameKIGU = True Then
                    '　偶数柱の柱追加前後文字列必須入力
                    fGusuAdBefore = g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraStart & TB_K_AddBefore.Text
                    fGusuAdAfter = TB_K_AddAfter.Text & g_HashiraDataMain.HSR_AddHashiraString.P_TB_K_AddHashiraEnd
                Else
                    '　異なった文字列の時
                    fGusuAdBefore = g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraStart & TB_G_AddBefore.Text
                    fGusuAdAfter = TB_G_AddAfter.Text & g_HashiraDataMain.HSR_AddHashiraString.P_TB_G_AddHashiraEnd
                End If
            End If

        Else
            '柱を追加する置き換えを行わない場合
            fKisuAdBefore = TB_K_AddBefore.Text
            fKisuAdAfter = TB_K_AddAfter.Text
            fGusuAdBefore = TB_G_AddBefore.Text
            fGusuAdAfter = TB_G_AddAfter.Text

        End If


        'フォームの項目から上記データを組み合わせ
        If RBtn_AllPage.Checked = True Or RBtn_KPage.Checked = True Then
            TB_Preview_KISU_Before.Text = fKisuAdBefore & fKisuBefore & fKisuAdAfter
        Else
            TB_Preview_KISU_Before.Text = ""
        End If

        If RBtn_AllPage.Checked = True Or RBtn_GPage.Checked = True Then
            TB_Preview_GUSU_Before.Text = fGusuAdBefore & fGusuBefore & fGusuAdAfter
        Else
            TB_Preview_GUSU_Before.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Each keystroke in the odd add-before box rebuilds the whole preview at once.
    ''' </summary>
    Private Sub TB_K_AddBefore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_K_AddBefore.TextChanged

        '入力時にプレビュー更新
        F_SetPreviewAll()

    End Sub

    ''' <summary>
    ''' The four page-range radios and the same-settings box share this handler. Enabling is worked
    ''' out every time, even during loading; the tab switch, the copy and the preview wait until
    ''' loading ends. Example: all pages with same-settings checked leaves TP_Kisu enabled and
    ''' TP_Gusu disabled, and even pages only disables TP_Kisu.
    ''' </summary>
    Private Sub RBtn_AllPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_AllPage.CheckedChanged

        ' The same-settings box applies only to all pages. A page side that is not chosen cannot be
        ' edited, nor can the even side while it follows the odd side.
        CB_SameSetteiPage.Enabled = RBtn_AllPage.Checked
        TP_Kisu.Enabled = Not RBtn_GPage.Checked
        TP_Gusu.Enabled = Not RBtn_KPage.Checked And Not (CB_SameSetteiPage.Checked And CB_SameSetteiPage.Enabled)

        ' While the designer builds the form or F_LoadMyData fills it, F_LoadMyData does the rest.
        If l_Loading = True Then
            Exit Sub
        End If

        ' The tab follows the page choice as F_LoadMyData selects it.
        If RBtn_AllPage.Checked = True Or RBtn_KPage.Checked = True Then
            TabC_Settei.SelectTab(0)
        Else
            TabC_Settei.SelectTab(1)
        End If

        '同じ設定の時は奇数ページの設定を偶数ページにコピー
        F_CopyKisuToGusu()

        'プレビューの設定
        F_SetPreviewAll()

    End Sub

    ''' <summary>
    ''' Also called at load and on tab clicks, so the rows are placed before the first real resize.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The designer's anchoring lets the boxes beside the "と" and "【柱文字】" labels run over the
        ' label (the add-string pair stretches when widened); each pair is put back on either side.
        F_LayoutRow(TB_K_Before, Lbl_K_Pickup_To, TB_K_After, Lbl_K_Pickup_Aida.Left)
        F_LayoutRow(TB_G_Before, Lbl_G_Pickup_To, TB_G_After, Lbl_G_Pickup_Aida.Left)
        F_LayoutRow(TB_K_AddBefore, Lbl_K_HasiraMoji, TB_K_AddAfter, TB_K_BetweenHashira.Right)
        F_LayoutRow(TB_G_AddBefore, Lbl_G_HasiraMoji, TB_G_AddAfter, TB_G_BetweenHashira.Right)

    End Sub

    ''' <summary>
    ''' Sets LeftBox to end 6 pixels before the label. Sets RightBox to start 6 pixels after the
    ''' label and end 6 pixels before RightEnd, keeping its top and height. Example: LeftBox.Left
    ''' 10, a label from 200 to 220 and RightEnd 400 give a left width of 184 and a right box at 226
    ''' that is 168 wide.
    ''' </summary>
    Private Sub F_LayoutRow(ByVal LeftBox As Control, ByVal Lbl As Control, ByVal RightBox As Control, ByVal RightEnd As Integer)
        LeftBox.Width = Lbl.Left - 6 - LeftBox.Left
        RightBox.SetBounds(Lbl.Right + 6, RightBox.Top, RightEnd - 6 - Lbl.Right - 6, RightBox.Height)
    End Sub

    ''' <summary>
    ''' Startup runs in this order: Perl path, recent-file list and menu, layout, then F_NewFile.
    ''' F_NewFile loads the defaults, which clears l_Loading, and takes the first baseline.
    ''' </summary>
    Private Sub frmMain3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Perlのパスを取得
        F_GetJPerlPath(g_PerlPath)

        '使用したファイルの一覧（新しいものが後ろ）
        g_UsedFileList.Clear()
        ' UseFile5 is added first and UseFile1 last, so the list ends with the newest file. Empty
        ' settings are skipped, so the list can hold fewer than five entries.
        If My.Settings.UseFile5 <> "" Then g_UsedFileList.Add(My.Settings.UseFile5)
        If My.Settings.UseFile4 <> "" Then g_UsedFileList.Add(My.Settings.UseFile4)
        If My.Settings.UseFile3 <> "" Then g_UsedFileList.Add(My.Settings.UseFile3)
        If My.Settings.UseFile2 <> "" Then g_UsedFileList.Add(My.Settings.UseFile2)
        If My.Settings.UseFile1 <> "" Then g_UsedFileList.Add(My.Settings.UseFile1)
        SetMenu()

        frmMain_Resize(sender, e)

        '新規の設定で開始
        F_NewFile()

    End Sub

    ''' <summary>
    ''' A False from F_CheckSave means the user cancelled or the save did not happen, so the current
    ''' settings are kept.
    ''' </summary>
    Private Sub NewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewMenu.Click, NewToolStrip.Click

        If F_CheckSave(sender, e) = False Then
            Exit Sub
        End If
        F_NewFile()

    End Sub

    ''' <summary>
    ''' After the unsaved check, cancelling the dialog changes nothing. A file that does not load
    ''' leaves the current settings as they were and shows the not-a-settings-file message.
    ''' </summary>
    Private Sub OpenMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenu.Click, OpenToolStrip.Click

        If F_CheckSave(sender, e) = False Then
            Exit Sub
        End If

        With OpenFileDialog1
            .FileName = ""
            .Title = "柱抽出設定ファイルを開く"
            .Filter = "柱抽出設定ファイル(*." & g_Extension & ")|*." & g_Extension
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            If F_OpenFile(.FileName) = False Then
                MessageBox.Show(c_NotHsrMessage, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With

    End Sub

    ''' <summary>
    ''' uwagaki is empty for new settings and is set by F_SetUseFile after an open or save, so Save
    ''' asks for a name only until a file is in use.
    ''' </summary>
    Private Sub SaveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenu.Click, SaveToolStrip.Click

        '使用中のファイルがない時は名前を付けて保存
        If uwagaki = "" Then
            SaveAsMenu_Click(sender, e)
        Else
            F_SaveFile(uwagaki)
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the dialog saves nothing and leaves the baseline as it was, so F_Mihozon still
    ''' reports the changes.
    ''' </summary>
    Private Sub SaveAsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsMenu.Click

        With SaveFileDialog1
            .FileName = ""
            .Title = "柱抽出設定ファイルを保存"
            .Filter = "柱抽出設定ファイル(*." & g_Extension & ")|*." & g_Extension
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                F_SaveFile(.FileName)
            End If
        End With

    End Sub

    ''' <summary>
    ''' The clicked item's position in the array gives the recent-file number. Example:
    ''' UsedFileMenu1 sits at 0 in the array, so No is 1, the newest file.
    ''' </summary>
    Private Sub UsedFileMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFileMenu1.Click, UsedFileMenu2.Click, UsedFileMenu3.Click, UsedFileMenu4.Click, UsedFileMenu5.Click

        Dim No As Integer = Array.IndexOf(New ToolStripMenuItem() {UsedFileMenu1, UsedFileMenu2, UsedFileMenu3, UsedFileMenu4, UsedFileMenu5}, sender) + 1
        Dim Message As String

        If F_CheckSave(sender, e) = False Then
            Exit Sub
        End If
        ' An empty message means the file opened. A missing file or one that does not load returns
        ' text to show.
        Message = F_OpenUsedFile(No)
        If Message <> "" Then
            MessageBox.Show(Message, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub QuitItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The quit menu, the window's close box and any other close all pass through this check.
    ''' </summary>
    Private Sub frmMain3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '保存されていない設定内容がある時は確認し、キャンセルされたら閉じない
        If F_CheckSave(sender, e) = False Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Used by both open and recent-file open when F_OpenFile returns False.
    ''' </summary>
    Const c_NotHsrMessage As String = "指定したファイルは柱抽出設定ファイルではないため、開けません。" & vbCrLf & "柱抽出ユーティリティで作成したhsrファイルを指定してください。"

    ''' <summary>
    ''' True when the form holds settings that differ from the baseline keikoku (taken at start, new,
    ''' open and save). F_SaveMyData3 first writes the form into g_HashiraDataMain for F_compare3.
    ''' </summary>
    Function F_Mihozon() As Boolean
        F_SaveMyData3()
        Return keikoku <> F_compare3()
    End Function

    ''' <summary>
    ''' Asks about unsaved edits before they are lost: Yes saves as SaveMenu does, No goes on, Cancel
    ''' stops. Returns False when the caller must stop, including a Yes whose save did not happen.
    ''' </summary>
    Function F_CheckSave(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean

        ' With nothing changed there is nothing to ask, so the caller goes on.
        If F_Mihozon() = False Then
            Return True
        End If

        Dim msg As DialogResult = MessageBox.Show("保存されていない設定内容があります。" & vbCrLf & "上書き保存しますか？", g_AppliTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
        If msg = Windows.Forms.DialogResult.Yes Then
            ' SaveMenu_Click may show the save-as dialog or the version question, and either can
            ' be declined. F_Mihozon is checked again, so the caller goes on only if the settings
            ' were really saved. Example: Yes followed by Cancel in save-as leaves keikoku
            ' unchanged, so this returns False.
            SaveMenu_Click(sender, e)
            Return F_Mihozon() = False
        End If
        ' No returns True and the caller discards the edits. Cancel, or closing the message box,
        ' returns False.
        Return msg = Windows.Forms.DialogResult.No

    End Function

    ''' <summary>
    ''' New settings without asking: the defaults in g_HashiraDataMain and on the form, no file in
    ''' use, and the baseline taken.
    ''' </summary>
    Sub F_NewFile()

        ' Defaults come first and are then loaded onto the form. The baseline is taken last, after
        ' the form is written back, so a fresh form counts as saved.
        F_ClearGlobalData(g_HashiraDataMain)
        F_LoadMyData()
        uwagaki = ""
        F_SetTitle(Me, g_AppliTitle, "新規.hsr")
        F_SaveMyData3()
        keikoku = F_compare3()

    End Sub

    ''' <summary>
    ''' Opens a .hsr. It is read into a copy, so a file that does not load returns False and leaves
    ''' g_HashiraDataMain and the form as they were. With the open-version option on, a file of
    ''' another version is reported. Then the form, title, recent files and baseline follow.
    ''' </summary>
    Function F_OpenFile(ByVal FileName As String) As Boolean

        ' The file is read into a new object, so g_HashiraDataMain is replaced only after both
        ' reads succeed.
        Dim HashiraData As New T_PARAData
        Dim FileVersion As String = ""
        Dim MessageView As Boolean = False

        ' Because of OrElse, a file whose version cannot be read is never loaded.
        If F_GetHSRFileVersion(FileName, FileVersion, MessageView) = False OrElse F_HsrLoadPara3(FileName, HashiraData) = False Then
            Return False
        End If
        ' The version notice only informs; the file opens either way.
        If g_Kankyo_OpenFileVerCheckView = True And MessageView = True Then
            MessageBox.Show("設定ファイルのバージョンが異なります。" & vbCrLf & "設定ファイル：Version " & FileVersion & vbCrLf & g_AppliTitle & "：Version " & g_HSRSaveVersion, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        g_HashiraDataMain = HashiraData
        F_LoadMyData()
        F_SetUseFile(FileName)
        ' The baseline is taken from the form written back, as F_Mihozon does, so both sides of
        ' the comparison pass through the same controls.
        F_SaveMyData3()
        keikoku = F_compare3()
        Return True

    End Function

    ''' <summary>
    ''' Saves the form's settings to FileName. With the save-version option on, overwriting a file of
    ''' another version is asked first, and No returns False. A failed write is reported.
    ''' </summary>
    Function F_SaveFile(ByVal FileName As String) As Boolean

        Dim FileVersion As String = ""
        Dim MessageView As Boolean = False

        ' AndAlso keeps the version read from running when the option is off. When the version
        ' cannot be read, no question is asked and the save goes ahead.
        If g_Kankyo_SaveFileVerCheckView = True AndAlso F_GetHSRFileVersion(FileName, FileVersion, MessageView) = True AndAlso MessageView = True Then
            If MessageBox.Show("上書きする設定ファイルのバージョンが異なります。" & vbCrLf & "設定ファイル：Version " & FileVersion & vbCrLf & g_AppliTitle & "：Version " & g_HSRSaveVersion & vbCrLf & "上書き保存しますか？", g_AppliTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        ' The form is written into g_HashiraDataMain first, so the file holds what is on screen.
        F_SaveMyData3()
        ' On failure the baseline is left unchanged, so the settings stay unsaved and F_CheckSave
        ' stops its caller.
        If F_HsrSavePara3(FileName, 0, g_HashiraDataMain) = False Then
            MessageBox.Show("設定ファイルを保存できませんでした。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        F_SetUseFile(FileName)
        keikoku = F_compare3()
        Return True

    End Function

    ''' <summary>
    ''' Opens recent file No (1 is the newest, My.Settings.UseFileN) as Open does. A file that no
    ''' longer exists is dropped from the list. Returns the message for the user, "" when it opened.
    ''' </summary>
    Function F_OpenUsedFile(ByVal No As Integer) As String

        ' The setting's name is built from the number. Example: No 3 reads
        ' My.Settings("UseFile3").
        Dim FileName As String = My.Settings("UseFile" & No)

        ' The missing file is removed and the menu is rebuilt before the message is returned, so
        ' the entry is gone once the warning shows.
        If F_ExistFile(FileName, True) = False Then
            g_UsedFileList.Remove(FileName)
            SetMenu()
            Return F_GetFileName(FileName) & "が見つかりません。" & vbCrLf & "ファイル名の変更、移動、または削除された可能性があります。"
        End If
        If F_OpenFile(FileName) = False Then
            Return c_NotHsrMessage
        End If
        Return ""

    End Function

    '使用中ファイルの設定（タイトル、使用したファイルの一覧とメニュー）
    Private Sub F_SetUseFile(ByVal FileName As String)

        ' Setting uwagaki makes later Save commands overwrite this file without asking for a name.
        uwagaki = FileName
        F_SetTitle(Me, g_AppliTitle, FileName)
        ' F_UsedFile records the file in g_UsedFileList, and SetMenu then shows the updated list.
        F_UsedFile(FileName, g_UsedFileList)
        SetMenu()

    End Sub

    ''' <summary>
    ''' Shows g_UsedFileList (newest last) as UsedFileMenu1..5, newest first, and keeps it in
    ''' My.Settings.UseFile1..5. Items without a file are hidden, and the separator below them too
    ''' when there is none.
    ''' </summary>
    Sub SetMenu()
        F_SetUsedFileMenu(New ToolStripMenuItem() {UsedFileMenu1, UsedFileMenu2, UsedFileMenu3, UsedFileMenu4, UsedFileMenu5}, ToolStripSeparator4, g_UsedFileList)
    End Sub
End Class
