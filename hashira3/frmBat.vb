''' <summary>
''' 一括処理: LB_ParaFile shows the .hsr files of g_ParaFileList in the same order; every change
''' is made to both. keikoku is F_compare2 as last opened or saved, for the unsaved-changes check.
''' </summary>
Public Class frmBat

    '開いた／保存した時点の一括処理リスト（未保存の確認用）
    Private keikoku As String = ""

    ''' <summary>
    ''' Multiselect lets several files be added at once; each is appended in the order FileNames
    ''' returns it, and a file that is already listed is added again.
    ''' </summary>
    Private Sub Btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Add.Click
        With OpenFileDialog1
            .FileName = ""
            .Title = "柱抽出設定ファイルを追加"
            .Filter = "柱抽出設定ファイル(*." & g_Extension & ")|*." & g_Extension
            .Multiselect = True
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            For Each FileName As String In .FileNames
                F_AddParaFile(FileName)
            Next
        End With
    End Sub

    ''' <summary>
    ''' The file is appended to g_ParaFileList and LB_ParaFile together, so one index names the same
    ''' file in both.
    ''' </summary>
    Sub F_AddParaFile(ByVal FileName As String)
        g_ParaFileList.Add(FileName)
        LB_ParaFile.Items.Add(FileName)
    End Sub

    Private Sub Btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Delete.Click
        Dim i As Integer = LB_ParaFile.SelectedIndex
        ' SelectedIndex is -1 when nothing is chosen.
        If i < 0 Then Exit Sub
        g_ParaFileList.RemoveAt(i)
        LB_ParaFile.Items.RemoveAt(i)
    End Sub

    Private Sub Btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Up.Click
        Dim i As Integer = LB_ParaFile.SelectedIndex
        ' A value below 1 covers both no selection and the top row, which cannot move up.
        If i < 1 Then Exit Sub
        F_MoveRow(LB_ParaFile, i, i - 1)
        LB_ParaFile.SelectedIndex = i - 1
    End Sub

    Private Sub Btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Down.Click
        Dim i As Integer = LB_ParaFile.SelectedIndex
        ' This stops on no selection and on the last row: with 3 items, index 2 equals Count - 1.
        If i < 0 Or i >= LB_ParaFile.Items.Count - 1 Then Exit Sub
        F_MoveRow(LB_ParaFile, i, i + 1)
        LB_ParaFile.SelectedIndex = i + 1
    End Sub

    Private Sub Btn_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Open.Click
        ' The check runs before the dialog opens, so unsaved list changes are not dropped by the
        ' load.
        If F_CheckSave() = False Then Exit Sub
        With OpenFileDialog1
            .FileName = ""
            .Title = "一括処理ファイルを開く"
            .Filter = "一括処理ファイル(*." & g_BatExtension & ")|*." & g_BatExtension
            .Multiselect = False
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If F_LoadBat(.FileName) = False Then
                MessageBox.Show("指定したファイルは一括処理ファイルではないため、開けません。" & vbCrLf & "柱抽出ユーティリティで保存したbatファイルを指定してください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replaces the list with the .hsr files of a batch file. A file that is not one leaves the
    ''' list empty and returns False.
    ''' </summary>
    Function F_LoadBat(ByVal FileName As String) As Boolean
        ' The list is emptied before loading, so old entries never mix with the file's entries.
        g_ParaFileList.Clear()
        F_LoadBat = F_BatLoadPara(FileName)
        If F_LoadBat = False Then
            ' The list is cleared again so a half-read file leaves no entries, and the title shows
            ' a new-file name.
            g_ParaFileList.Clear()
            FileName = "新規." & g_BatExtension
        End If
        LB_ParaFile.Items.Clear()
        ' The list box is rebuilt from g_ParaFileList so both hold the same order.
        LB_ParaFile.Items.AddRange(g_ParaFileList.ToArray())
        F_SetTitle(Me, g_BatTitle, FileName)
        ' keikoku is taken after the list is final, so the loaded state counts as saved.
        keikoku = F_compare2()
    End Function

    Private Sub Btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Save.Click
        With SaveFileDialog1
            .FileName = ""
            .Title = "一括処理ファイルを保存"
            .Filter = "一括処理ファイル(*." & g_BatExtension & ")|*." & g_BatExtension
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If F_SaveBat(.FileName) = False Then
                MessageBox.Show("一括処理ファイルが保存できませんでした。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With
    End Sub

    Function F_SaveBat(ByVal FileName As String) As Boolean
        Try
            ' A thrown error is treated like a False result; the title and keikoku change only
            ' after a successful save.
            If F_BatSavePara(FileName) = False Then Return False
        Catch ex As Exception
            Return False
        End Try
        F_SetTitle(Me, g_BatTitle, FileName)
        keikoku = F_compare2()
        Return True
    End Function

    ''' <summary>
    ''' Asks before unsaved changes to the list are lost. Returns False when the user cancels or
    ''' does not save after answering Yes.
    ''' </summary>
    Private Function F_CheckSave() As Boolean
        ' If nothing has changed since the last open or save, there is nothing to ask.
        If keikoku = F_compare2() Then Return True
        Dim msg As DialogResult = MessageBox.Show("保存されていない一括処理の内容があります。" & vbCrLf & "保存しますか？", g_AppliTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
        If msg = Windows.Forms.DialogResult.Yes Then
            ' Saving goes through the same dialog; if the user cancels it or the save fails,
            ' keikoku is unchanged and the compare below gives False.
            Btn_Save_Click(Btn_Save, EventArgs.Empty)
            Return keikoku = F_compare2()
        End If
        ' No lets the caller go on without saving; Cancel gives False.
        Return msg = Windows.Forms.DialogResult.No
    End Function

    Private Sub Btn_Do_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Do.Click
        Dim ErrFile As String = F_DoBat()
        ' An empty string means every file was converted.
        If ErrFile = "" Then
            MessageBox.Show("一括処理が終了しました。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("一括処理が終了しました。" & vbCrLf & "以下のファイルは処理できませんでした。" & vbCrLf & vbCrLf & ErrFile, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Converts every file of g_ParaFileList in turn while frmProgress shows the file and the
    ''' count. Returns each file that failed with its reason, or "" when all were converted.
    ''' </summary>
    Function F_DoBat() As String
        Dim frmProgressD As New frmProgress
        Dim ErrFile As String = ""
        Dim ErrMessage As String = ""
        Dim i As Integer

        ' Value is set to i + 1 below, so the last file fills the bar; an empty list skips the
        ' loop and only opens and closes the form.
        frmProgressD.ProgBar.Maximum = g_ParaFileList.Count
        frmProgressD.Show(Me)
        For i = 0 To g_ParaFileList.Count - 1
            frmProgressD.Label1.Text = "処理中のファイル：［" & i + 1 & "／" & g_ParaFileList.Count & "］"
            frmProgressD.Label_InFile.Text = F_GetFileName(g_ParaFileList(i))
            frmProgressD.ProgBar.Value = i + 1
            ' This lets the progress labels repaint before the conversion blocks the UI thread.
            Application.DoEvents()
            If F_BatHashiraExe(g_ParaFileList(i), ErrMessage) = False Then
                ' Each failure adds the file path, then the reason on a line indented with a
                ' full-width space.
                ErrFile = ErrFile & g_ParaFileList(i) & vbCrLf & "　" & ErrMessage & vbCrLf
            End If
        Next i
        frmProgressD.Close()
        frmProgressD.Dispose()
        Return ErrFile
    End Function

    '設定ファイルを１つ読み込み、実行と同じようにチェックして変換する
    Private Function F_BatHashiraExe(ByVal ParaFile As String, ByRef ErrMessage As String) As Boolean
        ' Each file gets its own T_PARAData, loaded from that file, instead of g_HashiraDataMain.
        Dim HashiraData As New T_PARAData
        Dim TempTableCheck As String = ""

        ' The message is set first so a load failure returns with it.
        ErrMessage = "柱抽出ユーティリティの設定ファイルが読込めませんでした。"
        If F_HsrLoadPara3(ParaFile, HashiraData) = False Then Return False
        If F_HashiraRun(HashiraData, ErrMessage, TempTableCheck) = True Then Return True
        ' A run that fails without a message still reports a reason.
        If ErrMessage = "" Then ErrMessage = "柱抽出処理に失敗しました。"
        Return False
    End Function

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub

    Private Sub frmBat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Btn_Close also ends up here, so every way of closing passes the unsaved-changes check.
        If F_CheckSave() = False Then e.Cancel = True
    End Sub
End Class
