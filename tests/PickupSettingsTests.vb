Imports System.Reflection
Imports System.Text
Imports Pickup3

' Pickup3's settings file (*.bat) and the menu jobs around it, on frmMain as the program creates it.
' The form is not shown (frmMain_Load needs the stand-ins); where a handler runs, Baseline first sets
' keikoku as frmMain_Load leaves it, so the handler asks nothing.
Public Class PickupSettingsTests
    Private ReadOnly f As frmMain = Pickup3.My.MyProject.Forms.frmMain

    Private Shared Function TempBat(name As String) As String
        Return Path.Combine(Path.GetTempPath(), "ps" & Guid.NewGuid().ToString("N").Substring(0, 6) & name)
    End Function

    Private Sub Baseline()
        GetType(frmMain).GetField("keikoku", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, mdlProcess.F_compare())
    End Sub

    ' Every control on the three tabs away from its default, each tab shown while it is edited as a
    ' user would, and the third tab shown.
    Private Sub EditAll()
        For Each page As TabPage In f.TabControl.TabPages
            f.TabControl.SelectedTab = page
            For Each c As Control In page.Controls
                If TypeOf c Is TextBox Then c.Text = "C:\作業 " & c.Name & "\〃.txt"
                If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = Not CType(c, CheckBox).Checked
            Next
        Next
        f.RadioBtn_String.Checked = True
        f.RadioBtn_Comment.Checked = True
        f.TabControl.SelectedIndex = 2
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresEveryValue()
        Dim file = TempBat("a.bat")
        f.ClearControl()
        EditAll()
        Dim edited = mdlProcess.F_compare()
        Assert.True(mdlLoadSave.F_SaveBat(f.TabControl, file))

        f.ClearControl()
        Assert.NotEqual(edited, mdlProcess.F_compare())
        Assert.True(mdlLoadSave.F_LoadBat(f.TabControl, file))
        f.LoadMyData()

        Assert.Equal(edited, mdlProcess.F_compare())
        Assert.Equal("C:\作業 Text_PickInFile\〃.txt", f.Text_PickInFile.Text)
        Assert.Equal("C:\作業 Text_ReOutFile\〃.txt", f.Text_ReOutFile.Text)
        Assert.Equal("C:\作業 Text_KomaKanri\〃.txt", f.Text_KomaKanri.Text)
        Assert.False(f.Check_Index.Checked)
        Assert.True(f.Check_BeforeLine.Checked)
        Assert.True(f.RadioBtn_String.Checked And Not f.RadioBtn_Same.Checked)
        Assert.True(f.RadioBtn_Comment.Checked And Not f.RadioBtn_DelLine.Checked)
        Assert.True(f.Text_String.Enabled)
        Assert.Equal(2, f.TabControl.SelectedIndex)
    End Sub

    <Fact>
    Public Sub NewAfterAnEditClearsToTheDefaults()
        mdlPickup.g_UsedFileList.Clear()
        mdlPickup.g_UsedFileList.Add("C:\x\前.bat")
        f.SetMenu()
        EditAll()
        Baseline()   ' the edit was saved, so New asks nothing
        f.NewMenu.PerformClick()

        Assert.Equal("", f.Text_PickInFile.Text)
        Assert.Equal("", f.Text_KomaKanri.Text)
        Assert.True(f.Check_Index.Checked)
        Assert.False(f.Check_PageInfo.Checked)
        Assert.False(f.Check_BeforeLine.Checked)
        Assert.True(f.RadioBtn_Same.Checked And Not f.RadioBtn_String.Checked)
        Assert.True(f.RadioBtn_DelLine.Checked And Not f.RadioBtn_Comment.Checked)
        Assert.False(f.Text_String.Enabled)
        Assert.Equal(0, f.TabControl.SelectedIndex)
        Assert.Equal("標準抽出ユーティリティ - [新規.bat]", f.Text)
        Assert.Equal("C:\x\前.bat", f.UsedFile1.Text)
        Assert.Equal("C:\x\前.bat", Pickup3.My.MySettings.Default.UseFile1)
    End Sub

    <Fact>
    Public Sub RecentFileOpensItsFileAndAMissingOneIsDropped()
        Dim file = TempBat("b.bat")
        Dim missing = TempBat("none.bat")
        f.ClearControl()
        f.Text_Title.Text = "C:\柱.txt"
        Assert.True(mdlLoadSave.F_SaveBat(f.TabControl, file))
        f.ClearControl()
        mdlPickup.g_UsedFileList.Clear()
        mdlPickup.g_UsedFileList.Add(missing)
        mdlPickup.g_UsedFileList.Add(file)
        f.SetMenu()
        Assert.Equal({file, missing, ""}, {f.UsedFile1.Text, f.UsedFile2.Text, f.UsedFile3.Text})
        Assert.True(f.UsedFile2.Available And Not f.UsedFile3.Available)
        Assert.Equal(missing, Pickup3.My.MySettings.Default.UseFile2)

        Baseline()
        f.UsedFile1.PerformClick()
        Assert.Equal("C:\柱.txt", f.Text_Title.Text)
        Assert.Equal("標準抽出ユーティリティ - [" & Path.GetFileName(file) & "]", f.Text)

        ' Saving now writes to the file in use, with no dialog.
        f.Text_Index.Text = "C:\索引.txt"
        f.SaveMenu.PerformClick()
        f.ClearControl()
        Assert.True(mdlLoadSave.F_LoadBat(f.TabControl, file))
        Assert.Equal("C:\索引.txt", f.Text_Index.Text)

        ' UsedFile2_Click warns about the missing file, removes index Count - 2 and calls SetMenu.
        mdlPickup.g_UsedFileList.RemoveAt(mdlPickup.g_UsedFileList.Count - 2)
        f.SetMenu()
        Assert.Equal(file, f.UsedFile1.Text)
        Assert.False(f.UsedFile2.Available)
        Assert.Equal("", Pickup3.My.MySettings.Default.UseFile2)
        Assert.True(f.ToolStripSeparator4.Available)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotASettingsFileIsRefused()
        Dim file = TempBat("c.bat")
        IO.File.WriteAllText(file, "@echo off" & vbCrLf & "rem Text_Index=C:\x.txt" & vbCrLf, Encoding.Default)
        f.ClearControl()
        Assert.False(mdlLoadSave.F_LoadBat(f.TabControl, file))
        Assert.Equal("", f.Text_Index.Text)

        ' Refused from the recent-file menu while another file is in use: no file is in use after it, so
        ' an overwrite save asks for a name (cancelled) and the other file keeps its settings.
        Dim used = TempBat("d.bat")
        f.Text_Index.Text = "C:\索引.txt"
        Assert.True(mdlLoadSave.F_SaveBat(f.TabControl, used))
        mdlPickup.g_UsedFileList.Clear()
        mdlPickup.g_UsedFileList.AddRange({file, used})
        f.SetMenu()
        Baseline()
        f.UsedFile1.PerformClick()
        Using New Dismisser
            f.UsedFile2.PerformClick()
            f.SaveMenu.PerformClick()
        End Using
        Assert.True(mdlLoadSave.F_LoadBat(f.TabControl, used))
        Assert.Equal("C:\索引.txt", f.Text_Index.Text)
    End Sub

    ' Closes each modal window (message, file dialog) as it opens, as a user who dismisses it.
    Private Class Dismisser
        Implements IDisposable
        Private ReadOnly t As New Timer With {.Interval = 50}
        Public Sub New()
            AddHandler t.Tick, Sub() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(w) w.Modal)?.Close()
            t.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            t.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub TheUnsavedEditCheckSeesAnEdit()
        f.ClearControl()
        Dim saved = mdlProcess.F_compare()
        For Each edit As Action In {Sub() f.Text_ReOutFile.Text = "C:\y.txt", Sub() f.Check_SameHashi.Checked = True,
                                    Sub() f.RadioBtn_Comment.Checked = True, Sub() f.TabControl.SelectedIndex = 1}
            edit()
            Assert.NotEqual(saved, mdlProcess.F_compare())
            f.ClearControl()
            Assert.Equal(saved, mdlProcess.F_compare())
        Next
        ' The recent-file list is not a setting of the file.
        mdlPickup.g_UsedFileList.Add("C:\z.bat")
        f.SetMenu()
        Assert.Equal(saved, mdlProcess.F_compare())
    End Sub
End Class
