''' <summary>
''' 変換テーブル: the odd- and even-page table files and how they are used. The page choice is read
''' from g_HashiraDataMain, where Btn_Table_Click puts it before opening this dialog. OK checks and
''' writes to g_HashiraDataMain; Cancel closes without writing anything.
''' </summary>
Public Class frmTable

    Private Sub frmTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '現在の設定値(g_HashiraDataMain)を画面に表示
        TB_K_UseTable.Text = g_HashiraDataMain.HSR_KisuPara.P_TB_UseTable
        TB_G_UseTable.Text = g_HashiraDataMain.HSR_GusuPara.P_TB_UseTable
        CB_KiGuSameTable.Checked = g_HashiraDataMain.HSR_KiGuSameTable
        CB_KankyoTable_HashiraNomi.Checked = g_HashiraDataMain.HSR_KankyoTable_HashiraNomi
        Call F_ViewSet()
    End Sub

    '--------------------------------------------------------------------------------
    'Sub name		: F_ViewSet
    'Description	: 画面表示の制御処理（柱挿入ページの選択で使う側だけ入力可にする）
    '-------------------------------------------------------------------------------
    Sub F_ViewSet()
        With g_HashiraDataMain
            TB_K_UseTable.Enabled = .HSR_AllPage Or .HSR_OddPage
            Btn_K_UseTable.Enabled = .HSR_AllPage Or .HSR_OddPage
            CB_KiGuSameTable.Enabled = .HSR_AllPage
            TB_G_UseTable.Enabled = .HSR_EvenPage Or (.HSR_AllPage And Not CB_KiGuSameTable.Checked)
            Btn_G_UseTable.Enabled = TB_G_UseTable.Enabled
        End With
    End Sub

    Private Sub CB_KiGuSameTable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_KiGuSameTable.CheckedChanged
        Call F_ViewSet()
    End Sub

    '変換テーブルファイルの選択
    Private Sub Btn_UseTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_K_UseTable.Click, Btn_G_UseTable.Click
        With OpenFileDialog1
            .FileName = ""
            .Title = "変換テーブルファイルを開く"
            .Filter = "変換テーブルファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If sender Is Btn_K_UseTable Then TB_K_UseTable.Text = .FileName Else TB_G_UseTable.Text = .FileName
            End If
        End With
    End Sub

    ''' <summary>
    ''' With all pages and the same-table box, the even table is the odd one, as F_HsrLoadPara3
    ''' reads it back.
    ''' </summary>
    Function F_GusuTable() As String
        If CB_KiGuSameTable.Checked And g_HashiraDataMain.HSR_AllPage Then Return TB_K_UseTable.Text
        Return TB_G_UseTable.Text
    End Function

    '--------------------------------------------------------------------------------
    'Function name	: F_ErrCheckValue
    'Description	: エラーチェック（F_CheckErrHashiraFileと同じ変換テーブルのチェック）
    'Parameter	    : ErrMessage    [I/O]   String  : エラー文字列
    '                   Function          [OUT]   Boolean : チェック結果
    '-------------------------------------------------------------------------------
    Public Function F_ErrCheckValue(ByRef ErrMessage As String) As Boolean
        Dim HashiraData As T_PARAData = g_HashiraDataMain

        HashiraData.HSR_KisuPara.P_TB_UseTable = TB_K_UseTable.Text
        HashiraData.HSR_GusuPara.P_TB_UseTable = F_GusuTable()
        ErrMessage = ""
        Return F_CheckErrTable(HashiraData, ErrMessage)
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

        g_HashiraDataMain.HSR_GusuPara.P_TB_UseTable = F_GusuTable()
        g_HashiraDataMain.HSR_KisuPara.P_TB_UseTable = TB_K_UseTable.Text
        ' Kept only with all pages: F_HsrLoadPara3 puts the odd table on the even side whenever it is set.
        g_HashiraDataMain.HSR_KiGuSameTable = CB_KiGuSameTable.Checked And g_HashiraDataMain.HSR_AllPage
        g_HashiraDataMain.HSR_KankyoTable_HashiraNomi = CB_KankyoTable_HashiraNomi.Checked
        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        '何もせず閉じる
        Me.Close()
    End Sub
End Class
