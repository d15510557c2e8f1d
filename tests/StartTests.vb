<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Public Class StartTests
    <Fact>
    Public Sub Hashira3MainFormOpens()
        Dim f = hashira3.My.MyProject.Forms.frmMain3
        f.Show()
        Application.DoEvents()
        Assert.True(f.Visible)
        Assert.Equal("柱抽出ユーティリティ - [新規.hsr]", f.Text)
        f.Close()
    End Sub
End Class
