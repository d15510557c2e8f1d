<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBefReplace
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
        Me.GB_BefReplace = New System.Windows.Forms.GroupBox
        Me.CB_BeforeReplace = New System.Windows.Forms.CheckBox
        Me.CB_BefRepBetweenDelete = New System.Windows.Forms.CheckBox
        Me.Lbl_BefRepStart = New System.Windows.Forms.Label
        Me.Lbl_BefRepEnd = New System.Windows.Forms.Label
        Me.Lbl_BefRepChara1 = New System.Windows.Forms.Label
        Me.TB_BefRepStartChara1 = New System.Windows.Forms.TextBox
        Me.TB_BefRepEndChara1 = New System.Windows.Forms.TextBox
        Me.Lbl_BefRepChara2 = New System.Windows.Forms.Label
        Me.TB_BefRepStartChara2 = New System.Windows.Forms.TextBox
        Me.TB_BefRepEndChara2 = New System.Windows.Forms.TextBox
        Me.CB_BefRepSameKIGU = New System.Windows.Forms.CheckBox
        Me.CB_BefRepUseTable = New System.Windows.Forms.CheckBox
        Me.TB_BefRepUseTableName = New System.Windows.Forms.TextBox
        Me.Btn_BefRepUseTableName = New System.Windows.Forms.Button
        Me.GB_AddHashiraString = New System.Windows.Forms.GroupBox
        Me.CB_AddHashiraString = New System.Windows.Forms.CheckBox
        Me.CB_AddHashiraBeforeSet = New System.Windows.Forms.CheckBox
        Me.Lbl_AddHashiraStart = New System.Windows.Forms.Label
        Me.Lbl_AddHashiraEnd = New System.Windows.Forms.Label
        Me.Lbl_K_AddHashira = New System.Windows.Forms.Label
        Me.TB_K_AddHashiraStart = New System.Windows.Forms.TextBox
        Me.TB_K_AddHashiraEnd = New System.Windows.Forms.TextBox
        Me.Lbl_G_AddHashira = New System.Windows.Forms.Label
        Me.TB_G_AddHashiraStart = New System.Windows.Forms.TextBox
        Me.TB_G_AddHashiraEnd = New System.Windows.Forms.TextBox
        Me.CB_AddHashiraSameKIGU = New System.Windows.Forms.CheckBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GB_BefReplace.SuspendLayout()
        Me.GB_AddHashiraString.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cancel.Location = New System.Drawing.Point(380, 405)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(77, 26)
        Me.Btn_Cancel.TabIndex = 3
        Me.Btn_Cancel.Text = "キャンセル"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OK.Location = New System.Drawing.Point(297, 405)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(77, 26)
        Me.Btn_OK.TabIndex = 2
        Me.Btn_OK.Text = "OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'GB_BefReplace
        '
        Me.GB_BefReplace.Controls.Add(Me.CB_BeforeReplace)
        Me.GB_BefReplace.Controls.Add(Me.CB_BefRepBetweenDelete)
        Me.GB_BefReplace.Controls.Add(Me.Lbl_BefRepStart)
        Me.GB_BefReplace.Controls.Add(Me.Lbl_BefRepEnd)
        Me.GB_BefReplace.Controls.Add(Me.Lbl_BefRepChara1)
        Me.GB_BefReplace.Controls.Add(Me.TB_BefRepStartChara1)
        Me.GB_BefReplace.Controls.Add(Me.TB_BefRepEndChara1)
        Me.GB_BefReplace.Controls.Add(Me.Lbl_BefRepChara2)
        Me.GB_BefReplace.Controls.Add(Me.TB_BefRepStartChara2)
        Me.GB_BefReplace.Controls.Add(Me.TB_BefRepEndChara2)
        Me.GB_BefReplace.Controls.Add(Me.CB_BefRepSameKIGU)
        Me.GB_BefReplace.Controls.Add(Me.CB_BefRepUseTable)
        Me.GB_BefReplace.Controls.Add(Me.TB_BefRepUseTableName)
        Me.GB_BefReplace.Controls.Add(Me.Btn_BefRepUseTableName)
        Me.GB_BefReplace.Location = New System.Drawing.Point(12, 12)
        Me.GB_BefReplace.Name = "GB_BefReplace"
        Me.GB_BefReplace.Size = New System.Drawing.Size(445, 208)
        Me.GB_BefReplace.TabIndex = 0
        Me.GB_BefReplace.TabStop = False
        Me.GB_BefReplace.Text = "入力ファイルの前処理"
        '
        'CB_BeforeReplace
        '
        Me.CB_BeforeReplace.AutoSize = True
        Me.CB_BeforeReplace.Location = New System.Drawing.Point(13, 20)
        Me.CB_BeforeReplace.Name = "CB_BeforeReplace"
        Me.CB_BeforeReplace.Size = New System.Drawing.Size(163, 16)
        Me.CB_BeforeReplace.TabIndex = 0
        Me.CB_BeforeReplace.Text = "入力ファイルの前処理を行う"
        Me.CB_BeforeReplace.UseVisualStyleBackColor = True
        '
        'CB_BefRepBetweenDelete
        '
        Me.CB_BefRepBetweenDelete.AutoSize = True
        Me.CB_BefRepBetweenDelete.Location = New System.Drawing.Point(29, 42)
        Me.CB_BefRepBetweenDelete.Name = "CB_BefRepBetweenDelete"
        Me.CB_BefRepBetweenDelete.Size = New System.Drawing.Size(211, 16)
        Me.CB_BefRepBetweenDelete.TabIndex = 1
        Me.CB_BefRepBetweenDelete.Text = "削除文字列範囲（先頭文字から末尾文字まで）を削除する"
        Me.CB_BefRepBetweenDelete.UseVisualStyleBackColor = True
        '
        'Lbl_BefRepStart
        '
        Me.Lbl_BefRepStart.AutoSize = True
        Me.Lbl_BefRepStart.Location = New System.Drawing.Point(150, 64)
        Me.Lbl_BefRepStart.Name = "Lbl_BefRepStart"
        Me.Lbl_BefRepStart.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_BefRepStart.TabIndex = 2
        Me.Lbl_BefRepStart.Text = "先頭文字"
        '
        'Lbl_BefRepEnd
        '
        Me.Lbl_BefRepEnd.AutoSize = True
        Me.Lbl_BefRepEnd.Location = New System.Drawing.Point(295, 64)
        Me.Lbl_BefRepEnd.Name = "Lbl_BefRepEnd"
        Me.Lbl_BefRepEnd.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_BefRepEnd.TabIndex = 3
        Me.Lbl_BefRepEnd.Text = "末尾文字"
        '
        'Lbl_BefRepChara1
        '
        Me.Lbl_BefRepChara1.AutoSize = True
        Me.Lbl_BefRepChara1.Location = New System.Drawing.Point(45, 83)
        Me.Lbl_BefRepChara1.Name = "Lbl_BefRepChara1"
        Me.Lbl_BefRepChara1.Size = New System.Drawing.Size(65, 12)
        Me.Lbl_BefRepChara1.TabIndex = 4
        Me.Lbl_BefRepChara1.Text = "奇数ページ"
        '
        'TB_BefRepStartChara1
        '
        Me.TB_BefRepStartChara1.Location = New System.Drawing.Point(150, 80)
        Me.TB_BefRepStartChara1.Name = "TB_BefRepStartChara1"
        Me.TB_BefRepStartChara1.Size = New System.Drawing.Size(135, 19)
        Me.TB_BefRepStartChara1.TabIndex = 5
        '
        'TB_BefRepEndChara1
        '
        Me.TB_BefRepEndChara1.Location = New System.Drawing.Point(295, 80)
        Me.TB_BefRepEndChara1.Name = "TB_BefRepEndChara1"
        Me.TB_BefRepEndChara1.Size = New System.Drawing.Size(135, 19)
        Me.TB_BefRepEndChara1.TabIndex = 6
        '
        'Lbl_BefRepChara2
        '
        Me.Lbl_BefRepChara2.AutoSize = True
        Me.Lbl_BefRepChara2.Location = New System.Drawing.Point(45, 108)
        Me.Lbl_BefRepChara2.Name = "Lbl_BefRepChara2"
        Me.Lbl_BefRepChara2.Size = New System.Drawing.Size(65, 12)
        Me.Lbl_BefRepChara2.TabIndex = 7
        Me.Lbl_BefRepChara2.Text = "偶数ページ"
        '
        'TB_BefRepStartChara2
        '
        Me.TB_BefRepStartChara2.Location = New System.Drawing.Point(150, 105)
        Me.TB_BefRepStartChara2.Name = "TB_BefRepStartChara2"
        Me.TB_BefRepStartChara2.Size = New System.Drawing.Size(135, 19)
        Me.TB_BefRepStartChara2.TabIndex = 8
        '
        'TB_BefRepEndChara2
        '
        Me.TB_BefRepEndChara2.Location = New System.Drawing.Point(295, 105)
        Me.TB_BefRepEndChara2.Name = "TB_BefRepEndChara2"
        Me.TB_BefRepEndChara2.Size = New System.Drawing.Size(135, 19)
        Me.TB_BefRepEndChara2.TabIndex = 9
        '
        'CB_BefRepSameKIGU
        '
        Me.CB_BefRepSameKIGU.AutoSize = True
        Me.CB_BefRepSameKIGU.Location = New System.Drawing.Point(45, 130)
        Me.CB_BefRepSameKIGU.Name = "CB_BefRepSameKIGU"
        Me.CB_BefRepSameKIGU.Size = New System.Drawing.Size(283, 16)
        Me.CB_BefRepSameKIGU.TabIndex = 10
        Me.CB_BefRepSameKIGU.Text = "奇数・偶数ページとも同じ削除文字列範囲を使用する"
        Me.CB_BefRepSameKIGU.UseVisualStyleBackColor = True
        '
        'CB_BefRepUseTable
        '
        Me.CB_BefRepUseTable.AutoSize = True
        Me.CB_BefRepUseTable.Location = New System.Drawing.Point(29, 155)
        Me.CB_BefRepUseTable.Name = "CB_BefRepUseTable"
        Me.CB_BefRepUseTable.Size = New System.Drawing.Size(142, 16)
        Me.CB_BefRepUseTable.TabIndex = 11
        Me.CB_BefRepUseTable.Text = "変換テーブルを使用する"
        Me.CB_BefRepUseTable.UseVisualStyleBackColor = True
        '
        'TB_BefRepUseTableName
        '
        Me.TB_BefRepUseTableName.Location = New System.Drawing.Point(45, 177)
        Me.TB_BefRepUseTableName.Name = "TB_BefRepUseTableName"
        Me.TB_BefRepUseTableName.Size = New System.Drawing.Size(320, 19)
        Me.TB_BefRepUseTableName.TabIndex = 12
        '
        'Btn_BefRepUseTableName
        '
        Me.Btn_BefRepUseTableName.Location = New System.Drawing.Point(371, 175)
        Me.Btn_BefRepUseTableName.Name = "Btn_BefRepUseTableName"
        Me.Btn_BefRepUseTableName.Size = New System.Drawing.Size(59, 23)
        Me.Btn_BefRepUseTableName.TabIndex = 13
        Me.Btn_BefRepUseTableName.Text = "参照"
        Me.Btn_BefRepUseTableName.UseVisualStyleBackColor = True
        '
        'GB_AddHashiraString
        '
        Me.GB_AddHashiraString.Controls.Add(Me.CB_AddHashiraString)
        Me.GB_AddHashiraString.Controls.Add(Me.CB_AddHashiraBeforeSet)
        Me.GB_AddHashiraString.Controls.Add(Me.Lbl_AddHashiraStart)
        Me.GB_AddHashiraString.Controls.Add(Me.Lbl_AddHashiraEnd)
        Me.GB_AddHashiraString.Controls.Add(Me.Lbl_K_AddHashira)
        Me.GB_AddHashiraString.Controls.Add(Me.TB_K_AddHashiraStart)
        Me.GB_AddHashiraString.Controls.Add(Me.TB_K_AddHashiraEnd)
        Me.GB_AddHashiraString.Controls.Add(Me.Lbl_G_AddHashira)
        Me.GB_AddHashiraString.Controls.Add(Me.TB_G_AddHashiraStart)
        Me.GB_AddHashiraString.Controls.Add(Me.TB_G_AddHashiraEnd)
        Me.GB_AddHashiraString.Controls.Add(Me.CB_AddHashiraSameKIGU)
        Me.GB_AddHashiraString.Location = New System.Drawing.Point(12, 230)
        Me.GB_AddHashiraString.Name = "GB_AddHashiraString"
        Me.GB_AddHashiraString.Size = New System.Drawing.Size(445, 158)
        Me.GB_AddHashiraString.TabIndex = 1
        Me.GB_AddHashiraString.TabStop = False
        Me.GB_AddHashiraString.Text = "柱文字列の再付加"
        '
        'CB_AddHashiraString
        '
        Me.CB_AddHashiraString.AutoSize = True
        Me.CB_AddHashiraString.Location = New System.Drawing.Point(13, 20)
        Me.CB_AddHashiraString.Name = "CB_AddHashiraString"
        Me.CB_AddHashiraString.Size = New System.Drawing.Size(247, 16)
        Me.CB_AddHashiraString.TabIndex = 0
        Me.CB_AddHashiraString.Text = "挿入した柱文字列の前後に文字列を再付加する"
        Me.CB_AddHashiraString.UseVisualStyleBackColor = True
        '
        'CB_AddHashiraBeforeSet
        '
        Me.CB_AddHashiraBeforeSet.AutoSize = True
        Me.CB_AddHashiraBeforeSet.Location = New System.Drawing.Point(29, 42)
        Me.CB_AddHashiraBeforeSet.Name = "CB_AddHashiraBeforeSet"
        Me.CB_AddHashiraBeforeSet.Size = New System.Drawing.Size(331, 16)
        Me.CB_AddHashiraBeforeSet.TabIndex = 1
        Me.CB_AddHashiraBeforeSet.Text = "入力ファイルの前処理の削除文字列範囲の文字を再付加する"
        Me.CB_AddHashiraBeforeSet.UseVisualStyleBackColor = True
        '
        'Lbl_AddHashiraStart
        '
        Me.Lbl_AddHashiraStart.AutoSize = True
        Me.Lbl_AddHashiraStart.Location = New System.Drawing.Point(150, 64)
        Me.Lbl_AddHashiraStart.Name = "Lbl_AddHashiraStart"
        Me.Lbl_AddHashiraStart.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_AddHashiraStart.TabIndex = 2
        Me.Lbl_AddHashiraStart.Text = "先頭文字"
        '
        'Lbl_AddHashiraEnd
        '
        Me.Lbl_AddHashiraEnd.AutoSize = True
        Me.Lbl_AddHashiraEnd.Location = New System.Drawing.Point(295, 64)
        Me.Lbl_AddHashiraEnd.Name = "Lbl_AddHashiraEnd"
        Me.Lbl_AddHashiraEnd.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_AddHashiraEnd.TabIndex = 3
        Me.Lbl_AddHashiraEnd.Text = "末尾文字"
        '
        'Lbl_K_AddHashira
        '
        Me.Lbl_K_AddHashira.AutoSize = True
        Me.Lbl_K_AddHashira.Location = New System.Drawing.Point(45, 83)
        Me.Lbl_K_AddHashira.Name = "Lbl_K_AddHashira"
        Me.Lbl_K_AddHashira.Size = New System.Drawing.Size(65, 12)
        Me.Lbl_K_AddHashira.TabIndex = 4
        Me.Lbl_K_AddHashira.Text = "奇数ページ"
        '
        'TB_K_AddHashiraStart
        '
        Me.TB_K_AddHashiraStart.Location = New System.Drawing.Point(150, 80)
        Me.TB_K_AddHashiraStart.Name = "TB_K_AddHashiraStart"
        Me.TB_K_AddHashiraStart.Size = New System.Drawing.Size(135, 19)
        Me.TB_K_AddHashiraStart.TabIndex = 5
        '
        'TB_K_AddHashiraEnd
        '
        Me.TB_K_AddHashiraEnd.Location = New System.Drawing.Point(295, 80)
        Me.TB_K_AddHashiraEnd.Name = "TB_K_AddHashiraEnd"
        Me.TB_K_AddHashiraEnd.Size = New System.Drawing.Size(135, 19)
        Me.TB_K_AddHashiraEnd.TabIndex = 6
        '
        'Lbl_G_AddHashira
        '
        Me.Lbl_G_AddHashira.AutoSize = True
        Me.Lbl_G_AddHashira.Location = New System.Drawing.Point(45, 108)
        Me.Lbl_G_AddHashira.Name = "Lbl_G_AddHashira"
        Me.Lbl_G_AddHashira.Size = New System.Drawing.Size(65, 12)
        Me.Lbl_G_AddHashira.TabIndex = 7
        Me.Lbl_G_AddHashira.Text = "偶数ページ"
        '
        'TB_G_AddHashiraStart
        '
        Me.TB_G_AddHashiraStart.Location = New System.Drawing.Point(150, 105)
        Me.TB_G_AddHashiraStart.Name = "TB_G_AddHashiraStart"
        Me.TB_G_AddHashiraStart.Size = New System.Drawing.Size(135, 19)
        Me.TB_G_AddHashiraStart.TabIndex = 8
        '
        'TB_G_AddHashiraEnd
        '
        Me.TB_G_AddHashiraEnd.Location = New System.Drawing.Point(295, 105)
        Me.TB_G_AddHashiraEnd.Name = "TB_G_AddHashiraEnd"
        Me.TB_G_AddHashiraEnd.Size = New System.Drawing.Size(135, 19)
        Me.TB_G_AddHashiraEnd.TabIndex = 9
        '
        'CB_AddHashiraSameKIGU
        '
        Me.CB_AddHashiraSameKIGU.AutoSize = True
        Me.CB_AddHashiraSameKIGU.Location = New System.Drawing.Point(45, 130)
        Me.CB_AddHashiraSameKIGU.Name = "CB_AddHashiraSameKIGU"
        Me.CB_AddHashiraSameKIGU.Size = New System.Drawing.Size(295, 16)
        Me.CB_AddHashiraSameKIGU.TabIndex = 10
        Me.CB_AddHashiraSameKIGU.Text = "奇数・偶数ページとも同じ文字列を使用する（全ページ時）"
        Me.CB_AddHashiraSameKIGU.UseVisualStyleBackColor = True
        '
        'frmBefReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 443)
        Me.Controls.Add(Me.GB_BefReplace)
        Me.Controls.Add(Me.GB_AddHashiraString)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBefReplace"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "付加情報設定"
        Me.GB_BefReplace.ResumeLayout(False)
        Me.GB_BefReplace.PerformLayout()
        Me.GB_AddHashiraString.ResumeLayout(False)
        Me.GB_AddHashiraString.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents GB_BefReplace As System.Windows.Forms.GroupBox
    Friend WithEvents CB_BeforeReplace As System.Windows.Forms.CheckBox
    Friend WithEvents CB_BefRepBetweenDelete As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_BefRepStart As System.Windows.Forms.Label
    Friend WithEvents Lbl_BefRepEnd As System.Windows.Forms.Label
    Friend WithEvents Lbl_BefRepChara1 As System.Windows.Forms.Label
    Friend WithEvents TB_BefRepStartChara1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_BefRepEndChara1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_BefRepChara2 As System.Windows.Forms.Label
    Friend WithEvents TB_BefRepStartChara2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_BefRepEndChara2 As System.Windows.Forms.TextBox
    Friend WithEvents CB_BefRepSameKIGU As System.Windows.Forms.CheckBox
    Friend WithEvents CB_BefRepUseTable As System.Windows.Forms.CheckBox
    Friend WithEvents TB_BefRepUseTableName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_BefRepUseTableName As System.Windows.Forms.Button
    Friend WithEvents GB_AddHashiraString As System.Windows.Forms.GroupBox
    Friend WithEvents CB_AddHashiraString As System.Windows.Forms.CheckBox
    Friend WithEvents CB_AddHashiraBeforeSet As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_AddHashiraStart As System.Windows.Forms.Label
    Friend WithEvents Lbl_AddHashiraEnd As System.Windows.Forms.Label
    Friend WithEvents Lbl_K_AddHashira As System.Windows.Forms.Label
    Friend WithEvents TB_K_AddHashiraStart As System.Windows.Forms.TextBox
    Friend WithEvents TB_K_AddHashiraEnd As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_G_AddHashira As System.Windows.Forms.Label
    Friend WithEvents TB_G_AddHashiraStart As System.Windows.Forms.TextBox
    Friend WithEvents TB_G_AddHashiraEnd As System.Windows.Forms.TextBox
    Friend WithEvents CB_AddHashiraSameKIGU As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
