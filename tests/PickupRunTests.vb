Imports System.Text

' Pickup3's run (実行) on each tab, through the program's frmMain and the real chain:
' F_PickUp3*Perl -> F_ExecutePerl -> jperl stand-in -> Perl stand-ins.
Public Class PickupRunTests
    Implements IDisposable
    ''' <summary>
    ''' Dir is unique to each test instance (the first six characters of a new Guid) and ends in
    ''' "/", so paths are built by joining strings; Dispose deletes it with all its contents.
    ''' </summary>
    Private ReadOnly Dir As String

    Public Sub New()
        Dir = Path.Combine(Path.GetTempPath(), "pr" & Guid.NewGuid().ToString("N").Substring(0, 6)) & "/"
        Directory.CreateDirectory(Dir)
        ' The jperl path is looked up into g_PerlPath before any F_PickUp3Exe call in the test.
        Pickup3.mdlOptionCommon.F_GetJPerlPath(Pickup3.mdlPickup.g_PerlPath)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
    End Sub

    Private Function Put(name As String, ParamArray lines() As String) As String
        ' Files are UTF-8 without a BOM, with LF line ends and a final LF; the full path is
        ' returned so it can go straight into a text box.
        File.WriteAllText(Dir & name, String.Join(vbLf, lines) & vbLf, New UTF8Encoding(False))
        Return Dir & name
    End Function

    Private Function Lines(name As String) As String()
        ' ReadAllLines gives no empty last element for a trailing line feed, so the expected
        ' arrays list only real lines.
        Return File.ReadAllLines(Dir & name, Encoding.UTF8)
    End Function

    <Fact>
    Public Sub ExtractRunsAllFiveSteps()
        ' frmMain is the shared default instance, so each test selects its tab and sets the boxes
        ' it needs; other boxes may still hold values from an earlier test.
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        f.TabControl.SelectedTab = f.TabPage1
        f.Text_PickInFile.Text = Put("in.txt",
            "<C POSI s=S1 p=1,1 b=1>",
            "<C TTL1 ""第一章""><C CNT1>はじめに<C /CNT1>",
            "本文<C IDX0 ""さくいん"">索引<C /IDX0>",
            "<C POSI s=S1 p=2,1 b=1>",
            "■見出し<C IDX0 ""ようご"">用語<C /IDX0>",
            "<C POSI s=S1 p=3,1 b=1>",
            "<C TTL1 ""第二章"">本文")
        f.Text_EntryTable.Text = Put("tbl.txt", "# 見出し", "^■")
        ' All seven options are on; with RadioBtn_Same chosen, sam.txt marks a repeated head with
        ' 〃.
        For Each c In {f.Check_Index, f.Check_Contents, f.Check_Title, f.Check_PageInfo, f.Check_Same, f.Check_SameHashi, f.Check_Entry}
            c.Checked = True
        Next
        f.RadioBtn_Same.Checked = True
        f.Text_Index.Text = Dir & "idx.txt"
        f.Text_Contents.Text = Dir & "cnt.txt"
        f.Text_Title.Text = Dir & "ttl.txt"
        f.Text_Same.Text = Dir & "sam.txt"
        f.Text_Entry.Text = Dir & "ent.txt"

        Dim err As String = ""
        Assert.True(f.F_PickUp3Exe(err), err)

        ' Each index tag gives its text, its reading and the page of the POSI tag above it: 索引 is
        ' on page 1 and 用語 on page 2.
        Assert.Equal({"索引" & vbTab & "さくいん" & vbTab & "1", "用語" & vbTab & "ようご" & vbTab & "2"}, Lines("idx.txt"))
        Assert.Equal({"1" & vbTab & "はじめに" & vbTab & "1"}, Lines("cnt.txt"))
        ' Page 2 has no TTL1 tag, so it carries page 1's 第一章 forward.
        Assert.Equal({"<C POSI s=S1 p=1,1 b=1>", "<C SAM1>第一章<C /SAM1>",
                      "<C POSI s=S1 p=2,1 b=1>", "<C SAM1>第一章<C /SAM1>",
                      "<C POSI s=S1 p=3,1 b=1>", "<C SAM1>第二章<C /SAM1>"}, Lines("ttl.txt"))
        ' 同上 takes 柱処理's output: page 2 repeats page 1's head.
        Assert.Equal({"<C POSI s=S1 p=1,1 b=1>", "第一章", "<C POSI s=S1 p=2,1 b=1>", "〃",
                      "<C POSI s=S1 p=3,1 b=1>", "第二章"}, Lines("sam.txt"))
        ' Only the page-2 line matches ^■; it is written with its tags removed and its page, 2.
        Assert.Equal({"■見出し用語" & vbTab & "2"}, Lines("ent.txt"))
    End Sub

    <Fact>
    Public Sub IndexReworkMergesPageNumbers()
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        f.TabControl.SelectedTab = f.TabPage2
        ' Files in a folder whose path is longer than the short-path buffer (80) reach the script whole.
        Dim deep = New String("d"c, 80) & "/"
        Directory.CreateDirectory(Dir & deep)
        f.Text_ReInFile.Text = Put(deep & "idx.txt",
            "索引" & vbTab & "さくいん" & vbTab & "3",
            "索引" & vbTab & "さくいん" & vbTab & "1",
            "索引" & vbTab & "さくいん" & vbTab & "3",
            "用語" & vbTab & "ようご" & vbTab & "2")
        f.Text_ReOutFile.Text = Dir & deep & "out.txt"
        f.Check_BeforeLine.Checked = False

        Dim err As String = ""
        Assert.True(f.F_PickUp3Exe(err), err)
        ' Both page-3 lines for 索引 give one 3, and the pages are listed in ascending order, 1
        ' before 3.
        Assert.Equal({"索引" & vbTab & "さくいん" & vbTab & "1,3", "用語" & vbTab & "ようご" & vbTab & "2"}, Lines(deep & "out.txt"))
    End Sub

    <Fact>
    Public Sub KomaMergeJoinsSameCompareString()
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        f.TabControl.SelectedTab = f.TabPage3
        f.Text_KomaInFile.Text = Put("in.txt",
            "<商品><C GOU1>A<C /GOU1>一",
            "<商品><C GOU1>A<C /GOU1>二",
            "<商品><C GOU1>B<C /GOU1>三")
        ' The koma names come from a style file, through style.pl.
        f.Text_KomaKanri.Text = Put("k.sty", "[PARA 本文]", "size=9", "[KOMA 商品]", "width=40")
        f.Text_KomaOutFile.Text = Dir & "out.txt"
        f.RadioBtn_DelLine.Checked = True

        Dim err As String = ""
        Assert.True(f.F_PickUp3Exe(err), err)
        ' The first two lines share A in GOU1, so their text is joined as "一二"; with the delete
        ' choice the second line is removed and B stays on its own.
        Assert.Equal({"<商品><C GOU1>A<C /GOU1>一二", "<商品><C GOU1>B<C /GOU1>三"}, Lines("out.txt"))

        ' A document (.mcd) gives the style part it holds; merged lines kept as comment lines. A document
        ' without a style part is refused.
        f.Text_KomaKanri.Text = Put("k.mcd", "<doc><style>[KOMA 商品]</style></doc>")
        f.RadioBtn_Comment.Checked = True
        Assert.True(f.F_PickUp3Exe(err), err)
        ' With the comment choice the merged line stays, marked with a leading "#".
        Assert.Equal({"<商品><C GOU1>A<C /GOU1>一二", "#<商品><C GOU1>A<C /GOU1>二", "<商品><C GOU1>B<C /GOU1>三"}, Lines("out.txt"))
        f.Text_KomaKanri.Text = Put("n.mcd", "<doc></doc>")
        Assert.False(f.F_PickUp3Exe(err))
        ' err is reused, so the message checked is the one from this refused run.
        Assert.Equal("MC-B2ファイルからスタイルファイルを取得できませんでした。", err)
    End Sub

    <Fact>
    Public Sub EmptyRequiredBoxOrMarkRunsNothing()
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        f.TabControl.SelectedTab = f.TabPage1
        f.Text_PickInFile.Text = Put("in.txt", "本文<C IDX0 ""さくいん"">索引<C /IDX0>")
        For Each c In {f.Check_Title, f.Check_SameHashi, f.Check_Entry}
            c.Checked = False
        Next
        f.Check_Index.Checked = True
        f.Check_Contents.Checked = True
        f.Check_Same.Checked = True
        f.Text_Index.Text = Dir & "idx.txt"
        f.Text_Contents.Text = ""
        f.Text_Same.Text = Dir & "sam.txt"
        Dim err As String = ""

        Assert.False(f.F_PickUp3Exe(err))
        ' A checked step with an empty output box is refused before anything runs.
        Assert.Equal("目次抽出の出力ファイルが指定されていないため、実行できません。", err)

        f.Text_Contents.Text = Dir & "cnt.txt"
        f.RadioBtn_String.Checked = True
        f.Text_String.Text = ""
        Assert.False(f.F_PickUp3Exe(err))
        ' With the string choice, an empty mark is refused too.
        Assert.Equal("同上の場合に使用するマークが入力されていないため、実行できません。", err)
        ' No index output exists, so even the steps whose settings were complete did not run.
        Assert.False(File.Exists(Dir & "idx.txt"))
    End Sub

    ' A missing input is refused on each tab, before an earlier run's output could pass for this run's.
    <Fact>
    Public Sub MissingInputIsRefusedAndOldOutputKept()
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        Dim old = Put("old.txt", "前回の出力")
        ' All three tabs get the same missing input and the same old file as output, so one loop
        ' can check each tab.
        f.Text_PickInFile.Text = Dir & "none.txt" : f.Text_ReInFile.Text = Dir & "none.txt" : f.Text_KomaInFile.Text = Dir & "none.txt"
        f.Check_Index.Checked = True
        f.Text_Index.Text = old : f.Text_ReOutFile.Text = old : f.Text_KomaOutFile.Text = old
        f.Text_KomaKanri.Text = Put("k.sty", "[KOMA 商品]")
        Dim err As String = ""
        For Each t In {f.TabPage1, f.TabPage2, f.TabPage3}
            f.TabControl.SelectedTab = t
            Assert.False(f.F_PickUp3Exe(err))
            Assert.Equal("入力ファイルが存在しないため、実行できません。", err)
        Next
        ' The old output is still there unchanged, so none of the three refusals wrote to it.
        Assert.Equal({"前回の出力"}, Lines("old.txt"))
    End Sub
End Class
