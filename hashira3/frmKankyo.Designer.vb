<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKankyo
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
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.GB_HenkanTable = New System.Windows.Forms.GroupBox
        Me.CB_Kankyo_SaveFileVerView = New System.Windows.Forms.CheckBox
        Me.CB_Kankyo_OpenFileVerView = New System.Windows.Forms.CheckBox
        Me.GB_HenkanTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cancel.Location = New System.Drawing.Point(221, 94)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(96, 26)
        Me.Btn_Cancel.TabIndex = 2
        Me.Btn_Cancel.Text = "キャンセル"
        '
        'Btn_OK
        '
        Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OK.Location = New System.Drawing.Point(119, 94)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(96, 26)
        Me.Btn_OK.TabIndex = 1
        Me.Btn_OK.Text = "OK"
        '
        'GB_HenkanTable
        '
        Me.GB_HenkanTable.Controls.Add(Me.CB_Kankyo_SaveFileVerView)
        Me.GB_HenkanTable.Controls.Add(Me.CB_Kankyo_OpenFileVerView)
        Me.GB_HenkanTable.Location = New System.Drawing.Point(12, 12)
        Me.GB_HenkanTable.Name = "GB_HenkanTable"
        Me.GB_HenkanTable.Size = New System.Drawing.Size(305, 69)
        Me.GB_HenkanTable.TabIndex = 0
        Me.GB_HenkanTable.TabStop = False
        Me.GB_HenkanTable.Text = "異なるバージョンの設定ファイルをチェック"
        '
        'CB_Kankyo_SaveFileVerView
        '
        Me.CB_Kankyo_SaveFileVerView.AutoSize = True
        Me.CB_Kankyo_SaveFileVerView.Checked = True
        Me.CB_Kankyo_SaveFileVerView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Kankyo_SaveFileVerView.Location = New System.Drawing.Point(13, 44)
        Me.CB_Kankyo_SaveFileVerView.Name = "CB_Kankyo_SaveFileVerView"
        Me.CB_Kankyo_SaveFileVerView.Size = New System.Drawing.Size(234, 16)
        Me.CB_Kankyo_SaveFileVerView.TabIndex = 1
        Me.CB_Kankyo_SaveFileVerView.Text = "保存する時に設定ファイルのバージョンを確認"
        Me.CB_Kankyo_SaveFileVerView.UseVisualStyleBackColor = True
        '
        'CB_Kankyo_OpenFileVerView
        '
        Me.CB_Kankyo_OpenFileVerView.AutoSize = True
        Me.CB_Kankyo_OpenFileVerView.Checked = True
        Me.CB_Kankyo_OpenFileVerView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Kankyo_OpenFileVerView.Location = New System.Drawing.Point(13, 22)
        Me.CB_Kankyo_OpenFileVerView.Name = "CB_Kankyo_OpenFileVerView"
        Me.CB_Kankyo_OpenFileVerView.Size = New System.Drawing.Size(209, 16)
        Me.CB_Kankyo_OpenFileVerView.TabIndex = 0
        Me.CB_Kankyo_OpenFileVerView.Text = "開く時に設定ファイルのバージョンを表示"
        Me.CB_Kankyo_OpenFileVerView.UseVisualStyleBackColor = True
        '
        'frmKankyo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 132)
        Me.Controls.Add(Me.GB_HenkanTable)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(337, 166)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(337, 166)
        Me.Name = "frmKankyo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "環境設定"
        Me.GB_HenkanTable.ResumeLayout(False)
        Me.GB_HenkanTable.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents GB_HenkanTable As System.Windows.Forms.GroupBox
    Friend WithEvents CB_Kankyo_OpenFileVerView As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Kankyo_SaveFileVerView As System.Windows.Forms.CheckBox
End Class
