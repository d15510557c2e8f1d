<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-control components only. Child controls are disposed by the base Form through its
    ''' Controls collection, not through this container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Fields declared WithEvents are what let the Handles clauses in this class attach to these
    ''' controls; dropping WithEvents from one of them would stop its Handles clause from compiling.
    ''' </summary>
    Friend WithEvents UserGuideMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Btn_ReOutFile As System.Windows.Forms.Button
    Friend WithEvents Text_ReOutFile As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn_ReInFile As System.Windows.Forms.Button
    Friend WithEvents Text_ReInFile As System.Windows.Forms.TextBox
    Friend WithEvents Check_BeforeLine As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Btn_KomaInFile As System.Windows.Forms.Button
    Friend WithEvents Text_KomaInFile As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text_KomaKanri As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Only RadioBtn_DelLine.Checked is passed to the こま step, so choosing RadioBtn_Comment reaches
    ''' that step only as a False value.
    ''' </summary>
    Friend WithEvents RadioBtn_Comment As System.Windows.Forms.RadioButton
    Friend WithEvents RadioBtn_DelLine As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_KomaOutFile As System.Windows.Forms.Button
    Friend WithEvents Text_KomaOutFile As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' Butn's click fills Text_KomaKanri with the こま名管理用ファイル, which F_CheckErrPickUp3 requires to
    ''' be set and to exist whenever TabPage3 is shown.
    ''' </summary>
    Friend WithEvents Butn As System.Windows.Forms.Button
    Friend WithEvents NewToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents DoToolStrip As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' One open dialog and one save dialog serve the menu commands and every reference button; each
    ''' caller resets FileName before showing it, so an earlier choice is never offered again.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level declares a Private field. Both strings start as Nothing rather than an
    ''' empty string, so callers must allow for Nothing.
    ''' </summary>
    Dim keikoku As String '保存前または呼び出し元のデータ
    ''' <summary>
    ''' VB treats Nothing as equal to "" in string comparison, so the uwagaki = "" tests also hold
    ''' before any file is loaded, and an empty value makes SaveMenu_Click fall through to Save As.
    ''' </summary>
    Dim uwagaki As String '補正用データ（使用中ファイル名）
    Private objMutex As System.Threading.Mutex

    ''' <summary>
    ''' InitializeComponent must stay first in the constructor. Code added after it can use the
    ''' controls; code placed before it would find them Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose always run, even if a component throws while being
        ' disposed. Without it, the form's window handle and child controls would not be released.
        Try
            ' disposing is False when called from the finalizer, where other managed objects may
            ' already be finalized, so components is touched only on an explicit Dispose. It is
            ' Nothing when no component was added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '実行
    Private Sub DoMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoMenu.Click, DoToolStrip.Click
        ' Starts empty and is filled ByRef by whichever check or Perl step fails first.
        Dim ErrMessage As String = ""

        ' Menu and toolbar share this handler; the whole run ends in one message box, either the
        ' success notice or the first error message.
        If F_PickUp3Exe(ErrMessage) Then
            MessageBox.Show("処理が終了しました。", g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(ErrMessage, g_AppliTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    '***********************************************************************************************************************
    '* サブ　　名：F_PickUp3Exe
    '* 機能　　　：表示中のタブの処理を実行する
    '* 返り値　　：True:正常終了、False:エラー（ErrMessageに内容）
    '***********************************************************************************************************************
    Friend Function F_PickUp3Exe(ByRef ErrMessage As String) As Boolean
        ' The check comes first, so an empty box stops the run before any step writes a file.
        If F_CheckErrPickUp3(ErrMessage) = False Then Return False

        ' The selected tab picks the mode: TabPage2 and TabPage3 each run a single Perl step and
        ' return its result, and any other tab runs the chain below, so the first tab's checkboxes
        ' have no effect while another tab is shown.
        If TabControl.SelectedTab Is TabPage2 Then
            Return F_PickUp3SakuinMatomePerl(g_PerlPath, Text_ReInFile.Text, Text_ReOutFile.Text, Check_BeforeLine.Checked, ErrMessage)
        End If
        If TabControl.SelectedTab Is TabPage3 Then
            Return F_PickUp3KomaPerl(g_PerlPath, Text_KomaInFile.Text, Text_KomaOutFile.Text, RadioBtn_DelLine.Checked, Text_KomaKanri.Text, ErrMessage)
        End If

        ' Steps run in a fixed order and the first one that returns False ends the run, so files
        ' written by earlier steps stay on disk; with no box checked nothing runs and True is
        ' returned.
        If Check_Index.Checked Then
            If F_PickUp3SakuinPerl(g_PerlPath, Text_PickInFile.Text, Text_Index.Text, ErrMessage) = False Then Return False
        End If
        If Check_Contents.Checked Then
            If F_PickUp3MokujiPerl(g_PerlPath, Text_PickInFile.Text, Text_Contents.Text, ErrMessage) = False Then Return False
        End If
        ' 柱処理 runs before 同上処理, whose input may be its output.
        If Check_Title.Checked Then
            If F_PickUp3HashiraPerl(g_PerlPath, Text_PickInFile.Text, Text_Title.Text, Check_PageInfo.Checked, ErrMessage) = False Then Return False
        End If
        If Check_Same.Checked Then
            ' With Check_SameHashi checked, 同上 reads the 柱 output in Text_Title instead of the
            ' input file; if 柱 is also checked, that file was written just above in this same run.
            Dim InFile As String = IIf(Check_SameHashi.Checked, Text_Title.Text, Text_PickInFile.Text)
            ' Mark is 〃 for RadioBtn_Same, a full-width space for RadioBtn_Space, and otherwise
            ' the text typed in Text_String; IIf evaluates every argument before choosing, so
            ' Text_String.Text is read even when it goes unused.
            Dim Mark As String = IIf(RadioBtn_Same.Checked, "〃", IIf(RadioBtn_Space.Checked, "　", Text_String.Text))
            If F_PickUp3DojyoPerl(g_PerlPath, InFile, Text_Same.Text, Mark, ErrMessage) = False Then Return False
        End If
        If Check_Entry.Checked Then
            If F_PickUp3MidashiPerl(g_PerlPath, Text_PickInFile.Text, Text_Entry.Text, Text_EntryTable.Text, ErrMessage) = False Then Return False
        End If
        Return True
    End Function

    '***********************************************************************************************************************
    '* サブ　　名：F_CheckErrPickUp3
    '* 機能　　　：実行前に、表示中のタブの処理に必要な入力がされているか確認する
    '* 返り値　　：True:チェックＯＫ、False:チェックＮＧ（ErrMessageに内容）
    '***********************************************************************************************************************
    Friend Function F_CheckErrPickUp3(ByRef ErrMessage As String) As Boolean
        ' Cleared first so the single Return at the end can tell success by the message still
        ' being empty.
        ErrMessage = ""

        ' Only the fields of the selected tab are checked, matching the branch F_PickUp3Exe will
        ' take; each ElseIf chain stops at the first problem, so exactly one message is reported.
        If TabControl.SelectedTab Is TabPage2 Then
            If Text_ReInFile.Text = "" Then
                ErrMessage = "入力ファイルが指定されていないため、実行できません。"
            ElseIf F_ExistFile(Text_ReInFile.Text, True) = False Then
                ErrMessage = "入力ファイルが存在しないため、実行できません。"
            ElseIf Text_ReOutFile.Text = "" Then
                ErrMessage = "出力ファイルが指定されていないため、実行できません。"
            End If
        ElseIf TabControl.SelectedTab Is TabPage3 Then
            If Text_KomaInFile.Text = "" Then
                ErrMessage = "入力ファイルが指定されていないため、実行できません。"
            ElseIf F_ExistFile(Text_KomaInFile.Text, True) = False Then
                ErrMessage = "入力ファイルが存在しないため、実行できません。"
            ElseIf Text_KomaOutFile.Text = "" Then
                ErrMessage = "出力ファイルが指定されていないため、実行できません。"
            ElseIf Text_KomaKanri.Text = "" Then
                ErrMessage = "こま名管理用ファイルが指定されていないため、実行できません。"
            ElseIf F_ExistFile(Text_KomaKanri.Text, True) = False Then
                ErrMessage = "こま名管理用ファイルが存在しないため、実行できません。"
            End If
        Else
            ' True when any chosen step reads Text_PickInFile; 同上 with Check_SameHashi reads
            ' Text_Title instead, so checking only 同上 and SameHashi needs no input file at all.
            Dim ReadsInFile As Boolean = Check_Index.Checked Or Check_Contents.Checked Or Check_Title.Checked Or Check_Entry.Checked Or (Check_Same.Checked And Not Check_SameHashi.Checked)
            If Text_PickInFile.Text = "" And ReadsInFile Then
                ErrMessage = "入力ファイルが指定されていないため、実行できません。"
            ElseIf ReadsInFile And F_ExistFile(Text_PickInFile.Text, True) = False Then
                ErrMessage = "入力ファイルが存在しないため、実行できません。"
            ElseIf Check_Index.Checked And Text_Index.Text = "" Then
                ErrMessage = "索引抽出の出力ファイルが指定されていないため、実行できません。"
            ElseIf Check_Contents.Checked And Text_Contents.Text = "" Then
                ErrMessage = "目次抽出の出力ファイルが指定されていないため、実行できません。"
            ElseIf (Check_Title.Checked Or (Check_Same.Checked And Check_SameHashi.Checked)) And Text_Title.Text = "" Then
                ErrMessage = "柱処理の出力ファイルが指定されていないため、実行できません。"
            ElseIf Check_Same.Checked And Check_SameHashi.Checked And Not Check_Title.Checked And F_ExistFile(Text_Title.Text, True) = False Then
                ErrMessage = "柱処理の出力ファイルが存在しないため、実行できません。"
            ElseIf Check_Same.Checked And Text_Same.Text = "" Then
                ErrMessage = "同上処理の出力ファイルが指定されていないため、実行できません。"
            ElseIf Check_Same.Checked And RadioBtn_String.Checked And Text_String.Text = "" Then
                ErrMessage = "同上の場合に使用するマークが入力されていないため、実行できません。"
            ElseIf Check_Entry.Checked And Text_Entry.Text = "" Then
                ErrMessage = "見出抽出の出力ファイルが指定されていないため、実行できません。"
            ElseIf Check_Entry.Checked And Text_EntryTable.Text = "" Then
                ErrMessage = "見出テーブルファイルが指定されていないため、実行できません。"
            ElseIf Check_Entry.Checked And F_ExistFile(Text_EntryTable.Text, True) = False Then
                ErrMessage = "見出テーブルファイルが存在しないため、実行できません。"
            End If
        End If
        ' True exactly when no branch above set a message.
        Return ErrMessage = ""
    End Function

    '参照ボタン（開く）
    Private Sub Btn_PickInFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_PickInFile.Click
        ' Each reference button goes through F_SelectFile, which builds the dialog title from the
        ' label, e.g. 入力ファイル becomes 入力ファイルの指定.
        F_SelectFile(OpenFileDialog1, Text_PickInFile, "入力ファイル", "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*")
    End Sub

    Private Sub Btn_ReInFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_ReInFile.Click
        F_SelectFile(OpenFileDialog1, Text_ReInFile, "入力ファイル", "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*")
    End Sub

    Private Sub Btn_KomaInFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_KomaInFile.Click
        F_SelectFile(OpenFileDialog1, Text_KomaInFile, "入力ファイル", "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*")
    End Sub

    Private Sub Butn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Butn.Click
        ' One filter entry lists four extensions separated by semicolons, so all four file types
        ' show together; unlike the other buttons there is no all-files entry.
        F_SelectFile(OpenFileDialog1, Text_KomaKanri, "こま名管理用ファイル", "こま名管理用ファイル(*.txt;*.sty;*.mcd;*.mct)|*.txt;*.sty;*.mcd;*.mct")
    End Sub

    Private Sub Btn_EntryTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_EntryTable.Click
        F_SelectFile(OpenFileDialog1, Text_EntryTable, "見出テーブルファイル", "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*")
    End Sub

    '参照ボタン（保存）
    Private Sub Btn_Output_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Index.Click, Btn_Contents.Click, Btn_Title.Click, Btn_Same.Click, Btn_Entry.Click, Btn_ReOutFile.Click, Btn_KomaOutFile.Click
        ' Box defaults to Text_Index, the box for Btn_Index, which is the one listed button
        ' without its own If; every other sender replaces it with the box it fills.
        Dim Box As TextBox = Text_Index
        If sender Is Btn_Contents Then Box = Text_Contents
        If sender Is Btn_Title Then Box = Text_Title
        If sender Is Btn_Same Then Box = Text_Same
        If sender Is Btn_Entry Then Box = Text_Entry
        If sender Is Btn_ReOutFile Then Box = Text_ReOutFile
        If sender Is Btn_KomaOutFile Then Box = Text_KomaOutFile
        F_SelectFile(SaveFileDialog1, Box, "出力ファイル", "テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*")
    End Sub

    ' The chosen path goes into the box only on OK, so a cancel leaves the box as it was.
    Private Sub F_SelectFile(ByVal Dialog As FileDialog, ByVal Box As TextBox, ByVal Title As String, ByVal Filter As String)
        With Dialog
            ' Cleared so the dialog never opens on a path that was chosen for another box.
            .FileName = ""
            .Title = Title & "の指定"
            .Filter = Filter
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then Box.Text = .FileName
        End With
    End Sub

    '同上の場合に使用するマーク：任意の文字列のときだけ入力できる
    Private Sub RadioBtn_Same_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioBtn_Same.Click, RadioBtn_Space.Click, RadioBtn_String.Click
        ' Click is not raised when loading or clearing sets Checked in code, so LoadMyData and
        ' ClearControl repeat this assignment to keep the box state in step with the radio
        ' buttons.
        Text_String.Enabled = RadioBtn_String.Checked
    End Sub

End Class
