''' <summary>
''' Dialog for editing two global display flags. On load, each checkbox takes its global's value. OK
''' writes both checkbox states back and then closes. Cancel, or closing any other way, leaves the
''' globals unchanged.
''' </summary>
Public Class frmKankyo
    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        '環境設定を保存
        g_Kankyo_OpenFileVerCheckView = CB_Kankyo_OpenFileVerView.Checked
        g_Kankyo_SaveFileVerCheckView = CB_Kankyo_SaveFileVerView.Checked

        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        '何もせず環境設定を閉じる
        Me.Close()
    End Sub

    Private Sub frmKankyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CB_Kankyo_OpenFileVerView.Checked = g_Kankyo_OpenFileVerCheckView
        CB_Kankyo_SaveFileVerView.Checked = g_Kankyo_SaveFileVerCheckView
    End Sub
End Class
