' Sets up the main form and handles its file and help menus for settings saved as .bat files. At
' startup it allows only one running instance, exits if any required DLL, Perl script or the Perl
' interpreter is missing, rebuilds the recent-file list from My.Settings and opens a file given on
' the command line. The field keikoku holds a snapshot of F_compare() taken after each load, reset
' or startup, and New, Open and closing all compare against it to detect unsaved changes. uwagaki
' holds the current file's path and is "" when no file is in use.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '重複起動チェック
        objMutex = New System.Threading.Mutex(False, "標準抽出ユーティリティ")
        ' WaitOne with a zero timeout returns at once, and returns False when another process
        ' already owns the named mutex, so a second copy shows the message and stops.
        If Not objMutex.WaitOne(0, False) Then
            MessageBox.Show("既に起動しています", g_AppliTitle)
            End
        End If

        ' Each required file is checked separately, and they all give the same message. End stops
        ' the process at once, before any later step runs.
        If File.Exists(Application.StartupPath & "\CodeConvert.dll") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\MorXmlApi.dll") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\sakuin.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\mokuji.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\hashira.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\dojyo.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\midashi.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\sakuin_matome.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\gousei.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If
        If File.Exists(Application.StartupPath & "\style.pl") = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        ' F_GetJPerlPath fills g_PerlPath, and the path it yields must exist or the utility exits
        ' like the checks above.
        F_GetJPerlPath(g_PerlPath)
        If F_ExistFile(g_PerlPath, True) = False Then
            MessageBox.Show("標準抽出ユーティリティに必要なファイルが足りません。再インストールを行ってください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        ' The five recent-file menu items start hidden whatever the settings hold.
        ClearControl()

        UsedFile1.Visible = False
        UsedFile2.Visible = False
        UsedFile4.Visible = False
        UsedFile3.Visible = False
        UsedFile5.Visible = False

        ' The slots are read from UseFile5 down to UseFile1, and empty slots are skipped, so the
        ' list can hold zero to five entries.
        If My.Settings.UseFile5 <> "" Then g_UsedFileList.Add(My.Settings.UseFile5)
        If My.Settings.UseFile4 <> "" Then g_UsedFileList.Add(My.Settings.UseFile4)
        If My.Settings.UseFile3 <> "" Then g_UsedFileList.Add(My.Settings.UseFile3)
        If My.Settings.UseFile2 <> "" Then g_UsedFileList.Add(My.Settings.UseFile2)
        If My.Settings.UseFile1 <> "" Then g_UsedFileList.Add(My.Settings.UseFile1)

        Dim Cmd() As String = Environment.GetCommandLineArgs()

        ' Cmd(0) is the program's own path, so a file must be at index 1. Only that first argument
        ' is used, and arguments after it are ignored.
        If UBound(Cmd) >= 1 Then
            If F_ExistFile(Cmd(1), True) Then
                ' This follows the same order as opening from the menu: load the controls, load
                ' data, record the path in uwagaki, view it, then add it to the used-file list.
                If F_LoadBat(TabControl, Cmd(1)) Then
                    LoadMyData()
                    uwagaki = Cmd(1)
                    Call F_ViewData(Cmd(1))
                    F_UsedFile(Cmd(1), g_UsedFileList)
                End If
            End If
        End If

        SetMenu()
        ' The snapshot is taken after any command-line file is loaded, so a freshly opened file
        ' does not count as unsaved.
        keikoku = F_compare()
        Dim sTempPath As String = ""
        ' F_GetTempFolder is given "" and writes the folder path into sTempPath, which is then
        ' passed to F_DeleteDirectory.
        F_GetTempFolder("", sTempPath)
        F_DeleteDirectory(sTempPath)
    End Sub

    Private Sub NewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewMenu.Click, NewToolStrip.Click
        ' A value that differs from the keikoku snapshot means the settings changed since the last
        ' load, reset or save point.
        If keikoku <> F_compare() Then
            Dim msg As DialogResult = MessageBox.Show("保存されていない設定内容があります。" & vbCrLf & "上書き保存しますか？", g_AppliTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If msg = Windows.Forms.DialogResult.Yes Then
                '「はい」がクリックされたとき
                SaveMenu_Click(sender, e)
                ' If the save left uwagaki empty, no file was written, so the reset is abandoned
                ' to keep the unsaved settings.
                If uwagaki = "" Then Exit Sub
            ElseIf msg = Windows.Forms.DialogResult.No Then
                '「いいえ」がクリックされたとき
            ElseIf msg = Windows.Forms.DialogResult.Cancel Then
                '「キャンセル」がクリックされたとき
                Exit Sub
            End If
        End If

        ' The cleared form has no file behind it, so uwagaki is emptied and the baseline is taken
        ' again.
        uwagaki = ""
        ClearControl()
        keikoku = F_compare()
    End Sub

    Private Sub OpenMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenMenu.Click, OpenToolStrip.Click


        If (keikoku <> F_compare()) Then
            Dim msg As DialogResult = MessageBox.Show("保存されていない設定内容があります。" & vbCrLf & "上書き保存しますか？", g_AppliTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If msg = Windows.Forms.DialogResult.Yes Then
                '「はい」がクリックされたとき
                SaveMenu_Click(sender, e)
                If uwagaki = "" Then Exit Sub
            ElseIf msg = Windows.Forms.DialogResult.No Then
                '「いいえ」がクリックされたとき
            ElseIf msg = Windows.Forms.DialogResult.Cancel Then
                '「キャンセル」がクリックされたとき
                Exit Sub
            End If
        End If


        With OpenFileDialog1
            .FileName = ""
            .Title = "標準抽出設定ファイルを開く"
            .Filter = "標準抽出設定ファイル(*.bat)|*.bat"
            .ShowDialog()
            ' The dialog's result is not checked here. Instead, an empty FileName after ShowDialog
            ' is what ends the open.
            If .CheckFileExists = False Then Exit Sub
            If .FileName = "" Then Exit Sub
            ' The controls are cleared before loading, so a file that fails to load leaves an
            ' empty form rather than a mix of old and new settings.
            ClearControl()
            ' F_LoadBat returns False when the chosen file is not a settings file made by this
            ' utility.
            If Not F_LoadBat(TabControl, .FileName) Then
                MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、開けません。" & vbCrLf & "標準抽出ユーティリティで作成したbatファイルを指定してください。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' The cleared form becomes the new baseline, so it is not reported as unsaved, and
                ' no file is in use, so an overwrite save asks for a name.
                uwagaki = ""
                keikoku = F_compare()
                Exit Sub
            End If
            LoadMyData()
            uwagaki = .FileName
            Call F_ViewData(.FileName)
            F_UsedFile(.FileName, g_UsedFileList)
        End With

        ' SetMenu runs only on a successful open, after F_UsedFile has updated g_UsedFileList.
        SetMenu()
        keikoku = F_compare()
    End Sub

    ''' <summary>
    ''' The chosen file name goes straight to F_SaveData.
    ''' </summary>
    Private Sub SaveAsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsMenu.Click
        With SaveFileDialog1
            .FileName = ""
            .Title = "標準抽出設定ファイルを保存"
            .Filter = "標準抽出設定ファイル(*.bat)|*.bat"
            ' On cancel uwagaki is left as it was, so callers that need a saved file still find "".
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then F_SaveData(.FileName)
        End With
    End Sub

    Private Sub QuiteMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuiteMenu.Click
        ' Close (not End) so that My.Settings, with the used-file list, is saved on exit.
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Choosing No falls through with e.Cancel left False, so the form closes without saving.
        If keikoku <> F_compare() Then
            Dim msg As DialogResult = MessageBox.Show("保存されていない設定内容があります。" & vbCrLf & "上書き保存しますか？", g_AppliTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If msg = Windows.Forms.DialogResult.Yes Then
                '「はい」がクリックされたとき
                SaveMenu_Click(sender, e)
                ' The close is cancelled when the save did not leave a file name in uwagaki.
                If uwagaki = "" Then e.Cancel = True
            ElseIf msg = Windows.Forms.DialogResult.Cancel Then
                '「キャンセル」がクリックされたとき
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub UserGuideMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserGuideMenu.Click
        ' F_OpenTextEditor returns False when the guide beside the executable could not be opened.
        If F_OpenTextEditor(Application.StartupPath & "\UsersGuide.txt") = False Then
            MessageBox.Show("ユーザーズガイドを開けませんでした。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub VersionMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersionMenu.Click
        ' ShowDialog does not dispose the form when it closes, so the dialog is disposed
        ' explicitly after it returns.
        Dim frmVersionD As New frmVersion
        frmVersionD.ShowDialog()
        frmVersionD.Dispose()
    End Sub
End Class
