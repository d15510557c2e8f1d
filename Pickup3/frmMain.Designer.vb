Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UsedFile1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsedFile2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsedFile3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsedFile4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsedFile5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuiteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserGuideMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.VersionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.DoToolStrip = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Btn_EntryTable = New System.Windows.Forms.Button()
        Me.Text_EntryTable = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_Entry = New System.Windows.Forms.Button()
        Me.Text_Entry = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Check_Entry = New System.Windows.Forms.CheckBox()
        Me.Check_SameHashi = New System.Windows.Forms.CheckBox()
        Me.Text_String = New System.Windows.Forms.TextBox()
        Me.RadioBtn_String = New System.Windows.Forms.RadioButton()
        Me.RadioBtn_Space = New System.Windows.Forms.RadioButton()
        Me.RadioBtn_Same = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Btn_Same = New System.Windows.Forms.Button()
        Me.Text_Same = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Check_Same = New System.Windows.Forms.CheckBox()
        Me.Check_PageInfo = New System.Windows.Forms.CheckBox()
        Me.Btn_Title = New System.Windows.Forms.Button()
        Me.Text_Title = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Check_Title = New System.Windows.Forms.CheckBox()
        Me.Btn_Contents = New System.Windows.Forms.Button()
        Me.Text_Contents = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Check_Contents = New System.Windows.Forms.CheckBox()
        Me.Btn_Index = New System.Windows.Forms.Button()
        Me.Text_Index = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_PickInFile = New System.Windows.Forms.Button()
        Me.Text_PickInFile = New System.Windows.Forms.TextBox()
        Me.Check_Index = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Check_BeforeLine = New System.Windows.Forms.CheckBox()
        Me.Btn_ReOutFile = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_ReInFile = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Text_ReOutFile = New System.Windows.Forms.TextBox()
        Me.Text_ReInFile = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Butn = New System.Windows.Forms.Button()
        Me.Text_KomaKanri = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.RadioBtn_Comment = New System.Windows.Forms.RadioButton()
        Me.RadioBtn_DelLine = New System.Windows.Forms.RadioButton()
        Me.Btn_KomaOutFile = New System.Windows.Forms.Button()
        Me.Text_KomaOutFile = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Btn_KomaInFile = New System.Windows.Forms.Button()
        Me.Text_KomaInFile = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.HelpMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(457, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenu, Me.OpenMenu, Me.ToolStripSeparator1, Me.DoMenu, Me.ToolStripSeparator2, Me.SaveMenu, Me.SaveAsMenu, Me.ToolStripSeparator3, Me.UsedFile1, Me.UsedFile2, Me.UsedFile3, Me.UsedFile4, Me.UsedFile5, Me.ToolStripSeparator4, Me.QuiteMenu})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(66, 20)
        Me.FileMenu.Text = "ファイル(&F)"
        '
        'NewMenu
        '
        Me.NewMenu.Image = CType(resources.GetObject("NewMenu.Image"), System.Drawing.Image)
        Me.NewMenu.Name = "NewMenu"
        Me.NewMenu.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N
        Me.NewMenu.Size = New System.Drawing.Size(247, 22)
        Me.NewMenu.Text = "新規作成(&N)..."
        '
        'OpenMenu
        '
        Me.OpenMenu.Image = CType(resources.GetObject("OpenMenu.Image"), System.Drawing.Image)
        Me.OpenMenu.Name = "OpenMenu"
        Me.OpenMenu.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O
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
        Me.SaveMenu.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'UsedFile1
        '
        Me.UsedFile1.Name = "UsedFile1"
        Me.UsedFile1.Size = New System.Drawing.Size(247, 22)
        Me.UsedFile1.Text = My.MySettings.Default.UseFile1
        Me.UsedFile1.Visible = False
        '
        'UsedFile2
        '
        Me.UsedFile2.Name = "UsedFile2"
        Me.UsedFile2.Size = New System.Drawing.Size(247, 22)
        Me.UsedFile2.Text = My.MySettings.Default.UseFile2
        Me.UsedFile2.Visible = False
        '
        'UsedFile3
        '
        Me.UsedFile3.Name = "UsedFile3"
        Me.UsedFile3.Size = New System.Drawing.Size(247, 22)
        Me.UsedFile3.Text = My.MySettings.Default.UseFile3
        Me.UsedFile3.Visible = False
        '
        'UsedFile4
        '
        Me.UsedFile4.Name = "UsedFile4"
        Me.UsedFile4.Size = New System.Drawing.Size(247, 22)
        Me.UsedFile4.Text = My.MySettings.Default.UseFile4
        Me.UsedFile4.Visible = False
        '
        'UsedFile5
        '
        Me.UsedFile5.Name = "UsedFile5"
        Me.UsedFile5.Size = New System.Drawing.Size(247, 22)
        Me.UsedFile5.Text = My.MySettings.Default.UseFile5
        Me.UsedFile5.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(244, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'QuiteMenu
        '
        Me.QuiteMenu.Name = "QuiteMenu"
        Me.QuiteMenu.Size = New System.Drawing.Size(247, 22)
        Me.QuiteMenu.Text = "終了(&X)"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGuideMenu, Me.ToolStripSeparator5, Me.VersionMenu})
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(185, 6)
        '
        'VersionMenu
        '
        Me.VersionMenu.Name = "VersionMenu"
        Me.VersionMenu.Size = New System.Drawing.Size(188, 22)
        Me.VersionMenu.Text = "バージョン情報(&A)..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStrip, Me.OpenToolStrip, Me.SaveToolStrip, Me.DoToolStrip})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(457, 25)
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
        Me.SaveToolStrip.ToolTipText = "上書き保存"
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
        'TabControl
        '
        Me.TabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl.ItemSize = New System.Drawing.Size(60, 17)
        Me.TabControl.Location = New System.Drawing.Point(12, 52)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Padding = New System.Drawing.Point(41, 3)
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(433, 405)
        Me.TabControl.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Btn_EntryTable)
        Me.TabPage1.Controls.Add(Me.Text_EntryTable)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Btn_Entry)
        Me.TabPage1.Controls.Add(Me.Text_Entry)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Check_Entry)
        Me.TabPage1.Controls.Add(Me.Check_SameHashi)
        Me.TabPage1.Controls.Add(Me.Text_String)
        Me.TabPage1.Controls.Add(Me.RadioBtn_String)
        Me.TabPage1.Controls.Add(Me.RadioBtn_Space)
        Me.TabPage1.Controls.Add(Me.RadioBtn_Same)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Btn_Same)
        Me.TabPage1.Controls.Add(Me.Text_Same)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Check_Same)
        Me.TabPage1.Controls.Add(Me.Check_PageInfo)
        Me.TabPage1.Controls.Add(Me.Btn_Title)
        Me.TabPage1.Controls.Add(Me.Text_Title)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Check_Title)
        Me.TabPage1.Controls.Add(Me.Btn_Contents)
        Me.TabPage1.Controls.Add(Me.Text_Contents)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Check_Contents)
        Me.TabPage1.Controls.Add(Me.Btn_Index)
        Me.TabPage1.Controls.Add(Me.Text_Index)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Btn_PickInFile)
        Me.TabPage1.Controls.Add(Me.Text_PickInFile)
        Me.TabPage1.Controls.Add(Me.Check_Index)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(425, 380)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "抽出処理"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Btn_EntryTable
        '
        Me.Btn_EntryTable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_EntryTable.Location = New System.Drawing.Point(374, 346)
        Me.Btn_EntryTable.Name = "Btn_EntryTable"
        Me.Btn_EntryTable.Size = New System.Drawing.Size(45, 23)
        Me.Btn_EntryTable.TabIndex = 33
        Me.Btn_EntryTable.Text = "参照"
        Me.Btn_EntryTable.UseVisualStyleBackColor = True
        '
        'Text_EntryTable
        '
        Me.Text_EntryTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_EntryTable.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TEntryTable", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_EntryTable.Location = New System.Drawing.Point(24, 348)
        Me.Text_EntryTable.Name = "Text_EntryTable"
        Me.Text_EntryTable.Size = New System.Drawing.Size(344, 19)
        Me.Text_EntryTable.TabIndex = 32
        Me.Text_EntryTable.Text = My.MySettings.Default.TEntryTable
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(22, 333)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 12)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "見出テーブルファイル"
        '
        'Btn_Entry
        '
        Me.Btn_Entry.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Entry.Location = New System.Drawing.Point(374, 309)
        Me.Btn_Entry.Name = "Btn_Entry"
        Me.Btn_Entry.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Entry.TabIndex = 29
        Me.Btn_Entry.Text = "参照"
        Me.Btn_Entry.UseVisualStyleBackColor = True
        '
        'Text_Entry
        '
        Me.Text_Entry.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Entry.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TEntry", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Entry.Location = New System.Drawing.Point(24, 311)
        Me.Text_Entry.Name = "Text_Entry"
        Me.Text_Entry.Size = New System.Drawing.Size(344, 19)
        Me.Text_Entry.TabIndex = 28
        Me.Text_Entry.Text = My.MySettings.Default.TEntry
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(84, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(203, 12)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "特別なタグが入っている必要はありません。"
        '
        'Check_Entry
        '
        Me.Check_Entry.AutoSize = True
        Me.Check_Entry.Checked = My.MySettings.Default.CEntry
        Me.Check_Entry.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Entry.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CEntry", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_Entry.ForeColor = System.Drawing.Color.Navy
        Me.Check_Entry.Location = New System.Drawing.Point(6, 295)
        Me.Check_Entry.Name = "Check_Entry"
        Me.Check_Entry.Size = New System.Drawing.Size(72, 16)
        Me.Check_Entry.TabIndex = 26
        Me.Check_Entry.Text = "見出抽出"
        Me.Check_Entry.UseVisualStyleBackColor = True
        '
        'Check_SameHashi
        '
        Me.Check_SameHashi.AutoSize = True
        Me.Check_SameHashi.Checked = My.MySettings.Default.CSameHashi
        Me.Check_SameHashi.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CSameHashi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_SameHashi.ForeColor = System.Drawing.Color.Navy
        Me.Check_SameHashi.Location = New System.Drawing.Point(24, 273)
        Me.Check_SameHashi.Name = "Check_SameHashi"
        Me.Check_SameHashi.Size = New System.Drawing.Size(302, 16)
        Me.Check_SameHashi.TabIndex = 25
        Me.Check_SameHashi.Text = "柱処理後のテキストを入力ファイルとする（ページ情報必要）"
        Me.Check_SameHashi.UseVisualStyleBackColor = True
        '
        'Text_String
        '
        Me.Text_String.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_String.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TString", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_String.Enabled = False
        Me.Text_String.Location = New System.Drawing.Point(285, 250)
        Me.Text_String.Name = "Text_String"
        Me.Text_String.Size = New System.Drawing.Size(83, 19)
        Me.Text_String.TabIndex = 24
        Me.Text_String.Text = My.MySettings.Default.TString
        '
        'RadioBtn_String
        '
        Me.RadioBtn_String.AutoSize = True
        Me.RadioBtn_String.Checked = My.MySettings.Default.RString
        Me.RadioBtn_String.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RString", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RadioBtn_String.ForeColor = System.Drawing.Color.Navy
        Me.RadioBtn_String.Location = New System.Drawing.Point(186, 251)
        Me.RadioBtn_String.Name = "RadioBtn_String"
        Me.RadioBtn_String.Size = New System.Drawing.Size(93, 16)
        Me.RadioBtn_String.TabIndex = 23
        Me.RadioBtn_String.Text = "任意の文字列"
        Me.RadioBtn_String.UseVisualStyleBackColor = True
        '
        'RadioBtn_Space
        '
        Me.RadioBtn_Space.AutoSize = True
        Me.RadioBtn_Space.Checked = My.MySettings.Default.RSpace
        Me.RadioBtn_Space.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RSpace", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RadioBtn_Space.ForeColor = System.Drawing.Color.Navy
        Me.RadioBtn_Space.Location = New System.Drawing.Point(63, 251)
        Me.RadioBtn_Space.Name = "RadioBtn_Space"
        Me.RadioBtn_Space.Size = New System.Drawing.Size(117, 16)
        Me.RadioBtn_Space.TabIndex = 22
        Me.RadioBtn_Space.Text = "全角スペース１文字"
        Me.RadioBtn_Space.UseVisualStyleBackColor = True
        '
        'RadioBtn_Same
        '
        Me.RadioBtn_Same.AutoSize = True
        Me.RadioBtn_Same.Checked = My.MySettings.Default.RSame
        Me.RadioBtn_Same.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RSame", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RadioBtn_Same.ForeColor = System.Drawing.Color.Navy
        Me.RadioBtn_Same.Location = New System.Drawing.Point(24, 251)
        Me.RadioBtn_Same.Name = "RadioBtn_Same"
        Me.RadioBtn_Same.Size = New System.Drawing.Size(35, 16)
        Me.RadioBtn_Same.TabIndex = 21
        Me.RadioBtn_Same.TabStop = True
        Me.RadioBtn_Same.Text = "〃"
        Me.RadioBtn_Same.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(22, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "同上の場合に使用するマーク　（空白不可）"
        '
        'Btn_Same
        '
        Me.Btn_Same.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Same.Location = New System.Drawing.Point(374, 212)
        Me.Btn_Same.Name = "Btn_Same"
        Me.Btn_Same.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Same.TabIndex = 19
        Me.Btn_Same.Text = "参照"
        Me.Btn_Same.UseVisualStyleBackColor = True
        '
        'Text_Same
        '
        Me.Text_Same.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Same.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TSame", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Same.Location = New System.Drawing.Point(24, 214)
        Me.Text_Same.Name = "Text_Same"
        Me.Text_Same.Size = New System.Drawing.Size(344, 19)
        Me.Text_Same.TabIndex = 18
        Me.Text_Same.Text = My.MySettings.Default.TSame
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(84, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(266, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "抽出タグ：<C SAMn>同上項目<C /SAMn>　（n:0～9）"
        '
        'Check_Same
        '
        Me.Check_Same.AutoSize = True
        Me.Check_Same.Checked = My.MySettings.Default.CSame
        Me.Check_Same.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Same.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CSame", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_Same.ForeColor = System.Drawing.Color.Navy
        Me.Check_Same.Location = New System.Drawing.Point(6, 198)
        Me.Check_Same.Name = "Check_Same"
        Me.Check_Same.Size = New System.Drawing.Size(72, 16)
        Me.Check_Same.TabIndex = 16
        Me.Check_Same.Text = "同上処理"
        Me.Check_Same.UseVisualStyleBackColor = True
        '
        'Check_PageInfo
        '
        Me.Check_PageInfo.AutoSize = True
        Me.Check_PageInfo.Checked = My.MySettings.Default.CPageInfo
        Me.Check_PageInfo.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CPageInfo", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_PageInfo.ForeColor = System.Drawing.Color.Navy
        Me.Check_PageInfo.Location = New System.Drawing.Point(24, 176)
        Me.Check_PageInfo.Name = "Check_PageInfo"
        Me.Check_PageInfo.Size = New System.Drawing.Size(281, 16)
        Me.Check_PageInfo.TabIndex = 15
        Me.Check_PageInfo.Text = "ページ情報（例：<C POSI　s=S1　p=1,1　b=1>）を残す"
        Me.Check_PageInfo.UseVisualStyleBackColor = True
        '
        'Btn_Title
        '
        Me.Btn_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Title.Location = New System.Drawing.Point(374, 149)
        Me.Btn_Title.Name = "Btn_Title"
        Me.Btn_Title.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Title.TabIndex = 14
        Me.Btn_Title.Text = "参照"
        Me.Btn_Title.UseVisualStyleBackColor = True
        '
        'Text_Title
        '
        Me.Text_Title.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Title.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Title.Location = New System.Drawing.Point(24, 151)
        Me.Text_Title.Name = "Text_Title"
        Me.Text_Title.Size = New System.Drawing.Size(344, 19)
        Me.Text_Title.TabIndex = 13
        Me.Text_Title.Text = My.MySettings.Default.TTitle
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(84, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(218, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "処理タグ：<C TTLn ""柱文字列"">　（n:1～8）"
        '
        'Check_Title
        '
        Me.Check_Title.AutoSize = True
        Me.Check_Title.Checked = My.MySettings.Default.CTitle
        Me.Check_Title.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Title.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CTitle", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_Title.ForeColor = System.Drawing.Color.Navy
        Me.Check_Title.Location = New System.Drawing.Point(6, 135)
        Me.Check_Title.Name = "Check_Title"
        Me.Check_Title.Size = New System.Drawing.Size(60, 16)
        Me.Check_Title.TabIndex = 11
        Me.Check_Title.Text = "柱処理"
        Me.Check_Title.UseVisualStyleBackColor = True
        '
        'Btn_Contents
        '
        Me.Btn_Contents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Contents.Location = New System.Drawing.Point(374, 110)
        Me.Btn_Contents.Name = "Btn_Contents"
        Me.Btn_Contents.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Contents.TabIndex = 10
        Me.Btn_Contents.Text = "参照"
        Me.Btn_Contents.UseVisualStyleBackColor = True
        '
        'Text_Contents
        '
        Me.Text_Contents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Contents.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TContents", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Contents.Location = New System.Drawing.Point(24, 112)
        Me.Text_Contents.Name = "Text_Contents"
        Me.Text_Contents.Size = New System.Drawing.Size(344, 19)
        Me.Text_Contents.TabIndex = 9
        Me.Text_Contents.Text = My.MySettings.Default.TContents
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(84, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(276, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "抽出タグ：<C CNTn>目次文字列<C /CNTn>　（n:0～9）"
        '
        'Check_Contents
        '
        Me.Check_Contents.AutoSize = True
        Me.Check_Contents.Checked = My.MySettings.Default.CContents
        Me.Check_Contents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Contents.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CContents", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_Contents.ForeColor = System.Drawing.Color.Navy
        Me.Check_Contents.Location = New System.Drawing.Point(6, 96)
        Me.Check_Contents.Name = "Check_Contents"
        Me.Check_Contents.Size = New System.Drawing.Size(72, 16)
        Me.Check_Contents.TabIndex = 7
        Me.Check_Contents.Text = "目次抽出"
        Me.Check_Contents.UseVisualStyleBackColor = True
        '
        'Btn_Index
        '
        Me.Btn_Index.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Index.Location = New System.Drawing.Point(374, 69)
        Me.Btn_Index.Name = "Btn_Index"
        Me.Btn_Index.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Index.TabIndex = 6
        Me.Btn_Index.Text = "参照"
        Me.Btn_Index.UseVisualStyleBackColor = True
        '
        'Text_Index
        '
        Me.Text_Index.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_Index.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TIndex", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_Index.Location = New System.Drawing.Point(24, 71)
        Me.Text_Index.Name = "Text_Index"
        Me.Text_Index.Size = New System.Drawing.Size(344, 19)
        Me.Text_Index.TabIndex = 5
        Me.Text_Index.Text = My.MySettings.Default.TIndex
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(84, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(305, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "抽出タグ：<C IDXn ""読み"">索引文字列<C /IDXn>　（n:0～9）"
        '
        'Btn_PickInFile
        '
        Me.Btn_PickInFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_PickInFile.Location = New System.Drawing.Point(374, 28)
        Me.Btn_PickInFile.Name = "Btn_PickInFile"
        Me.Btn_PickInFile.Size = New System.Drawing.Size(45, 23)
        Me.Btn_PickInFile.TabIndex = 3
        Me.Btn_PickInFile.Text = "参照"
        Me.Btn_PickInFile.UseVisualStyleBackColor = True
        '
        'Text_PickInFile
        '
        Me.Text_PickInFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_PickInFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TPickInFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_PickInFile.Location = New System.Drawing.Point(6, 30)
        Me.Text_PickInFile.Name = "Text_PickInFile"
        Me.Text_PickInFile.Size = New System.Drawing.Size(362, 19)
        Me.Text_PickInFile.TabIndex = 2
        Me.Text_PickInFile.Text = My.MySettings.Default.TPickInFile
        '
        'Check_Index
        '
        Me.Check_Index.AutoSize = True
        Me.Check_Index.Checked = My.MySettings.Default.CIndex
        Me.Check_Index.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_Index.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CIndex", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_Index.ForeColor = System.Drawing.Color.Navy
        Me.Check_Index.Location = New System.Drawing.Point(6, 55)
        Me.Check_Index.Name = "Check_Index"
        Me.Check_Index.Size = New System.Drawing.Size(72, 16)
        Me.Check_Index.TabIndex = 1
        Me.Check_Index.Text = "索引抽出"
        Me.Check_Index.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入力ファイル（MC-B2タグ付きテキスト）"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Check_BeforeLine)
        Me.TabPage2.Controls.Add(Me.Btn_ReOutFile)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Btn_ReInFile)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Text_ReOutFile)
        Me.TabPage2.Controls.Add(Me.Text_ReInFile)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(425, 380)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "索引の再加工"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Check_BeforeLine
        '
        Me.Check_BeforeLine.AutoSize = True
        Me.Check_BeforeLine.Checked = My.MySettings.Default.CBeforeLine
        Me.Check_BeforeLine.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CBeforeLine", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Check_BeforeLine.Location = New System.Drawing.Point(8, 119)
        Me.Check_BeforeLine.Name = "Check_BeforeLine"
        Me.Check_BeforeLine.Size = New System.Drawing.Size(278, 16)
        Me.Check_BeforeLine.TabIndex = 7
        Me.Check_BeforeLine.Text = "前行の項目が空欄の場合、同じとみなして処理を行う"
        Me.Check_BeforeLine.UseVisualStyleBackColor = True
        '
        'Btn_ReOutFile
        '
        Me.Btn_ReOutFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ReOutFile.Location = New System.Drawing.Point(372, 92)
        Me.Btn_ReOutFile.Name = "Btn_ReOutFile"
        Me.Btn_ReOutFile.Size = New System.Drawing.Size(47, 23)
        Me.Btn_ReOutFile.TabIndex = 6
        Me.Btn_ReOutFile.Text = "参照"
        Me.Btn_ReOutFile.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 79)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 12)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "出力ファイル"
        '
        'Btn_ReInFile
        '
        Me.Btn_ReInFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_ReInFile.Location = New System.Drawing.Point(372, 57)
        Me.Btn_ReInFile.Name = "Btn_ReInFile"
        Me.Btn_ReInFile.Size = New System.Drawing.Size(47, 23)
        Me.Btn_ReInFile.TabIndex = 3
        Me.Btn_ReInFile.Text = "参照"
        Me.Btn_ReInFile.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "入力ファイル"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(234, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "同じ項目が存在する場合、ノンブルをまとめます。"
        '
        'Text_ReOutFile
        '
        Me.Text_ReOutFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_ReOutFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TReOutFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_ReOutFile.Location = New System.Drawing.Point(8, 94)
        Me.Text_ReOutFile.Name = "Text_ReOutFile"
        Me.Text_ReOutFile.Size = New System.Drawing.Size(358, 19)
        Me.Text_ReOutFile.TabIndex = 5
        Me.Text_ReOutFile.Text = My.MySettings.Default.TReOutFile
        '
        'Text_ReInFile
        '
        Me.Text_ReInFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_ReInFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TReInFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_ReInFile.Location = New System.Drawing.Point(8, 59)
        Me.Text_ReInFile.Name = "Text_ReInFile"
        Me.Text_ReInFile.Size = New System.Drawing.Size(358, 19)
        Me.Text_ReInFile.TabIndex = 2
        Me.Text_ReInFile.Text = My.MySettings.Default.TReInFile
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Butn)
        Me.TabPage3.Controls.Add(Me.Text_KomaKanri)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.RadioBtn_Comment)
        Me.TabPage3.Controls.Add(Me.RadioBtn_DelLine)
        Me.TabPage3.Controls.Add(Me.Btn_KomaOutFile)
        Me.TabPage3.Controls.Add(Me.Text_KomaOutFile)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Btn_KomaInFile)
        Me.TabPage3.Controls.Add(Me.Text_KomaInFile)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(425, 380)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "こま合成処理"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(6, 228)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(399, 28)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "※MC-B2　Ver2.0以上で出力したMC-B2スタイル（*.sty）、MC-B2文書（*.mcd）、MC-B2テンプレート（*.mct）も指定可能。"
        '
        'Butn
        '
        Me.Butn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Butn.Location = New System.Drawing.Point(374, 204)
        Me.Butn.Name = "Butn"
        Me.Butn.Size = New System.Drawing.Size(45, 23)
        Me.Butn.TabIndex = 14
        Me.Butn.Text = "参照"
        Me.Butn.UseVisualStyleBackColor = True
        '
        'Text_KomaKanri
        '
        Me.Text_KomaKanri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_KomaKanri.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TKomaKanri", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_KomaKanri.Location = New System.Drawing.Point(8, 206)
        Me.Text_KomaKanri.Name = "Text_KomaKanri"
        Me.Text_KomaKanri.Size = New System.Drawing.Size(360, 19)
        Me.Text_KomaKanri.TabIndex = 13
        Me.Text_KomaKanri.Text = My.MySettings.Default.TKomaKanri
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(236, 12)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "こま名管理用ファイル（*.txt/*.sty/*.mcd/*.mct）"
        '
        'RadioBtn_Comment
        '
        Me.RadioBtn_Comment.AutoSize = True
        Me.RadioBtn_Comment.Checked = My.MySettings.Default.CComment
        Me.RadioBtn_Comment.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CComment", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RadioBtn_Comment.Location = New System.Drawing.Point(8, 162)
        Me.RadioBtn_Comment.Name = "RadioBtn_Comment"
        Me.RadioBtn_Comment.Size = New System.Drawing.Size(189, 16)
        Me.RadioBtn_Comment.TabIndex = 11
        Me.RadioBtn_Comment.Text = "合成される行をコメント行として残す"
        Me.RadioBtn_Comment.UseVisualStyleBackColor = True
        '
        'RadioBtn_DelLine
        '
        Me.RadioBtn_DelLine.AutoSize = True
        Me.RadioBtn_DelLine.Checked = My.MySettings.Default.CDelPage
        Me.RadioBtn_DelLine.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "CDelPage", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RadioBtn_DelLine.Location = New System.Drawing.Point(8, 140)
        Me.RadioBtn_DelLine.Name = "RadioBtn_DelLine"
        Me.RadioBtn_DelLine.Size = New System.Drawing.Size(139, 16)
        Me.RadioBtn_DelLine.TabIndex = 10
        Me.RadioBtn_DelLine.TabStop = True
        Me.RadioBtn_DelLine.Text = "合成される行を削除する"
        Me.RadioBtn_DelLine.UseVisualStyleBackColor = True
        '
        'Btn_KomaOutFile
        '
        Me.Btn_KomaOutFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_KomaOutFile.Location = New System.Drawing.Point(374, 113)
        Me.Btn_KomaOutFile.Name = "Btn_KomaOutFile"
        Me.Btn_KomaOutFile.Size = New System.Drawing.Size(45, 23)
        Me.Btn_KomaOutFile.TabIndex = 9
        Me.Btn_KomaOutFile.Text = "参照"
        Me.Btn_KomaOutFile.UseVisualStyleBackColor = True
        '
        'Text_KomaOutFile
        '
        Me.Text_KomaOutFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_KomaOutFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TKomaOutFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_KomaOutFile.Location = New System.Drawing.Point(8, 115)
        Me.Text_KomaOutFile.Name = "Text_KomaOutFile"
        Me.Text_KomaOutFile.Size = New System.Drawing.Size(360, 19)
        Me.Text_KomaOutFile.TabIndex = 8
        Me.Text_KomaOutFile.Text = My.MySettings.Default.TKomaOutFile
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 100)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 12)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "出力ファイル"
        '
        'Btn_KomaInFile
        '
        Me.Btn_KomaInFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_KomaInFile.Location = New System.Drawing.Point(374, 76)
        Me.Btn_KomaInFile.Name = "Btn_KomaInFile"
        Me.Btn_KomaInFile.Size = New System.Drawing.Size(45, 23)
        Me.Btn_KomaInFile.TabIndex = 6
        Me.Btn_KomaInFile.Text = "参照"
        Me.Btn_KomaInFile.UseVisualStyleBackColor = True
        '
        'Text_KomaInFile
        '
        Me.Text_KomaInFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text_KomaInFile.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TKomaInFile", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Text_KomaInFile.Location = New System.Drawing.Point(8, 78)
        Me.Text_KomaInFile.Name = "Text_KomaInFile"
        Me.Text_KomaInFile.Size = New System.Drawing.Size(360, 19)
        Me.Text_KomaInFile.TabIndex = 5
        Me.Text_KomaInFile.Text = My.MySettings.Default.TKomaInFile
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(186, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "入力ファイル（MC-B2タグ付きテキスト）"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(237, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "比較文字列が同じ場合、こまの合成を行います。"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(6, 34)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(307, 12)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "こま合成タグ：<C GOUn>比較文字列<C /GOUn>　（n:0～999）"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 469)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(2000, 503)
        Me.MinimumSize = New System.Drawing.Size(465, 503)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "標準抽出ユーティリティ - [新規.bat]"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
