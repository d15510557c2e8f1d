<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgress))
		Me.ProgBar = New System.Windows.Forms.ProgressBar()
		Me.Label_InFile = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'ProgBar
		'
		Me.ProgBar.Location = New System.Drawing.Point(12, 26)
		Me.ProgBar.Name = "ProgBar"
		Me.ProgBar.Size = New System.Drawing.Size(182, 23)
		Me.ProgBar.TabIndex = 0
		'
		'Label_InFile
		'
		Me.Label_InFile.AutoSize = True
		Me.Label_InFile.Location = New System.Drawing.Point(12, 9)
		Me.Label_InFile.Name = "Label_InFile"
		Me.Label_InFile.Size = New System.Drawing.Size(0, 12)
		Me.Label_InFile.TabIndex = 1
		Me.Label_InFile.Visible = False
		'
		'frmProgress
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(206, 78)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label_InFile)
		Me.Controls.Add(Me.ProgBar)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmProgress"
		Me.Text = "処理中"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ProgBar As System.Windows.Forms.ProgressBar
	Friend WithEvents Label_InFile As System.Windows.Forms.Label
End Class
