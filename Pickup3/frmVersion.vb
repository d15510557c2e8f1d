' Version window whose Button1 closes it.
Partial Public Class frmVersion

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
		Me.Close()
	End Sub

End Class
