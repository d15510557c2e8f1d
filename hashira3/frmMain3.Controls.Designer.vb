Partial Class frmMain3
    Inherits System.Windows.Forms.Form

    Friend WithEvents GB_PickUpTaisyo As System.Windows.Forms.GroupBox
    Friend WithEvents CB_KaishiTanPage As System.Windows.Forms.CheckBox
    Friend WithEvents RBtn_MihirakiPage As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_TanPage As System.Windows.Forms.RadioButton
    Friend WithEvents CB_DelPageInfo As System.Windows.Forms.CheckBox
    Friend WithEvents GB_Insert As System.Windows.Forms.GroupBox
    Friend WithEvents RBtn_GPage As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_AllPage As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_KPage As System.Windows.Forms.RadioButton
    Friend WithEvents Btn_OutFile As System.Windows.Forms.Button
    Friend WithEvents TB_OutFile As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_OutFile As System.Windows.Forms.Label
    Friend WithEvents Btn_InFile As System.Windows.Forms.Button
    Friend WithEvents TB_InFile As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_InFile As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CompOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents DoToolStrip As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllDoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UsedFileMenu1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsedFileMenu2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsedFileMenu3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsedFileMenu4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsedFileMenu5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserGuideMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VersionMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CB_SameSetteiPage As System.Windows.Forms.CheckBox
    Friend WithEvents TabC_Settei As System.Windows.Forms.TabControl
    Friend WithEvents TP_Kisu As System.Windows.Forms.TabPage
    Friend WithEvents TP_Gusu As System.Windows.Forms.TabPage

    Friend WithEvents GB_K_AddString As System.Windows.Forms.GroupBox

    Friend WithEvents TB_K_BetweenHashira As System.Windows.Forms.TextBox
End Class
