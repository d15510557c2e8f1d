<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Public Class StartTests
    <Fact>
    Public Sub Hashira3MainFormOpens()
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        f.Show()
        ' DoEvents processes the messages queued by Show before Visible and the caption are read.
        Application.DoEvents()
        Assert.True(f.Visible)
        Assert.Equal("柱抽出ユーティリティ - [新規.hsr]", f.Text)
    End Sub

    <Fact>
    Public Sub Pickup3MainFormOpens()
        Dim f = Pickup3.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
        Assert.True(f.Visible)
        Assert.Equal("標準抽出ユーティリティ - [新規.bat]", f.Text)
        ' Opening the form must leave g_PerlPath naming a file that exists on disk.
        Assert.True(File.Exists(Pickup3.g_PerlPath))
    End Sub
End Class
