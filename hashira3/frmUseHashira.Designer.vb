<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUseHashira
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
        Me.components = New System.ComponentModel.Container
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.GB_UseHashiraNon = New System.Windows.Forms.GroupBox
        Me.Lbl_NiniSet_JyokenPage = New System.Windows.Forms.Label
        Me.TB_NiniSet_JyokenPage = New System.Windows.Forms.TextBox
        Me.CB_NiniSet_Jyoken = New System.Windows.Forms.CheckBox
        Me.Lbl_NiniSet_JyokenInfo = New System.Windows.Forms.Label
        Me.TB_NiniSet = New System.Windows.Forms.TextBox
        Me.RBtn_NiniSet = New System.Windows.Forms.RadioButton
        Me.RBtn_BefSet = New System.Windows.Forms.RadioButton
        Me.RBtn_NonSet = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GB_UseHashiraNon.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cancel.Location = New System.Drawing.Point(340, 189)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(77, 26)
        Me.Btn_Cancel.TabIndex = 2
        Me.Btn_Cancel.Text = "キャンセル"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        Me.Btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OK.Location = New System.Drawing.Point(257, 189)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(77, 26)
        Me.Btn_OK.TabIndex = 1
        Me.Btn_OK.Text = "OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'GB_UseHashiraNon
        '
        Me.GB_UseHashiraNon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_UseHashiraNon.Controls.Add(Me.Lbl_NiniSet_JyokenPage)
        Me.GB_UseHashiraNon.Controls.Add(Me.TB_NiniSet_JyokenPage)
        Me.GB_UseHashiraNon.Controls.Add(Me.CB_NiniSet_Jyoken)
        Me.GB_UseHashiraNon.Controls.Add(Me.Lbl_NiniSet_JyokenInfo)
        Me.GB_UseHashiraNon.Controls.Add(Me.TB_NiniSet)
        Me.GB_UseHashiraNon.Controls.Add(Me.RBtn_NiniSet)
        Me.GB_UseHashiraNon.Controls.Add(Me.RBtn_BefSet)
        Me.GB_UseHashiraNon.Controls.Add(Me.RBtn_NonSet)
        Me.GB_UseHashiraNon.Location = New System.Drawing.Point(12, 12)
        Me.GB_UseHashiraNon.Name = "GB_UseHashiraNon"
        Me.GB_UseHashiraNon.Size = New System.Drawing.Size(405, 163)
        Me.GB_UseHashiraNon.TabIndex = 0
        Me.GB_UseHashiraNon.TabStop = False
        Me.GB_UseHashiraNon.Text = "頁内に抽出する柱文字がない場合"
        '
        'Lbl_NiniSet_JyokenPage
        '
        Me.Lbl_NiniSet_JyokenPage.AutoSize = True
        Me.Lbl_NiniSet_JyokenPage.Location = New System.Drawing.Point(49, 137)
        Me.Lbl_NiniSet_JyokenPage.Name = "Lbl_NiniSet_JyokenPage"
        Me.Lbl_NiniSet_JyokenPage.Size = New System.Drawing.Size(71, 12)
        Me.Lbl_NiniSet_JyokenPage.TabIndex = 5
        Me.Lbl_NiniSet_JyokenPage.Text = "指定ページ数"
        Me.ToolTip1.SetToolTip(Me.Lbl_NiniSet_JyokenPage, "抽出対象が見開きページの場合は見開きで１ページとカウントします。")
        '
        'TB_NiniSet_JyokenPage
        '
        Me.TB_NiniSet_JyokenPage.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TB_NiniSet_JyokenPage.Location = New System.Drawing.Point(126, 134)
        Me.TB_NiniSet_JyokenPage.Name = "TB_NiniSet_JyokenPage"
        Me.TB_NiniSet_JyokenPage.Size = New System.Drawing.Size(57, 19)
        Me.TB_NiniSet_JyokenPage.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TB_NiniSet_JyokenPage, "抽出対象が見開きページの場合は見開きで１ページとカウントします。")
        '
        'CB_NiniSet_Jyoken
        '
        Me.CB_NiniSet_Jyoken.AutoSize = True
        Me.CB_NiniSet_Jyoken.Location = New System.Drawing.Point(33, 112)
        Me.CB_NiniSet_Jyoken.Name = "CB_NiniSet_Jyoken"
        Me.CB_NiniSet_Jyoken.Size = New System.Drawing.Size(311, 16)
        Me.CB_NiniSet_Jyoken.TabIndex = 4
        Me.CB_NiniSet_Jyoken.Text = "指定ページ数分だけ前頁より継続している柱文字を付加する"
        Me.ToolTip1.SetToolTip(Me.CB_NiniSet_Jyoken, "連続して柱文字がない場合の処理。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "指定ページ数以降は固定文字列を付加。")
        Me.CB_NiniSet_Jyoken.UseVisualStyleBackColor = True
        '
        'Lbl_NiniSet_JyokenInfo
        '
        Me.Lbl_NiniSet_JyokenInfo.AutoSize = True
        Me.Lbl_NiniSet_JyokenInfo.Location = New System.Drawing.Point(189, 137)
        Me.Lbl_NiniSet_JyokenInfo.Name = "Lbl_NiniSet_JyokenInfo"
        Me.Lbl_NiniSet_JyokenInfo.Size = New System.Drawing.Size(204, 12)
        Me.Lbl_NiniSet_JyokenInfo.TabIndex = 7
        Me.Lbl_NiniSet_JyokenInfo.Text = "（見開きページ指定時は見開きで１とする）"
        Me.ToolTip1.SetToolTip(Me.Lbl_NiniSet_JyokenInfo, "抽出対象が見開きページの場合は見開きで１ページとカウントします。")
        '
        'TB_NiniSet
        '
        Me.TB_NiniSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_NiniSet.Location = New System.Drawing.Point(33, 87)
        Me.TB_NiniSet.Name = "TB_NiniSet"
        Me.TB_NiniSet.Size = New System.Drawing.Size(354, 19)
        Me.TB_NiniSet.TabIndex = 3
        '
        'RBtn_NiniSet
        '
        Me.RBtn_NiniSet.AutoSize = True
        Me.RBtn_NiniSet.Location = New System.Drawing.Point(16, 67)
        Me.RBtn_NiniSet.Name = "RBtn_NiniSet"
        Me.RBtn_NiniSet.Size = New System.Drawing.Size(237, 16)
        Me.RBtn_NiniSet.TabIndex = 2
        Me.RBtn_NiniSet.Text = "その頁に柱文字として固定文字列を付加する"
        Me.RBtn_NiniSet.UseVisualStyleBackColor = True
        '
        'RBtn_BefSet
        '
        Me.RBtn_BefSet.AutoSize = True
        Me.RBtn_BefSet.Location = New System.Drawing.Point(16, 45)
        Me.RBtn_BefSet.Name = "RBtn_BefSet"
        Me.RBtn_BefSet.Size = New System.Drawing.Size(213, 16)
        Me.RBtn_BefSet.TabIndex = 1
        Me.RBtn_BefSet.Text = "前頁より継続している柱文字を付加する"
        Me.RBtn_BefSet.UseVisualStyleBackColor = True
        '
        'RBtn_NonSet
        '
        Me.RBtn_NonSet.AutoSize = True
        Me.RBtn_NonSet.Checked = True
        Me.RBtn_NonSet.Location = New System.Drawing.Point(16, 23)
        Me.RBtn_NonSet.Name = "RBtn_NonSet"
        Me.RBtn_NonSet.Size = New System.Drawing.Size(201, 16)
        Me.RBtn_NonSet.TabIndex = 0
        Me.RBtn_NonSet.TabStop = True
        Me.RBtn_NonSet.Text = "その頁に対しては柱文字を付加しない"
        Me.RBtn_NonSet.UseVisualStyleBackColor = True
        '
        'frmUseHashira
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 227)
        Me.Controls.Add(Me.GB_UseHashiraNon)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(3000, 261)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(437, 261)
        Me.Name = "frmUseHashira"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "頁内で抽出した柱文字のみ使用時の処理設定"
        Me.GB_UseHashiraNon.ResumeLayout(False)
        Me.GB_UseHashiraNon.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents GB_UseHashiraNon As System.Windows.Forms.GroupBox
    Friend WithEvents RBtn_NonSet As System.Windows.Forms.RadioButton
    Friend WithEvents TB_NiniSet As System.Windows.Forms.TextBox
    Friend WithEvents RBtn_NiniSet As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_BefSet As System.Windows.Forms.RadioButton
    Friend WithEvents CB_NiniSet_Jyoken As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_NiniSet_JyokenInfo As System.Windows.Forms.Label
    Friend WithEvents TB_NiniSet_JyokenPage As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_NiniSet_JyokenPage As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
