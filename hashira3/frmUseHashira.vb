''' <summary>
''' Form for choosing how hashira text (柱文字) is applied to odd or even pages: carry it over from the
''' previous page, use a fixed string with an optional page-count condition, or add none. The caller
''' sets l_KGPage before showing the form, and it picks which parameter set in g_HashiraDataMain
''' receives the result. OK runs F_ErrCheckValue first and writes only if it passes; Cancel closes
''' without writing. F_ViewSet runs on load and on every radio change, so the input controls are
''' enabled only in fixed-string mode.
''' </summary>
Public Class frmUseHashira
    ''' <summary>
    ''' Value 1 sends the OK result to the odd-page set HSR_KisuPara. Any other value, including the
    ''' default 0, sends it to the even-page set HSR_GusuPara. Nothing in this form assigns it.
    ''' </summary>
    Public l_KGPage As Integer

    '--------------------------------------------------------------------------------
    'Sub name		: Btn_Cancel_Click
    'Description	: 「キャンセル」ボタン押下イベント処理
    'Parameter	    : sender    [I/ ]   Object  : イベント発生オブジェクト
    '                   e       [I/ ]   EventArgs: イベント引数
    '-------------------------------------------------------------------------------
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub
    '--------------------------------------------------------------------------------
    'Sub name		: Btn_OK_Click
    'Description	: 「OK」ボタン押下イベント処理
    '					画面上の内容により処理を行う	
    'Parameter	    : sender    [I/ ]   Object  : イベント発生オブジェクト
    '                   e       [I/ ]   EventArgs: イベント引数
    '-------------------------------------------------------------------------------
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Dim Err_mes As String

        Err_mes = ""
        ' When validation fails, the message is shown and the form stays open. Nothing is written
        ' to g_HashiraDataMain, so the user can correct the input and press OK again.
        If Me.F_ErrCheckValue(Err_mes) = False Then
            MessageBox.Show(Err_mes, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim WK_HD_KBN As Integer
            Dim WK_MOJI As String
            Dim WK_Jyoken As Boolean
            Dim WK_JyokenPage As String

            WK_MOJI = ""
            WK_JyokenPage = ""

            With Me
                If .RBtn_BefSet.Checked Then
                    'その頁に前頁より継続している柱文字を付加する
                    WK_HD_KBN = 1
                ElseIf .RBtn_NiniSet.Checked Then
                    'その頁に対して固定文字列を付加する
                    WK_HD_KBN = 2
                Else
                    'その頁に対して柱文字を付加しない
                    WK_HD_KBN = 0
                End If

                ' The fixed text, checkbox state and page text are copied whatever mode is chosen.
                ' In mode 0 or 1 the stored values still hold whatever the disabled controls
                ' contain. The page count is stored as the raw string, not converted to a number.
                WK_MOJI = .TB_NiniSet.Text
                WK_Jyoken = .CB_NiniSet_Jyoken.Checked
                WK_JyokenPage = .TB_NiniSet_JyokenPage.Text

                ' For example, l_KGPage = 2 takes the Else branch and fills HSR_GusuPara.
                If Me.l_KGPage = 1 Then
                    '奇数頁設定
                    g_HashiraDataMain.HSR_KisuPara.P_RBtn_UseHashira = WK_HD_KBN
                    g_HashiraDataMain.HSR_KisuPara.P_TB_UseHashiraNini = WK_MOJI
                    g_HashiraDataMain.HSR_KisuPara.P_CB_NiniSet_Jyoken = WK_Jyoken
                    g_HashiraDataMain.HSR_KisuPara.P_TB_NiniSet_JyokenPage = WK_JyokenPage

                Else
                    '偶数頁設定
                    g_HashiraDataMain.HSR_GusuPara.P_RBtn_UseHashira = WK_HD_KBN
                    g_HashiraDataMain.HSR_GusuPara.P_TB_UseHashiraNini = WK_MOJI
                    g_HashiraDataMain.HSR_GusuPara.P_CB_NiniSet_Jyoken = WK_Jyoken
                    g_HashiraDataMain.HSR_GusuPara.P_TB_NiniSet_JyokenPage = WK_JyokenPage

                End If

            End With
            ' Reached only after a successful save, so the form closes with the new settings
            ' already in place.
            Me.Close()
        End If

    End Sub
    '--------------------------------------------------------------------------------
    'Sub name		: F_ErrCheckValue
    'Description	: エラーチェック
    'Parameter	    : ErrMessage    [I/O]   String  : エラー文字列
    '                   Function          [OUT]   Boolean : チェック結果
    '-------------------------------------------------------------------------------
    Public Function F_ErrCheckValue(ByRef ErrMessage As String) As Boolean
        Dim Result As Boolean

        ' The checks run only in fixed-string mode; the other two modes always pass. On the first
        ' failure, ErrMessage is set and Exit Function leaves before the final assignment. The
        ' function then returns its default value, False.
        Result = True
        ErrMessage = ""

        With Me
            '指定エリア内で抽出した文字列使用時に文字列がない場合、どう処理
            'その時の文字列をチェック
            If .RBtn_NiniSet.Checked Then
                If .TB_NiniSet.Text = "" Then
                    ErrMessage = "固定文字列が指定されていません。"
                    Result = False
                    Exit Function
                End If
                If .CB_NiniSet_Jyoken.Checked Then
                    If .TB_NiniSet_JyokenPage.Text = "" Then
                        ErrMessage = "ページ数設定が指定されていません。"
                        Result = False
                        Exit Function
                    End If

                    ' IsNumeric also accepts values such as "1.5" or "-3". This check still
                    ' applies to text that never went through the KeyPress filter, for example
                    ' pasted text.
                    If IsNumeric(.TB_NiniSet_JyokenPage.Text) = False Then
                        ErrMessage = "ページ数設定に数値が指定されていません。"
                        Result = False
                        Exit Function
                    End If

                End If
            End If
        End With

        ' Reached only when every check has passed, so True is returned here.
        F_ErrCheckValue = Result

    End Function

    Private Sub RBtn_NiniSet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtn_NiniSet.CheckedChanged
        Call F_ViewSet()
    End Sub
    '--------------------------------------------------------------------------------
    'Sub name		: F_ViewSet
    'Description	: 画面表示の制御処理
    '-------------------------------------------------------------------------------
    Sub F_ViewSet()
        ' The page-condition label, text box and info label need both fixed-string mode and the
        ' condition checkbox. Because the method reads the current control state, it gives the
        ' same result however often a radio's CheckedChanged fires.
        With Me
            '指定エリア内で抽出した文字列使用時に文字列がない場合、どう処理
            'その時の文字列の入力エリア
            If .RBtn_NiniSet.Checked Then
                .TB_NiniSet.Enabled = True
                '条件付き入力エリア
                .CB_NiniSet_Jyoken.Enabled = True
                If .CB_NiniSet_Jyoken.Checked Then '条件エリア制御
                    .Lbl_NiniSet_JyokenPage.Enabled = True
                    .TB_NiniSet_JyokenPage.Enabled = True
                    .Lbl_NiniSet_JyokenInfo.Enabled = True
                Else
                    .Lbl_NiniSet_JyokenPage.Enabled = False
                    .TB_NiniSet_JyokenPage.Enabled = False
                    .Lbl_NiniSet_JyokenInfo.Enabled = False
                End If
            Else
                .TB_NiniSet.Enabled = False
                .CB_NiniSet_Jyoken.Enabled = False
                .Lbl_NiniSet_JyokenPage.Enabled = False
                .TB_NiniSet_JyokenPage.Enabled = False
                .Lbl_NiniSet_JyokenInfo.Enabled = False
            End If
        End With

    End Sub

    Private Sub RBtn_NonSet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtn_NonSet.CheckedChanged
        Call F_ViewSet()
    End Sub

    Private Sub RBtn_BefSet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtn_BefSet.CheckedChanged
        Call F_ViewSet()
    End Sub

    ''' <summary>
    ''' Repeats the inner branch of F_ViewSet without checking the radio. This is enough because the
    ''' checkbox is enabled only in fixed-string mode.
    ''' </summary>
    Private Sub CB_NiniSet_Jyoken_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_NiniSet_Jyoken.CheckedChanged
        If Me.CB_NiniSet_Jyoken.Checked Then
            Me.Lbl_NiniSet_JyokenPage.Enabled = True
            Me.TB_NiniSet_JyokenPage.Enabled = True
            Me.Lbl_NiniSet_JyokenInfo.Enabled = True
        Else
            Me.Lbl_NiniSet_JyokenPage.Enabled = False
            Me.TB_NiniSet_JyokenPage.Enabled = False
            Me.Lbl_NiniSet_JyokenInfo.Enabled = False
        End If
    End Sub

    Private Sub TB_NiniSet_JyokenPage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_NiniSet_JyokenPage.KeyPress
        ' Enter passes without a warning. Digits and Backspace are accepted; any other key shows a
        ' warning and is dropped by setting Handled. For example, typing "a" leaves the text
        ' unchanged, while "5" is inserted.
        If e.KeyChar = vbCr Then Exit Sub
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            MessageBox.Show("数字以外は入力できません。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Handled = True
        End If

    End Sub

    Private Sub frmUseHashira_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the initial enabled state from whichever radio is checked when the form loads,
        ' before any change event fires.
        Call F_ViewSet()
    End Sub

End Class
