Partial Public Class frmMain3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The odd-page button shares the all-pages handler.
    ''' </summary>
    Private Sub RBtn_KPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_KPage.CheckedChanged
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_K_AbstAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_K_AbstAll.CheckedChanged

        ' All four odd-page extraction buttons share this handler. It runs for both the button
        ' being unchecked and the one being checked, so the preview is rebuilt twice per change.
        ' If no button is checked, both check boxes keep their current state.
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

        F_SetPreviewAll()

    End Sub

    Private Sub RBtn_GPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_GPage.CheckedChanged
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_TanPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_TanPage.CheckedChanged
        RBtn_MihirakiPage_CheckedChanged(sender, e)
    End Sub

    Private Sub RBtn_MihirakiPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_MihirakiPage.CheckedChanged

        ' The start-on-single-page box and starting page number only apply when RBtn_MihirakiPage
        ' is checked. RBtn_TanPage delegates here so either button's change updates them.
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

    Private Sub RBtn_G_AbstAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_G_AbstAll.CheckedChanged

        ' This is the even-page counterpart of the odd handler, with the same enabling rules and
        ' double run per change.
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

    Private Sub CB_SameSetteiPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_SameSetteiPage.CheckedChanged
        ' Toggling the same-settings box is handled like a page-range change.
        RBtn_AllPage_CheckedChanged(sender, e)
    End Sub

    Private Sub F_CopyKisuToGusu()

        ' Copying is skipped unless the same-settings box is both checked and enabled. A disabled
        ' but still checked box does not copy.
        If CB_SameSetteiPage.Checked = False Or CB_SameSetteiPage.Enabled = False Then
            Exit Sub
        End If

        'A=>B:柱設定値のコピー

        Cmb_G_AbstRow.SelectedIndex = Cmb_K_AbstRow.SelectedIndex
        TB_G_Condition.Text = TB_K_Condition.Text
        TB_G_Before.Text = TB_K_Before.Text
        TB_G_After.Text = TB_K_After.Text
        Cmb_G_Range.SelectedIndex = Cmb_K_Range.SelectedIndex
        TB_G_Count.Text = TB_K_Count.Text
        ' Assigning True to a radio button unchecks its siblings, but assigning False checks
        ' nothing. The even side therefore ends with the same choice only when exactly one odd
        ' button is checked. Each assignment also fires the shared handler that redraws the
        ' preview.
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
        ' The four settings copied here live only in g_HashiraDataMain and have no control on this
        ' form. F_SaveMyData3 never writes them, so the copied values survive the save that
        ' follows.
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
            ' Index 3 needs no match text, so the condition box is disabled and the label cleared.
            ' A SelectedIndex of -1 matches no case and leaves everything unchanged.
            Case 3
                TB_G_Condition.Enabled = False
                Lbl_G_AbstRow.Text = ""
        End Select

    End Sub

    Private Sub Cmb_G_Range_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_G_Range.SelectedIndexChanged

        Select Case Cmb_G_Range.SelectedIndex

            ' Index 0 needs no count. Indexes 1 and 2 enable the count box, and any other index
            ' leaves it unchanged.
            Case 0
                TB_G_Count.Enabled = False
            Case 1, 2
                TB_G_Count.Enabled = True
        End Select

    End Sub

    Sub F_SaveMyData3()

        'ファイル関連
        g_HashiraDataMain.HSR_InFile = TB_InFile.Text
        g_HashiraDataMain.HSR_OutFile = TB_OutFile.Text

        '範囲関連
        g_HashiraDataMain.HSR_DelPage = CB_DelPageInfo.Checked
        g_HashiraDataMain.HSR_AllPage = RBtn_AllPage.Checked
        g_HashiraDataMain.HSR_OddPage = RBtn_KPage.Checked
        g_HashiraDataMain.HSR_EvenPage = RBtn_GPage.Checked
        ' HSR_MihirakiPage holds the state of RBtn_TanPage, not RBtn_MihirakiPage. F_LoadMyData
        ' restores RBtn_TanPage from it and RBtn_MihirakiPage from its negation, so both methods
        ' must change together.
        g_HashiraDataMain.HSR_MihirakiPage = RBtn_TanPage.Checked
        g_HashiraDataMain.HSR_KaishiTanPage = CB_KaishiTanPage.Checked
        g_HashiraDataMain.HSR_KaishiNombre = TB_KaishiNombre.Text
        g_HashiraDataMain.HSR_KiGuSamePage = CB_SameSetteiPage.Checked

        '奇数柱の設定値を取得
        g_HashiraDataMain.HSR_KisuPara.P_Cmb_AbstRow = Cmb_K_AbstRow.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_Condition = TB_K_Condition.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_Before = TB_K_Before.Text
        g_HashiraDataMain.HSR_KisuPara.P_TB_After = TB_K_After.Text
        ' Combo boxes are saved by their displayed Text, not by index. Renaming an item breaks
        ' loading of settings saved earlier, while F_CopyKisuToGusu copies by SelectedIndex and is
        ' not affected.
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

        '表組み関連
        g_HashiraDataMain.HSR_TableCheck = CB_UseTable.Checked

    End Sub

    Sub F_LoadMyData()

        '設定値(g_HashiraDataMainデータ)をフォームにロード
        '
        'hashira3Iniファイルからg_HashiraDataMainデータが更新される毎に
        '呼び出して実行する

        'ファイル関連
        TB_InFile.Text = g_HashiraDataMain.HSR_InFile
        TB_OutFile.Text = g_HashiraDataMain.HSR_OutFile

        '範囲関連
        CB_DelPageInfo.Checked = g_HashiraDataMain.HSR_DelPage
        ' Each Checked or Text assignment below can fire that control's change handler. Those
        ' handlers may rebuild the preview from a form that is only partly loaded, which is why
        ' F_SetPreviewAll is called again once every control is set.
        RBtn_AllPage.Checked = g_HashiraDataMain.HSR_AllPage
        RBtn_KPage.Checked = g_HashiraDataMain.HSR_OddPage
        RBtn_GPage.Checked = g_HashiraDataMain.HSR_EvenPage
        RBtn_TanPage.Checked = g_HashiraDataMain.HSR_MihirakiPage
        ' This is set to the negation of the same flag so one of the two buttons always ends up
        ' checked. Assigning False to RBtn_TanPage alone would not check RBtn_MihirakiPage.
        RBtn_MihirakiPage.Checked = Not g_HashiraDataMain.HSR_MihirakiPage
        CB_KaishiTanPage.Checked = g_HashiraDataMain.HSR_KaishiTanPage
        TB_KaishiNombre.Text = g_HashiraDataMain.HSR_KaishiNombre
        CB_SameSetteiPage.Checked = g_HashiraDataMain.HSR_KiGuSamePage

        ' The odd-page tab is shown when all pages or odd pages are selected. Any other state
        ' opens the even-page tab.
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
        ' The combo is restored by its Text, as saved by F_SaveMyData3. The stored text must match
        ' an item for SelectedIndex, and with it the Range handler's enabling of the count box, to
        ' follow.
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

        '表組み関連
        CB_UseTable.Checked = g_HashiraDataMain.HSR_TableCheck

        'プレビューの設定
        F_SetPreviewAll()

    End Sub

    Private Sub TB_G_Count_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_G_Count.KeyPress

        ' Enter returns early so it is neither rejected nor reported as a non-digit.
        If e.KeyChar = vbCr Then
            Exit Sub
        End If

        '0〜9と、バックスペースキー以外の時はイベントをキャンセルする
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then

            'イベントをキャンセルする
            MessageBox.Show("数字以外は入力できません。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Only keys typed into the box are filtered. The check allows the digits 0 to 9 and
            ' backspace.
            e.Handled = True

        End If

    End Sub

    Private Sub TB_KaishiNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' This follows the same rules as TB_G_Count_KeyPress: Enter passes, and only digits and
        ' backspace are accepted.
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

    Private Sub KankyoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmKankyoD As New frmKankyo
        frmKankyoD.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        frmKankyoD.Dispose()

    End Sub

    Private Sub CB_K_UseTable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The table button is usable only while CB_UseTable is checked.
        If CB_UseTable.Checked = False Then
            Btn_Table.Enabled = False
        Else
            Btn_Table.Enabled = True
        End If

    End Sub

    Private Sub Btn_Table_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmTableD As New frmTable

        ' The page-range choice is written into g_HashiraDataMain before the dialog opens, so
        ' while frmTable is shown the shared data matches the radio buttons rather than the last
        ' save.
        g_HashiraDataMain.HSR_AllPage = RBtn_AllPage.Checked
        g_HashiraDataMain.HSR_OddPage = RBtn_KPage.Checked
        g_HashiraDataMain.HSR_EvenPage = RBtn_GPage.Checked

        frmTableD.ShowDialog()
        frmTableD.Dispose()

    End Sub

    Private Sub CB_K_UseHashira_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_K_UseHashira.CheckedChanged

        ' The odd-page heading dialog button follows its check box.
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

    Private Sub Btn_G_UseHashira_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmUseHashiraD As New frmUseHashira        'frmUseHashiraフォームタイプの変数宣言

        '偶数柱のg_HashiraDataMainデータをフォームにロード
        F_LoadFormUseHashira(0, frmUseHashiraD)

        '別ウィンドウをモーダル表示
        Dim MyResultD As DialogResult = frmUseHashiraD.ShowDialog

        'ダイアログボックスのリソースを破棄
        frmUseHashiraD.Dispose()

    End Sub

    Private Sub Btn_K_UseHashira_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmUseHashiraD As New frmUseHashira        'frmUseHashiraフォームタイプの変数宣言

        '奇数柱のg_HashiraDataMainデータをフォームにロード
        F_LoadFormUseHashira(1, frmUseHashiraD)

        '別ウィンドウをモーダル表示
        Dim MyResultD As DialogResult = frmUseHashiraD.ShowDialog

        'ダイアログボックスのリソースを破棄
        frmUseHashiraD.Dispose()

    End Sub

    ''' <summary>
    ''' KGPage 1 selects the odd-page data. Any other value, including the 0 the even button passes,
    ''' selects the even-page data.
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
        ' P_RBtn_UseHashira 1 maps to BefSet and 2 to NiniSet. Every other value, including the
        ' default 0, falls back to NonSet.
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

    Private Sub TabC_Settei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabC_Settei.Click

        ' Clicking a tab reruns the same layout code as a window resize.
        frmMain_Resize(sender, e)

    End Sub

    Private Sub AddInfoSetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The form is saved into g_HashiraDataMain before the dialog opens. The preview is rebuilt
        ' afterwards because F_SetPreviewAll reads HSR_AddHashiraString and HSR_BefTableValue from
        ' that data.
        F_SaveMyData3()

        'V2.1.0.0追加
        Dim frmBefReplaceD As New frmBefReplace

        '別ウィンドウをモーダル表示
        Dim MyResult As DialogResult = frmBefReplaceD.ShowDialog

        'ダイアログボックスのリソースを破棄
        frmBefReplaceD.Dispose()

        'プレビューの設定を行う
        F_SetPreviewAll()

    End Sub
    
    ''' <summary>
    ''' Unlike F_SetPreviewAll, this fills separate before and after preview boxes and ignores the
    ''' page-range buttons.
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

                ' With SameKIGU set, the even side reuses the first start and end characters.
                ' Otherwise it uses the second pair.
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

    Sub F_SetPreviewAll()

        'V2.0.0.0追加


        Dim l_Moji As String = "【柱文字】"
        ' Only the _Before preview boxes are written here, each with the whole combined line. The
        ' _After boxes keep whatever F_SetPreview last put in them.
        Dim fKisuBefore As String = ""
        Dim fGusuBefore As String = ""
        Dim fKisuAdBefore As String = ""
        Dim fKisuAdAfter As String = ""
        Dim fGusuAdBefore As String = ""
        Dim fGusuAdAfter As String = ""

        '柱文字(箇所見出し文字列)
        'BEF柱文字 XXXXXXX BEF柱文字
        If RBtn_K_AbstAll.Checked = True Or RBtn_K_AbstSE.Checked = True Then
            ' Example: with l_Moji "【柱文字】" and BetweenHashira " / ", the heading becomes "【柱文字】 /
            ' 【柱文字】". With S or E only, it is a single "【柱文字】".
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
            If g_HashiraDataMain.HSR_BefTableValue.P_CB_BeforeReplace = True And g_HashiraDataMain.HSR_BefTableValue.P_CB_BefRepBetweenDelete = True And g_HashiraDataMain.HSR_AddHashiraString.P_CB_AddHashiraBeforeSet = True Then
                '柱を追加する置き換え後の文字列を設定している場合 
                fKisuAdBefore = g_HashiraDataMain.HSR_BefTableValue.P_TB_BefRepStartChara1 & TB_K_AddBefore.Text
                ' This branch needs all three flags: before-replace, delete-between and
                ' before-set. F_SetPreview checks only P_CB_AddHashiraBeforeSet, so the two
                ' previews can take different branches for the same data.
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
                ' When all pages are selected and SameKIGU is set, the even preview is built from
                ' the odd-page start and end strings and the odd-page text boxes. The even-page
                ' boxes are not used.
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
            ' Example: no add-string replacement, AddBefore "[", AddAfter "]", AbstAll and
            ' BetweenHashira "-" give "[【柱文字】-【柱文字】]".
            TB_Preview_KISU_Before.Text = fKisuAdBefore & fKisuBefore & fKisuAdAfter
        Else
            ' A side outside the selected page range shows an empty preview instead of keeping
            ' stale text.
            TB_Preview_KISU_Before.Text = ""
        End If

        If RBtn_AllPage.Checked = True Or RBtn_GPage.Checked = True Then
            TB_Preview_GUSU_Before.Text = fGusuAdBefore & fGusuBefore & fGusuAdAfter
        Else
            TB_Preview_GUSU_Before.Text = ""
        End If

    End Sub

    Private Sub TB_K_AddBefore_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_K_AddBefore.TextChanged

        '入力時にプレビュー更新
        F_SetPreviewAll()

    End Sub

    Private Sub RBtn_AllPage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtn_AllPage.CheckedChanged
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub
End Class
