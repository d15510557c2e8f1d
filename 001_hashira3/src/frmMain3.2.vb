Partial Public Class frmMain3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every keystroke and calls F_SetPreviewAll directly, with no delay or batching. Any
    ''' cost in that call is felt while typing in each of the six add-before, add-after and between
    ''' boxes.
    ''' </summary>
    Private Sub TB_K_AddAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_AddAfter.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_AddBefore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_AddBefore.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_AddAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_AddAfter.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub Btn_G_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call AddInfoSetMenu_Click(sender, e)
    End Sub

    Private Sub Btn_K_Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call AddInfoSetMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The between-entry boxes share the same refresh call as the before and after boxes, so the K
    ''' and G groups refresh together.
    ''' </summary>
    Private Sub TB_K_BetweenHashira_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_BetweenHashira.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_G_BetweenHashira_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_G_BetweenHashira.TextChanged
        F_SetPreviewAll()
    End Sub

    Private Sub TB_K_Condition_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Condition.TextChanged

    End Sub

    Private Sub TB_K_Before_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Before.TextChanged

    End Sub

    Private Sub TB_K_After_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_After.TextChanged

    End Sub

    Private Sub TB_K_Count_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_K_Count.TextChanged

    End Sub

    Private Sub CB_K_AbstAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_K_AbstAll.CheckedChanged

    End Sub

    Private Sub CB_K_AbstSE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_K_AbstSE.CheckedChanged

    End Sub
End Class
