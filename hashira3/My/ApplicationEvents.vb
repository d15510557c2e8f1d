Namespace My

    Partial Friend Class MyApplication

        '起動処理：/AUTO が指定されていれば画面を表示せずに柱抽出を行い、処理ログを出力して終了する
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim TempLogFile As String = System.Windows.Forms.Application.StartupPath & "\hashira3.log"     '処理ログ（起動フォルダ）
            Dim AutoFlg As Short = 0
            Dim ErrMessage As String = ""
            Dim TempTableCheck As String = ""

            Call F_ClearGlobalData(g_HashiraDataMain)
            Call F_DeleteFile(TempLogFile)      '処理ログはこの起動の分だけにする
            ' Or evaluates both sides; a failed command read, or any mode other than 1, returns
            ' here and normal screen startup goes on.
            If F_ReadCommand(TempLogFile, AutoFlg) = False Or AutoFlg <> 1 Then Exit Sub

            'Perlのパスを取得（画面で起動する時はフォームのLoadで取得する）
            Call F_GetJPerlPath(g_PerlPath)

            ' The run uses g_HashiraDataMain, which was cleared above before the command line was
            ' read.
            If F_HashiraRun(g_HashiraDataMain, ErrMessage, TempTableCheck) = False Then
                If ErrMessage = "" Then ErrMessage = "柱抽出処理に失敗しました。"
                Call F_ErrEnd("▲エラー" & vbTab & ErrMessage, TempLogFile, g_LogFIle)
            End If
            Call F_WriteFile(TempLogFile, "柱抽出処理が終了しました。")
            Call F_WriteFile(TempLogFile, Today & " " & TimeOfDay)
            ' The log is copied only when g_LogFIle is set, and the end lines are written first so
            ' the copy includes them.
            If g_LogFIle <> "" Then Call F_CopyLog(TempLogFile, g_LogFIle)
            ' This ends the process with g_ReturnVal as the exit code, so no form is shown in
            ' /AUTO mode.
            Environment.Exit(g_ReturnVal)
        End Sub

    End Class

End Namespace
