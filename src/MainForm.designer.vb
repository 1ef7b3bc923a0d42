Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenuContents = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemTwo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemThree = New System.Windows.Forms.ToolStripMenuItem
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemSix = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemThirteen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemFourteen = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.よろずや改善内容ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemTwelve = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemSeven = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemEight = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolbarButtonOne = New System.Windows.Forms.ToolStripButton
        Me.ToolbarButtonTwo = New System.Windows.Forms.ToolStripButton
        Me.ToolbarButtonThree = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolbarButtonFive = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolbarSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolbarButtonSix = New System.Windows.Forms.ToolStripButton
        Me.ToolbarSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolbarButtonFour = New System.Windows.Forms.ToolStripButton
        Me.ToolbarSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PathColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OwnerColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FileMenuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemNine = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemTen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemEleven = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.FileMenuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuPageSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.FileMenuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolbarSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolMenuItemOne = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemFour = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolMenuItemFive = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ViewGroup = New System.Windows.Forms.GroupBox
        Me.ViewRadioOne = New System.Windows.Forms.RadioButton
        Me.ViewRadioTwo = New System.Windows.Forms.RadioButton
        Me.ListGroup = New System.Windows.Forms.GroupBox
        Me.ListRadioOne = New System.Windows.Forms.RadioButton
        Me.ListRadioTwo = New System.Windows.Forms.RadioButton
        Me.SettingsGroup = New System.Windows.Forms.GroupBox
        Me.SettingsRadioOne = New System.Windows.Forms.RadioButton
        Me.SettingsRadioTwo = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.SecondTab = New System.Windows.Forms.TabPage
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.SecondGroup = New System.Windows.Forms.GroupBox
        Me.SecondRadioOne = New System.Windows.Forms.RadioButton
        Me.SecondRadioTwo = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.ActionButton = New System.Windows.Forms.Button
        Me.OptionGroup = New System.Windows.Forms.GroupBox
        Me.ModeRadioOne = New System.Windows.Forms.RadioButton
        Me.ModeRadioTwo = New System.Windows.Forms.RadioButton
        Me.MainTab = New System.Windows.Forms.TabPage
        Me.CountLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FilterGroup = New System.Windows.Forms.GroupBox
        Me.FilterRadioOne = New System.Windows.Forms.RadioButton
        Me.FilterRadioTwo = New System.Windows.Forms.RadioButton
        Me.DetailsGroup = New System.Windows.Forms.GroupBox
        Me.DetailsRadioOne = New System.Windows.Forms.RadioButton
        Me.DetailsRadioTwo = New System.Windows.Forms.RadioButton
        Me.DetailsRadioThree = New System.Windows.Forms.RadioButton
        Me.ColorPicker = New System.Windows.Forms.ColorDialog
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.LogoPicture = New System.Windows.Forms.PictureBox
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ViewGroup.SuspendLayout()
        Me.ListGroup.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.SecondGroup.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.OptionGroup.SuspendLayout()
        Me.MainTab.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuItem, Me.オプションToolStripMenuItem, Me.ToolMenuItemFourteen, Me.ヘルプToolStripMenuItem, Me.ToolMenuItemSeven})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(704, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuAbout, Me.HelpMenuContents})
        Me.HelpMenuItem.Name = "補助機能ToolStripMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.HelpMenuItem.Text = "補助機能"
        '
        'HelpMenuAbout
        '
        Me.HelpMenuAbout.Name = "ﾏｰｸの重複確認ToolStripMenuItem"
        Me.HelpMenuAbout.Size = New System.Drawing.Size(156, 22)
        Me.HelpMenuAbout.Text = "ﾏｰｸの重複確認"
        '
        'HelpMenuContents
        '
        Me.HelpMenuContents.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItemTwo, Me.ToolMenuItemThree})
        Me.HelpMenuContents.Name = "単組の一括変更ToolStripMenuItem"
        Me.HelpMenuContents.Size = New System.Drawing.Size(156, 22)
        Me.HelpMenuContents.Text = "単組の一括変更"
        '
        'ToolMenuItemTwo
        '
        Me.ToolMenuItemTwo.Name = "単独品に一括変更ToolStripMenuItem2"
        Me.ToolMenuItemTwo.Size = New System.Drawing.Size(167, 22)
        Me.ToolMenuItemTwo.Text = "単独品に一括変更"
        '
        'ToolMenuItemThree
        '
        Me.ToolMenuItemThree.Name = "組立品に一括変更ToolStripMenuItem2"
        Me.ToolMenuItemThree.Size = New System.Drawing.Size(167, 22)
        Me.ToolMenuItemThree.Text = "組立品に一括変更"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem, Me.ToolMenuItemSix, Me.ToolMenuItemThirteen})
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.オプションToolStripMenuItem.Text = "オプション"
        '
        '各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem
        '
        Me.各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem.Name = "各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem"
        Me.各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem.Text = "各設定値の初期化/FDﾄﾞﾗｲﾌﾞの変更"
        '
        'ToolMenuItemSix
        '
        Me.ToolMenuItemSix.Name = "ＦＤ容量確認ToolStripMenuItem"
        Me.ToolMenuItemSix.Size = New System.Drawing.Size(257, 22)
        Me.ToolMenuItemSix.Text = "ＦＤ容量確認"
        '
        'ToolMenuItemThirteen
        '
        Me.ToolMenuItemThirteen.Name = "過去のﾃﾞｰﾀの複写ToolStripMenuItem"
        Me.ToolMenuItemThirteen.Size = New System.Drawing.Size(257, 22)
        Me.ToolMenuItemThirteen.Text = "過去のｼｽﾃﾑﾃﾞｰﾀ類の複写"
        '
        'ToolMenuItemFourteen
        '
        Me.ToolMenuItemFourteen.Name = "ToolStripMenuItem1"
        Me.ToolMenuItemFourteen.Size = New System.Drawing.Size(67, 20)
        Me.ToolMenuItemFourteen.Text = "手配書02"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.よろずや改善内容ToolStripMenuItem, Me.ToolMenuItemTwelve})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ヘルプToolStripMenuItem.Text = "改善履歴"
        '
        'よろずや改善内容ToolStripMenuItem
        '
        Me.よろずや改善内容ToolStripMenuItem.Name = "よろずや改善内容ToolStripMenuItem"
        Me.よろずや改善内容ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.よろずや改善内容ToolStripMenuItem.Text = "よろずや2019改善内容"
        '
        'ToolMenuItemTwelve
        '
        Me.ToolMenuItemTwelve.Name = "よろずやの歴史ToolStripMenuItem"
        Me.ToolMenuItemTwelve.Size = New System.Drawing.Size(184, 22)
        Me.ToolMenuItemTwelve.Text = "『 よろずや 』 の歴史"
        '
        'ToolMenuItemSeven
        '
        Me.ToolMenuItemSeven.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItemEight})
        Me.ToolMenuItemSeven.Name = "送金登録ToolStripMenuItem1"
        Me.ToolMenuItemSeven.Size = New System.Drawing.Size(67, 20)
        Me.ToolMenuItemSeven.Text = "送金登録"
        '
        'ToolMenuItemEight
        '
        Me.ToolMenuItemEight.Name = "送金登録ToolStripMenuItem2"
        Me.ToolMenuItemEight.Size = New System.Drawing.Size(122, 22)
        Me.ToolMenuItemEight.Text = "送金登録"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolbarButtonOne, Me.ToolbarButtonTwo, Me.ToolbarButtonThree, Me.ToolStripSeparator2, Me.ToolbarButtonFive, Me.ToolStripButton9, Me.ToolbarSeparator3, Me.ToolStripButton11, Me.ToolbarButtonSix, Me.ToolbarSeparator4, Me.ToolbarButtonFour, Me.ToolbarSeparator2, Me.ToolStripButton12, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton13, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(704, 46)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(35, 43)
        Me.ToolStripButton1.Text = "新規"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(30, 43)
        Me.ToolStripButton2.Text = "開く"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(35, 43)
        Me.ToolStripButton3.Text = "保存"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(35, 43)
        Me.ToolStripButton4.Text = "追加"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 46)
        '
        'ToolbarButtonOne
        '
        Me.ToolbarButtonOne.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolbarButtonOne.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonOne.Name = "ToolStripButton7"
        Me.ToolbarButtonOne.Size = New System.Drawing.Size(35, 43)
        Me.ToolbarButtonOne.Text = "名称"
        Me.ToolbarButtonOne.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarButtonTwo
        '
        Me.ToolbarButtonTwo.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolbarButtonTwo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonTwo.Name = "ToolStripButton6"
        Me.ToolbarButtonTwo.Size = New System.Drawing.Size(35, 43)
        Me.ToolbarButtonTwo.Text = "印刷"
        Me.ToolbarButtonTwo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarButtonThree
        '
        Me.ToolbarButtonThree.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolbarButtonThree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonThree.Name = "ToolStripButton8"
        Me.ToolbarButtonThree.Size = New System.Drawing.Size(35, 43)
        Me.ToolbarButtonThree.Text = "材料"
        Me.ToolbarButtonThree.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 46)
        '
        'ToolbarButtonFive
        '
        Me.ToolbarButtonFive.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolbarButtonFive.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonFive.Name = "ToolStripButton10"
        Me.ToolbarButtonFive.Size = New System.Drawing.Size(35, 43)
        Me.ToolbarButtonFive.Text = "編集"
        Me.ToolbarButtonFive.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolbarButtonFive.ToolTipText = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(35, 43)
        Me.ToolStripButton9.Text = "総合"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarSeparator3
        '
        Me.ToolbarSeparator3.Name = "ToolStripSeparator11"
        Me.ToolbarSeparator3.Size = New System.Drawing.Size(6, 46)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(41, 43)
        Me.ToolStripButton11.Text = "ｸﾘｯﾌﾟ"
        Me.ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarButtonSix
        '
        Me.ToolbarButtonSix.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolbarButtonSix.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonSix.Name = "ToolStripButton15"
        Me.ToolbarButtonSix.Size = New System.Drawing.Size(45, 43)
        Me.ToolbarButtonSix.Text = "並び順"
        Me.ToolbarButtonSix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarSeparator4
        '
        Me.ToolbarSeparator4.Name = "ToolStripSeparator3"
        Me.ToolbarSeparator4.Size = New System.Drawing.Size(6, 46)
        '
        'ToolbarButtonFour
        '
        Me.ToolbarButtonFour.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolbarButtonFour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolbarButtonFour.Name = "ToolStripButton5"
        Me.ToolbarButtonFour.Size = New System.Drawing.Size(35, 43)
        Me.ToolbarButtonFour.Text = "辞書"
        Me.ToolbarButtonFour.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolbarSeparator2
        '
        Me.ToolbarSeparator2.Name = "ToolStripSeparator9"
        Me.ToolbarSeparator2.Size = New System.Drawing.Size(6, 46)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(47, 43)
        Me.ToolStripButton12.Text = "初期化"
        Me.ToolStripButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(31, 43)
        Me.ToolStripLabel1.Text = "        "
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 46)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(35, 43)
        Me.ToolStripButton13.Text = "終了"
        Me.ToolStripButton13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 46)
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(615, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 14)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Label9"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(531, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 14)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Label8"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(304, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(221, 14)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Label7"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(367, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 14)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Label5"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(302, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 14)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "ﾌｧｲﾙ名称"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(367, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(326, 14)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(302, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 14)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "区分名称"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(367, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(298, 14)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(302, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 14)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "物件名称"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Location = New System.Drawing.Point(211, 77)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(84, 58)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "確認作業"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 17)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton5.TabIndex = 1
        Me.RadioButton5.Text = "都度確認"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 36)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(68, 16)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "確認無し"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Location = New System.Drawing.Point(127, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(78, 58)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "材質管理"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "行う"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Location = New System.Drawing.Point(7, 36)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "行わない"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(112, 58)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ﾏｰｸ管理"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(50, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(56, 19)
        Me.TextBox1.TabIndex = 2
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(10, 36)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "行わない"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "行う"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeight = 30
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.ValueColumn, Me.DateColumn, Me.TypeColumn, Me.SizeColumn, Me.PathColumn, Me.OwnerColumn, Me.NoteColumn, Me.TagColumn})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenu
        Me.DataGridView1.Location = New System.Drawing.Point(9, 244)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(693, 297)
        Me.DataGridView1.TabIndex = 26
        '
        'NameColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.NameColumn.HeaderText = "No"
        Me.NameColumn.Name = "Column1"
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 35
        '
        'ValueColumn
        '
        Me.ValueColumn.HeaderText = "マーク"
        Me.ValueColumn.Name = "Column2"
        Me.ValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValueColumn.Width = 80
        '
        'DateColumn
        '
        Me.DateColumn.HeaderText = "部材サイズ"
        Me.DateColumn.Name = "Column3"
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DateColumn.Width = 130
        '
        'TypeColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N1"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TypeColumn.HeaderText = "長さ"
        Me.TypeColumn.Name = "Column4"
        Me.TypeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TypeColumn.Width = 50
        '
        'SizeColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.SizeColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SizeColumn.HeaderText = "本数"
        Me.SizeColumn.Name = "Column5"
        Me.SizeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SizeColumn.Width = 40
        '
        'PathColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "##0.000"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.PathColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PathColumn.HeaderText = "単  重"
        Me.PathColumn.Name = "Column6"
        Me.PathColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PathColumn.Width = 55
        '
        'OwnerColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OwnerColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.OwnerColumn.HeaderText = "重量"
        Me.OwnerColumn.Name = "Column7"
        Me.OwnerColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OwnerColumn.Width = 55
        '
        'NoteColumn
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.NullValue = Nothing
        Me.NoteColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.NoteColumn.HeaderText = "材質"
        Me.NoteColumn.Name = "Column8"
        Me.NoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NoteColumn.Width = 60
        '
        'TagColumn
        '
        Me.TagColumn.HeaderText = "単組"
        Me.TagColumn.Name = "Column9"
        Me.TagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TagColumn.Width = 40
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuNew, Me.FileMenuOpen, Me.FileMenuSave, Me.FileMenuSaveAs, Me.EditMenuUndo, Me.FileMenuSeparator1, Me.EditMenuItem, Me.FileMenuSeparator2, Me.FileMenuPrint, Me.FileMenuQuit, Me.FileMenuPageSetup, Me.FileMenuClose, Me.ToolbarSeparator1, Me.ToolMenuItemOne})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(195, 264)
        '
        'FileMenuNew
        '
        Me.FileMenuNew.Name = "最後に追加ToolStripMenuItem"
        Me.FileMenuNew.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuNew.Text = "最後に追加"
        '
        'FileMenuOpen
        '
        Me.FileMenuOpen.Name = "後ろに追加ToolStripMenuItem"
        Me.FileMenuOpen.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuOpen.Text = "後ろに追加"
        '
        'FileMenuSave
        '
        Me.FileMenuSave.Name = "その行削除ToolStripMenuItem"
        Me.FileMenuSave.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuSave.Text = "その行削除"
        '
        'FileMenuSaveAs
        '
        Me.FileMenuSaveAs.Name = "その行修正ToolStripMenuItem"
        Me.FileMenuSaveAs.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuSaveAs.Text = "その行修正(ｻｲｽﾞも変更)"
        '
        'EditMenuUndo
        '
        Me.EditMenuUndo.Name = "ｻｲｽﾞ不変ToolStripMenuItem"
        Me.EditMenuUndo.Size = New System.Drawing.Size(194, 22)
        Me.EditMenuUndo.Text = "　　  〃     (ｻｲｽﾞ不変)"
        '
        'FileMenuSeparator1
        '
        Me.FileMenuSeparator1.Name = "ToolStripSeparator6"
        Me.FileMenuSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItemNine, Me.ToolMenuItemTen, Me.ToolMenuItemEleven})
        Me.EditMenuItem.Name = "一括変更ToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EditMenuItem.Text = "一括変更"
        '
        'ToolMenuItemNine
        '
        Me.ToolMenuItemNine.Name = "一括変更ﾏｰｸToolStripMenuItem"
        Me.ToolMenuItemNine.Size = New System.Drawing.Size(160, 22)
        Me.ToolMenuItemNine.Text = "マークの一括変更"
        '
        'ToolMenuItemTen
        '
        Me.ToolMenuItemTen.Name = "一括変更ｻｲｽﾞToolStripMenuItem"
        Me.ToolMenuItemTen.Size = New System.Drawing.Size(160, 22)
        Me.ToolMenuItemTen.Text = "サイズの一括変更"
        '
        'ToolMenuItemEleven
        '
        Me.ToolMenuItemEleven.Name = "一括変更材質ToolStripMenuItem"
        Me.ToolMenuItemEleven.Size = New System.Drawing.Size(160, 22)
        Me.ToolMenuItemEleven.Text = "材質の一括変更"
        '
        'FileMenuSeparator2
        '
        Me.FileMenuSeparator2.Name = "ToolStripSeparator7"
        Me.FileMenuSeparator2.Size = New System.Drawing.Size(191, 6)
        '
        'FileMenuPrint
        '
        Me.FileMenuPrint.Name = "コピーToolStripMenuItem"
        Me.FileMenuPrint.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuPrint.Text = "コピー"
        '
        'FileMenuQuit
        '
        Me.FileMenuQuit.Name = "切り取りToolStripMenuItem"
        Me.FileMenuQuit.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuQuit.Text = "切り取り"
        '
        'FileMenuPageSetup
        '
        Me.FileMenuPageSetup.Name = "前に貼付けToolStripMenuItem"
        Me.FileMenuPageSetup.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuPageSetup.Text = "前に貼付け"
        '
        'FileMenuClose
        '
        Me.FileMenuClose.Name = "後に貼付けToolStripMenuItem"
        Me.FileMenuClose.Size = New System.Drawing.Size(194, 22)
        Me.FileMenuClose.Text = "後に貼付け"
        '
        'ToolbarSeparator1
        '
        Me.ToolbarSeparator1.Name = "ToolStripSeparator8"
        Me.ToolbarSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'ToolMenuItemOne
        '
        Me.ToolMenuItemOne.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItemFour, Me.ToolMenuItemFive})
        Me.ToolMenuItemOne.Name = "単組の一括変更ToolStripMenuItem1"
        Me.ToolMenuItemOne.Size = New System.Drawing.Size(194, 22)
        Me.ToolMenuItemOne.Text = "単組の一括変更"
        '
        'ToolMenuItemFour
        '
        Me.ToolMenuItemFour.Name = "単独品に一括変更ToolStripMenuItem"
        Me.ToolMenuItemFour.Size = New System.Drawing.Size(167, 22)
        Me.ToolMenuItemFour.Text = "単独品に一括変更"
        '
        'ToolMenuItemFive
        '
        Me.ToolMenuItemFive.Name = "組立品に一括変更ToolStripMenuItem"
        Me.ToolMenuItemFive.Size = New System.Drawing.Size(167, 22)
        Me.ToolMenuItemFive.Text = "組立品に一括変更"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(620, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(569, 121)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 14)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "ﾃﾞｰﾀ数"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(50, 220)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(35, 19)
        Me.TextBox2.TabIndex = 29
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(90, 220)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(74, 19)
        Me.TextBox3.TabIndex = 30
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(171, 220)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(121, 19)
        Me.TextBox4.TabIndex = 31
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(298, 220)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(43, 19)
        Me.TextBox5.TabIndex = 32
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(347, 220)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(31, 19)
        Me.TextBox6.TabIndex = 33
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(384, 220)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(52, 19)
        Me.TextBox7.TabIndex = 34
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(442, 220)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(50, 19)
        Me.TextBox8.TabIndex = 35
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(498, 220)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(53, 19)
        Me.TextBox9.TabIndex = 36
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(557, 220)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(31, 19)
        Me.TextBox10.TabIndex = 37
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(9, 161)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 36)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "最後に追加"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(65, 161)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 36)
        Me.Button2.TabIndex = 39
        Me.Button2.Text = "後ろに追加"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(122, 161)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 36)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "その行削除"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(218, 169)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 22)
        Me.Button4.TabIndex = 41
        Me.Button4.Text = "ｻｲｽﾞも変更"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(300, 169)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(67, 22)
        Me.Button5.TabIndex = 42
        Me.Button5.Text = "ｻｲｽﾞ不変"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(179, 166)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 26)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "その行 修正"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(704, 548)
        Me.ShapeContainer1.TabIndex = 45
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(380, 163)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(190, 32)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(178, 163)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(195, 32)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(385, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 18)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "一括変更"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(442, 168)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(34, 22)
        Me.Button6.TabIndex = 47
        Me.Button6.Text = "ﾏｰｸ"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(481, 169)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(39, 22)
        Me.Button7.TabIndex = 48
        Me.Button7.Text = "ｻｲｽﾞ"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(525, 169)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(39, 22)
        Me.Button8.TabIndex = 49
        Me.Button8.Text = "材質"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(578, 161)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 36)
        Me.Button9.TabIndex = 50
        Me.Button9.Text = "設定変更"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Location = New System.Drawing.Point(10, 141)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(279, 14)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Label14"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(298, 200)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(121, 19)
        Me.TextBox12.TabIndex = 54
        Me.TextBox12.Text = "入力用メッセージ"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.SecondTab)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.MainTab)
        Me.TabControl1.Location = New System.Drawing.Point(367, 305)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(326, 164)
        Me.TabControl1.TabIndex = 55
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ViewGroup)
        Me.TabPage1.Controls.Add(Me.ListGroup)
        Me.TabPage1.Controls.Add(Me.SettingsGroup)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(318, 138)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "諸管理(1)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ViewGroup
        '
        Me.ViewGroup.Controls.Add(Me.ViewRadioOne)
        Me.ViewGroup.Controls.Add(Me.ViewRadioTwo)
        Me.ViewGroup.Location = New System.Drawing.Point(127, 73)
        Me.ViewGroup.Name = "GroupBox12"
        Me.ViewGroup.Size = New System.Drawing.Size(100, 57)
        Me.ViewGroup.TabIndex = 20
        Me.ViewGroup.TabStop = False
        Me.ViewGroup.Text = "都度確認時"
        '
        'ViewRadioOne
        '
        Me.ViewRadioOne.AutoSize = True
        Me.ViewRadioOne.Location = New System.Drawing.Point(6, 35)
        Me.ViewRadioOne.Name = "RadioButton23"
        Me.ViewRadioOne.Size = New System.Drawing.Size(56, 16)
        Me.ViewRadioOne.TabIndex = 1
        Me.ViewRadioOne.TabStop = True
        Me.ViewRadioOne.Text = "音無し"
        Me.ViewRadioOne.UseVisualStyleBackColor = True
        '
        'ViewRadioTwo
        '
        Me.ViewRadioTwo.AutoSize = True
        Me.ViewRadioTwo.Location = New System.Drawing.Point(6, 18)
        Me.ViewRadioTwo.Name = "RadioButton22"
        Me.ViewRadioTwo.Size = New System.Drawing.Size(95, 16)
        Me.ViewRadioTwo.TabIndex = 0
        Me.ViewRadioTwo.TabStop = True
        Me.ViewRadioTwo.Text = "お知らせ音有り"
        Me.ViewRadioTwo.UseVisualStyleBackColor = True
        '
        'ListGroup
        '
        Me.ListGroup.Controls.Add(Me.ListRadioOne)
        Me.ListGroup.Controls.Add(Me.ListRadioTwo)
        Me.ListGroup.Location = New System.Drawing.Point(13, 73)
        Me.ListGroup.Name = "GroupBox11"
        Me.ListGroup.Size = New System.Drawing.Size(108, 58)
        Me.ListGroup.TabIndex = 19
        Me.ListGroup.TabStop = False
        Me.ListGroup.Text = "単独(○)入力ｷｰ"
        '
        'ListRadioOne
        '
        Me.ListRadioOne.AutoSize = True
        Me.ListRadioOne.Location = New System.Drawing.Point(7, 18)
        Me.ListRadioOne.Name = "RadioButton20"
        Me.ListRadioOne.Size = New System.Drawing.Size(69, 16)
        Me.ListRadioOne.TabIndex = 1
        Me.ListRadioOne.TabStop = True
        Me.ListRadioOne.Text = "『 / 』 ｷｰ"
        Me.ListRadioOne.UseVisualStyleBackColor = True
        '
        'ListRadioTwo
        '
        Me.ListRadioTwo.AutoSize = True
        Me.ListRadioTwo.Location = New System.Drawing.Point(7, 36)
        Me.ListRadioTwo.Name = "RadioButton21"
        Me.ListRadioTwo.Size = New System.Drawing.Size(69, 16)
        Me.ListRadioTwo.TabIndex = 0
        Me.ListRadioTwo.TabStop = True
        Me.ListRadioTwo.Text = "『 - 』 ｷｰ"
        Me.ListRadioTwo.UseVisualStyleBackColor = True
        '
        'SettingsGroup
        '
        Me.SettingsGroup.Controls.Add(Me.SettingsRadioOne)
        Me.SettingsGroup.Controls.Add(Me.SettingsRadioTwo)
        Me.SettingsGroup.Location = New System.Drawing.Point(200, 9)
        Me.SettingsGroup.Name = "GroupBox8"
        Me.SettingsGroup.Size = New System.Drawing.Size(94, 58)
        Me.SettingsGroup.TabIndex = 18
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Text = "ﾂｰﾙﾁｯﾌﾟ表示"
        '
        'SettingsRadioOne
        '
        Me.SettingsRadioOne.AutoSize = True
        Me.SettingsRadioOne.Location = New System.Drawing.Point(7, 18)
        Me.SettingsRadioOne.Name = "RadioButton13"
        Me.SettingsRadioOne.Size = New System.Drawing.Size(42, 16)
        Me.SettingsRadioOne.TabIndex = 1
        Me.SettingsRadioOne.TabStop = True
        Me.SettingsRadioOne.Text = "行う"
        Me.SettingsRadioOne.UseVisualStyleBackColor = True
        '
        'SettingsRadioTwo
        '
        Me.SettingsRadioTwo.AutoSize = True
        Me.SettingsRadioTwo.Location = New System.Drawing.Point(7, 36)
        Me.SettingsRadioTwo.Name = "RadioButton14"
        Me.SettingsRadioTwo.Size = New System.Drawing.Size(65, 16)
        Me.SettingsRadioTwo.TabIndex = 0
        Me.SettingsRadioTwo.TabStop = True
        Me.SettingsRadioTwo.Text = "行わない"
        Me.SettingsRadioTwo.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton9)
        Me.GroupBox5.Controls.Add(Me.RadioButton10)
        Me.GroupBox5.Location = New System.Drawing.Point(97, 9)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(95, 58)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "基本計算方法"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "四捨五入"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(7, 36)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(63, 16)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Jis準拠"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton7)
        Me.GroupBox4.Controls.Add(Me.RadioButton8)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(78, 58)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "単組管理"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(42, 16)
        Me.RadioButton7.TabIndex = 1
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "行う"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(7, 36)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton8.TabIndex = 0
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "行わない"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.InputTextBox)
        Me.SecondTab.Controls.Add(Me.SecondGroup)
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = "TabPage4"
        Me.SecondTab.Size = New System.Drawing.Size(318, 138)
        Me.SecondTab.TabIndex = 3
        Me.SecondTab.Text = "諸管理(2)"
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'InputTextBox
        '
        Me.InputTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.InputTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InputTextBox.Location = New System.Drawing.Point(12, 75)
        Me.InputTextBox.Multiline = True
        Me.InputTextBox.Name = "TextBox11"
        Me.InputTextBox.ReadOnly = True
        Me.InputTextBox.Size = New System.Drawing.Size(125, 57)
        Me.InputTextBox.TabIndex = 1
        Me.InputTextBox.Text = """-"" をﾁｪｯｸすると" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "部材ｻｲｽﾞの外部出力を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "例）H-300x150x6.5x9 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "に変更できます" & _
            "。"
        '
        'SecondGroup
        '
        Me.SecondGroup.Controls.Add(Me.SecondRadioOne)
        Me.SecondGroup.Controls.Add(Me.SecondRadioTwo)
        Me.SecondGroup.Location = New System.Drawing.Point(13, 9)
        Me.SecondGroup.Name = "GroupBox13"
        Me.SecondGroup.Size = New System.Drawing.Size(125, 60)
        Me.SecondGroup.TabIndex = 0
        Me.SecondGroup.TabStop = False
        Me.SecondGroup.Text = "外部出力時の設定"
        '
        'SecondRadioOne
        '
        Me.SecondRadioOne.AutoSize = True
        Me.SecondRadioOne.Location = New System.Drawing.Point(7, 38)
        Me.SecondRadioOne.Name = "RadioButton25"
        Me.SecondRadioOne.Size = New System.Drawing.Size(117, 16)
        Me.SecondRadioOne.TabIndex = 1
        Me.SecondRadioOne.TabStop = True
        Me.SecondRadioOne.Text = """-"" → H-300x150"
        Me.SecondRadioOne.UseVisualStyleBackColor = True
        '
        'SecondRadioTwo
        '
        Me.SecondRadioTwo.AutoSize = True
        Me.SecondRadioTwo.Location = New System.Drawing.Point(7, 18)
        Me.SecondRadioTwo.Name = "RadioButton24"
        Me.SecondRadioTwo.Size = New System.Drawing.Size(117, 16)
        Me.SecondRadioTwo.TabIndex = 0
        Me.SecondRadioTwo.TabStop = True
        Me.SecondRadioTwo.Text = "空白→ H 300x150"
        Me.SecondRadioTwo.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.OptionGroup)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(318, 138)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "入力表の表示色"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(102, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(82, 58)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button14)
        Me.GroupBox7.Controls.Add(Me.ActionButton)
        Me.GroupBox7.Location = New System.Drawing.Point(190, 23)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(104, 58)
        Me.GroupBox7.TabIndex = 19
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "奇数行の背景色"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(58, 22)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(41, 34)
        Me.Button14.TabIndex = 1
        Me.Button14.Text = "標準"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'ActionButton
        '
        Me.ActionButton.Location = New System.Drawing.Point(9, 22)
        Me.ActionButton.Name = "Button15"
        Me.ActionButton.Size = New System.Drawing.Size(41, 34)
        Me.ActionButton.TabIndex = 0
        Me.ActionButton.Text = "変更"
        Me.ActionButton.UseVisualStyleBackColor = True
        '
        'OptionGroup
        '
        Me.OptionGroup.Controls.Add(Me.ModeRadioOne)
        Me.OptionGroup.Controls.Add(Me.ModeRadioTwo)
        Me.OptionGroup.Location = New System.Drawing.Point(6, 23)
        Me.OptionGroup.Name = "GroupBox6"
        Me.OptionGroup.Size = New System.Drawing.Size(90, 58)
        Me.OptionGroup.TabIndex = 18
        Me.OptionGroup.TabStop = False
        Me.OptionGroup.Text = "奇数行の着色"
        '
        'ModeRadioOne
        '
        Me.ModeRadioOne.AutoSize = True
        Me.ModeRadioOne.Location = New System.Drawing.Point(7, 18)
        Me.ModeRadioOne.Name = "RadioButton11"
        Me.ModeRadioOne.Size = New System.Drawing.Size(66, 16)
        Me.ModeRadioOne.TabIndex = 1
        Me.ModeRadioOne.TabStop = True
        Me.ModeRadioOne.Text = "着色する"
        Me.ModeRadioOne.UseVisualStyleBackColor = True
        '
        'ModeRadioTwo
        '
        Me.ModeRadioTwo.AutoSize = True
        Me.ModeRadioTwo.Location = New System.Drawing.Point(7, 36)
        Me.ModeRadioTwo.Name = "RadioButton12"
        Me.ModeRadioTwo.Size = New System.Drawing.Size(65, 16)
        Me.ModeRadioTwo.TabIndex = 0
        Me.ModeRadioTwo.TabStop = True
        Me.ModeRadioTwo.Text = "行わない"
        Me.ModeRadioTwo.UseVisualStyleBackColor = True
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.CountLabel)
        Me.MainTab.Controls.Add(Me.StatusLabel)
        Me.MainTab.Controls.Add(Me.FilterGroup)
        Me.MainTab.Controls.Add(Me.DetailsGroup)
        Me.MainTab.Location = New System.Drawing.Point(4, 22)
        Me.MainTab.Name = "TabPage3"
        Me.MainTab.Size = New System.Drawing.Size(318, 138)
        Me.MainTab.TabIndex = 2
        Me.MainTab.Text = "入力時の管理"
        Me.MainTab.UseVisualStyleBackColor = True
        '
        'CountLabel
        '
        Me.CountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CountLabel.Location = New System.Drawing.Point(6, 7)
        Me.CountLabel.Name = "Label18"
        Me.CountLabel.Size = New System.Drawing.Size(305, 32)
        Me.CountLabel.TabIndex = 20
        Me.CountLabel.Text = "入力途中で部材を変更した時の振る舞いに関する設定です。"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Yellow
        Me.StatusLabel.Location = New System.Drawing.Point(8, 42)
        Me.StatusLabel.Name = "Label15"
        Me.StatusLabel.Size = New System.Drawing.Size(303, 16)
        Me.StatusLabel.TabIndex = 19
        Me.StatusLabel.Text = "設定の内容にかかわらず、入力時 『*』 入力で全消去可能"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FilterGroup
        '
        Me.FilterGroup.Controls.Add(Me.FilterRadioOne)
        Me.FilterGroup.Controls.Add(Me.FilterRadioTwo)
        Me.FilterGroup.Location = New System.Drawing.Point(200, 71)
        Me.FilterGroup.Name = "GroupBox10"
        Me.FilterGroup.Size = New System.Drawing.Size(108, 58)
        Me.FilterGroup.TabIndex = 18
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "前の長さ本数は？"
        '
        'FilterRadioOne
        '
        Me.FilterRadioOne.AutoSize = True
        Me.FilterRadioOne.Location = New System.Drawing.Point(8, 18)
        Me.FilterRadioOne.Name = "RadioButton18"
        Me.FilterRadioOne.Size = New System.Drawing.Size(93, 16)
        Me.FilterRadioOne.TabIndex = 2
        Me.FilterRadioOne.TabStop = True
        Me.FilterRadioOne.Text = "元のﾃﾞｰﾀ維持"
        Me.FilterRadioOne.UseVisualStyleBackColor = True
        '
        'FilterRadioTwo
        '
        Me.FilterRadioTwo.AutoSize = True
        Me.FilterRadioTwo.Location = New System.Drawing.Point(8, 36)
        Me.FilterRadioTwo.Name = "RadioButton19"
        Me.FilterRadioTwo.Size = New System.Drawing.Size(68, 16)
        Me.FilterRadioTwo.TabIndex = 1
        Me.FilterRadioTwo.TabStop = True
        Me.FilterRadioTwo.Text = "常に消去"
        Me.FilterRadioTwo.UseVisualStyleBackColor = True
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.DetailsRadioOne)
        Me.DetailsGroup.Controls.Add(Me.DetailsRadioTwo)
        Me.DetailsGroup.Controls.Add(Me.DetailsRadioThree)
        Me.DetailsGroup.Location = New System.Drawing.Point(10, 71)
        Me.DetailsGroup.Name = "GroupBox9"
        Me.DetailsGroup.Size = New System.Drawing.Size(179, 58)
        Me.DetailsGroup.TabIndex = 17
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "入力途中で、部材を変更した時"
        '
        'DetailsRadioOne
        '
        Me.DetailsRadioOne.AutoSize = True
        Me.DetailsRadioOne.Location = New System.Drawing.Point(7, 36)
        Me.DetailsRadioOne.Name = "RadioButton17"
        Me.DetailsRadioOne.Size = New System.Drawing.Size(89, 16)
        Me.DetailsRadioOne.TabIndex = 2
        Me.DetailsRadioOne.TabStop = True
        Me.DetailsRadioOne.Text = "頭ﾏｰｸを保持"
        Me.DetailsRadioOne.UseVisualStyleBackColor = True
        '
        'DetailsRadioTwo
        '
        Me.DetailsRadioTwo.AutoSize = True
        Me.DetailsRadioTwo.Location = New System.Drawing.Point(7, 18)
        Me.DetailsRadioTwo.Name = "RadioButton15"
        Me.DetailsRadioTwo.Size = New System.Drawing.Size(89, 16)
        Me.DetailsRadioTwo.TabIndex = 1
        Me.DetailsRadioTwo.TabStop = True
        Me.DetailsRadioTwo.Text = "全ﾏｰｸを保持"
        Me.DetailsRadioTwo.UseVisualStyleBackColor = True
        '
        'DetailsRadioThree
        '
        Me.DetailsRadioThree.AutoSize = True
        Me.DetailsRadioThree.Location = New System.Drawing.Point(101, 18)
        Me.DetailsRadioThree.Name = "RadioButton16"
        Me.DetailsRadioThree.Size = New System.Drawing.Size(77, 16)
        Me.DetailsRadioThree.TabIndex = 0
        Me.DetailsRadioThree.TabStop = True
        Me.DetailsRadioThree.Text = "ﾏｰｸを消去"
        Me.DetailsRadioThree.UseVisualStyleBackColor = True
        '
        'LogoPicture
        '
        Me.LogoPicture.Location = New System.Drawing.Point(698, 114)
        Me.LogoPicture.Name = "PictureBox2"
        Me.LogoPicture.Size = New System.Drawing.Size(11, 11)
        Me.LogoPicture.TabIndex = 61
        Me.LogoPicture.TabStop = False
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Location = New System.Drawing.Point(671, 81)
        Me.InfoLabel.Name = "Label17"
        Me.InfoLabel.Size = New System.Drawing.Size(24, 12)
        Me.InfoLabel.TabIndex = 62
        Me.InfoLabel.Text = "F01"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(647, 161)
        Me.ApplyButton.Name = "Button11"
        Me.ApplyButton.Size = New System.Drawing.Size(48, 36)
        Me.ApplyButton.TabIndex = 63
        Me.ApplyButton.Text = "取合" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "消去"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 548)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.LogoPicture)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(720, 980)
        Me.MinimumSize = New System.Drawing.Size(720, 580)
        Me.Name = "Form01"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "よろずや2019　 (ﾊﾞｰｼﾞｮﾝはﾌﾟﾛｸﾞﾗﾑのﾄｯﾌﾟで直接記入)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ViewGroup.ResumeLayout(False)
        Me.ViewGroup.PerformLayout()
        Me.ListGroup.ResumeLayout(False)
        Me.ListGroup.PerformLayout()
        Me.SettingsGroup.ResumeLayout(False)
        Me.SettingsGroup.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.SecondTab.ResumeLayout(False)
        Me.SecondTab.PerformLayout()
        Me.SecondGroup.ResumeLayout(False)
        Me.SecondGroup.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.OptionGroup.ResumeLayout(False)
        Me.OptionGroup.PerformLayout()
        Me.MainTab.ResumeLayout(False)
        Me.FilterGroup.ResumeLayout(False)
        Me.FilterGroup.PerformLayout()
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemTwo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemThree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemSix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemThirteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemFourteen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents よろずや改善内容ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemTwelve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemSeven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemEight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarButtonOne As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButtonTwo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButtonThree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarButtonFive As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarButtonSix As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolbarButtonFour As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolbarSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PathColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OwnerColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FileMenuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemNine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemTen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemEleven As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileMenuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuPageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolMenuItemOne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemFour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItemFive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ViewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ViewRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ViewRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ListGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ListRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ListRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents SettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SettingsRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents SettingsRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents InputTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents SecondRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents ActionButton As System.Windows.Forms.Button
    Friend WithEvents OptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ModeRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ModeRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents MainTab As System.Windows.Forms.TabPage
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FilterRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents FilterRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DetailsRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents DetailsRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents DetailsRadioThree As System.Windows.Forms.RadioButton
    Friend WithEvents ColorPicker As System.Windows.Forms.ColorDialog
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LogoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
End Class
