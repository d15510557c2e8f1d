' Handles the five recent-file menu items, the overwrite-save command and resetting the settings
' screen. Each click handler compares keikoku, the snapshot taken after the last load or save,
' with a fresh mdlProcess.F_compare() to detect unsaved edits and offers to save them. It then
' clears the controls to their My.Settings defaults and either drops a missing file from
' g_UsedFileList or loads the bat file through F_LoadBat. uwagaki holds the path of the file in
' use, and an empty value means none. keikoku is re-taken after every load, failed load or save,
' so later comparisons start from the current screen.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

	''使用中ファイル名クリックでデータ呼び出し
	Private Sub UsedFile1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFile1.Click
		Dim sFile As String = My.Settings.UseFile1

		' A difference from the snapshot in keikoku means the user changed settings after the last
		' load or save.
		If keikoku <> mdlProcess.F_compare() Then
			Dim Result As DialogResult
			Result = MessageBox.Show("保存されていない設定内容があります。" & vbCr & _
					"上書き保存しますか？", _
					g_AppliTitle, _
					MessageBoxButtons.YesNoCancel, _
					MessageBoxIcon.Exclamation)

			If Result = System.Windows.Forms.DialogResult.Yes Then
				' SaveMenu_Click writes to uwagaki, or goes to Save As when uwagaki is empty; the
				' load only proceeds if uwagaki is non-empty afterwards.
				SaveMenu_Click(sender, e)
				If uwagaki = "" Then
					Exit Sub
				End If
			ElseIf Result = System.Windows.Forms.DialogResult.No Then
			ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
				' Cancel leaves the current screen, its edits and the file in use untouched.
				Exit Sub
			End If
		End If

		' The controls are cleared before the existence check, so a missing file also leaves a
		' default 新規.bat screen.
		Call ClearControl() '設定内容初期化
		If mdlOptionCommon.F_ExistFile(sFile, True) = False Then
			'指定されたファイルが存在しない場合の警告
			MessageBox.Show(mdlOptionCommon.F_GetFileName(sFile) & "が見つかりません。" & vbCrLf & _
									"ファイル名の変更、移動、または削除された可能性があります。", _
									g_AppliTitle, _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Warning)


			'g_UsedFileListより削除
			' Menu item N maps to list index Count - N, newest entry last; with 5 entries
			' UsedFile1 removes index 4. RemoveAt throws if the list holds fewer than N entries.
			g_UsedFileList.RemoveAt(g_UsedFileList.Count - 1)

			' An empty sFile is copied into uwagaki below, so the next overwrite save asks for a
			' name.
			sFile = ""
		Else
			' F_LoadBat writes the file's values into the tab pages' controls; a False result
			' means the file was not accepted as a settings file.
			If mdlLoadSave.F_LoadBat(TabControl, sFile) = False Then
				MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、" & _
														"開けません。" & vbCrLf & _
														"標準抽出ユーティリティで作成したbatファイルを指定してください。", _
														g_AppliTitle, _
														MessageBoxButtons.OK, _
														MessageBoxIcon.Warning)
				' Rebaseline on the cleared screen so the failed load is not reported as unsaved
				' changes; no file is in use, so an overwrite save asks for a name.
				uwagaki = ""
				keikoku = mdlProcess.F_compare()
				Exit Sub
			End If
			LoadMyData()
			F_ViewData(sFile)
			' F_UsedFile records the loaded path in g_UsedFileList before SetMenu redraws the five
			' menu items from that list.
			F_UsedFile(sFile, g_UsedFileList)
		End If
		' SetMenu runs on both branches, so an entry removed for a missing file also disappears
		' from the menu.
		SetMenu()	'SettingForm.SetMenu()単独では使用中ファイルの順番が変わる
		'呼び出し元ファイル名の設定
		uwagaki = sFile

		'描画が終わった後で	20110210
		keikoku = mdlProcess.F_compare()
	End Sub

	'使用中ファイル名クリックでデータ呼び出し
	Private Sub UsedFile2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFile2.Click
		' Follows UsedFile1_Click step for step; only the setting read and the list offset removed
		' (Count - 2) differ.
		Dim sFile As String = My.Settings.UseFile2

		If keikoku <> mdlProcess.F_compare() Then
			Dim Result As DialogResult
			Result = MessageBox.Show("保存されていない設定内容があります。" & vbCr & _
					"上書き保存しますか？", _
					g_AppliTitle, _
					MessageBoxButtons.YesNoCancel, _
					MessageBoxIcon.Exclamation)

			If Result = System.Windows.Forms.DialogResult.Yes Then
				SaveMenu_Click(sender, e)
				If uwagaki = "" Then
					Exit Sub
				End If
			ElseIf Result = System.Windows.Forms.DialogResult.No Then
			ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
		End If

		Call ClearControl() '設定内容初期化
		If mdlOptionCommon.F_ExistFile(sFile, True) = False Then
			'指定されたファイルが存在しない場合の警告
			MessageBox.Show(mdlOptionCommon.F_GetFileName(sFile) & "が見つかりません。" & vbCrLf & _
									"ファイル名の変更、移動、または削除された可能性があります。", _
									g_AppliTitle, _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Warning)


			'g_UsedFileListより削除
			' UseFile2 is the second newest entry at Count - 2; with 5 entries this removes index
			' 3.
			g_UsedFileList.RemoveAt(g_UsedFileList.Count - 2)

			sFile = ""
		Else
			If mdlLoadSave.F_LoadBat(TabControl, sFile) = False Then
				MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、" & _
														"開けません。" & vbCrLf & _
														"標準抽出ユーティリティで作成したbatファイルを指定してください。", _
														g_AppliTitle, _
														MessageBoxButtons.OK, _
														MessageBoxIcon.Warning)
				uwagaki = ""
				keikoku = mdlProcess.F_compare()
				Exit Sub
			End If
			LoadMyData()
			F_ViewData(sFile)
			F_UsedFile(sFile, g_UsedFileList)
		End If
		SetMenu()	'SettingForm.SetMenu()単独では使用中ファイルの順番が変わる

		'呼び出し元ファイル名の設定
		uwagaki = sFile

		'描画が終わった後で	20110210
		keikoku = mdlProcess.F_compare()
	End Sub

	'使用中ファイル名クリックでデータ呼び出し
	Private Sub UsedFile3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFile3.Click
		' The third item reads UseFile3 and on a missing file removes offset Count - 3; the rest
		' matches UsedFile1_Click.
		Dim sFile As String = My.Settings.UseFile3

		If keikoku <> mdlProcess.F_compare() Then
			Dim Result As DialogResult
			Result = MessageBox.Show("保存されていない設定内容があります。" & vbCr & _
					"上書き保存しますか？", _
					g_AppliTitle, _
					MessageBoxButtons.YesNoCancel, _
					MessageBoxIcon.Exclamation)

			If Result = System.Windows.Forms.DialogResult.Yes Then
				SaveMenu_Click(sender, e)
				If uwagaki = "" Then
					Exit Sub
				End If
			ElseIf Result = System.Windows.Forms.DialogResult.No Then
			ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
		End If

		Call ClearControl() '設定内容初期化
		If mdlOptionCommon.F_ExistFile(sFile, True) = False Then
			'指定されたファイルが存在しない場合の警告
			MessageBox.Show(mdlOptionCommon.F_GetFileName(sFile) & "が見つかりません。" & vbCrLf & _
									"ファイル名の変更、移動、または削除された可能性があります。", _
									g_AppliTitle, _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Warning)


			'g_UsedFileListより削除
			' Count - 3; with exactly 3 entries this removes index 0, the oldest.
			g_UsedFileList.RemoveAt(g_UsedFileList.Count - 3)

			sFile = ""
		Else
			If mdlLoadSave.F_LoadBat(TabControl, sFile) = False Then
				MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、" & _
														"開けません。" & vbCrLf & _
														"標準抽出ユーティリティで作成したbatファイルを指定してください。", _
														g_AppliTitle, _
														MessageBoxButtons.OK, _
														MessageBoxIcon.Warning)
				uwagaki = ""
				keikoku = mdlProcess.F_compare()
				Exit Sub
			End If
			LoadMyData()
			F_ViewData(sFile)
			F_UsedFile(sFile, g_UsedFileList)
		End If
		SetMenu()	'SettingForm.SetMenu()単独では使用中ファイルの順番が変わる

		'呼び出し元ファイル名の設定
		uwagaki = sFile

		'描画が終わった後で	20110210
		keikoku = mdlProcess.F_compare()
	End Sub

	'使用中ファイル名クリックでデータ呼び出し
	Private Sub UsedFile4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFile4.Click
		' The fourth item reads UseFile4 and removes offset Count - 4 when the file is missing.
		Dim sFile As String = My.Settings.UseFile4

		If keikoku <> mdlProcess.F_compare() Then
			Dim Result As DialogResult
			Result = MessageBox.Show("保存されていない設定内容があります。" & vbCr & _
					"上書き保存しますか？", _
					g_AppliTitle, _
					MessageBoxButtons.YesNoCancel, _
					MessageBoxIcon.Exclamation)

			If Result = System.Windows.Forms.DialogResult.Yes Then
				SaveMenu_Click(sender, e)
				If uwagaki = "" Then
					Exit Sub
				End If
			ElseIf Result = System.Windows.Forms.DialogResult.No Then
			ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
		End If

		Call ClearControl() '設定内容初期化
		If mdlOptionCommon.F_ExistFile(sFile, True) = False Then
			'指定されたファイルが存在しない場合の警告
			MessageBox.Show(mdlOptionCommon.F_GetFileName(sFile) & "が見つかりません。" & vbCrLf & _
									"ファイル名の変更、移動、または削除された可能性があります。", _
									g_AppliTitle, _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Warning)


			'g_UsedFileListより削除
			' Count - 4 needs at least four entries in the list.
			g_UsedFileList.RemoveAt(g_UsedFileList.Count - 4)

			sFile = ""
		Else
			If mdlLoadSave.F_LoadBat(TabControl, sFile) = False Then
				MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、" & _
														"開けません。" & vbCrLf & _
														"標準抽出ユーティリティで作成したbatファイルを指定してください。", _
														g_AppliTitle, _
														MessageBoxButtons.OK, _
														MessageBoxIcon.Warning)
				uwagaki = ""
				keikoku = mdlProcess.F_compare()
				Exit Sub
			End If
			LoadMyData()
			F_ViewData(sFile)
			F_UsedFile(sFile, g_UsedFileList)
		End If
		SetMenu()	'SettingForm.SetMenu()単独では使用中ファイルの順番が変わる

		'呼び出し元ファイル名の設定
		uwagaki = sFile

		'描画が終わった後で	20110210
		keikoku = mdlProcess.F_compare()
	End Sub

	'使用中ファイル名クリックでデータ呼び出し
	Private Sub UsedFile5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsedFile5.Click
		' The fifth item reads UseFile5, the oldest shown entry, and removes offset Count - 5 when
		' the file is missing.
		Dim sFile As String = My.Settings.UseFile5

		If keikoku <> mdlProcess.F_compare() Then
			Dim Result As DialogResult
			Result = MessageBox.Show("保存されていない設定内容があります。" & vbCr & _
					"上書き保存しますか？", _
					g_AppliTitle, _
					MessageBoxButtons.YesNoCancel, _
					MessageBoxIcon.Exclamation)

			If Result = System.Windows.Forms.DialogResult.Yes Then
				SaveMenu_Click(sender, e)
				If uwagaki = "" Then
					Exit Sub
				End If
			ElseIf Result = System.Windows.Forms.DialogResult.No Then
			ElseIf Result = System.Windows.Forms.DialogResult.Cancel Then
				Exit Sub
			End If
		End If

		Call ClearControl() '設定内容初期化
		If mdlOptionCommon.F_ExistFile(sFile, True) = False Then
			'指定されたファイルが存在しない場合の警告
			MessageBox.Show(mdlOptionCommon.F_GetFileName(sFile) & "が見つかりません。" & vbCrLf & _
									"ファイル名の変更、移動、または削除された可能性があります。", _
									g_AppliTitle, _
									MessageBoxButtons.OK, _
									MessageBoxIcon.Warning)


			'g_UsedFileListより削除
			' Count - 5 needs at least five entries; with 5 it removes index 0.
			g_UsedFileList.RemoveAt(g_UsedFileList.Count - 5)

			sFile = ""
		Else
			If mdlLoadSave.F_LoadBat(TabControl, sFile) = False Then
				MessageBox.Show("指定したファイルは標準抽出設定ファイルではないため、" & _
														"開けません。" & vbCrLf & _
														"標準抽出ユーティリティで作成したbatファイルを指定してください。", _
														g_AppliTitle, _
														MessageBoxButtons.OK, _
														MessageBoxIcon.Warning)
				uwagaki = ""
				keikoku = mdlProcess.F_compare()
				Exit Sub
			End If
			LoadMyData()
			F_ViewData(sFile)
			F_UsedFile(sFile, g_UsedFileList)
		End If
		SetMenu()	'SettingForm.SetMenu()単独では使用中ファイルの順番が変わる

		'呼び出し元ファイル名の設定
		uwagaki = sFile

		'描画が終わった後で	20110210
		keikoku = mdlProcess.F_compare()
	End Sub

	''設定内容を既定値（My.Settings の既定値）に戻す。使用中ファイル一覧はそのまま
	Sub ClearControl()
		' Only the direct children of each tab page are visited, so controls nested inside
		' containers are not reset here.
		For Each page As TabPage In TabControl.TabPages
			For Each ctl As Control In page.Controls
				If TypeOf ctl Is TextBox OrElse TypeOf ctl Is CheckBox OrElse TypeOf ctl Is RadioButton Then
					' Each TextBox, CheckBox or RadioButton needs a first data binding, because
					' DataBindings(0) is read unguarded; its BindingField names the My.Settings
					' property whose DefaultValue F_SetValue writes into the control.
					mdlLoadSave.F_SetValue(ctl, My.Settings.Properties(ctl.DataBindings(0).BindingMemberInfo.BindingField).DefaultValue)
				End If
			Next
		Next
		' Shows the first tab again after a reset.
		TabControl.SelectedIndex = 0
		' Setting values in code raises no click events, so the string box's enabled state is
		' re-synced from the radio button after the defaults are applied.
		Text_String.Enabled = RadioBtn_String.Checked
		' The 新規.bat caption marks the screen as not tied to any file; F_ViewData replaces it
		' after a successful load or save.
		Me.Text = g_AppliTitle & " - [新規.bat]"
	End Sub

	''使用中ファイルメニューの表示（新しい順、UsedFile1 が g_UsedFileList の最後）
	Sub SetMenu()
		' The array order pairs UsedFile1 with the newest entry, which matches the Count - N
		' offsets the click handlers remove; the separator is passed along with the items.
		F_SetUsedFileMenu(New ToolStripMenuItem() {UsedFile1, UsedFile2, UsedFile3, UsedFile4, UsedFile5}, ToolStripSeparator4, g_UsedFileList)
	End Sub

	''読み込んだ設定に合わせて画面を整える（クリックイベントは起きないため）
	Sub LoadMyData()
		Text_String.Enabled = RadioBtn_String.Checked
	End Sub

	''タイトルに使用中ファイル名を表示
	Sub F_ViewData(ByVal FileName As String)
		' Uses the same F_GetFileName helper as the missing-file and save-failure messages.
		Me.Text = g_AppliTitle & " - [" & F_GetFileName(FileName) & "]"
	End Sub

	''上書き保存（使用中ファイルがなければ名前を付けて保存）
	Private Sub SaveMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveMenu.Click, SaveToolStrip.Click
		' An empty uwagaki means no file is in use, so there is no path to overwrite.
		If uwagaki = "" Then
			SaveAsMenu_Click(sender, e)
		Else
			F_SaveData(uwagaki)
		End If
	End Sub

	''設定ファイルに保存し、使用中ファイル名・タイトル・使用中ファイル一覧・比較用データを更新
	Private Sub F_SaveData(ByVal FileName As String)
		' On failure the method exits before any state changes, so uwagaki, the title, the list
		' and keikoku keep their old values and the edits still count as unsaved.
		If mdlLoadSave.F_SaveBat(TabControl, FileName) = False Then
			MessageBox.Show(F_GetFileName(FileName) & "を保存できませんでした。", _
							g_AppliTitle, _
							MessageBoxButtons.OK, _
							MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		' The snapshot is taken last, after the title and menu are updated, so it matches exactly
		' what was just written.
		uwagaki = FileName
		F_ViewData(FileName)
		F_UsedFile(FileName, g_UsedFileList)
		SetMenu()
		keikoku = mdlProcess.F_compare()
	End Sub
End Class
