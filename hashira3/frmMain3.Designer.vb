<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain3
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain3))
        Me.GB_PickUpTaisyo = New System.Windows.Forms.GroupBox
        Me.TB_KaishiNombre = New System.Windows.Forms.TextBox
        Me.Lbl_KaishiNombre = New System.Windows.Forms.Label
        Me.CB_KaishiTanPage = New System.Windows.Forms.CheckBox
        Me.Lbl_MihirakiLine = New System.Windows.Forms.Label
        Me.RBtn_MihirakiPage = New System.Windows.Forms.RadioButton
        Me.RBtn_TanPage = New System.Windows.Forms.RadioButton
        Me.GB_Insert = New System.Windows.Forms.GroupBox
        Me.RBtn_GPage = New System.Windows.Forms.RadioButton
        Me.RBtn_AllPage = New System.Windows.Forms.RadioButton
        Me.RBtn_KPage = New System.Windows.Forms.RadioButton
        Me.Btn_OutFile = New System.Windows.Forms.Button
        Me.Lbl_OutFile = New System.Windows.Forms.Label
        Me.Btn_InFile = New System.Windows.Forms.Button
        Me.Lbl_InFile = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TB_K_After = New System.Windows.Forms.TextBox
        Me.TB_K_Before = New System.Windows.Forms.TextBox
        Me.TB_G_After = New System.Windows.Forms.TextBox
        Me.TB_G_Before = New System.Windows.Forms.TextBox
        Me.Btn_K_Preview = New System.Windows.Forms.Button
        Me.Btn_G_Preview = New System.Windows.Forms.Button
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog
        Me.CompOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.NewToolStrip = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStrip = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStrip = New System.Windows.Forms.ToolStripButton
        Me.DoToolStrip = New System.Windows.Forms.ToolStripButton
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.AllDoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.UsedFileMenu1 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsedFileMenu2 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsedFileMenu3 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsedFileMenu4 = New System.Windows.Forms.ToolStripMenuItem
        Me.UsedFileMenu5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.AddInfoSetMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.KankyoMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.UserGuideMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.VersionMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabC_Settei = New System.Windows.Forms.TabControl
        Me.TP_Kisu = New System.Windows.Forms.TabPage
        Me.GB_K_AddString = New System.Windows.Forms.GroupBox
        Me.TB_Preview_KISU_Before = New System.Windows.Forms.TextBox
        Me.Lbl_K_PreviewH = New System.Windows.Forms.Label
        Me.Lbl_K_Preview = New System.Windows.Forms.Label
        Me.TB_Preview_KISU_After = New System.Windows.Forms.TextBox
        Me.TB_K_BetweenHashira = New System.Windows.Forms.TextBox
        Me.Lbl_K_BetweenHashira = New System.Windows.Forms.Label
        Me.Lbl_K_HasiraMoji = New System.Windows.Forms.Label
        Me.TB_K_AddAfter = New System.Windows.Forms.TextBox
        Me.TB_K_AddBefore = New System.Windows.Forms.TextBox
        Me.GB_K_UseString = New System.Windows.Forms.GroupBox
        Me.Btn_K_UseHashira = New System.Windows.Forms.Button
        Me.CB_K_UseHashira = New System.Windows.Forms.CheckBox
        Me.CB_K_AbstSE = New System.Windows.Forms.CheckBox
        Me.CB_K_AbstAll = New System.Windows.Forms.CheckBox
        Me.RBtn_K_AbstE = New System.Windows.Forms.RadioButton
        Me.RBtn_K_AbstS = New System.Windows.Forms.RadioButton
        Me.RBtn_K_AbstSE = New System.Windows.Forms.RadioButton
        Me.RBtn_K_AbstAll = New System.Windows.Forms.RadioButton
        Me.GB_K_Pickup = New System.Windows.Forms.GroupBox
        Me.Lbl_K_Pickup_Cyui = New System.Windows.Forms.Label
        Me.Lbl_K_Pickup_Moji = New System.Windows.Forms.Label
        Me.TB_K_Count = New System.Windows.Forms.TextBox
        Me.Cmb_K_Range = New System.Windows.Forms.ComboBox
        Me.Lbl_K_Pickup_Aida = New System.Windows.Forms.Label
        Me.Lbl_K_Pickup_To = New System.Windows.Forms.Label
        Me.Lbl_K_AbstRow = New System.Windows.Forms.Label
        Me.TB_K_Condition = New System.Windows.Forms.TextBox
        Me.Cmb_K_AbstRow = New System.Windows.Forms.ComboBox
        Me.TP_Gusu = New System.Windows.Forms.TabPage
        Me.GB_G_AddString = New System.Windows.Forms.GroupBox
        Me.TB_Preview_GUSU_Before = New System.Windows.Forms.TextBox
        Me.Lbl_G_PreviewH = New System.Windows.Forms.Label
        Me.Lbl_G_Preview = New System.Windows.Forms.Label
        Me.TB_Preview_GUSU_After = New System.Windows.Forms.TextBox
        Me.TB_G_BetweenHashira = New System.Windows.Forms.TextBox
        Me.Lbl_G_BetweenHashira = New System.Windows.Forms.Label
        Me.Lbl_G_HasiraMoji = New System.Windows.Forms.Label
        Me.TB_G_AddAfter = New System.Windows.Forms.TextBox
        Me.TB_G_AddBefore = New System.Windows.Forms.TextBox
        Me.GB_G_UseString = New System.Windows.Forms.GroupBox
        Me.Btn_G_UseHashira = New System.Windows.Forms.Button
        Me.CB_G_UseHashira = New System.Windows.Forms.CheckBox
        Me.CB_G_AbstSE = New System.Windows.Forms.CheckBox
        Me.CB_G_AbstAll = New System.Windows.Forms.CheckBox
        Me.RBtn_G_AbstE = New System.Windows.Forms.RadioButton
        Me.RBtn_G_AbstS = New System.Windows.Forms.RadioButton
        Me.RBtn_G_AbstSE = New System.Windows.Forms.RadioButton
        Me.RBtn_G_AbstAll = New System.Windows.Forms.RadioButton
        Me.Btn_G_AddDeleteString = New System.Windows.Forms.Button
        Me.CB_G_AddDeleteString = New System.Windows.Forms.CheckBox
        Me.GB_G_Pickup = New System.Windows.Forms.GroupBox
        Me.Lbl_G_Pickup_Cyui = New System.Windows.Forms.Label
        Me.Lbl_G_Pickup_Moji = New System.Windows.Forms.Label
        Me.TB_G_Count = New System.Windows.Forms.TextBox
        Me.Cmb_G_Range = New System.Windows.Forms.ComboBox
        Me.Lbl_G_Pickup_Aida = New System.Windows.Forms.Label
        Me.Lbl_G_Pickup_To = New System.Windows.Forms.Label
        Me.Lbl_G_AbstRow = New System.Windows.Forms.Label
        Me.TB_G_Condition = New System.Windows.Forms.TextBox
        Me.Cmb_G_AbstRow = New System.Windows.Forms.ComboBox
        Me.CB_UseTable = New System.Windows.Forms.CheckBox
        Me.CB_SameSetteiPage = New System.Windows.Forms.CheckBox
        Me.CB_DelPageInfo = New System.Windows.Forms.CheckBox
        Me.TB_OutFile = New System.Windows.Forms.TextBox
        Me.TB_InFile = New System.Windows.Forms.TextBox
        Me.Btn_Table = New System.Windows.Forms.Button
        Me.GB_PickUpTaisyo.SuspendLayout()
        Me.GB_Insert.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabC_Settei.SuspendLayout()
        Me.TP_Kisu.SuspendLayout()
        Me.GB_K_AddString.SuspendLayout()
        Me.GB_K_UseString.SuspendLayout()
        Me.GB_K_Pickup.SuspendLayout()
        Me.TP_Gusu.SuspendLayout()
        Me.GB_G_AddString.SuspendLayout()
        Me.GB_G_UseString.SuspendLayout()
        Me.GB_G_Pickup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_PickUpTaisyo
        '
        Me.GB_PickUpTaisyo.Controls.Add(Me.TB_KaishiNombre)
        Me.GB_PickUpTaisyo.Controls.Add(Me.Lbl_KaishiNombre)
        Me.GB_PickUpTaisyo.Controls.Add(Me.CB_KaishiTanPage)
        Me.GB_PickUpTaisyo.Controls.Add(Me.Lbl_MihirakiLine)
        Me.GB_PickUpTaisyo.Controls.Add(Me.RBtn_MihirakiPage)
        Me.GB_PickUpTaisyo.Controls.Add(Me.RBtn_TanPage)
        Me.GB_PickUpTaisyo.Location = New System.Drawing.Point(14, 143)
        Me.GB_PickUpTaisyo.Name = "GB_PickUpTaisyo"
        Me.GB_PickUpTaisyo.Size = New System.Drawing.Size(218, 83)
        Me.GB_PickUpTaisyo.TabIndex = 11
        Me.GB_PickUpTaisyo.TabStop = False
        Me.GB_PickUpTaisyo.Text = "抽出対象"
        '
        'TB_KaishiNombre
        '
        Me.TB_KaishiNombre.Location = New System.Drawing.Point(144, 16)
        Me.TB_KaishiNombre.Name = "TB_KaishiNombre"
        Me.TB_KaishiNombre.Size = New System.Drawing.Size(64, 19)
        Me.TB_KaishiNombre.TabIndex = 2
        Me.TB_KaishiNombre.Visible = False
        '
        'Lbl_KaishiNombre
        '
        Me.Lbl_KaishiNombre.AutoSize = True
        Me.Lbl_KaishiNombre.Location = New System.Drawing.Point(100, 19)
        Me.Lbl_KaishiNombre.Name = "Lbl_KaishiNombre"
        Me.Lbl_KaishiNombre.Size = New System.Drawing.Size(41, 12)
        Me.Lbl_KaishiNombre.TabIndex = 1
        Me.Lbl_KaishiNombre.Text = "ノンブル"
        Me.Lbl_KaishiNombre.Visible = False
        '
        'CB_KaishiTanPage
        '
        Me.CB_KaishiTanPage.AutoSize = True
        Me.CB_KaishiTanPage.Checked = True
        Me.CB_KaishiTanPage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_KaishiTanPage.Location = New System.Drawing.Point(46, 60)
        Me.CB_KaishiTanPage.Name = "CB_KaishiTanPage"
        Me.CB_KaishiTanPage.Size = New System.Drawing.Size(130, 16)
        Me.CB_KaishiTanPage.TabIndex = 5
        Me.CB_KaishiTanPage.Text = "開始ページが単ページ"
        Me.CB_KaishiTanPage.UseVisualStyleBackColor = True
        '
        'Lbl_MihirakiLine
        '
        Me.Lbl_MihirakiLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_MihirakiLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_MihirakiLine.Location = New System.Drawing.Point(102, 46)
        Me.Lbl_MihirakiLine.Name = "Lbl_MihirakiLine"
        Me.Lbl_MihirakiLine.Size = New System.Drawing.Size(96, 2)
        Me.Lbl_MihirakiLine.TabIndex = 4
        '
        'RBtn_MihirakiPage
        '
        Me.RBtn_MihirakiPage.AutoSize = True
        Me.RBtn_MihirakiPage.Location = New System.Drawing.Point(13, 39)
        Me.RBtn_MihirakiPage.Name = "RBtn_MihirakiPage"
        Me.RBtn_MihirakiPage.Size = New System.Drawing.Size(86, 16)
        Me.RBtn_MihirakiPage.TabIndex = 3
        Me.RBtn_MihirakiPage.Text = "見開きページ"
        Me.RBtn_MihirakiPage.UseVisualStyleBackColor = True
        '
        'RBtn_TanPage
        '
        Me.RBtn_TanPage.AutoSize = True
        Me.RBtn_TanPage.Checked = True
        Me.RBtn_TanPage.Location = New System.Drawing.Point(13, 17)
        Me.RBtn_TanPage.Name = "RBtn_TanPage"
        Me.RBtn_TanPage.Size = New System.Drawing.Size(65, 16)
        Me.RBtn_TanPage.TabIndex = 0
        Me.RBtn_TanPage.TabStop = True
        Me.RBtn_TanPage.Text = "単ページ"
        Me.RBtn_TanPage.UseVisualStyleBackColor = True
        '
        'GB_Insert
        '
        Me.GB_Insert.Controls.Add(Me.RBtn_GPage)
        Me.GB_Insert.Controls.Add(Me.RBtn_AllPage)
        Me.GB_Insert.Controls.Add(Me.RBtn_KPage)
        Me.GB_Insert.Location = New System.Drawing.Point(238, 143)
        Me.GB_Insert.Name = "GB_Insert"
        Me.GB_Insert.Size = New System.Drawing.Size(203, 83)
        Me.GB_Insert.TabIndex = 12
        Me.GB_Insert.TabStop = False
        Me.GB_Insert.Text = "柱挿入ページ"
        '
        'RBtn_GPage
        '
        Me.RBtn_GPage.AutoSize = True
        Me.RBtn_GPage.Location = New System.Drawing.Point(16, 60)
        Me.RBtn_GPage.Name = "RBtn_GPage"
        Me.RBtn_GPage.Size = New System.Drawing.Size(98, 16)
        Me.RBtn_GPage.TabIndex = 2
        Me.RBtn_GPage.Text = "偶数ページのみ"
        Me.RBtn_GPage.UseVisualStyleBackColor = True
        '
        'RBtn_AllPage
        '
        Me.RBtn_AllPage.AutoSize = True
        Me.RBtn_AllPage.Checked = True
        Me.RBtn_AllPage.Location = New System.Drawing.Point(16, 18)
        Me.RBtn_AllPage.Name = "RBtn_AllPage"
        Me.RBtn_AllPage.Size = New System.Drawing.Size(127, 16)
        Me.RBtn_AllPage.TabIndex = 0
        Me.RBtn_AllPage.TabStop = True
        Me.RBtn_AllPage.Text = "全ページ(偶数・奇数)"
        Me.RBtn_AllPage.UseVisualStyleBackColor = True
        '
        'RBtn_KPage
        '
        Me.RBtn_KPage.AutoSize = True
        Me.RBtn_KPage.Location = New System.Drawing.Point(16, 39)
        Me.RBtn_KPage.Name = "RBtn_KPage"
        Me.RBtn_KPage.Size = New System.Drawing.Size(98, 16)
        Me.RBtn_KPage.TabIndex = 1
        Me.RBtn_KPage.Text = "奇数ページのみ"
        Me.RBtn_KPage.UseVisualStyleBackColor = True
        '
        'Btn_OutFile
        '
        Me.Btn_OutFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_OutFile.Location = New System.Drawing.Point(402, 114)
        Me.Btn_OutFile.Name = "Btn_OutFile"
        Me.Btn_OutFile.Size = New System.Drawing.Size(46, 25)
        Me.Btn_OutFile.TabIndex = 10
        Me.Btn_OutFile.Text = "参照"
        Me.Btn_OutFile.UseVisualStyleBackColor = True
        '
        'Lbl_OutFile
        '
        Me.Lbl_OutFile.AutoSize = True
        Me.Lbl_OutFile.Location = New System.Drawing.Point(12, 102)
        Me.Lbl_OutFile.Name = "Lbl_OutFile"
        Me.Lbl_OutFile.Size = New System.Drawing.Size(63, 12)
        Me.Lbl_OutFile.TabIndex = 7
        Me.Lbl_OutFile.Text = "出力ファイル"
        '
        'Btn_InFile
        '
        Me.Btn_InFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_InFile.Location = New System.Drawing.Point(402, 74)
        Me.Btn_InFile.Name = "Btn_InFile"
        Me.Btn_InFile.Size = New System.Drawing.Size(46, 25)
        Me.Btn_InFile.TabIndex = 6
        Me.Btn_InFile.Text = "参照"
        Me.Btn_InFile.UseVisualStyleBackColor = True
        '
        'Lbl_InFile
        '
        Me.Lbl_InFile.AutoSize = True
        Me.Lbl_InFile.Location = New System.Drawing.Point(12, 60)
        Me.Lbl_InFile.Name = "Lbl_InFile"
        Me.Lbl_InFile.Size = New System.Drawing.Size(186, 12)
        Me.Lbl_InFile.TabIndex = 2
        Me.Lbl_InFile.Text = "入力ファイル（MC-B2タグ付きテキスト）"
        Me.ToolTip.SetToolTip(Me.Lbl_InFile, "ノンブル情報が付加されたMC-B2タグ付きテキスト")
        '
        'TB_K_After
        '
        Me.TB_K_After.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_K_After.Location = New System.Drawing.Point(167, 44)
        Me.TB_K_After.Name = "TB_K_After"
        Me.TB_K_After.Size = New System.Drawing.Size(188, 19)
        Me.TB_K_After.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.TB_K_After, """行末まで""を指定する場合は、"" $ ""を入力")
        '
        'TB_K_Before
        '
        Me.TB_K_Before.Location = New System.Drawing.Point(10, 44)
        Me.TB_K_Before.Name = "TB_K_Before"
        Me.TB_K_Before.Size = New System.Drawing.Size(188, 19)
        Me.TB_K_Before.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.TB_K_Before, """行頭から""と指定する場合は、"" ^ ""を入力")
        '
        'TB_G_After
        '
        Me.TB_G_After.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_G_After.Location = New System.Drawing.Point(167, 44)
        Me.TB_G_After.Name = "TB_G_After"
        Me.TB_G_After.Size = New System.Drawing.Size(188, 19)
        Me.TB_G_After.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.TB_G_After, """行末まで""を指定する場合は、"" $ ""を入力")
        '
        'TB_G_Before
        '
        Me.TB_G_Before.Location = New System.Drawing.Point(10, 44)
        Me.TB_G_Before.Name = "TB_G_Before"
        Me.TB_G_Before.Size = New System.Drawing.Size(188, 19)
        Me.TB_G_Before.TabIndex = 3
        Me.ToolTip.SetToolTip(Me.TB_G_Before, """行頭から""と指定する場合は、"" ^ ""を入力")
        '
        'Btn_K_Preview
        '
        Me.Btn_K_Preview.Location = New System.Drawing.Point(239, 67)
        Me.Btn_K_Preview.Name = "Btn_K_Preview"
        Me.Btn_K_Preview.Size = New System.Drawing.Size(60, 21)
        Me.Btn_K_Preview.TabIndex = 6
        Me.Btn_K_Preview.Text = "設定"
        Me.ToolTip.SetToolTip(Me.Btn_K_Preview, "付加情報設定")
        Me.Btn_K_Preview.UseVisualStyleBackColor = True
        '
        'Btn_G_Preview
        '
        Me.Btn_G_Preview.Location = New System.Drawing.Point(239, 67)
        Me.Btn_G_Preview.Name = "Btn_G_Preview"
        Me.Btn_G_Preview.Size = New System.Drawing.Size(60, 21)
        Me.Btn_G_Preview.TabIndex = 6
        Me.Btn_G_Preview.Text = "設定"
        Me.ToolTip.SetToolTip(Me.Btn_G_Preview, "付加情報設定")
        Me.Btn_G_Preview.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStrip, Me.OpenToolStrip, Me.SaveToolStrip, Me.DoToolStrip})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(460, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStrip
        '
        Me.NewToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStrip.Image = CType(resources.GetObject("NewToolStrip.Image"), System.Drawing.Image)
        Me.NewToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStrip.Name = "NewToolStrip"
        Me.NewToolStrip.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStrip.Text = "新規作成"
        '
        'OpenToolStrip
        '
        Me.OpenToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStrip.Image = CType(resources.GetObject("OpenToolStrip.Image"), System.Drawing.Image)
        Me.OpenToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStrip.Name = "OpenToolStrip"
        Me.OpenToolStrip.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStrip.Text = "開く"
        '
        'SaveToolStrip
        '
        Me.SaveToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStrip.Image = CType(resources.GetObject("SaveToolStrip.Image"), System.Drawing.Image)
        Me.SaveToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStrip.Name = "SaveToolStrip"
        Me.SaveToolStrip.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStrip.Text = "上書き保存"
        '
        'DoToolStrip
        '
        Me.DoToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DoToolStrip.Image = CType(resources.GetObject("DoToolStrip.Image"), System.Drawing.Image)
        Me.DoToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DoToolStrip.Name = "DoToolStrip"
        Me.DoToolStrip.Size = New System.Drawing.Size(23, 22)
        Me.DoToolStrip.Text = "実行"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolMenu, Me.HelpMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(460, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenu, Me.OpenMenu, Me.ToolStripSeparator1, Me.DoMenu, Me.AllDoMenu, Me.ToolStripSeparator2, Me.SaveMenu, Me.SaveAsMenu, Me.ToolStripSeparator5, Me.UsedFileMenu1, Me.UsedFileMenu2, Me.UsedFileMenu3, Me.UsedFileMenu4, Me.UsedFileMenu5, Me.ToolStripSeparator4, Me.QuitItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(66, 20)
        Me.FileMenu.Text = "ファイル(&F)"
        '
        'NewMenu
        '
        Me.NewMenu.Image = CType(resources.GetObject("NewMenu.Image"), System.Drawing.Image)
        Me.NewMenu.Name = "NewMenu"
        Me.NewMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewMenu.Size = New System.Drawing.Size(247, 22)
        Me.NewMenu.Text = "新規作成(&N)..."
        '
        'OpenMenu
        '
        Me.OpenMenu.Image = CType(resources.GetObject("OpenMenu.Image"), System.Drawing.Image)
        Me.OpenMenu.Name = "OpenMenu"
        Me.OpenMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenMenu.Size = New System.Drawing.Size(247, 22)
        Me.OpenMenu.Text = "開く(&O)..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(244, 6)
        '
        'DoMenu
        '
        Me.DoMenu.Image = CType(resources.GetObject("DoMenu.Image"), System.Drawing.Image)
        Me.DoMenu.Name = "DoMenu"
        Me.DoMenu.Size = New System.Drawing.Size(247, 22)
        Me.DoMenu.Text = "実行(&R)"
        '
        'AllDoMenu
        '
        Me.AllDoMenu.Name = "AllDoMenu"
        Me.AllDoMenu.Size = New System.Drawing.Size(247, 22)
        Me.AllDoMenu.Text = "一括処理(&B)..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(244, 6)
        '
        'SaveMenu
        '
        Me.SaveMenu.Image = CType(resources.GetObject("SaveMenu.Image"), System.Drawing.Image)
        Me.SaveMenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveMenu.Name = "SaveMenu"
        Me.SaveMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenu.Size = New System.Drawing.Size(247, 22)
        Me.SaveMenu.Text = "上書き保存(&S)"
        '
        'SaveAsMenu
        '
        Me.SaveAsMenu.Name = "SaveAsMenu"
        Me.SaveAsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsMenu.Size = New System.Drawing.Size(247, 22)
        Me.SaveAsMenu.Text = "名前を付けて保存(&A)..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(244, 6)
        '
        'UsedFileMenu1
        '
        Me.UsedFileMenu1.Name = "UsedFileMenu1"
        Me.UsedFileMenu1.Size = New System.Drawing.Size(247, 22)
        Me.UsedFileMenu1.Text = My.MySettings.Default.UseFile1
        Me.UsedFileMenu1.Visible = False
        '
        'UsedFileMenu2
        '
        Me.UsedFileMenu2.Name = "UsedFileMenu2"
        Me.UsedFileMenu2.Size = New System.Drawing.Size(247, 22)
        Me.UsedFileMenu2.Text = My.MySettings.Default.UseFile2
        Me.UsedFileMenu2.Visible = False
        '
        'UsedFileMenu3
        '
        Me.UsedFileMenu3.Name = "UsedFileMenu3"
        Me.UsedFileMenu3.Size = New System.Drawing.Size(247, 22)
        Me.UsedFileMenu3.Text = My.MySettings.Default.UseFile3
        Me.UsedFileMenu3.Visible = False
        '
        'UsedFileMenu4
        '
        Me.UsedFileMenu4.Name = "UsedFileMenu4"
        Me.UsedFileMenu4.Size = New System.Drawing.Size(247, 22)
        Me.UsedFileMenu4.Text = My.MySettings.Default.UseFile4
        Me.UsedFileMenu4.Visible = False
        '
        'UsedFileMenu5
        '
        Me.UsedFileMenu5.Name = "UsedFileMenu5"
        Me.UsedFileMenu5.Size = New System.Drawing.Size(247, 22)
        Me.UsedFileMenu5.Text = My.MySettings.Default.UseFile5
        Me.UsedFileMenu5.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(244, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'QuitItem
        '
        Me.QuitItem.Name = "QuitItem"
        Me.QuitItem.Size = New System.Drawing.Size(247, 22)
        Me.QuitItem.Text = "終了(&X)"
        '
        'ToolMenu
        '
        Me.ToolMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckMenu, Me.ToolStripMenuItem1, Me.AddInfoSetMenu, Me.KankyoMenu})
        Me.ToolMenu.Name = "ToolMenu"
        Me.ToolMenu.Size = New System.Drawing.Size(61, 20)
        Me.ToolMenu.Text = "ツール(&T)"
        '
        'CheckMenu
        '
        Me.CheckMenu.Name = "CheckMenu"
        Me.CheckMenu.Size = New System.Drawing.Size(164, 22)
        Me.CheckMenu.Text = "比較チェック(&C)..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(161, 6)
        '
        'AddInfoSetMenu
        '
        Me.AddInfoSetMenu.Name = "AddInfoSetMenu"
        Me.AddInfoSetMenu.Size = New System.Drawing.Size(164, 22)
        Me.AddInfoSetMenu.Text = "付加情報設定(&A)..."
        '
        'KankyoMenu
        '
        Me.KankyoMenu.Name = "KankyoMenu"
        Me.KankyoMenu.Size = New System.Drawing.Size(164, 22)
        Me.KankyoMenu.Text = "環境設定(&E)..."
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGuideMenu, Me.ToolStripSeparator6, Me.VersionMenu})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(62, 20)
        Me.HelpMenu.Text = "ヘルプ(&H)"
        '
        'UserGuideMenu
        '
        Me.UserGuideMenu.Name = "UserGuideMenu"
        Me.UserGuideMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.UserGuideMenu.Size = New System.Drawing.Size(188, 22)
        Me.UserGuideMenu.Text = "ユーザーズガイド(&U)..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(185, 6)
        '
        'VersionMenu
        '
        Me.VersionMenu.Name = "VersionMenu"
        Me.VersionMenu.Size = New System.Drawing.Size(188, 22)
        Me.VersionMenu.Text = "バージョン情報(&A)..."
        '
        'TabC_Settei
        '
        Me.TabC_Settei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabC_Settei.Controls.Add(Me.TP_Kisu)
        Me.TabC_Settei.Controls.Add(Me.TP_Gusu)
        Me.TabC_Settei.Location = New System.Drawing.Point(14, 236)
        Me.TabC_Settei.MinimumSize = New System.Drawing.Size(433, 360)
        Me.TabC_Settei.Name = "TabC_Settei"
        Me.TabC_Settei.SelectedIndex = 0
        Me.TabC_Settei.Size = New System.Drawing.Size(433, 378)
        Me.TabC_Settei.TabIndex = 13
        '
        'TP_Kisu
        '
        Me.TP_Kisu.Controls.Add(Me.GB_K_AddString)
        Me.TP_Kisu.Controls.Add(Me.GB_K_UseString)
        Me.TP_Kisu.Controls.Add(Me.GB_K_Pickup)
        Me.TP_Kisu.Location = New System.Drawing.Point(4, 21)
        Me.TP_Kisu.Name = "TP_Kisu"
        Me.TP_Kisu.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Kisu.Size = New System.Drawing.Size(425, 353)
        Me.TP_Kisu.TabIndex = 0
        Me.TP_Kisu.Text = "奇数ページ"
        Me.TP_Kisu.UseVisualStyleBackColor = True
        '
        'GB_K_AddString
        '
        Me.GB_K_AddString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_K_AddString.Controls.Add(Me.TB_Preview_KISU_Before)
        Me.GB_K_AddString.Controls.Add(Me.Btn_K_Preview)
        Me.GB_K_AddString.Controls.Add(Me.Lbl_K_PreviewH)
        Me.GB_K_AddString.Controls.Add(Me.Lbl_K_Preview)
        Me.GB_K_AddString.Controls.Add(Me.TB_Preview_KISU_After)
        Me.GB_K_AddString.Controls.Add(Me.TB_K_BetweenHashira)
        Me.GB_K_AddString.Controls.Add(Me.Lbl_K_BetweenHashira)
        Me.GB_K_AddString.Controls.Add(Me.Lbl_K_HasiraMoji)
        Me.GB_K_AddString.Controls.Add(Me.TB_K_AddAfter)
        Me.GB_K_AddString.Controls.Add(Me.TB_K_AddBefore)
        Me.GB_K_AddString.Location = New System.Drawing.Point(13, 232)
        Me.GB_K_AddString.Name = "GB_K_AddString"
        Me.GB_K_AddString.Size = New System.Drawing.Size(399, 115)
        Me.GB_K_AddString.TabIndex = 2
        Me.GB_K_AddString.TabStop = False
        Me.GB_K_AddString.Text = "柱文字の前後に入れる文字列"
        '
        'TB_Preview_KISU_Before
        '
        Me.TB_Preview_KISU_Before.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Preview_KISU_Before.Location = New System.Drawing.Point(10, 90)
        Me.TB_Preview_KISU_Before.Name = "TB_Preview_KISU_Before"
        Me.TB_Preview_KISU_Before.ReadOnly = True
        Me.TB_Preview_KISU_Before.Size = New System.Drawing.Size(379, 19)
        Me.TB_Preview_KISU_Before.TabIndex = 7
        '
        'Lbl_K_PreviewH
        '
        Me.Lbl_K_PreviewH.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_K_PreviewH.AutoSize = True
        Me.Lbl_K_PreviewH.Location = New System.Drawing.Point(173, 92)
        Me.Lbl_K_PreviewH.Name = "Lbl_K_PreviewH"
        Me.Lbl_K_PreviewH.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_K_PreviewH.TabIndex = 8
        Me.Lbl_K_PreviewH.Text = "<柱文字>"
        Me.Lbl_K_PreviewH.Visible = False
        '
        'Lbl_K_Preview
        '
        Me.Lbl_K_Preview.AutoSize = True
        Me.Lbl_K_Preview.Location = New System.Drawing.Point(8, 72)
        Me.Lbl_K_Preview.Name = "Lbl_K_Preview"
        Me.Lbl_K_Preview.Size = New System.Drawing.Size(225, 12)
        Me.Lbl_K_Preview.TabIndex = 5
        Me.Lbl_K_Preview.Text = "付加文字列のプレビュー（付加情報設定含む）"
        '
        'TB_Preview_KISU_After
        '
        Me.TB_Preview_KISU_After.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Preview_KISU_After.Location = New System.Drawing.Point(254, 89)
        Me.TB_Preview_KISU_After.Name = "TB_Preview_KISU_After"
        Me.TB_Preview_KISU_After.ReadOnly = True
        Me.TB_Preview_KISU_After.Size = New System.Drawing.Size(135, 19)
        Me.TB_Preview_KISU_After.TabIndex = 9
        Me.TB_Preview_KISU_After.Visible = False
        '
        'TB_K_BetweenHashira
        '
        Me.TB_K_BetweenHashira.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_K_BetweenHashira.Location = New System.Drawing.Point(185, 42)
        Me.TB_K_BetweenHashira.Name = "TB_K_BetweenHashira"
        Me.TB_K_BetweenHashira.Size = New System.Drawing.Size(204, 19)
        Me.TB_K_BetweenHashira.TabIndex = 4
        '
        'Lbl_K_BetweenHashira
        '
        Me.Lbl_K_BetweenHashira.AutoSize = True
        Me.Lbl_K_BetweenHashira.Location = New System.Drawing.Point(8, 45)
        Me.Lbl_K_BetweenHashira.Name = "Lbl_K_BetweenHashira"
        Me.Lbl_K_BetweenHashira.Size = New System.Drawing.Size(172, 12)
        Me.Lbl_K_BetweenHashira.TabIndex = 3
        Me.Lbl_K_BetweenHashira.Text = "柱文字と柱文字の間に入れる文字"
        '
        'Lbl_K_HasiraMoji
        '
        Me.Lbl_K_HasiraMoji.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_K_HasiraMoji.AutoSize = True
        Me.Lbl_K_HasiraMoji.Location = New System.Drawing.Point(173, 21)
        Me.Lbl_K_HasiraMoji.Name = "Lbl_K_HasiraMoji"
        Me.Lbl_K_HasiraMoji.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_K_HasiraMoji.TabIndex = 1
        Me.Lbl_K_HasiraMoji.Text = "【柱文字】"
        '
        'TB_K_AddAfter
        '
        Me.TB_K_AddAfter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_K_AddAfter.Location = New System.Drawing.Point(254, 18)
        Me.TB_K_AddAfter.Name = "TB_K_AddAfter"
        Me.TB_K_AddAfter.Size = New System.Drawing.Size(135, 19)
        Me.TB_K_AddAfter.TabIndex = 2
        '
        'TB_K_AddBefore
        '
        Me.TB_K_AddBefore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_K_AddBefore.Location = New System.Drawing.Point(10, 18)
        Me.TB_K_AddBefore.Name = "TB_K_AddBefore"
        Me.TB_K_AddBefore.Size = New System.Drawing.Size(135, 19)
        Me.TB_K_AddBefore.TabIndex = 0
        '
        'GB_K_UseString
        '
        Me.GB_K_UseString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_K_UseString.Controls.Add(Me.Btn_K_UseHashira)
        Me.GB_K_UseString.Controls.Add(Me.CB_K_UseHashira)
        Me.GB_K_UseString.Controls.Add(Me.CB_K_AbstSE)
        Me.GB_K_UseString.Controls.Add(Me.CB_K_AbstAll)
        Me.GB_K_UseString.Controls.Add(Me.RBtn_K_AbstE)
        Me.GB_K_UseString.Controls.Add(Me.RBtn_K_AbstS)
        Me.GB_K_UseString.Controls.Add(Me.RBtn_K_AbstSE)
        Me.GB_K_UseString.Controls.Add(Me.RBtn_K_AbstAll)
        Me.GB_K_UseString.Location = New System.Drawing.Point(13, 118)
        Me.GB_K_UseString.Name = "GB_K_UseString"
        Me.GB_K_UseString.Size = New System.Drawing.Size(399, 108)
        Me.GB_K_UseString.TabIndex = 1
        Me.GB_K_UseString.TabStop = False
        Me.GB_K_UseString.Text = "使用する柱文字"
        '
        'Btn_K_UseHashira
        '
        Me.Btn_K_UseHashira.Enabled = False
        Me.Btn_K_UseHashira.Location = New System.Drawing.Point(223, 81)
        Me.Btn_K_UseHashira.Name = "Btn_K_UseHashira"
        Me.Btn_K_UseHashira.Size = New System.Drawing.Size(60, 21)
        Me.Btn_K_UseHashira.TabIndex = 7
        Me.Btn_K_UseHashira.Text = "設定"
        Me.Btn_K_UseHashira.UseVisualStyleBackColor = True
        '
        'CB_K_UseHashira
        '
        Me.CB_K_UseHashira.AutoSize = True
        Me.CB_K_UseHashira.Checked = My.MySettings.Default.UseHashira
        Me.CB_K_UseHashira.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "UseHashira", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CB_K_UseHashira.Location = New System.Drawing.Point(10, 84)
        Me.CB_K_UseHashira.Name = "CB_K_UseHashira"
        Me.CB_K_UseHashira.Size = New System.Drawing.Size(209, 16)
        Me.CB_K_UseHashira.TabIndex = 6
        Me.CB_K_UseHashira.Text = "頁内で抽出した柱文字のみを使用する"
        Me.CB_K_UseHashira.UseVisualStyleBackColor = True
        '
        'CB_K_AbstSE
        '
        Me.CB_K_AbstSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_K_AbstSE.AutoSize = True
        Me.CB_K_AbstSE.Enabled = False
        Me.CB_K_AbstSE.Location = New System.Drawing.Point(229, 36)
        Me.CB_K_AbstSE.Name = "CB_K_AbstSE"
        Me.CB_K_AbstSE.Size = New System.Drawing.Size(125, 16)
        Me.CB_K_AbstSE.TabIndex = 3
        Me.CB_K_AbstSE.Text = "抽出順と逆順に表示"
        Me.CB_K_AbstSE.UseVisualStyleBackColor = True
        '
        'CB_K_AbstAll
        '
        Me.CB_K_AbstAll.AutoSize = True
        Me.CB_K_AbstAll.Location = New System.Drawing.Point(31, 36)
        Me.CB_K_AbstAll.Name = "CB_K_AbstAll"
        Me.CB_K_AbstAll.Size = New System.Drawing.Size(125, 16)
        Me.CB_K_AbstAll.TabIndex = 1
        Me.CB_K_AbstAll.Text = "抽出順と逆順に表示"
        Me.CB_K_AbstAll.UseVisualStyleBackColor = True
        '
        'RBtn_K_AbstE
        '
        Me.RBtn_K_AbstE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBtn_K_AbstE.AutoSize = True
        Me.RBtn_K_AbstE.Checked = True
        Me.RBtn_K_AbstE.Location = New System.Drawing.Point(208, 59)
        Me.RBtn_K_AbstE.Name = "RBtn_K_AbstE"
        Me.RBtn_K_AbstE.Size = New System.Drawing.Size(139, 16)
        Me.RBtn_K_AbstE.TabIndex = 5
        Me.RBtn_K_AbstE.TabStop = True
        Me.RBtn_K_AbstE.Text = "最後に抽出した柱（１つ）"
        Me.RBtn_K_AbstE.UseVisualStyleBackColor = True
        '
        'RBtn_K_AbstS
        '
        Me.RBtn_K_AbstS.AutoSize = True
        Me.RBtn_K_AbstS.Location = New System.Drawing.Point(10, 59)
        Me.RBtn_K_AbstS.Name = "RBtn_K_AbstS"
        Me.RBtn_K_AbstS.Size = New System.Drawing.Size(139, 16)
        Me.RBtn_K_AbstS.TabIndex = 4
        Me.RBtn_K_AbstS.Text = "最初に抽出した柱（１つ）"
        Me.RBtn_K_AbstS.UseVisualStyleBackColor = True
        '
        'RBtn_K_AbstSE
        '
        Me.RBtn_K_AbstSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBtn_K_AbstSE.AutoSize = True
        Me.RBtn_K_AbstSE.Location = New System.Drawing.Point(208, 18)
        Me.RBtn_K_AbstSE.Name = "RBtn_K_AbstSE"
        Me.RBtn_K_AbstSE.Size = New System.Drawing.Size(171, 16)
        Me.RBtn_K_AbstSE.TabIndex = 2
        Me.RBtn_K_AbstSE.Text = "最初と最後に抽出した柱（２つ）"
        Me.RBtn_K_AbstSE.UseVisualStyleBackColor = True
        '
        'RBtn_K_AbstAll
        '
        Me.RBtn_K_AbstAll.AutoSize = True
        Me.RBtn_K_AbstAll.Location = New System.Drawing.Point(10, 18)
        Me.RBtn_K_AbstAll.Name = "RBtn_K_AbstAll"
        Me.RBtn_K_AbstAll.Size = New System.Drawing.Size(156, 16)
        Me.RBtn_K_AbstAll.TabIndex = 0
        Me.RBtn_K_AbstAll.Text = "抽出した全ての柱（抽出順）"
        Me.RBtn_K_AbstAll.UseVisualStyleBackColor = True
        '
        'GB_K_Pickup
        '
        Me.GB_K_Pickup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_K_Pickup.Controls.Add(Me.Lbl_K_Pickup_Cyui)
        Me.GB_K_Pickup.Controls.Add(Me.Lbl_K_Pickup_Moji)
        Me.GB_K_Pickup.Controls.Add(Me.TB_K_Count)
        Me.GB_K_Pickup.Controls.Add(Me.Cmb_K_Range)
        Me.GB_K_Pickup.Controls.Add(Me.Lbl_K_Pickup_Aida)
        Me.GB_K_Pickup.Controls.Add(Me.Lbl_K_Pickup_To)
        Me.GB_K_Pickup.Controls.Add(Me.TB_K_After)
        Me.GB_K_Pickup.Controls.Add(Me.TB_K_Before)
        Me.GB_K_Pickup.Controls.Add(Me.Lbl_K_AbstRow)
        Me.GB_K_Pickup.Controls.Add(Me.TB_K_Condition)
        Me.GB_K_Pickup.Controls.Add(Me.Cmb_K_AbstRow)
        Me.GB_K_Pickup.Location = New System.Drawing.Point(13, 12)
        Me.GB_K_Pickup.Name = "GB_K_Pickup"
        Me.GB_K_Pickup.Size = New System.Drawing.Size(399, 100)
        Me.GB_K_Pickup.TabIndex = 0
        Me.GB_K_Pickup.TabStop = False
        Me.GB_K_Pickup.Text = "柱として抽出する文字(柱文字)"
        '
        'Lbl_K_Pickup_Cyui
        '
        Me.Lbl_K_Pickup_Cyui.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_K_Pickup_Cyui.ForeColor = System.Drawing.Color.Red
        Me.Lbl_K_Pickup_Cyui.Location = New System.Drawing.Point(191, 66)
        Me.Lbl_K_Pickup_Cyui.Name = "Lbl_K_Pickup_Cyui"
        Me.Lbl_K_Pickup_Cyui.Size = New System.Drawing.Size(198, 28)
        Me.Lbl_K_Pickup_Cyui.TabIndex = 10
        Me.Lbl_K_Pickup_Cyui.Text = "※上記、入力項目には、ページ情報タグ以外の文字列を入力してください。"
        Me.Lbl_K_Pickup_Cyui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_K_Pickup_Moji
        '
        Me.Lbl_K_Pickup_Moji.AutoSize = True
        Me.Lbl_K_Pickup_Moji.Location = New System.Drawing.Point(150, 72)
        Me.Lbl_K_Pickup_Moji.Name = "Lbl_K_Pickup_Moji"
        Me.Lbl_K_Pickup_Moji.Size = New System.Drawing.Size(29, 12)
        Me.Lbl_K_Pickup_Moji.TabIndex = 9
        Me.Lbl_K_Pickup_Moji.Text = "文字"
        '
        'TB_K_Count
        '
        Me.TB_K_Count.Enabled = False
        Me.TB_K_Count.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TB_K_Count.Location = New System.Drawing.Point(109, 69)
        Me.TB_K_Count.Name = "TB_K_Count"
        Me.TB_K_Count.Size = New System.Drawing.Size(35, 19)
        Me.TB_K_Count.TabIndex = 8
        '
        'Cmb_K_Range
        '
        Me.Cmb_K_Range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_K_Range.FormattingEnabled = True
        Me.Cmb_K_Range.Items.AddRange(New Object() {"全ての", "先頭から", "末尾から"})
        Me.Cmb_K_Range.Location = New System.Drawing.Point(10, 69)
        Me.Cmb_K_Range.Name = "Cmb_K_Range"
        Me.Cmb_K_Range.Size = New System.Drawing.Size(92, 20)
        Me.Cmb_K_Range.TabIndex = 7
        '
        'Lbl_K_Pickup_Aida
        '
        Me.Lbl_K_Pickup_Aida.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_K_Pickup_Aida.AutoSize = True
        Me.Lbl_K_Pickup_Aida.Location = New System.Drawing.Point(356, 47)
        Me.Lbl_K_Pickup_Aida.Name = "Lbl_K_Pickup_Aida"
        Me.Lbl_K_Pickup_Aida.Size = New System.Drawing.Size(37, 12)
        Me.Lbl_K_Pickup_Aida.TabIndex = 6
        Me.Lbl_K_Pickup_Aida.Text = "の間の"
        '
        'Lbl_K_Pickup_To
        '
        Me.Lbl_K_Pickup_To.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_K_Pickup_To.AutoSize = True
        Me.Lbl_K_Pickup_To.Location = New System.Drawing.Point(176, 47)
        Me.Lbl_K_Pickup_To.Name = "Lbl_K_Pickup_To"
        Me.Lbl_K_Pickup_To.Size = New System.Drawing.Size(13, 12)
        Me.Lbl_K_Pickup_To.TabIndex = 5
        Me.Lbl_K_Pickup_To.Text = "と"
        '
        'Lbl_K_AbstRow
        '
        Me.Lbl_K_AbstRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_K_AbstRow.AutoSize = True
        Me.Lbl_K_AbstRow.Location = New System.Drawing.Point(299, 21)
        Me.Lbl_K_AbstRow.Name = "Lbl_K_AbstRow"
        Me.Lbl_K_AbstRow.Size = New System.Drawing.Size(67, 12)
        Me.Lbl_K_AbstRow.TabIndex = 2
        Me.Lbl_K_AbstRow.Text = "で始まる行の"
        '
        'TB_K_Condition
        '
        Me.TB_K_Condition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_K_Condition.Location = New System.Drawing.Point(124, 18)
        Me.TB_K_Condition.Name = "TB_K_Condition"
        Me.TB_K_Condition.Size = New System.Drawing.Size(171, 19)
        Me.TB_K_Condition.TabIndex = 1
        '
        'Cmb_K_AbstRow
        '
        Me.Cmb_K_AbstRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_K_AbstRow.FormattingEnabled = True
        Me.Cmb_K_AbstRow.Items.AddRange(New Object() {"行頭が", "行末が", "行中に", "全ての行の"})
        Me.Cmb_K_AbstRow.Location = New System.Drawing.Point(10, 18)
        Me.Cmb_K_AbstRow.Name = "Cmb_K_AbstRow"
        Me.Cmb_K_AbstRow.Size = New System.Drawing.Size(109, 20)
        Me.Cmb_K_AbstRow.TabIndex = 0
        '
        'TP_Gusu
        '
        Me.TP_Gusu.Controls.Add(Me.GB_G_AddString)
        Me.TP_Gusu.Controls.Add(Me.GB_G_UseString)
        Me.TP_Gusu.Controls.Add(Me.Btn_G_AddDeleteString)
        Me.TP_Gusu.Controls.Add(Me.CB_G_AddDeleteString)
        Me.TP_Gusu.Controls.Add(Me.GB_G_Pickup)
        Me.TP_Gusu.Location = New System.Drawing.Point(4, 21)
        Me.TP_Gusu.Name = "TP_Gusu"
        Me.TP_Gusu.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Gusu.Size = New System.Drawing.Size(425, 353)
        Me.TP_Gusu.TabIndex = 1
        Me.TP_Gusu.Text = "偶数ページ"
        Me.TP_Gusu.UseVisualStyleBackColor = True
        '
        'GB_G_AddString
        '
        Me.GB_G_AddString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_G_AddString.Controls.Add(Me.TB_Preview_GUSU_Before)
        Me.GB_G_AddString.Controls.Add(Me.Btn_G_Preview)
        Me.GB_G_AddString.Controls.Add(Me.Lbl_G_PreviewH)
        Me.GB_G_AddString.Controls.Add(Me.Lbl_G_Preview)
        Me.GB_G_AddString.Controls.Add(Me.TB_Preview_GUSU_After)
        Me.GB_G_AddString.Controls.Add(Me.TB_G_BetweenHashira)
        Me.GB_G_AddString.Controls.Add(Me.Lbl_G_BetweenHashira)
        Me.GB_G_AddString.Controls.Add(Me.Lbl_G_HasiraMoji)
        Me.GB_G_AddString.Controls.Add(Me.TB_G_AddAfter)
        Me.GB_G_AddString.Controls.Add(Me.TB_G_AddBefore)
        Me.GB_G_AddString.Location = New System.Drawing.Point(13, 232)
        Me.GB_G_AddString.Name = "GB_G_AddString"
        Me.GB_G_AddString.Size = New System.Drawing.Size(399, 115)
        Me.GB_G_AddString.TabIndex = 2
        Me.GB_G_AddString.TabStop = False
        Me.GB_G_AddString.Text = "柱文字の前後に入れる文字列"
        '
        'TB_Preview_GUSU_Before
        '
        Me.TB_Preview_GUSU_Before.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Preview_GUSU_Before.Location = New System.Drawing.Point(10, 90)
        Me.TB_Preview_GUSU_Before.Name = "TB_Preview_GUSU_Before"
        Me.TB_Preview_GUSU_Before.ReadOnly = True
        Me.TB_Preview_GUSU_Before.Size = New System.Drawing.Size(378, 19)
        Me.TB_Preview_GUSU_Before.TabIndex = 7
        '
        'Lbl_G_PreviewH
        '
        Me.Lbl_G_PreviewH.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_G_PreviewH.AutoSize = True
        Me.Lbl_G_PreviewH.Location = New System.Drawing.Point(173, 93)
        Me.Lbl_G_PreviewH.Name = "Lbl_G_PreviewH"
        Me.Lbl_G_PreviewH.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_G_PreviewH.TabIndex = 8
        Me.Lbl_G_PreviewH.Text = "<柱文字>"
        Me.Lbl_G_PreviewH.Visible = False
        '
        'Lbl_G_Preview
        '
        Me.Lbl_G_Preview.AutoSize = True
        Me.Lbl_G_Preview.Location = New System.Drawing.Point(8, 72)
        Me.Lbl_G_Preview.Name = "Lbl_G_Preview"
        Me.Lbl_G_Preview.Size = New System.Drawing.Size(225, 12)
        Me.Lbl_G_Preview.TabIndex = 5
        Me.Lbl_G_Preview.Text = "付加文字列のプレビュー（付加情報設定含む）"
        '
        'TB_Preview_GUSU_After
        '
        Me.TB_Preview_GUSU_After.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Preview_GUSU_After.Location = New System.Drawing.Point(254, 90)
        Me.TB_Preview_GUSU_After.Name = "TB_Preview_GUSU_After"
        Me.TB_Preview_GUSU_After.ReadOnly = True
        Me.TB_Preview_GUSU_After.Size = New System.Drawing.Size(135, 19)
        Me.TB_Preview_GUSU_After.TabIndex = 9
        Me.TB_Preview_GUSU_After.Visible = False
        '
        'TB_G_BetweenHashira
        '
        Me.TB_G_BetweenHashira.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_G_BetweenHashira.Location = New System.Drawing.Point(185, 42)
        Me.TB_G_BetweenHashira.Name = "TB_G_BetweenHashira"
        Me.TB_G_BetweenHashira.Size = New System.Drawing.Size(204, 19)
        Me.TB_G_BetweenHashira.TabIndex = 4
        '
        'Lbl_G_BetweenHashira
        '
        Me.Lbl_G_BetweenHashira.AutoSize = True
        Me.Lbl_G_BetweenHashira.Location = New System.Drawing.Point(8, 45)
        Me.Lbl_G_BetweenHashira.Name = "Lbl_G_BetweenHashira"
        Me.Lbl_G_BetweenHashira.Size = New System.Drawing.Size(172, 12)
        Me.Lbl_G_BetweenHashira.TabIndex = 3
        Me.Lbl_G_BetweenHashira.Text = "柱文字と柱文字の間に入れる文字"
        '
        'Lbl_G_HasiraMoji
        '
        Me.Lbl_G_HasiraMoji.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_G_HasiraMoji.AutoSize = True
        Me.Lbl_G_HasiraMoji.Location = New System.Drawing.Point(173, 21)
        Me.Lbl_G_HasiraMoji.Name = "Lbl_G_HasiraMoji"
        Me.Lbl_G_HasiraMoji.Size = New System.Drawing.Size(53, 12)
        Me.Lbl_G_HasiraMoji.TabIndex = 1
        Me.Lbl_G_HasiraMoji.Text = "【柱文字】"
        '
        'TB_G_AddAfter
        '
        Me.TB_G_AddAfter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_G_AddAfter.Location = New System.Drawing.Point(254, 18)
        Me.TB_G_AddAfter.Name = "TB_G_AddAfter"
        Me.TB_G_AddAfter.Size = New System.Drawing.Size(135, 19)
        Me.TB_G_AddAfter.TabIndex = 2
        '
        'TB_G_AddBefore
        '
        Me.TB_G_AddBefore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_G_AddBefore.Location = New System.Drawing.Point(10, 18)
        Me.TB_G_AddBefore.Name = "TB_G_AddBefore"
        Me.TB_G_AddBefore.Size = New System.Drawing.Size(135, 19)
        Me.TB_G_AddBefore.TabIndex = 0
        '
        'GB_G_UseString
        '
        Me.GB_G_UseString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_G_UseString.Controls.Add(Me.Btn_G_UseHashira)
        Me.GB_G_UseString.Controls.Add(Me.CB_G_UseHashira)
        Me.GB_G_UseString.Controls.Add(Me.CB_G_AbstSE)
        Me.GB_G_UseString.Controls.Add(Me.CB_G_AbstAll)
        Me.GB_G_UseString.Controls.Add(Me.RBtn_G_AbstE)
        Me.GB_G_UseString.Controls.Add(Me.RBtn_G_AbstS)
        Me.GB_G_UseString.Controls.Add(Me.RBtn_G_AbstSE)
        Me.GB_G_UseString.Controls.Add(Me.RBtn_G_AbstAll)
        Me.GB_G_UseString.Location = New System.Drawing.Point(13, 118)
        Me.GB_G_UseString.Name = "GB_G_UseString"
        Me.GB_G_UseString.Size = New System.Drawing.Size(399, 108)
        Me.GB_G_UseString.TabIndex = 1
        Me.GB_G_UseString.TabStop = False
        Me.GB_G_UseString.Text = "使用する柱文字"
        '
        'Btn_G_UseHashira
        '
        Me.Btn_G_UseHashira.Enabled = False
        Me.Btn_G_UseHashira.Location = New System.Drawing.Point(223, 81)
        Me.Btn_G_UseHashira.Name = "Btn_G_UseHashira"
        Me.Btn_G_UseHashira.Size = New System.Drawing.Size(60, 21)
        Me.Btn_G_UseHashira.TabIndex = 7
        Me.Btn_G_UseHashira.Text = "設定"
        Me.Btn_G_UseHashira.UseVisualStyleBackColor = True
        '
        'CB_G_UseHashira
        '
        Me.CB_G_UseHashira.AutoSize = True
        Me.CB_G_UseHashira.Location = New System.Drawing.Point(10, 84)
        Me.CB_G_UseHashira.Name = "CB_G_UseHashira"
        Me.CB_G_UseHashira.Size = New System.Drawing.Size(209, 16)
        Me.CB_G_UseHashira.TabIndex = 6
        Me.CB_G_UseHashira.Text = "頁内で抽出した柱文字のみを使用する"
        Me.CB_G_UseHashira.UseVisualStyleBackColor = True
        '
        'CB_G_AbstSE
        '
        Me.CB_G_AbstSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_G_AbstSE.AutoSize = True
        Me.CB_G_AbstSE.Enabled = False
        Me.CB_G_AbstSE.Location = New System.Drawing.Point(229, 36)
        Me.CB_G_AbstSE.Name = "CB_G_AbstSE"
        Me.CB_G_AbstSE.Size = New System.Drawing.Size(125, 16)
        Me.CB_G_AbstSE.TabIndex = 3
        Me.CB_G_AbstSE.Text = "抽出順と逆順に表示"
        Me.CB_G_AbstSE.UseVisualStyleBackColor = True
        '
        'CB_G_AbstAll
        '
        Me.CB_G_AbstAll.AutoSize = True
        Me.CB_G_AbstAll.Location = New System.Drawing.Point(31, 36)
        Me.CB_G_AbstAll.Name = "CB_G_AbstAll"
        Me.CB_G_AbstAll.Size = New System.Drawing.Size(125, 16)
        Me.CB_G_AbstAll.TabIndex = 1
        Me.CB_G_AbstAll.Text = "抽出順と逆順に表示"
        Me.CB_G_AbstAll.UseVisualStyleBackColor = True
        '
        'RBtn_G_AbstE
        '
        Me.RBtn_G_AbstE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBtn_G_AbstE.AutoSize = True
        Me.RBtn_G_AbstE.Location = New System.Drawing.Point(208, 59)
        Me.RBtn_G_AbstE.Name = "RBtn_G_AbstE"
        Me.RBtn_G_AbstE.Size = New System.Drawing.Size(139, 16)
        Me.RBtn_G_AbstE.TabIndex = 5
        Me.RBtn_G_AbstE.Text = "最後に抽出した柱（１つ）"
        Me.RBtn_G_AbstE.UseVisualStyleBackColor = True
        '
        'RBtn_G_AbstS
        '
        Me.RBtn_G_AbstS.AutoSize = True
        Me.RBtn_G_AbstS.Location = New System.Drawing.Point(10, 59)
        Me.RBtn_G_AbstS.Name = "RBtn_G_AbstS"
        Me.RBtn_G_AbstS.Size = New System.Drawing.Size(139, 16)
        Me.RBtn_G_AbstS.TabIndex = 4
        Me.RBtn_G_AbstS.Text = "最初に抽出した柱（１つ）"
        Me.RBtn_G_AbstS.UseVisualStyleBackColor = True
        '
        'RBtn_G_AbstSE
        '
        Me.RBtn_G_AbstSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RBtn_G_AbstSE.AutoSize = True
        Me.RBtn_G_AbstSE.Location = New System.Drawing.Point(208, 18)
        Me.RBtn_G_AbstSE.Name = "RBtn_G_AbstSE"
        Me.RBtn_G_AbstSE.Size = New System.Drawing.Size(171, 16)
        Me.RBtn_G_AbstSE.TabIndex = 2
        Me.RBtn_G_AbstSE.Text = "最初と最後に抽出した柱（２つ）"
        Me.RBtn_G_AbstSE.UseVisualStyleBackColor = True
        '
        'RBtn_G_AbstAll
        '
        Me.RBtn_G_AbstAll.AutoSize = True
        Me.RBtn_G_AbstAll.Checked = True
        Me.RBtn_G_AbstAll.Location = New System.Drawing.Point(10, 18)
        Me.RBtn_G_AbstAll.Name = "RBtn_G_AbstAll"
        Me.RBtn_G_AbstAll.Size = New System.Drawing.Size(156, 16)
        Me.RBtn_G_AbstAll.TabIndex = 0
        Me.RBtn_G_AbstAll.TabStop = True
        Me.RBtn_G_AbstAll.Text = "抽出した全ての柱（抽出順）"
        Me.RBtn_G_AbstAll.UseVisualStyleBackColor = True
        '
        'Btn_G_AddDeleteString
        '
        Me.Btn_G_AddDeleteString.Enabled = False
        Me.Btn_G_AddDeleteString.Location = New System.Drawing.Point(342, 364)
        Me.Btn_G_AddDeleteString.Name = "Btn_G_AddDeleteString"
        Me.Btn_G_AddDeleteString.Size = New System.Drawing.Size(60, 21)
        Me.Btn_G_AddDeleteString.TabIndex = 8
        Me.Btn_G_AddDeleteString.Text = "設定"
        Me.Btn_G_AddDeleteString.UseVisualStyleBackColor = True
        Me.Btn_G_AddDeleteString.Visible = False
        '
        'CB_G_AddDeleteString
        '
        Me.CB_G_AddDeleteString.AutoSize = True
        Me.CB_G_AddDeleteString.Location = New System.Drawing.Point(185, 367)
        Me.CB_G_AddDeleteString.Name = "CB_G_AddDeleteString"
        Me.CB_G_AddDeleteString.Size = New System.Drawing.Size(151, 16)
        Me.CB_G_AddDeleteString.TabIndex = 7
        Me.CB_G_AddDeleteString.Text = "自動処理マークを付加する"
        Me.CB_G_AddDeleteString.UseVisualStyleBackColor = True
        Me.CB_G_AddDeleteString.Visible = False
        '
        'GB_G_Pickup
        '
        Me.GB_G_Pickup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_G_Pickup.Controls.Add(Me.Lbl_G_Pickup_Cyui)
        Me.GB_G_Pickup.Controls.Add(Me.Lbl_G_Pickup_Moji)
        Me.GB_G_Pickup.Controls.Add(Me.TB_G_Count)
        Me.GB_G_Pickup.Controls.Add(Me.Cmb_G_Range)
        Me.GB_G_Pickup.Controls.Add(Me.Lbl_G_Pickup_Aida)
        Me.GB_G_Pickup.Controls.Add(Me.Lbl_G_Pickup_To)
        Me.GB_G_Pickup.Controls.Add(Me.TB_G_After)
        Me.GB_G_Pickup.Controls.Add(Me.TB_G_Before)
        Me.GB_G_Pickup.Controls.Add(Me.Lbl_G_AbstRow)
        Me.GB_G_Pickup.Controls.Add(Me.TB_G_Condition)
        Me.GB_G_Pickup.Controls.Add(Me.Cmb_G_AbstRow)
        Me.GB_G_Pickup.Location = New System.Drawing.Point(13, 12)
        Me.GB_G_Pickup.Name = "GB_G_Pickup"
        Me.GB_G_Pickup.Size = New System.Drawing.Size(399, 100)
        Me.GB_G_Pickup.TabIndex = 0
        Me.GB_G_Pickup.TabStop = False
        Me.GB_G_Pickup.Text = "柱として抽出する文字(柱文字)"
        '
        'Lbl_G_Pickup_Cyui
        '
        Me.Lbl_G_Pickup_Cyui.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_G_Pickup_Cyui.ForeColor = System.Drawing.Color.Red
        Me.Lbl_G_Pickup_Cyui.Location = New System.Drawing.Point(191, 66)
        Me.Lbl_G_Pickup_Cyui.Name = "Lbl_G_Pickup_Cyui"
        Me.Lbl_G_Pickup_Cyui.Size = New System.Drawing.Size(197, 28)
        Me.Lbl_G_Pickup_Cyui.TabIndex = 10
        Me.Lbl_G_Pickup_Cyui.Text = "※上記、入力項目には、ページ情報タグ以外の文字列を入力してください。"
        Me.Lbl_G_Pickup_Cyui.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_G_Pickup_Moji
        '
        Me.Lbl_G_Pickup_Moji.AutoSize = True
        Me.Lbl_G_Pickup_Moji.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_G_Pickup_Moji.Location = New System.Drawing.Point(150, 72)
        Me.Lbl_G_Pickup_Moji.Name = "Lbl_G_Pickup_Moji"
        Me.Lbl_G_Pickup_Moji.Size = New System.Drawing.Size(29, 12)
        Me.Lbl_G_Pickup_Moji.TabIndex = 9
        Me.Lbl_G_Pickup_Moji.Text = "文字"
        '
        'TB_G_Count
        '
        Me.TB_G_Count.Enabled = False
        Me.TB_G_Count.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TB_G_Count.Location = New System.Drawing.Point(109, 69)
        Me.TB_G_Count.Name = "TB_G_Count"
        Me.TB_G_Count.Size = New System.Drawing.Size(35, 19)
        Me.TB_G_Count.TabIndex = 8
        '
        'Cmb_G_Range
        '
        Me.Cmb_G_Range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_G_Range.FormattingEnabled = True
        Me.Cmb_G_Range.Items.AddRange(New Object() {"全ての", "先頭から", "末尾から"})
        Me.Cmb_G_Range.Location = New System.Drawing.Point(10, 69)
        Me.Cmb_G_Range.Name = "Cmb_G_Range"
        Me.Cmb_G_Range.Size = New System.Drawing.Size(92, 20)
        Me.Cmb_G_Range.TabIndex = 7
        '
        'Lbl_G_Pickup_Aida
        '
        Me.Lbl_G_Pickup_Aida.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_G_Pickup_Aida.AutoSize = True
        Me.Lbl_G_Pickup_Aida.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_G_Pickup_Aida.Location = New System.Drawing.Point(356, 47)
        Me.Lbl_G_Pickup_Aida.Name = "Lbl_G_Pickup_Aida"
        Me.Lbl_G_Pickup_Aida.Size = New System.Drawing.Size(37, 12)
        Me.Lbl_G_Pickup_Aida.TabIndex = 6
        Me.Lbl_G_Pickup_Aida.Text = "の間の"
        '
        'Lbl_G_Pickup_To
        '
        Me.Lbl_G_Pickup_To.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lbl_G_Pickup_To.AutoSize = True
        Me.Lbl_G_Pickup_To.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_G_Pickup_To.Location = New System.Drawing.Point(176, 47)
        Me.Lbl_G_Pickup_To.Name = "Lbl_G_Pickup_To"
        Me.Lbl_G_Pickup_To.Size = New System.Drawing.Size(13, 12)
        Me.Lbl_G_Pickup_To.TabIndex = 5
        Me.Lbl_G_Pickup_To.Text = "と"
        '
        'Lbl_G_AbstRow
        '
        Me.Lbl_G_AbstRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_G_AbstRow.AutoSize = True
        Me.Lbl_G_AbstRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_G_AbstRow.Location = New System.Drawing.Point(299, 21)
        Me.Lbl_G_AbstRow.Name = "Lbl_G_AbstRow"
        Me.Lbl_G_AbstRow.Size = New System.Drawing.Size(67, 12)
        Me.Lbl_G_AbstRow.TabIndex = 2
        Me.Lbl_G_AbstRow.Text = "で始まる行の"
        '
        'TB_G_Condition
        '
        Me.TB_G_Condition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_G_Condition.Location = New System.Drawing.Point(124, 18)
        Me.TB_G_Condition.Name = "TB_G_Condition"
        Me.TB_G_Condition.Size = New System.Drawing.Size(171, 19)
        Me.TB_G_Condition.TabIndex = 1
        '
        'Cmb_G_AbstRow
        '
        Me.Cmb_G_AbstRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_G_AbstRow.FormattingEnabled = True
        Me.Cmb_G_AbstRow.Items.AddRange(New Object() {"行頭が", "行末が", "行中に", "全ての行の"})
        Me.Cmb_G_AbstRow.Location = New System.Drawing.Point(10, 18)
        Me.Cmb_G_AbstRow.Name = "Cmb_G_AbstRow"
        Me.Cmb_G_AbstRow.Size = New System.Drawing.Size(109, 20)
        Me.Cmb_G_AbstRow.TabIndex = 0
        '
        'CB_UseTable
        '
        Me.CB_UseTable.AutoSize = True
        Me.CB_UseTable.Location = New System.Drawing.Point(16, 624)
        Me.CB_UseTable.Name = "CB_UseTable"
        Me.CB_UseTable.Size = New System.Drawing.Size(172, 16)
        Me.CB_UseTable.TabIndex = 15
        Me.CB_UseTable.Text = "変換テーブルファイルを使用する"
        Me.CB_UseTable.UseVisualStyleBackColor = True
        '
        'CB_SameSetteiPage
        '
        Me.CB_SameSetteiPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_SameSetteiPage.AutoSize = True
        Me.CB_SameSetteiPage.Location = New System.Drawing.Point(219, 236)
        Me.CB_SameSetteiPage.Name = "CB_SameSetteiPage"
        Me.CB_SameSetteiPage.Size = New System.Drawing.Size(222, 16)
        Me.CB_SameSetteiPage.TabIndex = 14
        Me.CB_SameSetteiPage.Text = "偶数ページを奇数ページと同じ設定にする"
        Me.CB_SameSetteiPage.UseVisualStyleBackColor = True
        '
        'CB_DelPageInfo
        '
        Me.CB_DelPageInfo.AutoSize = True
        Me.CB_DelPageInfo.Checked = True
        Me.CB_DelPageInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_DelPageInfo.Location = New System.Drawing.Point(96, 101)
        Me.CB_DelPageInfo.Name = "CB_DelPageInfo"
        Me.CB_DelPageInfo.Size = New System.Drawing.Size(130, 16)
        Me.CB_DelPageInfo.TabIndex = 8
        Me.CB_DelPageInfo.Text = "ページ情報を削除する"
        Me.CB_DelPageInfo.UseVisualStyleBackColor = True
        '
        'TB_OutFile
        '
        Me.TB_OutFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_OutFile.Location = New System.Drawing.Point(14, 117)
        Me.TB_OutFile.Name = "TB_OutFile"
        Me.TB_OutFile.Size = New System.Drawing.Size(382, 19)
        Me.TB_OutFile.TabIndex = 9
        '
        'TB_InFile
        '
        Me.TB_InFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_InFile.Location = New System.Drawing.Point(14, 77)
        Me.TB_InFile.Name = "TB_InFile"
        Me.TB_InFile.Size = New System.Drawing.Size(382, 19)
        Me.TB_InFile.TabIndex = 5
        '
        'Btn_Table
        '
        Me.Btn_Table.Enabled = False
        Me.Btn_Table.Location = New System.Drawing.Point(198, 620)
        Me.Btn_Table.Name = "Btn_Table"
        Me.Btn_Table.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Table.TabIndex = 16
        Me.Btn_Table.Text = "設定"
        Me.Btn_Table.UseVisualStyleBackColor = True
        '
        'frmMain3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 654)
        Me.Controls.Add(Me.CB_UseTable)
        Me.Controls.Add(Me.Btn_Table)
        Me.Controls.Add(Me.CB_SameSetteiPage)
        Me.Controls.Add(Me.TabC_Settei)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.CB_DelPageInfo)
        Me.Controls.Add(Me.GB_Insert)
        Me.Controls.Add(Me.Btn_OutFile)
        Me.Controls.Add(Me.TB_OutFile)
        Me.Controls.Add(Me.Lbl_OutFile)
        Me.Controls.Add(Me.Btn_InFile)
        Me.Controls.Add(Me.TB_InFile)
        Me.Controls.Add(Me.Lbl_InFile)
        Me.Controls.Add(Me.GB_PickUpTaisyo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2000, 688)
        Me.MinimumSize = New System.Drawing.Size(468, 688)
        Me.Name = "frmMain3"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "柱抽出ユーティリティ - [新規.hsr]"
        Me.GB_PickUpTaisyo.ResumeLayout(False)
        Me.GB_PickUpTaisyo.PerformLayout()
        Me.GB_Insert.ResumeLayout(False)
        Me.GB_Insert.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabC_Settei.ResumeLayout(False)
        Me.TP_Kisu.ResumeLayout(False)
        Me.GB_K_AddString.ResumeLayout(False)
        Me.GB_K_AddString.PerformLayout()
        Me.GB_K_UseString.ResumeLayout(False)
        Me.GB_K_UseString.PerformLayout()
        Me.GB_K_Pickup.ResumeLayout(False)
        Me.GB_K_Pickup.PerformLayout()
        Me.TP_Gusu.ResumeLayout(False)
        Me.TP_Gusu.PerformLayout()
        Me.GB_G_AddString.ResumeLayout(False)
        Me.GB_G_AddString.PerformLayout()
        Me.GB_G_UseString.ResumeLayout(False)
        Me.GB_G_UseString.PerformLayout()
        Me.GB_G_Pickup.ResumeLayout(False)
        Me.GB_G_Pickup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
