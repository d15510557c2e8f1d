Partial Public Class frmMain3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every keystroke and calls F_SetPreviewAll directly, with no delay or batching. Any
    ''' cost in that call is felt while typing in each of the six add-before, add-after and between
    ''' boxes.
    ''' </summary>
    Private Sub TB_K_AddAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_AddAfter.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_AddBefore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_AddBefore.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_AddAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_AddAfter.TextChanged
        F_SetPreviewAll()
    End Sub

    ''' <summary>
    ''' Both preview buttons run the AddInfoSetMenu_Click menu handler, with the button as sender.
    ''' </summary>
    Private Sub Btn_G_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_G_Preview.Click
        Call AddInfoSetMenu_Click(sender, e)
    End Sub

    Private Sub Btn_K_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_K_Preview.Click
        Call AddInfoSetMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The between-entry boxes share the same refresh call as the before and after boxes, so the K
    ''' and G groups refresh together.
    ''' </summary>
    Private Sub TB_K_BetweenHashira_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_BetweenHashira.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_BetweenHashira_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_BetweenHashira.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_K_Condition_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Condition.TextChanged

    End Sub

    Private Sub TB_K_Before_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Before.TextChanged

    End Sub

    Private Sub TB_K_After_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_After.TextChanged

    End Sub

    Private Sub TB_K_Count_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Count.TextChanged

    End Sub

    Private Sub CB_K_AbstAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_K_AbstAll.CheckedChanged

    End Sub

    Private Sub CB_K_AbstSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_K_AbstSE.CheckedChanged

    End Sub

    '入力ファイル（ノンブル情報が付加されたMC-B2タグ付きテキスト）の選択
    Private Sub Btn_InFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InFile.Click
        ' Only the chosen path is put in TB_InFile; the file is not opened here.
        With OpenFileDialog2
            .FileName = ""
            .Title = "入力ファイル（MC-B2タグ付きテキスト）を開く"
            .Filter = "MC-B2タグ付きテキスト(*.txt;*.mcs)|*.txt;*.mcs|すべてのファイル(*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then TB_InFile.Text = .FileName
        End With
    End Sub

    '出力ファイルの選択
    Private Sub Btn_OutFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OutFile.Click
        ' The dialog only picks a name for TB_OutFile; nothing is written here.
        With SaveFileDialog1
            .FileName = ""
            .Title = "出力ファイルを指定"
            .Filter = "テキストファイル(*.txt;*.mcs)|*.txt;*.mcs|すべてのファイル(*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then TB_OutFile.Text = .FileName
        End With
    End Sub

    '実行
    Private Sub DoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoMenu.Click, DoToolStrip.Click
        ' This handles both the menu item and the tool strip button.
        Dim ErrMessage As String = ""
        Dim TempTableCheck As String = ""

        ' True shows the end message; on False, the table check result is opened first and then
        ' the error is shown.
        If F_DoHashira(ErrMessage, TempTableCheck) Then
            MessageBox.Show("柱抽出処理が終了しました。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            '変換テーブルのチェック結果を表示する
            If TempTableCheck <> "" Then Call F_OpenTextEditor(TempTableCheck)
            ' A failure without its own message still reports a reason.
            If ErrMessage = "" Then ErrMessage = "柱抽出処理に失敗しました。"
            MessageBox.Show(ErrMessage, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    '画面の設定を取り込んで実行する（メッセージは表示しない）
    Function F_DoHashira(ByRef ErrMessage As String, ByRef TempTableCheck As String) As Boolean
        ' The screen settings are taken in first, so the run uses what is shown rather than the
        ' last stored state.
        Call F_SaveMyData3()
        ' The run uses g_HashiraDataMain; ErrMessage and TempTableCheck are passed through to the
        ' caller.
        Return F_HashiraRun(g_HashiraDataMain, ErrMessage, TempTableCheck)
    End Function

    '一括処理
    Private Sub AllDoMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllDoMenu.Click
        ' The default frmBat instance is shown modally, so this form waits until the batch dialog
        ' closes.
        frmBat.ShowDialog()
    End Sub

    '比較チェック：選んだ２つのファイルを行ごとに比較し、結果をテキストエディタで表示する
    Private Sub CheckMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMenu.Click
        ' An upper bound of 1 gives two slots, one for each file to compare.
        Dim CompFile(1) As String
        Dim kekka As String = ""
        Dim i As Integer

        For i = 0 To 1
            With CompOpenFileDialog
                .FileName = ""
                .Title = "比較するファイル【" & i + 1 & "】を開く"
                .Filter = "すべてのファイル(*.*)|*.*"
                ' Cancelling either dialog ends the command without comparing.
                If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
                CompFile(i) = .FileName
            End With
        Next i
        ' kekka is filled through its ByRef argument and is passed to F_OpenTextEditor only on
        ' success.
        If F_CompFile(CompFile(0), CompFile(1), kekka) = False Then
            MessageBox.Show("ファイルの比較ができませんでした。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Call F_OpenTextEditor(kekka)
    End Sub

    Private Sub UserGuideMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGuideMenu.Click
        ' The guide is expected beside the executable, in Application.StartupPath.
        If F_OpenTextEditor(Application.StartupPath & "\UsersGuide.txt") = False Then
            MessageBox.Show("ユーザーズガイドを開けませんでした。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub VersionMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionMenu.Click
        ' A new frmVersion is made each time; its labels are set before ShowDialog so they show at
        ' once.
        Dim frmVersionD As New frmVersion
        frmVersionD.Label1.Text = g_AppliTitle
        frmVersionD.Label2.Text = "バージョン　Ver" & g_HSRSaveVersion
        frmVersionD.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here.
        frmVersionD.Dispose()
    End Sub
End Class
