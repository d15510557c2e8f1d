''' <summary>
''' 付加情報設定: the pre-processing of the input (HSR_BefTableValue) and the strings put around an
''' inserted head (HSR_AddHashiraString). OK checks and writes both to g_HashiraDataMain; Cancel
''' closes without writing anything.
''' </summary>
Public Class frmBefReplace

    ''' <summary>
    ''' The dialog is filled from g_HashiraDataMain; nothing is written back unless OK passes the
    ''' check.
    ''' </summary>
    Private Sub frmBefReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '現在の設定値(g_HashiraDataMain)を画面に表示
        With g_HashiraDataMain.HSR_BefTableValue
            CB_BeforeReplace.Checked = .P_CB_BeforeReplace
            CB_BefRepBetweenDelete.Checked = .P_CB_BefRepBetweenDelete
            TB_BefRepStartChara1.Text = .P_TB_BefRepStartChara1
            TB_BefRepEndChara1.Text = .P_TB_BefRepEndChara1
            TB_BefRepStartChara2.Text = .P_TB_BefRepStartChara2
            TB_BefRepEndChara2.Text = .P_TB_BefRepEndChara2
            CB_BefRepSameKIGU.Checked = .P_CB_BefRepSameKIGU
            CB_BefRepUseTable.Checked = .P_CB_BefRepUseTable
            TB_BefRepUseTableName.Text = .P_TB_BefRepUseTableName
        End With
        With g_HashiraDataMain.HSR_AddHashiraString
            CB_AddHashiraString.Checked = .P_CB_AddHashiraString
            CB_AddHashiraBeforeSet.Checked = .P_CB_AddHashiraBeforeSet
            TB_K_AddHashiraStart.Text = .P_TB_K_AddHashiraStart
            TB_K_AddHashiraEnd.Text = .P_TB_K_AddHashiraEnd
            TB_G_AddHashiraStart.Text = .P_TB_G_AddHashiraStart
            TB_G_AddHashiraEnd.Text = .P_TB_G_AddHashiraEnd
            CB_AddHashiraSameKIGU.Checked = .P_CB_AddHashiraSameKIGU
        End With
        ' Setting Checked above can already fire CheckedChanged and F_ViewSet while other boxes
        ' still hold old values, so this last call settles every enabled state.
        Call F_ViewSet()
    End Sub

    '--------------------------------------------------------------------------------
    'Sub name		: F_ViewSet
    'Description	: 画面表示の制御処理
    '-------------------------------------------------------------------------------
    Sub F_ViewSet()
        Dim BefRep As Boolean = CB_BeforeReplace.Checked
        ' Between-delete counts only while pre-processing is on, so its boxes lock when
        ' CB_BeforeReplace is cleared, even if CB_BefRepBetweenDelete stays checked.
        Dim BetweenDelete As Boolean = BefRep And CB_BefRepBetweenDelete.Checked
        Dim AddString As Boolean

        '前処理
        CB_BefRepBetweenDelete.Enabled = BefRep
        TB_BefRepStartChara1.Enabled = BetweenDelete
        TB_BefRepEndChara1.Enabled = BetweenDelete
        CB_BefRepSameKIGU.Enabled = BetweenDelete
        ' The second pair is typed only when it differs from the first; with SameKIGU checked,
        ' F_GetBefTableValue copies the first pair into it.
        TB_BefRepStartChara2.Enabled = BetweenDelete And Not CB_BefRepSameKIGU.Checked
        TB_BefRepEndChara2.Enabled = BetweenDelete And Not CB_BefRepSameKIGU.Checked
        CB_BefRepUseTable.Enabled = BefRep
        ' The table name box and its button follow the same rule: pre-processing must be on and
        ' table use checked.
        TB_BefRepUseTableName.Enabled = BefRep And CB_BefRepUseTable.Checked
        Btn_BefRepUseTableName.Enabled = BefRep And CB_BefRepUseTable.Checked

        '柱文字列の再付加: 前処理の削除文字列範囲の文字を使う時は入力しない(F_SetPreviewAllと同じ条件)
        CB_AddHashiraBeforeSet.Enabled = CB_AddHashiraString.Checked And BetweenDelete
        ' The start and end boxes lock when the strings come from the delete range: with
        ' add-string on, between-delete on and BeforeSet checked, the value is True And Not (True
        ' And True) = False.
        AddString = CB_AddHashiraString.Checked And Not (BetweenDelete And CB_AddHashiraBeforeSet.Checked)
        TB_K_AddHashiraStart.Enabled = AddString
        TB_K_AddHashiraEnd.Enabled = AddString
        ' The even strings follow the odd ones only when all pages are chosen.
        CB_AddHashiraSameKIGU.Enabled = AddString And g_HashiraDataMain.HSR_AllPage
        ' Unless all pages are chosen, SameKIGU is disabled and its checked state is ignored here,
        ' so the even boxes stay open whenever AddString is True.
        TB_G_AddHashiraStart.Enabled = AddString And Not (CB_AddHashiraSameKIGU.Checked And g_HashiraDataMain.HSR_AllPage)
        TB_G_AddHashiraEnd.Enabled = TB_G_AddHashiraStart.Enabled
    End Sub

    ''' <summary>
    ''' One handler serves all seven check boxes, since any of them can change the rules in
    ''' F_ViewSet.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_BeforeReplace.CheckedChanged, CB_BefRepBetweenDelete.CheckedChanged, CB_BefRepSameKIGU.CheckedChanged, CB_BefRepUseTable.CheckedChanged, CB_AddHashiraString.CheckedChanged, CB_AddHashiraBeforeSet.CheckedChanged, CB_AddHashiraSameKIGU.CheckedChanged
        Call F_ViewSet()
    End Sub

    '前処理の変換テーブルファイルの選択
    Private Sub Btn_BefRepUseTableName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_BefRepUseTableName.Click
        With OpenFileDialog1
            .FileName = ""
            .Title = "変換テーブルファイルを開く"
            .Filter = "変換テーブルファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
            ' Only the chosen path is put in the box; cancelling leaves the box unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then TB_BefRepUseTableName.Text = .FileName
        End With
    End Sub

    '--------------------------------------------------------------------------------
    'Function name	: F_GetBefTableValue
    'Description	: 画面の前処理の設定値を取得
    '					奇数・偶数ページとも同じ場合は偶数ページに奇数ページの削除文字列範囲を設定する
    '-------------------------------------------------------------------------------
    Private Function F_GetBefTableValue() As T_BefReplace
        Dim BefTableValue As T_BefReplace

        ' Values are read as shown, including those in disabled boxes.
        BefTableValue.P_CB_BeforeReplace = CB_BeforeReplace.Checked
        BefTableValue.P_CB_BefRepBetweenDelete = CB_BefRepBetweenDelete.Checked
        BefTableValue.P_TB_BefRepStartChara1 = TB_BefRepStartChara1.Text
        BefTableValue.P_TB_BefRepEndChara1 = TB_BefRepEndChara1.Text
        BefTableValue.P_TB_BefRepStartChara2 = TB_BefRepStartChara2.Text
        BefTableValue.P_TB_BefRepEndChara2 = TB_BefRepEndChara2.Text
        ' F_BerReplace deletes with both pairs, so the second pair must hold the first.
        If CB_BefRepSameKIGU.Checked Then
            BefTableValue.P_TB_BefRepStartChara2 = TB_BefRepStartChara1.Text
            BefTableValue.P_TB_BefRepEndChara2 = TB_BefRepEndChara1.Text
        End If
        ' The SameKIGU flag is kept as well, so the Load handler shows the box as it was.
        BefTableValue.P_CB_BefRepSameKIGU = CB_BefRepSameKIGU.Checked
        BefTableValue.P_CB_BefRepUseTable = CB_BefRepUseTable.Checked
        BefTableValue.P_TB_BefRepUseTableName = TB_BefRepUseTableName.Text

        Return BefTableValue
    End Function

    '--------------------------------------------------------------------------------
    'Function name	: F_ErrCheckValue
    'Description	: エラーチェック（F_CheckErrHashiraFileと同じ前処理のチェック）
    'Parameter	    : ErrMessage    [I/O]   String  : エラー文字列
    '                   Function          [OUT]   Boolean : チェック結果
    '-------------------------------------------------------------------------------
    Public Function F_ErrCheckValue(ByRef ErrMessage As String) As Boolean
        Dim HashiraData As T_PARAData = g_HashiraDataMain

        ' Only the pre-processing part of HashiraData is taken from the screen; the add-string
        ' settings are not checked here.
        HashiraData.HSR_BefTableValue = F_GetBefTableValue()
        ErrMessage = ""
        ' With pre-processing off, the other values are not checked and the result is True.
        If HashiraData.HSR_BefTableValue.P_CB_BeforeReplace = False Then Return True
        Return F_CheckErrBefReplace(HashiraData, ErrMessage)
    End Function

    '--------------------------------------------------------------------------------
    'Sub name		: Btn_OK_Click
    'Description	: 「OK」ボタン押下イベント処理
    '					チェックがOKなら画面の内容をg_HashiraDataMainに設定して閉じる
    '-------------------------------------------------------------------------------
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim Err_mes As String = ""

        ' On failure the dialog stays open and nothing is stored.
        If Me.F_ErrCheckValue(Err_mes) = False Then
            MessageBox.Show(Err_mes, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The values are built again from the screen; they are the same values that passed the
        ' check.
        g_HashiraDataMain.HSR_BefTableValue = F_GetBefTableValue()
        ' Disabled boxes are stored as they are shown, so their text is kept for later.
        With g_HashiraDataMain.HSR_AddHashiraString
            .P_CB_AddHashiraString = CB_AddHashiraString.Checked
            .P_CB_AddHashiraBeforeSet = CB_AddHashiraBeforeSet.Checked
            .P_TB_K_AddHashiraStart = TB_K_AddHashiraStart.Text
            .P_TB_K_AddHashiraEnd = TB_K_AddHashiraEnd.Text
            .P_TB_G_AddHashiraStart = TB_G_AddHashiraStart.Text
            .P_TB_G_AddHashiraEnd = TB_G_AddHashiraEnd.Text
            .P_CB_AddHashiraSameKIGU = CB_AddHashiraSameKIGU.Checked
        End With
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        '何もせず閉じる
        Me.Close()
    End Sub
End Class
