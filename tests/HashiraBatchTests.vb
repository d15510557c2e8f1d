Imports hashira3

Public Class HashiraBatchTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "h3bat")

    ' A .hsr that converts its own one-page tagged text NAME.txt into NAME_out.txt, the head taken
    ' from the line starting with ■. With noInput its input file does not exist.
    Private Shared Function MakeHsr(ByVal name As String, Optional ByVal noInput As Boolean = False) As String
        Directory.CreateDirectory(Dir)
        Dim data As New T_PARAData
        F_ClearGlobalData(data)
        data.HSR_InFile = Path.Combine(Dir, name & ".txt")
        data.HSR_OutFile = Path.Combine(Dir, name & "_out.txt")
        data.HSR_DelPage = False
        data.HSR_KisuPara.P_Cmb_AbstRow = "行頭が" : data.HSR_KisuPara.P_TB_Condition = "■" : data.HSR_KisuPara.P_TB_Before = "■"
        File.Delete(data.HSR_InFile)
        If Not noInput Then File.WriteAllText(data.HSR_InFile, "<C POSI s=S1 p=1,1 b=1>" & vbLf & "■" & name & vbLf)
        File.Delete(data.HSR_OutFile)
        F_HsrSavePara3(Path.Combine(Dir, name & ".hsr"), 0, data)
        Return Path.Combine(Dir, name & ".hsr")
    End Function

    ' The batch dialog as the program creates it, emptied by opening a file that is not a batch file.
    Private Shared Function EmptyBatchForm() As frmBat
        If g_PerlPath = "" Then F_GetJPerlPath(g_PerlPath)
        Dim f = hashira3.My.MyProject.Forms.frmBat
        f.Show()
        Assert.False(f.F_LoadBat(Path.Combine(Dir, "none.bat")))
        Assert.Empty(f.LB_ParaFile.Items)
        Return f
    End Function

    <Fact>
    Public Sub SavedBatchReopensInOrderAndUpMovesBoth()
        Dim a = MakeHsr("a"), b = MakeHsr("b"), bat = Path.Combine(Dir, "list.bat")
        Dim f = EmptyBatchForm()
        f.F_AddParaFile(a) : f.F_AddParaFile(b)
        Assert.True(f.F_SaveBat(bat))
        Assert.True(f.F_LoadBat(bat))
        Assert.Equal({a, b}, g_ParaFileList)
        Assert.Equal({a, b}, f.LB_ParaFile.Items.Cast(Of String)())
        f.LB_ParaFile.SelectedIndex = 1
        f.Btn_Up.PerformClick()
        Assert.Equal({b, a}, g_ParaFileList)
        Assert.Equal({b, a}, f.LB_ParaFile.Items.Cast(Of String)())
        f.Hide()
    End Sub

    ' Both runnable files are converted; the one whose input is missing is reported with the check's message.
    <Fact>
    Public Sub RunConvertsEveryFileAndReportsTheFailedOne()
        Dim a = MakeHsr("a"), c = MakeHsr("c", True), b = MakeHsr("b")
        Dim f = EmptyBatchForm()
        f.F_AddParaFile(a) : f.F_AddParaFile(c) : f.F_AddParaFile(b)
        Assert.Equal(c & vbCrLf & "　入力ファイルが存在しないため、実行できません。" & vbCrLf, f.F_DoBat())
        Assert.Equal("<C POSI s=S1 p=1,1 b=1>a" & vbLf & "■a" & vbLf, File.ReadAllText(Path.Combine(Dir, "a_out.txt")))
        Assert.Equal("<C POSI s=S1 p=1,1 b=1>b" & vbLf & "■b" & vbLf, File.ReadAllText(Path.Combine(Dir, "b_out.txt")))
        f.Hide()
    End Sub

    ' The compare check's report (F_CompFile into a new temporary file, as CheckMenu calls it).
    <Fact>
    Public Sub CompareReportsTheDifferingLineOrAllSame()
        Directory.CreateDirectory(Dir)
        Dim f1 = Path.Combine(Dir, "c1.txt"), f2 = Path.Combine(Dir, "c2.txt"), f3 = Path.Combine(Dir, "c3.txt")
        File.WriteAllText(f1, "一" & vbLf & "二" & vbLf & "三" & vbLf)
        File.WriteAllText(f2, "一" & vbLf & "弐" & vbLf & "三" & vbLf)
        File.Copy(f1, f3, True)
        Dim kekka = ""
        Assert.True(F_CompFile(f1, f2, kekka))
        Assert.EndsWith("-" & vbCrLf & vbCrLf & "【1】2行：二" & vbCrLf & "【2】2行：弐" & vbCrLf & vbCrLf & "上記以外は同じ値です。" & vbCrLf, File.ReadAllText(kekka))
        kekka = ""
        Assert.True(F_CompFile(f1, f3, kekka))
        Assert.EndsWith("-" & vbCrLf & vbCrLf & "すべて同じ値です。" & vbCrLf, File.ReadAllText(kekka))
    End Sub
End Class
