Imports hashira3

Public Class HashiraRunTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "h3run")
    Private Shared ReadOnly InFile As String = Path.Combine(Dir, "in.txt")
    Private Shared ReadOnly OutFile As String = Path.Combine(Dir, "out.txt")
    Private Const Tag1 = "<C POSI s=S1 p=1,1 b=1>", Tag2 = "<C POSI s=S1 p=2,1 b=1>", Tag3 = "<C POSI s=S1 p=3,1 b=1>"
    Private Const Body1 = vbLf & "■第1章　序" & vbLf & "本文の章。" & vbLf, Body2 = vbLf & "◆方法" & vbLf, Body3 = vbLf & "■第2章　結果" & vbLf
    Private Const Input = Tag1 & Body1 & Tag2 & Body2 & Tag3 & Body3

    ' frmMain3 as the program creates it, at the defaults, set for a run on a tagged text of three pages:
    ' odd pages take the text after ■ of lines starting with ■, even pages the text after ◆, page tags kept.
    Private Shared Function RunForm() As frmMain3
        Directory.CreateDirectory(Dir)
        File.WriteAllText(InFile, Input)
        File.Delete(OutFile)
        If g_PerlPath = "" Then F_GetJPerlPath(g_PerlPath)
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        F_ClearGlobalData(g_HashiraDataMain)
        f.F_LoadMyData()
        f.TB_InFile.Text = InFile
        f.TB_OutFile.Text = OutFile
        f.CB_DelPageInfo.Checked = False
        f.Cmb_K_AbstRow.Text = "行頭が" : f.TB_K_Condition.Text = "■" : f.TB_K_Before.Text = "■"
        f.Cmb_G_AbstRow.Text = "行頭が" : f.TB_G_Condition.Text = "◆" : f.TB_G_Before.Text = "◆"
        Return f
    End Function

    Private Shared Function Expected(ByVal h1 As String, ByVal h2 As String, ByVal h3 As String) As String
        Return Tag1 & h1 & Body1 & Tag2 & h2 & Body2 & Tag3 & h3 & Body3
    End Function

    <Fact>
    Public Sub RunWritesOddAndEvenHeads()
        Dim f = RunForm()
        Dim msg = "", report = ""
        Assert.True(f.F_DoHashira(msg, report), msg)
        Assert.Equal(Expected("第1章　序", "方法", "第2章　結果"), File.ReadAllText(OutFile))
    End Sub

    <Fact>
    Public Sub TableConvertsOnlyHeadsWhenHashiraNomi()
        Dim f = RunForm()
        Dim table = Path.Combine(Dir, "tbl.txt")
        File.WriteAllText(table, "# 章を部に" & vbLf & "章" & vbTab & "部" & vbLf)
        f.CB_UseTable.Checked = True
        g_HashiraDataMain.HSR_KisuPara.P_TB_UseTable = table
        g_HashiraDataMain.HSR_GusuPara.P_TB_UseTable = ""
        g_HashiraDataMain.HSR_KankyoTable_HashiraNomi = True
        Dim msg = "", report = ""
        Assert.True(f.F_DoHashira(msg, report), msg)
        Assert.Equal(Expected("第1部　序", "方法", "第2部　結果"), File.ReadAllText(OutFile))
    End Sub

    ' 前処理: a delete range and a pre-processing table on an LF-only input; the heads come from the converted text.
    <Fact>
    Public Sub PreprocessingDeletesRangeAndAppliesTable()
        Dim f = RunForm()
        ' The second range has one mark for its start and end; a mark with no partner stays.
        File.WriteAllText(InFile, Replace(Input, "本文の章。", "本文の<C HSRAUTO>消す<C /HSRAUTO>※注※章。※"))
        Dim table = Path.Combine(Dir, "bef.txt")
        File.WriteAllText(table, "本文" & vbTab & "ほんぶん" & vbLf & "第2章" & vbTab & "第二章" & vbLf)
        With g_HashiraDataMain.HSR_BefTableValue
            .P_CB_BeforeReplace = True
            .P_TB_BefRepStartChara2 = "※" : .P_TB_BefRepEndChara2 = "※"
            .P_CB_BefRepUseTable = True
            .P_TB_BefRepUseTableName = table
        End With
        Dim msg = "", report = ""
        Assert.True(f.F_DoHashira(msg, report), msg)
        Assert.Equal(Replace(Expected("第1章　序", "方法", "第二章　結果"), "本文の章。", "ほんぶんの章。※").Replace("■第2章", "■第二章"), File.ReadAllText(OutFile))
        Assert.Equal("<"c, ChrW(File.ReadAllBytes(OutFile)(0)))
    End Sub

    ' An input that is not ANSI is converted for the scripts and its output converted back to Unicode.
    <Fact>
    Public Sub UnicodeInputGivesUnicodeOutput()
        Dim f = RunForm()
        File.WriteAllText(InFile, Input, System.Text.Encoding.Unicode)
        Dim msg = "", report = ""
        Assert.True(f.F_DoHashira(msg, report), msg)
        Assert.Equal(New Byte() {&HFF, &HFE}, File.ReadAllBytes(OutFile).Take(2).ToArray())
        Assert.Equal(Expected("第1章　序", "方法", "第2章　結果"), File.ReadAllText(OutFile, System.Text.Encoding.Unicode))
    End Sub

    <Fact>
    Public Sub MissingInputIsRefused()
        Dim f = RunForm()
        f.TB_InFile.Text = Path.Combine(Dir, "none.txt")
        Dim msg = "", report = ""
        Assert.False(f.F_DoHashira(msg, report))
        Assert.Equal("入力ファイルが存在しないため、実行できません。", msg)
        Assert.False(File.Exists(OutFile))
    End Sub

    ' hashira3.exe /AUTO as a process: a saved .hsr converts and exits 0; a missing .hsr, or options out of
    ' their order, exit 1 with the error in the log.
    <Fact>
    Public Sub AutoRunsHsrAndFailsOnMissingHsr()
        Dim f = RunForm()
        f.TB_OutFile.Text = ""
        f.F_SaveMyData3()
        Dim hsr = Path.Combine(Dir, "a.hsr"), log = Path.Combine(Application.StartupPath, "hashira3.log")
        F_HsrSavePara3(hsr, 0, g_HashiraDataMain)
        File.Delete(log)
        Assert.Equal(0, RunAuto("""" & hsr & """ ""/O:" & OutFile & """"))
        Assert.Equal(Expected("第1章　序", "方法", "第2章　結果"), File.ReadAllText(OutFile))
        Assert.Equal(1, RunAuto("""" & Path.Combine(Dir, "none.hsr") & """"))
        Assert.Contains("▲エラー" & vbTab & "指定されているパラメータファイルが存在しません。", File.ReadAllText(log))
        Assert.Equal(1, RunAuto("""" & hsr & """ ""/L:" & Path.Combine(Dir, "l.log") & """ ""/O:" & OutFile & """"))
        Assert.Contains("▲エラー" & vbTab & "指定されている引数の書式が正しくありません。", File.ReadAllText(log))
    End Sub

    Private Shared Function RunAuto(ByVal args As String) As Integer
        Dim si As New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "hashira3.exe") & """ /AUTO " & args)
        si.UseShellExecute = False
        si.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(si)
            Assert.True(p.WaitForExit(120000))
            Return p.ExitCode
        End Using
    End Function
End Class
