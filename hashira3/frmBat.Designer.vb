<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBat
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
        Me.LB_ParaFile = New System.Windows.Forms.ListBox
        Me.Btn_Add = New System.Windows.Forms.Button
        Me.Btn_Delete = New System.Windows.Forms.Button
        Me.Btn_Up = New System.Windows.Forms.Button
        Me.Btn_Down = New System.Windows.Forms.Button
        Me.Btn_Open = New System.Windows.Forms.Button
        Me.Btn_Save = New System.Windows.Forms.Button
        Me.Btn_Do = New System.Windows.Forms.Button
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'LB_ParaFile
        '
        Me.LB_ParaFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LB_ParaFile.HorizontalScrollbar = True
        Me.LB_ParaFile.Location = New System.Drawing.Point(12, 12)
        Me.LB_ParaFile.Name = "LB_ParaFile"
        Me.LB_ParaFile.Size = New System.Drawing.Size(340, 232)
        Me.LB_ParaFile.TabIndex = 0
        '
        'Btn_Add
        '
        Me.Btn_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Add.Location = New System.Drawing.Point(364, 12)
        Me.Btn_Add.Name = "Btn_Add"
        Me.Btn_Add.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Add.TabIndex = 1
        Me.Btn_Add.Text = "追加..."
        '
        'Btn_Delete
        '
        Me.Btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Delete.Location = New System.Drawing.Point(364, 44)
        Me.Btn_Delete.Name = "Btn_Delete"
        Me.Btn_Delete.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Delete.TabIndex = 2
        Me.Btn_Delete.Text = "削除"
        '
        'Btn_Up
        '
        Me.Btn_Up.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Up.Location = New System.Drawing.Point(364, 88)
        Me.Btn_Up.Name = "Btn_Up"
        Me.Btn_Up.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Up.TabIndex = 3
        Me.Btn_Up.Text = "上へ"
        '
        'Btn_Down
        '
        Me.Btn_Down.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Down.Location = New System.Drawing.Point(364, 120)
        Me.Btn_Down.Name = "Btn_Down"
        Me.Btn_Down.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Down.TabIndex = 4
        Me.Btn_Down.Text = "下へ"
        '
        'Btn_Open
        '
        Me.Btn_Open.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Open.Location = New System.Drawing.Point(364, 164)
        Me.Btn_Open.Name = "Btn_Open"
        Me.Btn_Open.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Open.TabIndex = 5
        Me.Btn_Open.Text = "開く..."
        '
        'Btn_Save
        '
        Me.Btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Save.Location = New System.Drawing.Point(364, 196)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(84, 26)
        Me.Btn_Save.TabIndex = 6
        Me.Btn_Save.Text = "保存..."
        '
        'Btn_Do
        '
        Me.Btn_Do.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Do.Location = New System.Drawing.Point(262, 256)
        Me.Btn_Do.Name = "Btn_Do"
        Me.Btn_Do.Size = New System.Drawing.Size(90, 26)
        Me.Btn_Do.TabIndex = 7
        Me.Btn_Do.Text = "実行"
        '
        'Btn_Close
        '
        Me.Btn_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Close.Location = New System.Drawing.Point(358, 256)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(90, 26)
        Me.Btn_Close.TabIndex = 8
        Me.Btn_Close.Text = "閉じる"
        '
        'frmBat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 294)
        Me.Controls.Add(Me.LB_ParaFile)
        Me.Controls.Add(Me.Btn_Add)
        Me.Controls.Add(Me.Btn_Delete)
        Me.Controls.Add(Me.Btn_Up)
        Me.Controls.Add(Me.Btn_Down)
        Me.Controls.Add(Me.Btn_Open)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.Btn_Do)
        Me.Controls.Add(Me.Btn_Close)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(468, 328)
        Me.Name = "frmBat"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "一括処理 - [新規.bat]"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LB_ParaFile As System.Windows.Forms.ListBox
    Friend WithEvents Btn_Add As System.Windows.Forms.Button
    Friend WithEvents Btn_Delete As System.Windows.Forms.Button
    Friend WithEvents Btn_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Open As System.Windows.Forms.Button
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents Btn_Do As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
