<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTable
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
        Me.Lbl_K_UseTable = New System.Windows.Forms.Label
        Me.TB_K_UseTable = New System.Windows.Forms.TextBox
        Me.Btn_K_UseTable = New System.Windows.Forms.Button
        Me.Lbl_G_UseTable = New System.Windows.Forms.Label
        Me.TB_G_UseTable = New System.Windows.Forms.TextBox
        Me.Btn_G_UseTable = New System.Windows.Forms.Button
        Me.CB_KiGuSameTable = New System.Windows.Forms.CheckBox
        Me.CB_KankyoTable_HashiraNomi = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GB_HenkanTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cancel.Location = New System.Drawing.Point(380, 232)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(77, 26)
        Me.Btn_Cancel.TabIndex = 4
        Me.Btn_Cancel.Text = "キャンセル"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OK.Location = New System.Drawing.Point(297, 232)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(77, 26)
        Me.Btn_OK.TabIndex = 3
        Me.Btn_OK.Text = "OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'GB_HenkanTable
        '
        Me.GB_HenkanTable.Controls.Add(Me.Lbl_K_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.TB_K_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.Btn_K_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.Lbl_G_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.TB_G_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.Btn_G_UseTable)
        Me.GB_HenkanTable.Controls.Add(Me.CB_KiGuSameTable)
        Me.GB_HenkanTable.Location = New System.Drawing.Point(12, 12)
        Me.GB_HenkanTable.Name = "GB_HenkanTable"
        Me.GB_HenkanTable.Size = New System.Drawing.Size(445, 160)
        Me.GB_HenkanTable.TabIndex = 0
        Me.GB_HenkanTable.TabStop = False
        Me.GB_HenkanTable.Text = "変換テーブルファイル"
        '
        'Lbl_K_UseTable
        '
        Me.Lbl_K_UseTable.AutoSize = True
        Me.Lbl_K_UseTable.Location = New System.Drawing.Point(13, 22)
        Me.Lbl_K_UseTable.Name = "Lbl_K_UseTable"
        Me.Lbl_K_UseTable.Size = New System.Drawing.Size(161, 12)
        Me.Lbl_K_UseTable.TabIndex = 0
        Me.Lbl_K_UseTable.Text = "奇数ページの変換テーブルファイル"
        '
        'TB_K_UseTable
        '
        Me.TB_K_UseTable.Location = New System.Drawing.Point(29, 40)
        Me.TB_K_UseTable.Name = "TB_K_UseTable"
        Me.TB_K_UseTable.Size = New System.Drawing.Size(336, 19)
        Me.TB_K_UseTable.TabIndex = 1
        '
        'Btn_K_UseTable
        '
        Me.Btn_K_UseTable.Location = New System.Drawing.Point(371, 38)
        Me.Btn_K_UseTable.Name = "Btn_K_UseTable"
        Me.Btn_K_UseTable.Size = New System.Drawing.Size(59, 23)
        Me.Btn_K_UseTable.TabIndex = 2
        Me.Btn_K_UseTable.Text = "参照"
        Me.Btn_K_UseTable.UseVisualStyleBackColor = True
        '
        'Lbl_G_UseTable
        '
        Me.Lbl_G_UseTable.AutoSize = True
        Me.Lbl_G_UseTable.Location = New System.Drawing.Point(13, 72)
        Me.Lbl_G_UseTable.Name = "Lbl_G_UseTable"
        Me.Lbl_G_UseTable.Size = New System.Drawing.Size(161, 12)
        Me.Lbl_G_UseTable.TabIndex = 3
        Me.Lbl_G_UseTable.Text = "偶数ページの変換テーブルファイル"
        '
        'TB_G_UseTable
        '
        Me.TB_G_UseTable.Location = New System.Drawing.Point(29, 90)
        Me.TB_G_UseTable.Name = "TB_G_UseTable"
        Me.TB_G_UseTable.Size = New System.Drawing.Size(336, 19)
        Me.TB_G_UseTable.TabIndex = 4
        '
        'Btn_G_UseTable
        '
        Me.Btn_G_UseTable.Location = New System.Drawing.Point(371, 88)
        Me.Btn_G_UseTable.Name = "Btn_G_UseTable"
        Me.Btn_G_UseTable.Size = New System.Drawing.Size(59, 23)
        Me.Btn_G_UseTable.TabIndex = 5
        Me.Btn_G_UseTable.Text = "参照"
        Me.Btn_G_UseTable.UseVisualStyleBackColor = True
        '
        'CB_KiGuSameTable
        '
        Me.CB_KiGuSameTable.AutoSize = True
        Me.CB_KiGuSameTable.Location = New System.Drawing.Point(15, 127)
        Me.CB_KiGuSameTable.Name = "CB_KiGuSameTable"
        Me.CB_KiGuSameTable.Size = New System.Drawing.Size(259, 16)
        Me.CB_KiGuSameTable.TabIndex = 6
        Me.CB_KiGuSameTable.Text = "奇数・偶数ページとも同じテーブルを使用する"
        Me.CB_KiGuSameTable.UseVisualStyleBackColor = True
        '
        'CB_KankyoTable_HashiraNomi
        '
        Me.CB_KankyoTable_HashiraNomi.AutoSize = True
        Me.CB_KankyoTable_HashiraNomi.Location = New System.Drawing.Point(25, 182)
        Me.CB_KankyoTable_HashiraNomi.Name = "CB_KankyoTable_HashiraNomi"
        Me.CB_KankyoTable_HashiraNomi.Size = New System.Drawing.Size(175, 16)
        Me.CB_KankyoTable_HashiraNomi.TabIndex = 1
        Me.CB_KankyoTable_HashiraNomi.Text = "柱内だけを変換する"
        Me.CB_KankyoTable_HashiraNomi.UseVisualStyleBackColor = True
        '
        '
        'frmTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 270)
        Me.Controls.Add(Me.GB_HenkanTable)
        Me.Controls.Add(Me.CB_KankyoTable_HashiraNomi)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "変換テーブル"
        Me.GB_HenkanTable.ResumeLayout(False)
        Me.GB_HenkanTable.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents GB_HenkanTable As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_K_UseTable As System.Windows.Forms.Label
    Friend WithEvents TB_K_UseTable As System.Windows.Forms.TextBox
    Friend WithEvents Btn_K_UseTable As System.Windows.Forms.Button
    Friend WithEvents Lbl_G_UseTable As System.Windows.Forms.Label
    Friend WithEvents TB_G_UseTable As System.Windows.Forms.TextBox
    Friend WithEvents Btn_G_UseTable As System.Windows.Forms.Button
    Friend WithEvents CB_KiGuSameTable As System.Windows.Forms.CheckBox
    Friend WithEvents CB_KankyoTable_HashiraNomi As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
