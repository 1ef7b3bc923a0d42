<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainGrid = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OwnerColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreatedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.FilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.FilterCheckBoxTwo = New System.Windows.Forms.CheckBox()
        Me.FilterCheckBoxThree = New System.Windows.Forms.CheckBox()
        Me.FilterCheckBoxFour = New System.Windows.Forms.CheckBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.FilterGroup = New System.Windows.Forms.GroupBox()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CustomScaleBox = New System.Windows.Forms.TextBox()
        Me.DuplexGroup = New System.Windows.Forms.GroupBox()
        Me.DuplexNoneRadio = New System.Windows.Forms.RadioButton()
        Me.DuplexLongEdgeRadio = New System.Windows.Forms.RadioButton()
        Me.DuplexShortEdgeRadio = New System.Windows.Forms.RadioButton()
        Me.DetailsTab = New System.Windows.Forms.TabPage()
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.NoteLabel2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label09 = New System.Windows.Forms.Label()
        Me.Label08 = New System.Windows.Forms.Label()
        Me.Label07 = New System.Windows.Forms.Label()
        Me.Label06 = New System.Windows.Forms.Label()
        Me.Label05 = New System.Windows.Forms.Label()
        Me.Label04 = New System.Windows.Forms.Label()
        Me.Label03 = New System.Windows.Forms.Label()
        Me.Label02 = New System.Windows.Forms.Label()
        Me.Label01 = New System.Windows.Forms.Label()
        Me.DetailTabs = New System.Windows.Forms.TabControl()
        Me.HistoryTab = New System.Windows.Forms.TabPage()
        Me.ApproveButton = New System.Windows.Forms.Button()
        Me.RejectButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.ArchiveButton = New System.Windows.Forms.Button()
        Me.RestoreButton = New System.Windows.Forms.Button()
        Me.HistoryGrid = New System.Windows.Forms.DataGridView()
        Me.HistoryDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HistoryUserColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HistoryActionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HistoryNoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogTab = New System.Windows.Forms.TabPage()
        Me.ClearLogButton = New System.Windows.Forms.Button()
        Me.SaveLogButton = New System.Windows.Forms.Button()
        Me.ExportLogButton = New System.Windows.Forms.Button()
        Me.ShowLogButton = New System.Windows.Forms.Button()
        Me.MailLogButton = New System.Windows.Forms.Button()
        Me.FilterLogButton = New System.Windows.Forms.Button()
        Me.SortLogButton = New System.Windows.Forms.Button()
        Me.PrintLogButton = New System.Windows.Forms.Button()
        Me.LogGrid = New System.Windows.Forms.DataGridView()
        Me.LogTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogLevelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogSourceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogMessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogUserColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SettingsTab = New System.Windows.Forms.TabPage()
        Me.PreviewPanel = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CloseButton2 = New System.Windows.Forms.Button()
        Me.ScalingGroup = New System.Windows.Forms.GroupBox()
        Me.FitToPageRadio = New System.Windows.Forms.RadioButton()
        Me.ActualSizeRadio = New System.Windows.Forms.RadioButton()
        Me.PageRangeBox = New System.Windows.Forms.TextBox()
        Me.MediaComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchBox = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.FileNameBox = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PrinterComboBox = New System.Windows.Forms.ComboBox()
        Me.OutputPathBox = New System.Windows.Forms.TextBox()
        Me.CollateGroup = New System.Windows.Forms.GroupBox()
        Me.CollateOnRadio = New System.Windows.Forms.RadioButton()
        Me.CollateOffRadio = New System.Windows.Forms.RadioButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.SaveSettingsButton = New System.Windows.Forms.Button()
        Me.SettingsPathTextBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.RangeGroup = New System.Windows.Forms.GroupBox()
        Me.FirstOptionRadio = New System.Windows.Forms.RadioButton()
        Me.SecondOptionRadio = New System.Windows.Forms.RadioButton()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.FromPageBox = New System.Windows.Forms.TextBox()
        Me.ToPageBox = New System.Windows.Forms.TextBox()
        Me.CopiesBox = New System.Windows.Forms.TextBox()
        Me.FromPageLabel = New System.Windows.Forms.Label()
        Me.ToPageLabel = New System.Windows.Forms.Label()
        Me.CopiesLabel = New System.Windows.Forms.Label()
        Me.OrientationGroup = New System.Windows.Forms.GroupBox()
        Me.PortraitRadio = New System.Windows.Forms.RadioButton()
        Me.LandscapeRadio = New System.Windows.Forms.RadioButton()
        Me.PaperGroup = New System.Windows.Forms.GroupBox()
        Me.PaperA4Radio = New System.Windows.Forms.RadioButton()
        Me.PaperLetterRadio = New System.Windows.Forms.RadioButton()
        Me.MarginGroup = New System.Windows.Forms.GroupBox()
        Me.MarginNarrowRadio = New System.Windows.Forms.RadioButton()
        Me.MarginNormalRadio = New System.Windows.Forms.RadioButton()
        Me.MarginWideRadio = New System.Windows.Forms.RadioButton()
        Me.MarginCustomRadio = New System.Windows.Forms.RadioButton()
        Me.QualityGroup = New System.Windows.Forms.GroupBox()
        Me.AutoRotateRadio = New System.Windows.Forms.RadioButton()
        Me.QualityDraftRadio = New System.Windows.Forms.RadioButton()
        Me.QualityNormalRadio = New System.Windows.Forms.RadioButton()
        Me.QualityHighRadio = New System.Windows.Forms.RadioButton()
        Me.ColorGroup = New System.Windows.Forms.GroupBox()
        Me.ColorRadio = New System.Windows.Forms.RadioButton()
        Me.MonochromeRadio = New System.Windows.Forms.RadioButton()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.PriceTextBox = New System.Windows.Forms.TextBox()
        Me.TotalTextBox = New System.Windows.Forms.TextBox()
        Me.StatusTextBox = New System.Windows.Forms.TextBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.OwnerLabel = New System.Windows.Forms.Label()
        Me.OwnerTextBox = New System.Windows.Forms.TextBox()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.CodeLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.CommentLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.CheckedListBox()
        Me.ReferenceTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ReferenceLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.DividerShapes = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.TopRectangle = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.BottomRectangle = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.PrintButton2 = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.Document = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        Me.DuplexGroup.SuspendLayout()
        Me.DetailsTab.SuspendLayout()
        Me.DetailTabs.SuspendLayout()
        Me.HistoryTab.SuspendLayout()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LogTab.SuspendLayout()
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsTab.SuspendLayout()
        Me.PreviewPanel.SuspendLayout()
        Me.ScalingGroup.SuspendLayout()
        Me.CollateGroup.SuspendLayout()
        Me.RangeGroup.SuspendLayout()
        Me.OrientationGroup.SuspendLayout()
        Me.PaperGroup.SuspendLayout()
        Me.MarginGroup.SuspendLayout()
        Me.QualityGroup.SuspendLayout()
        Me.ColorGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainGrid
        '
        Me.MainGrid.AllowUserToAddRows = False
        Me.MainGrid.AllowUserToResizeRows = False
        Me.MainGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MainGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MainGrid.ColumnHeadersHeight = 30
        Me.MainGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MainGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.CodeColumn, Me.DateColumn, Me.TotalColumn, Me.QuantityColumn, Me.PriceColumn, Me.NoteColumn, Me.StatusColumn, Me.OwnerColumn, Me.CreatedColumn})
        Me.MainGrid.Location = New System.Drawing.Point(11, 16)
        Me.MainGrid.Name = "DataGridView1"
        Me.MainGrid.RowHeadersVisible = False
        Me.MainGrid.RowTemplate.Height = 21
        Me.MainGrid.Size = New System.Drawing.Size(596, 520)
        Me.MainGrid.TabIndex = 27
        '
        'NameColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.NameColumn.HeaderText = "No"
        Me.NameColumn.Name = "Column1"
        Me.NameColumn.Width = 35
        '
        'CodeColumn
        '
        Me.CodeColumn.HeaderText = "マーク"
        Me.CodeColumn.Name = "Column2"
        Me.CodeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CodeColumn.Width = 80
        '
        'DateColumn
        '
        Me.DateColumn.HeaderText = "部材サイズ"
        Me.DateColumn.Name = "Column3"
        Me.DateColumn.Width = 130
        '
        'TotalColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N1"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TotalColumn.HeaderText = "長さ"
        Me.TotalColumn.Name = "Column4"
        Me.TotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalColumn.Width = 50
        '
        'QuantityColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.QuantityColumn.HeaderText = "本数"
        Me.QuantityColumn.Name = "Column5"
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 40
        '
        'PriceColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "##0.000"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.PriceColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PriceColumn.HeaderText = "単  重"
        Me.PriceColumn.Name = "Column6"
        Me.PriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PriceColumn.Width = 55
        '
        'NoteColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NoteColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.NoteColumn.HeaderText = "重量"
        Me.NoteColumn.Name = "Column7"
        Me.NoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NoteColumn.Width = 55
        '
        'StatusColumn
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.NullValue = Nothing
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.StatusColumn.HeaderText = "材質"
        Me.StatusColumn.Name = "Column8"
        Me.StatusColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StatusColumn.Width = 60
        '
        'OwnerColumn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.OwnerColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.OwnerColumn.HeaderText = "Rec"
        Me.OwnerColumn.Name = "Column9"
        Me.OwnerColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OwnerColumn.Width = 30
        '
        'CreatedColumn
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreatedColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.CreatedColumn.HeaderText = "手配"
        Me.CreatedColumn.Name = "Column10"
        Me.CreatedColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CreatedColumn.Width = 40
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(664, 717)
        Me.SearchButton.Name = "Button1"
        Me.SearchButton.Size = New System.Drawing.Size(105, 41)
        Me.SearchButton.TabIndex = 28
        Me.SearchButton.Text = "終  了"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'FilterCheckBox
        '
        Me.FilterCheckBox.AutoSize = True
        Me.FilterCheckBox.Location = New System.Drawing.Point(11, 576)
        Me.FilterCheckBox.Name = "CheckBox1"
        Me.FilterCheckBox.Size = New System.Drawing.Size(314, 16)
        Me.FilterCheckBox.TabIndex = 29
        Me.FilterCheckBox.Text = "形鋼などの表示指定　  【単位重量(Kg/m)に、長さを掛ける】"
        Me.FilterCheckBox.UseVisualStyleBackColor = True
        '
        'FilterCheckBoxTwo
        '
        Me.FilterCheckBoxTwo.AutoSize = True
        Me.FilterCheckBoxTwo.Location = New System.Drawing.Point(11, 598)
        Me.FilterCheckBoxTwo.Name = "CheckBox2"
        Me.FilterCheckBoxTwo.Size = New System.Drawing.Size(350, 16)
        Me.FilterCheckBoxTwo.TabIndex = 45
        Me.FilterCheckBoxTwo.Text = "ﾌﾟﾚｰﾄなどの表示指定  【縦・横寸法に、単位重量(Kg/㎡)を掛ける】"
        Me.FilterCheckBoxTwo.UseVisualStyleBackColor = True
        '
        'FilterCheckBoxThree
        '
        Me.FilterCheckBoxThree.AutoSize = True
        Me.FilterCheckBoxThree.Location = New System.Drawing.Point(11, 620)
        Me.FilterCheckBoxThree.Name = "CheckBox3"
        Me.FilterCheckBoxThree.Size = New System.Drawing.Size(341, 16)
        Me.FilterCheckBoxThree.TabIndex = 46
        Me.FilterCheckBoxThree.Text = "ﾃﾞｯｷなどの表示指定　　【面積(㎡)に、単位重量(Kg/㎡)を掛ける】"
        Me.FilterCheckBoxThree.UseVisualStyleBackColor = True
        '
        'FilterCheckBoxFour
        '
        Me.FilterCheckBoxFour.AutoSize = True
        Me.FilterCheckBoxFour.Location = New System.Drawing.Point(11, 642)
        Me.FilterCheckBoxFour.Name = "CheckBox4"
        Me.FilterCheckBoxFour.Size = New System.Drawing.Size(333, 16)
        Me.FilterCheckBoxFour.TabIndex = 47
        Me.FilterCheckBoxFour.Text = "ボルトなどの表示指定　 【本数（数量）に、重量(Kg/本)を掛ける】"
        Me.FilterCheckBoxFour.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(22, 18)
        Me.AddButton.Name = "Button2"
        Me.AddButton.Size = New System.Drawing.Size(92, 41)
        Me.AddButton.TabIndex = 48
        Me.AddButton.Text = "手配に追加"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(22, 65)
        Me.EditButton.Name = "Button3"
        Me.EditButton.Size = New System.Drawing.Size(92, 41)
        Me.EditButton.TabIndex = 49
        Me.EditButton.Text = "手配外にする"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(621, 617)
        Me.DeleteButton.Name = "Button4"
        Me.DeleteButton.Size = New System.Drawing.Size(133, 41)
        Me.DeleteButton.TabIndex = 50
        Me.DeleteButton.Text = "全てのﾃﾞｰﾀを表示"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(21, 18)
        Me.ExportButton.Name = "Button5"
        Me.ExportButton.Size = New System.Drawing.Size(92, 41)
        Me.ExportButton.TabIndex = 51
        Me.ExportButton.Text = "手配に追加"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(21, 65)
        Me.PrintButton.Name = "Button6"
        Me.PrintButton.Size = New System.Drawing.Size(92, 41)
        Me.PrintButton.TabIndex = 52
        Me.PrintButton.Text = "手配外にする"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(306, 542)
        Me.SearchTextBox.Name = "TextBox1"
        Me.SearchTextBox.ReadOnly = True
        Me.SearchTextBox.Size = New System.Drawing.Size(39, 19)
        Me.SearchTextBox.TabIndex = 53
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(406, 542)
        Me.NameTextBox.Name = "TextBox2"
        Me.NameTextBox.ReadOnly = True
        Me.NameTextBox.Size = New System.Drawing.Size(51, 19)
        Me.NameTextBox.TabIndex = 54
        Me.NameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FilterGroup.Controls.Add(Me.ExportButton)
        Me.FilterGroup.Controls.Add(Me.PrintButton)
        Me.FilterGroup.Location = New System.Drawing.Point(615, 339)
        Me.FilterGroup.Name = "GroupBox1"
        Me.FilterGroup.Size = New System.Drawing.Size(133, 112)
        Me.FilterGroup.TabIndex = 56
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "今の選択範囲を変更"
        '
        'DetailsGroup
        '
        Me.DetailsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DetailsGroup.Controls.Add(Me.AddButton)
        Me.DetailsGroup.Controls.Add(Me.EditButton)
        Me.DetailsGroup.Location = New System.Drawing.Point(615, 468)
        Me.DetailsGroup.Name = "GroupBox2"
        Me.DetailsGroup.Size = New System.Drawing.Size(133, 112)
        Me.DetailsGroup.TabIndex = 57
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "今表示中の全てを"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GeneralTab)
        Me.MainTabs.Controls.Add(Me.DetailsTab)
        Me.MainTabs.Location = New System.Drawing.Point(11, 17)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(765, 694)
        Me.MainTabs.TabIndex = 58
        '
        'GeneralTab
        '
        Me.GeneralTab.Controls.Add(Me.Label18)
        Me.GeneralTab.Controls.Add(Me.Label19)
        Me.GeneralTab.Controls.Add(Me.Label17)
        Me.GeneralTab.Controls.Add(Me.CustomScaleBox)
        Me.GeneralTab.Controls.Add(Me.DuplexGroup)
        Me.GeneralTab.Controls.Add(Me.MainGrid)
        Me.GeneralTab.Controls.Add(Me.NameTextBox)
        Me.GeneralTab.Controls.Add(Me.DetailsGroup)
        Me.GeneralTab.Controls.Add(Me.SearchTextBox)
        Me.GeneralTab.Controls.Add(Me.FilterGroup)
        Me.GeneralTab.Controls.Add(Me.DeleteButton)
        Me.GeneralTab.Controls.Add(Me.FilterCheckBoxFour)
        Me.GeneralTab.Controls.Add(Me.FilterCheckBoxThree)
        Me.GeneralTab.Controls.Add(Me.FilterCheckBox)
        Me.GeneralTab.Controls.Add(Me.FilterCheckBoxTwo)
        Me.GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTab.Name = "TabPage1"
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTab.Size = New System.Drawing.Size(757, 668)
        Me.GeneralTab.TabIndex = 0
        Me.GeneralTab.Text = "手配明細の作成"
        Me.GeneralTab.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(463, 547)
        Me.Label18.Name = "Label36"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "kg"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(346, 547)
        Me.Label19.Name = "Label35"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "本"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(258, 545)
        Me.Label17.Name = "Label34"
        Me.Label17.Size = New System.Drawing.Size(17, 12)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "行"
        '
        'CustomScaleBox
        '
        Me.CustomScaleBox.Location = New System.Drawing.Point(216, 542)
        Me.CustomScaleBox.Name = "TextBox16"
        Me.CustomScaleBox.ReadOnly = True
        Me.CustomScaleBox.Size = New System.Drawing.Size(39, 19)
        Me.CustomScaleBox.TabIndex = 59
        Me.CustomScaleBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DuplexGroup
        '
        Me.DuplexGroup.Controls.Add(Me.DuplexNoneRadio)
        Me.DuplexGroup.Controls.Add(Me.DuplexLongEdgeRadio)
        Me.DuplexGroup.Controls.Add(Me.DuplexShortEdgeRadio)
        Me.DuplexGroup.Location = New System.Drawing.Point(413, 584)
        Me.DuplexGroup.Name = "GroupBox9"
        Me.DuplexGroup.Size = New System.Drawing.Size(113, 74)
        Me.DuplexGroup.TabIndex = 58
        Me.DuplexGroup.TabStop = False
        Me.DuplexGroup.Text = "明細の表示順序"
        '
        'DuplexNoneRadio
        '
        Me.DuplexNoneRadio.AutoSize = True
        Me.DuplexNoneRadio.Location = New System.Drawing.Point(6, 53)
        Me.DuplexNoneRadio.Name = "RadioButton17"
        Me.DuplexNoneRadio.Size = New System.Drawing.Size(91, 16)
        Me.DuplexNoneRadio.TabIndex = 5
        Me.DuplexNoneRadio.TabStop = True
        Me.DuplexNoneRadio.Text = "部材順集計V"
        Me.DuplexNoneRadio.UseVisualStyleBackColor = True
        '
        'DuplexLongEdgeRadio
        '
        Me.DuplexLongEdgeRadio.AutoSize = True
        Me.DuplexLongEdgeRadio.Location = New System.Drawing.Point(6, 36)
        Me.DuplexLongEdgeRadio.Name = "RadioButton18"
        Me.DuplexLongEdgeRadio.Size = New System.Drawing.Size(67, 16)
        Me.DuplexLongEdgeRadio.TabIndex = 4
        Me.DuplexLongEdgeRadio.TabStop = True
        Me.DuplexLongEdgeRadio.Text = "部材順V"
        Me.DuplexLongEdgeRadio.UseVisualStyleBackColor = True
        '
        'DuplexShortEdgeRadio
        '
        Me.DuplexShortEdgeRadio.AutoSize = True
        Me.DuplexShortEdgeRadio.Location = New System.Drawing.Point(6, 18)
        Me.DuplexShortEdgeRadio.Name = "RadioButton20"
        Me.DuplexShortEdgeRadio.Size = New System.Drawing.Size(59, 16)
        Me.DuplexShortEdgeRadio.TabIndex = 1
        Me.DuplexShortEdgeRadio.TabStop = True
        Me.DuplexShortEdgeRadio.Text = "入力順"
        Me.DuplexShortEdgeRadio.UseVisualStyleBackColor = True
        '
        'DetailsTab
        '
        Me.DetailsTab.Controls.Add(Me.NoteBox)
        Me.DetailsTab.Controls.Add(Me.NoteLabel2)
        Me.DetailsTab.Controls.Add(Me.Label16)
        Me.DetailsTab.Controls.Add(Me.Label15)
        Me.DetailsTab.Controls.Add(Me.Label14)
        Me.DetailsTab.Controls.Add(Me.Label13)
        Me.DetailsTab.Controls.Add(Me.Label12)
        Me.DetailsTab.Controls.Add(Me.Label11)
        Me.DetailsTab.Controls.Add(Me.Label10)
        Me.DetailsTab.Controls.Add(Me.Label09)
        Me.DetailsTab.Controls.Add(Me.Label08)
        Me.DetailsTab.Controls.Add(Me.Label07)
        Me.DetailsTab.Controls.Add(Me.Label06)
        Me.DetailsTab.Controls.Add(Me.Label05)
        Me.DetailsTab.Controls.Add(Me.Label04)
        Me.DetailsTab.Controls.Add(Me.Label03)
        Me.DetailsTab.Controls.Add(Me.Label02)
        Me.DetailsTab.Controls.Add(Me.Label01)
        Me.DetailsTab.Controls.Add(Me.DetailTabs)
        Me.DetailsTab.Controls.Add(Me.QuantityLabel)
        Me.DetailsTab.Controls.Add(Me.PriceLabel)
        Me.DetailsTab.Controls.Add(Me.TotalLabel)
        Me.DetailsTab.Controls.Add(Me.StatusLabel)
        Me.DetailsTab.Controls.Add(Me.QuantityTextBox)
        Me.DetailsTab.Controls.Add(Me.PriceTextBox)
        Me.DetailsTab.Controls.Add(Me.TotalTextBox)
        Me.DetailsTab.Controls.Add(Me.StatusTextBox)
        Me.DetailsTab.Controls.Add(Me.NoteLabel)
        Me.DetailsTab.Controls.Add(Me.DateLabel)
        Me.DetailsTab.Controls.Add(Me.OwnerLabel)
        Me.DetailsTab.Controls.Add(Me.OwnerTextBox)
        Me.DetailsTab.Controls.Add(Me.CodeTextBox)
        Me.DetailsTab.Controls.Add(Me.CodeLabel)
        Me.DetailsTab.Controls.Add(Me.CloseButton)
        Me.DetailsTab.Controls.Add(Me.StartDatePicker)
        Me.DetailsTab.Controls.Add(Me.CommentTextBox)
        Me.DetailsTab.Controls.Add(Me.CommentLabel)
        Me.DetailsTab.Controls.Add(Me.AmountTextBox)
        Me.DetailsTab.Controls.Add(Me.AmountLabel)
        Me.DetailsTab.Controls.Add(Me.ItemsList)
        Me.DetailsTab.Controls.Add(Me.ReferenceTextBox)
        Me.DetailsTab.Controls.Add(Me.DescriptionTextBox)
        Me.DetailsTab.Controls.Add(Me.RemarksTextBox)
        Me.DetailsTab.Controls.Add(Me.ReferenceLabel)
        Me.DetailsTab.Controls.Add(Me.DescriptionLabel)
        Me.DetailsTab.Controls.Add(Me.RemarksLabel)
        Me.DetailsTab.Controls.Add(Me.DividerShapes)
        Me.DetailsTab.Location = New System.Drawing.Point(4, 22)
        Me.DetailsTab.Name = "TabPage2"
        Me.DetailsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailsTab.Size = New System.Drawing.Size(757, 668)
        Me.DetailsTab.TabIndex = 1
        Me.DetailsTab.Text = "手配条件の作成"
        Me.DetailsTab.UseVisualStyleBackColor = True
        '
        'NoteBox
        '
        Me.NoteBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoteBox.Location = New System.Drawing.Point(463, 154)
        Me.NoteBox.Name = "TextBox30"
        Me.NoteBox.ReadOnly = True
        Me.NoteBox.Size = New System.Drawing.Size(34, 19)
        Me.NoteBox.TabIndex = 102
        '
        'NoteLabel2
        '
        Me.NoteLabel2.Location = New System.Drawing.Point(387, 156)
        Me.NoteLabel2.Name = "Label48"
        Me.NoteLabel2.Size = New System.Drawing.Size(68, 16)
        Me.NoteLabel2.TabIndex = 101
        Me.NoteLabel2.Text = "印刷用紙 ="
        Me.NoteLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(386, 182)
        Me.Label16.Name = "Label32"
        Me.Label16.Size = New System.Drawing.Size(55, 14)
        Me.Label16.TabIndex = 103
        Me.Label16.Text = "用紙幅 ="
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(447, 182)
        Me.Label15.Name = "Label31"
        Me.Label15.Size = New System.Drawing.Size(45, 14)
        Me.Label15.TabIndex = 104
        Me.Label15.Text = "label31"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(386, 219)
        Me.Label14.Name = "Label30"
        Me.Label14.Size = New System.Drawing.Size(55, 14)
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "印刷幅 ="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(446, 219)
        Me.Label13.Name = "Label29"
        Me.Label13.Size = New System.Drawing.Size(45, 14)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "label29"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(524, 190)
        Me.Label12.Name = "Label28"
        Me.Label12.Size = New System.Drawing.Size(60, 14)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "左ﾏｰｼﾞﾝ ="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(585, 190)
        Me.Label11.Name = "Label27"
        Me.Label11.Size = New System.Drawing.Size(30, 14)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "label26"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(524, 222)
        Me.Label10.Name = "Label26"
        Me.Label10.Size = New System.Drawing.Size(60, 14)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "上ﾏｰｼﾞﾝ ="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label09
        '
        Me.Label09.Location = New System.Drawing.Point(585, 222)
        Me.Label09.Name = "Label25"
        Me.Label09.Size = New System.Drawing.Size(30, 14)
        Me.Label09.TabIndex = 110
        Me.Label09.Text = "label24"
        Me.Label09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label08
        '
        Me.Label08.Location = New System.Drawing.Point(386, 201)
        Me.Label08.Name = "Label24"
        Me.Label08.Size = New System.Drawing.Size(55, 14)
        Me.Label08.TabIndex = 111
        Me.Label08.Text = "用紙高 ="
        Me.Label08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label07
        '
        Me.Label07.Location = New System.Drawing.Point(447, 201)
        Me.Label07.Name = "Label23"
        Me.Label07.Size = New System.Drawing.Size(45, 14)
        Me.Label07.TabIndex = 112
        Me.Label07.Text = "label23"
        Me.Label07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label06
        '
        Me.Label06.Location = New System.Drawing.Point(386, 236)
        Me.Label06.Name = "Label22"
        Me.Label06.Size = New System.Drawing.Size(55, 14)
        Me.Label06.TabIndex = 113
        Me.Label06.Text = "印刷高 ="
        Me.Label06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label05
        '
        Me.Label05.Location = New System.Drawing.Point(446, 236)
        Me.Label05.Name = "Label21"
        Me.Label05.Size = New System.Drawing.Size(45, 14)
        Me.Label05.TabIndex = 114
        Me.Label05.Text = "label21"
        Me.Label05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label04
        '
        Me.Label04.Location = New System.Drawing.Point(524, 206)
        Me.Label04.Name = "Label20"
        Me.Label04.Size = New System.Drawing.Size(60, 14)
        Me.Label04.TabIndex = 115
        Me.Label04.Text = "右ﾏｰｼﾞﾝ ="
        Me.Label04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label03
        '
        Me.Label03.Location = New System.Drawing.Point(585, 206)
        Me.Label03.Name = "Label11"
        Me.Label03.Size = New System.Drawing.Size(30, 14)
        Me.Label03.TabIndex = 116
        Me.Label03.Text = "label10"
        Me.Label03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label02
        '
        Me.Label02.Location = New System.Drawing.Point(524, 236)
        Me.Label02.Name = "Label18"
        Me.Label02.Size = New System.Drawing.Size(60, 14)
        Me.Label02.TabIndex = 117
        Me.Label02.Text = "下ﾏｰｼﾞﾝ ="
        Me.Label02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label01
        '
        Me.Label01.Location = New System.Drawing.Point(585, 236)
        Me.Label01.Name = "Label19"
        Me.Label01.Size = New System.Drawing.Size(30, 14)
        Me.Label01.TabIndex = 118
        Me.Label01.Text = "label19"
        Me.Label01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailTabs
        '
        Me.DetailTabs.Controls.Add(Me.HistoryTab)
        Me.DetailTabs.Controls.Add(Me.LogTab)
        Me.DetailTabs.Controls.Add(Me.SettingsTab)
        Me.DetailTabs.Location = New System.Drawing.Point(8, 268)
        Me.DetailTabs.Name = "TabControl2"
        Me.DetailTabs.SelectedIndex = 0
        Me.DetailTabs.Size = New System.Drawing.Size(739, 394)
        Me.DetailTabs.TabIndex = 145
        '
        'HistoryTab
        '
        Me.HistoryTab.Controls.Add(Me.ApproveButton)
        Me.HistoryTab.Controls.Add(Me.RejectButton)
        Me.HistoryTab.Controls.Add(Me.ResetButton)
        Me.HistoryTab.Controls.Add(Me.RefreshButton)
        Me.HistoryTab.Controls.Add(Me.ImportButton)
        Me.HistoryTab.Controls.Add(Me.CopyButton)
        Me.HistoryTab.Controls.Add(Me.ArchiveButton)
        Me.HistoryTab.Controls.Add(Me.RestoreButton)
        Me.HistoryTab.Controls.Add(Me.HistoryGrid)
        Me.HistoryTab.Location = New System.Drawing.Point(4, 22)
        Me.HistoryTab.Name = "TabPage3"
        Me.HistoryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.HistoryTab.Size = New System.Drawing.Size(731, 368)
        Me.HistoryTab.TabIndex = 0
        Me.HistoryTab.Text = "手　配　先"
        Me.HistoryTab.UseVisualStyleBackColor = True
        '
        'ApproveButton
        '
        Me.ApproveButton.Location = New System.Drawing.Point(574, 203)
        Me.ApproveButton.Name = "Button22"
        Me.ApproveButton.Size = New System.Drawing.Size(59, 50)
        Me.ApproveButton.TabIndex = 20
        Me.ApproveButton.Text = "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "手配先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "解除"
        Me.ApproveButton.UseVisualStyleBackColor = True
        '
        'RejectButton
        '
        Me.RejectButton.Location = New System.Drawing.Point(509, 203)
        Me.RejectButton.Name = "Button20"
        Me.RejectButton.Size = New System.Drawing.Size(59, 50)
        Me.RejectButton.TabIndex = 19
        Me.RejectButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "手配先"
        Me.RejectButton.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(574, 12)
        Me.ResetButton.Name = "Button9"
        Me.ResetButton.Size = New System.Drawing.Size(59, 29)
        Me.ResetButton.TabIndex = 18
        Me.ResetButton.Text = "ｸﾘｱｰ"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(509, 166)
        Me.RefreshButton.Name = "Button8"
        Me.RefreshButton.Size = New System.Drawing.Size(59, 29)
        Me.RefreshButton.TabIndex = 17
        Me.RefreshButton.Text = "下へ"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.Location = New System.Drawing.Point(509, 131)
        Me.ImportButton.Name = "Button7"
        Me.ImportButton.Size = New System.Drawing.Size(59, 29)
        Me.ImportButton.TabIndex = 16
        Me.ImportButton.Text = "上へ"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(509, 82)
        Me.CopyButton.Name = "Button10"
        Me.CopyButton.Size = New System.Drawing.Size(59, 29)
        Me.CopyButton.TabIndex = 15
        Me.CopyButton.Text = "修正"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'ArchiveButton
        '
        Me.ArchiveButton.Location = New System.Drawing.Point(509, 47)
        Me.ArchiveButton.Name = "Button11"
        Me.ArchiveButton.Size = New System.Drawing.Size(59, 29)
        Me.ArchiveButton.TabIndex = 14
        Me.ArchiveButton.Text = "削除"
        Me.ArchiveButton.UseVisualStyleBackColor = True
        '
        'RestoreButton
        '
        Me.RestoreButton.Location = New System.Drawing.Point(509, 12)
        Me.RestoreButton.Name = "Button13"
        Me.RestoreButton.Size = New System.Drawing.Size(59, 29)
        Me.RestoreButton.TabIndex = 13
        Me.RestoreButton.Text = "追加"
        Me.RestoreButton.UseVisualStyleBackColor = True
        '
        'HistoryGrid
        '
        Me.HistoryGrid.AllowUserToAddRows = False
        Me.HistoryGrid.AllowUserToResizeColumns = False
        Me.HistoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.HistoryGrid.ColumnHeadersHeight = 30
        Me.HistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.HistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HistoryDateColumn, Me.HistoryUserColumn, Me.HistoryActionColumn, Me.HistoryNoteColumn})
        Me.HistoryGrid.Location = New System.Drawing.Point(8, 12)
        Me.HistoryGrid.Name = "DataGridView2"
        Me.HistoryGrid.ReadOnly = True
        Me.HistoryGrid.RowHeadersVisible = False
        Me.HistoryGrid.RowTemplate.Height = 21
        Me.HistoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HistoryGrid.ShowCellToolTips = False
        Me.HistoryGrid.Size = New System.Drawing.Size(483, 350)
        Me.HistoryGrid.TabIndex = 0
        '
        'HistoryDateColumn
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HistoryDateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.HistoryDateColumn.HeaderText = "No"
        Me.HistoryDateColumn.Name = "Column11"
        Me.HistoryDateColumn.ReadOnly = True
        Me.HistoryDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HistoryDateColumn.Width = 20
        '
        'HistoryUserColumn
        '
        Me.HistoryUserColumn.HeaderText = "手　　配　　先"
        Me.HistoryUserColumn.Name = "Column12"
        Me.HistoryUserColumn.ReadOnly = True
        Me.HistoryUserColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HistoryUserColumn.Width = 250
        '
        'HistoryActionColumn
        '
        Me.HistoryActionColumn.HeaderText = "担 当 者"
        Me.HistoryActionColumn.Name = "Column13"
        Me.HistoryActionColumn.ReadOnly = True
        Me.HistoryActionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HistoryActionColumn.Width = 150
        '
        'HistoryNoteColumn
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HistoryNoteColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.HistoryNoteColumn.HeaderText = "標準"
        Me.HistoryNoteColumn.Name = "Column20"
        Me.HistoryNoteColumn.ReadOnly = True
        Me.HistoryNoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HistoryNoteColumn.Width = 40
        '
        'LogTab
        '
        Me.LogTab.Controls.Add(Me.ClearLogButton)
        Me.LogTab.Controls.Add(Me.SaveLogButton)
        Me.LogTab.Controls.Add(Me.ExportLogButton)
        Me.LogTab.Controls.Add(Me.ShowLogButton)
        Me.LogTab.Controls.Add(Me.MailLogButton)
        Me.LogTab.Controls.Add(Me.FilterLogButton)
        Me.LogTab.Controls.Add(Me.SortLogButton)
        Me.LogTab.Controls.Add(Me.PrintLogButton)
        Me.LogTab.Controls.Add(Me.LogGrid)
        Me.LogTab.Location = New System.Drawing.Point(4, 22)
        Me.LogTab.Name = "TabPage5"
        Me.LogTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LogTab.Size = New System.Drawing.Size(731, 368)
        Me.LogTab.TabIndex = 4
        Me.LogTab.Text = "納　入　先"
        Me.LogTab.UseVisualStyleBackColor = True
        '
        'ClearLogButton
        '
        Me.ClearLogButton.Location = New System.Drawing.Point(667, 198)
        Me.ClearLogButton.Name = "Button30"
        Me.ClearLogButton.Size = New System.Drawing.Size(59, 55)
        Me.ClearLogButton.TabIndex = 8
        Me.ClearLogButton.Text = "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "納入先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "解除"
        Me.ClearLogButton.UseVisualStyleBackColor = True
        '
        'SaveLogButton
        '
        Me.SaveLogButton.Location = New System.Drawing.Point(602, 198)
        Me.SaveLogButton.Name = "Button29"
        Me.SaveLogButton.Size = New System.Drawing.Size(59, 55)
        Me.SaveLogButton.TabIndex = 7
        Me.SaveLogButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "納入先"
        Me.SaveLogButton.UseVisualStyleBackColor = True
        '
        'ExportLogButton
        '
        Me.ExportLogButton.Location = New System.Drawing.Point(667, 12)
        Me.ExportLogButton.Name = "Button28"
        Me.ExportLogButton.Size = New System.Drawing.Size(59, 29)
        Me.ExportLogButton.TabIndex = 6
        Me.ExportLogButton.Text = "クリア"
        Me.ExportLogButton.UseVisualStyleBackColor = True
        '
        'ShowLogButton
        '
        Me.ShowLogButton.Location = New System.Drawing.Point(602, 157)
        Me.ShowLogButton.Name = "Button27"
        Me.ShowLogButton.Size = New System.Drawing.Size(59, 29)
        Me.ShowLogButton.TabIndex = 5
        Me.ShowLogButton.Text = "下　へ"
        Me.ShowLogButton.UseVisualStyleBackColor = True
        '
        'MailLogButton
        '
        Me.MailLogButton.Location = New System.Drawing.Point(602, 122)
        Me.MailLogButton.Name = "Button26"
        Me.MailLogButton.Size = New System.Drawing.Size(59, 29)
        Me.MailLogButton.TabIndex = 4
        Me.MailLogButton.Text = "上　へ"
        Me.MailLogButton.UseVisualStyleBackColor = True
        '
        'FilterLogButton
        '
        Me.FilterLogButton.Location = New System.Drawing.Point(602, 82)
        Me.FilterLogButton.Name = "Button25"
        Me.FilterLogButton.Size = New System.Drawing.Size(59, 29)
        Me.FilterLogButton.TabIndex = 3
        Me.FilterLogButton.Text = "修　正"
        Me.FilterLogButton.UseVisualStyleBackColor = True
        '
        'SortLogButton
        '
        Me.SortLogButton.Location = New System.Drawing.Point(602, 47)
        Me.SortLogButton.Name = "Button24"
        Me.SortLogButton.Size = New System.Drawing.Size(59, 29)
        Me.SortLogButton.TabIndex = 2
        Me.SortLogButton.Text = "削　除"
        Me.SortLogButton.UseVisualStyleBackColor = True
        '
        'PrintLogButton
        '
        Me.PrintLogButton.Location = New System.Drawing.Point(602, 12)
        Me.PrintLogButton.Name = "Button23"
        Me.PrintLogButton.Size = New System.Drawing.Size(59, 29)
        Me.PrintLogButton.TabIndex = 1
        Me.PrintLogButton.Text = "追　加"
        Me.PrintLogButton.UseVisualStyleBackColor = True
        '
        'LogGrid
        '
        Me.LogGrid.AllowUserToAddRows = False
        Me.LogGrid.AllowUserToResizeColumns = False
        Me.LogGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LogGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.LogGrid.ColumnHeadersHeight = 30
        Me.LogGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.LogGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LogTimeColumn, Me.LogLevelColumn, Me.LogSourceColumn, Me.LogMessageColumn, Me.LogUserColumn, Me.LogCodeColumn})
        Me.LogGrid.Location = New System.Drawing.Point(8, 12)
        Me.LogGrid.Name = "DataGridView4"
        Me.LogGrid.ReadOnly = True
        Me.LogGrid.RowHeadersVisible = False
        Me.LogGrid.RowTemplate.Height = 21
        Me.LogGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.LogGrid.ShowCellToolTips = False
        Me.LogGrid.Size = New System.Drawing.Size(583, 350)
        Me.LogGrid.TabIndex = 0
        '
        'LogTimeColumn
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LogTimeColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.LogTimeColumn.HeaderText = "No"
        Me.LogTimeColumn.Name = "Column21"
        Me.LogTimeColumn.ReadOnly = True
        Me.LogTimeColumn.Width = 20
        '
        'LogLevelColumn
        '
        Me.LogLevelColumn.HeaderText = "納　　入　　先"
        Me.LogLevelColumn.Name = "Column22"
        Me.LogLevelColumn.ReadOnly = True
        Me.LogLevelColumn.Width = 190
        '
        'LogSourceColumn
        '
        Me.LogSourceColumn.HeaderText = "担 当 者"
        Me.LogSourceColumn.Name = "Column23"
        Me.LogSourceColumn.ReadOnly = True
        Me.LogSourceColumn.Width = 110
        '
        'LogMessageColumn
        '
        Me.LogMessageColumn.HeaderText = "住所（概要）"
        Me.LogMessageColumn.Name = "Column24"
        Me.LogMessageColumn.ReadOnly = True
        Me.LogMessageColumn.Width = 110
        '
        'LogUserColumn
        '
        Me.LogUserColumn.HeaderText = "電話番号"
        Me.LogUserColumn.Name = "Column25"
        Me.LogUserColumn.ReadOnly = True
        Me.LogUserColumn.Width = 90
        '
        'LogCodeColumn
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LogCodeColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.LogCodeColumn.HeaderText = "標準"
        Me.LogCodeColumn.Name = "Column26"
        Me.LogCodeColumn.ReadOnly = True
        Me.LogCodeColumn.Width = 40
        '
        'SettingsTab
        '
        Me.SettingsTab.Controls.Add(Me.PreviewPanel)
        Me.SettingsTab.Controls.Add(Me.SaveSettingsButton)
        Me.SettingsTab.Controls.Add(Me.SettingsPathTextBox)
        Me.SettingsTab.Controls.Add(Me.StatusLabel2)
        Me.SettingsTab.Controls.Add(Me.RangeGroup)
        Me.SettingsTab.Controls.Add(Me.ApplyButton)
        Me.SettingsTab.Controls.Add(Me.CancelButton)
        Me.SettingsTab.Controls.Add(Me.BrowseButton)
        Me.SettingsTab.Controls.Add(Me.FromPageBox)
        Me.SettingsTab.Controls.Add(Me.ToPageBox)
        Me.SettingsTab.Controls.Add(Me.CopiesBox)
        Me.SettingsTab.Controls.Add(Me.FromPageLabel)
        Me.SettingsTab.Controls.Add(Me.ToPageLabel)
        Me.SettingsTab.Controls.Add(Me.CopiesLabel)
        Me.SettingsTab.Controls.Add(Me.OrientationGroup)
        Me.SettingsTab.Controls.Add(Me.PaperGroup)
        Me.SettingsTab.Controls.Add(Me.MarginGroup)
        Me.SettingsTab.Controls.Add(Me.QualityGroup)
        Me.SettingsTab.Controls.Add(Me.ColorGroup)
        Me.SettingsTab.Location = New System.Drawing.Point(4, 22)
        Me.SettingsTab.Name = "TabPage6"
        Me.SettingsTab.Size = New System.Drawing.Size(731, 368)
        Me.SettingsTab.TabIndex = 2
        Me.SettingsTab.Text = "会社情報・諸条件"
        Me.SettingsTab.UseVisualStyleBackColor = True
        '
        'PreviewPanel
        '
        Me.PreviewPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PreviewPanel.Controls.Add(Me.Label28)
        Me.PreviewPanel.Controls.Add(Me.Label29)
        Me.PreviewPanel.Controls.Add(Me.CloseButton2)
        Me.PreviewPanel.Controls.Add(Me.ScalingGroup)
        Me.PreviewPanel.Controls.Add(Me.PageRangeBox)
        Me.PreviewPanel.Controls.Add(Me.MediaComboBox)
        Me.PreviewPanel.Controls.Add(Me.SearchBox)
        Me.PreviewPanel.Controls.Add(Me.Label27)
        Me.PreviewPanel.Controls.Add(Me.FileNameBox)
        Me.PreviewPanel.Controls.Add(Me.Label26)
        Me.PreviewPanel.Controls.Add(Me.Label21)
        Me.PreviewPanel.Controls.Add(Me.Label25)
        Me.PreviewPanel.Controls.Add(Me.Label20)
        Me.PreviewPanel.Controls.Add(Me.PrinterComboBox)
        Me.PreviewPanel.Controls.Add(Me.OutputPathBox)
        Me.PreviewPanel.Controls.Add(Me.CollateGroup)
        Me.PreviewPanel.Controls.Add(Me.Label22)
        Me.PreviewPanel.Controls.Add(Me.Label23)
        Me.PreviewPanel.Controls.Add(Me.Label24)
        Me.PreviewPanel.Location = New System.Drawing.Point(12, 201)
        Me.PreviewPanel.Name = "Panel1"
        Me.PreviewPanel.Size = New System.Drawing.Size(475, 164)
        Me.PreviewPanel.TabIndex = 163
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(139, 20)
        Me.Label28.Name = "Label46"
        Me.Label28.Size = New System.Drawing.Size(164, 12)
        Me.Label28.TabIndex = 166
        Me.Label28.Text = "↓            ↓            ↓"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(134, 6)
        Me.Label29.Name = "Label45"
        Me.Label29.Size = New System.Drawing.Size(177, 12)
        Me.Label29.TabIndex = 165
        Me.Label29.Text = "ﾏｳｽｸﾘｯｸで変更開始・Enterで確定"
        '
        'CloseButton2
        '
        Me.CloseButton2.Location = New System.Drawing.Point(7, 114)
        Me.CloseButton2.Name = "Button14"
        Me.CloseButton2.Size = New System.Drawing.Size(83, 41)
        Me.CloseButton2.TabIndex = 164
        Me.CloseButton2.Text = "メモの保存"
        Me.CloseButton2.UseVisualStyleBackColor = True
        '
        'ScalingGroup
        '
        Me.ScalingGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ScalingGroup.Controls.Add(Me.FitToPageRadio)
        Me.ScalingGroup.Controls.Add(Me.ActualSizeRadio)
        Me.ScalingGroup.Location = New System.Drawing.Point(7, 35)
        Me.ScalingGroup.Name = "GroupBox11"
        Me.ScalingGroup.Size = New System.Drawing.Size(81, 72)
        Me.ScalingGroup.TabIndex = 164
        Me.ScalingGroup.TabStop = False
        Me.ScalingGroup.Text = "メモの印刷"
        '
        'FitToPageRadio
        '
        Me.FitToPageRadio.AutoSize = True
        Me.FitToPageRadio.Location = New System.Drawing.Point(5, 24)
        Me.FitToPageRadio.Name = "RadioButton22"
        Me.FitToPageRadio.Size = New System.Drawing.Size(66, 16)
        Me.FitToPageRadio.TabIndex = 1
        Me.FitToPageRadio.TabStop = True
        Me.FitToPageRadio.Text = "印刷する"
        Me.FitToPageRadio.UseVisualStyleBackColor = True
        '
        'ActualSizeRadio
        '
        Me.ActualSizeRadio.AutoSize = True
        Me.ActualSizeRadio.Location = New System.Drawing.Point(6, 46)
        Me.ActualSizeRadio.Name = "RadioButton23"
        Me.ActualSizeRadio.Size = New System.Drawing.Size(68, 16)
        Me.ActualSizeRadio.TabIndex = 0
        Me.ActualSizeRadio.TabStop = True
        Me.ActualSizeRadio.Text = "印刷無し"
        Me.ActualSizeRadio.UseVisualStyleBackColor = True
        '
        'PageRangeBox
        '
        Me.PageRangeBox.Location = New System.Drawing.Point(205, 35)
        Me.PageRangeBox.Name = "TextBox20"
        Me.PageRangeBox.Size = New System.Drawing.Size(29, 19)
        Me.PageRangeBox.TabIndex = 149
        Me.PageRangeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MediaComboBox
        '
        Me.MediaComboBox.FormattingEnabled = True
        Me.MediaComboBox.Location = New System.Drawing.Point(400, 55)
        Me.MediaComboBox.Name = "ComboBox2"
        Me.MediaComboBox.Size = New System.Drawing.Size(40, 20)
        Me.MediaComboBox.TabIndex = 162
        '
        'SearchBox
        '
        Me.SearchBox.Location = New System.Drawing.Point(94, 73)
        Me.SearchBox.Multiline = True
        Me.SearchBox.Name = "TextBox17"
        Me.SearchBox.Size = New System.Drawing.Size(287, 82)
        Me.SearchBox.TabIndex = 146
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(272, 58)
        Me.Label27.Name = "Label44"
        Me.Label27.Size = New System.Drawing.Size(47, 12)
        Me.Label27.TabIndex = 161
        Me.Label27.Text = "(0.2-3.5)"
        '
        'FileNameBox
        '
        Me.FileNameBox.Location = New System.Drawing.Point(134, 35)
        Me.FileNameBox.Name = "TextBox19"
        Me.FileNameBox.Size = New System.Drawing.Size(29, 19)
        Me.FileNameBox.TabIndex = 147
        Me.FileNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(127, 58)
        Me.Label26.Name = "Label43"
        Me.Label26.Size = New System.Drawing.Size(43, 12)
        Me.Label26.TabIndex = 160
        Me.Label26.Text = "(21-50)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(99, 38)
        Me.Label21.Name = "Label37"
        Me.Label21.Size = New System.Drawing.Size(35, 12)
        Me.Label21.TabIndex = 148
        Me.Label21.Text = "x位置"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(196, 57)
        Me.Label25.Name = "Label42"
        Me.Label25.Size = New System.Drawing.Size(43, 12)
        Me.Label25.TabIndex = 159
        Me.Label25.Text = "(35-50)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(170, 38)
        Me.Label20.Name = "Label38"
        Me.Label20.Size = New System.Drawing.Size(35, 12)
        Me.Label20.TabIndex = 150
        Me.Label20.Text = "y位置"
        '
        'PrinterComboBox
        '
        Me.PrinterComboBox.FormattingEnabled = True
        Me.PrinterComboBox.Location = New System.Drawing.Point(351, 34)
        Me.PrinterComboBox.Name = "ComboBox1"
        Me.PrinterComboBox.Size = New System.Drawing.Size(37, 20)
        Me.PrinterComboBox.TabIndex = 158
        '
        'OutputPathBox
        '
        Me.OutputPathBox.Location = New System.Drawing.Point(280, 35)
        Me.OutputPathBox.Name = "TextBox21"
        Me.OutputPathBox.Size = New System.Drawing.Size(29, 19)
        Me.OutputPathBox.TabIndex = 151
        Me.OutputPathBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CollateGroup
        '
        Me.CollateGroup.Controls.Add(Me.CollateOnRadio)
        Me.CollateGroup.Controls.Add(Me.CollateOffRadio)
        Me.CollateGroup.Location = New System.Drawing.Point(387, 93)
        Me.CollateGroup.Name = "GroupBox10"
        Me.CollateGroup.Size = New System.Drawing.Size(78, 62)
        Me.CollateGroup.TabIndex = 157
        Me.CollateGroup.TabStop = False
        Me.CollateGroup.Text = "枠の印刷"
        '
        'CollateOnRadio
        '
        Me.CollateOnRadio.AutoSize = True
        Me.CollateOnRadio.Location = New System.Drawing.Point(9, 41)
        Me.CollateOnRadio.Name = "RadioButton2"
        Me.CollateOnRadio.Size = New System.Drawing.Size(65, 16)
        Me.CollateOnRadio.TabIndex = 1
        Me.CollateOnRadio.TabStop = True
        Me.CollateOnRadio.Text = "書かない"
        Me.CollateOnRadio.UseVisualStyleBackColor = True
        '
        'CollateOffRadio
        '
        Me.CollateOffRadio.AutoSize = True
        Me.CollateOffRadio.Location = New System.Drawing.Point(9, 21)
        Me.CollateOffRadio.Name = "RadioButton19"
        Me.CollateOffRadio.Size = New System.Drawing.Size(41, 16)
        Me.CollateOffRadio.TabIndex = 0
        Me.CollateOffRadio.TabStop = True
        Me.CollateOffRadio.Text = "書く"
        Me.CollateOffRadio.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(241, 38)
        Me.Label22.Name = "Label39"
        Me.Label22.Size = New System.Drawing.Size(39, 12)
        Me.Label22.TabIndex = 152
        Me.Label22.Text = "縦ﾋﾟｯﾁ"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(398, 38)
        Me.Label23.Name = "Label41"
        Me.Label23.Size = New System.Drawing.Size(59, 12)
        Me.Label23.TabIndex = 156
        Me.Label23.Text = "枠線の太さ"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(318, 38)
        Me.Label24.Name = "Label40"
        Me.Label24.Size = New System.Drawing.Size(31, 12)
        Me.Label24.TabIndex = 154
        Me.Label24.Text = "ﾌｫﾝﾄ"
        '
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Location = New System.Drawing.Point(519, 83)
        Me.SaveSettingsButton.Name = "Button19"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(65, 19)
        Me.SaveSettingsButton.TabIndex = 23
        Me.SaveSettingsButton.Text = "入力完了"
        Me.SaveSettingsButton.UseVisualStyleBackColor = True
        '
        'SettingsPathTextBox
        '
        Me.SettingsPathTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SettingsPathTextBox.Location = New System.Drawing.Point(93, 83)
        Me.SettingsPathTextBox.Name = "TextBox14"
        Me.SettingsPathTextBox.Size = New System.Drawing.Size(420, 19)
        Me.SettingsPathTextBox.TabIndex = 22
        '
        'StatusLabel2
        '
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Location = New System.Drawing.Point(17, 87)
        Me.StatusLabel2.Name = "Label14"
        Me.StatusLabel2.Size = New System.Drawing.Size(64, 12)
        Me.StatusLabel2.TabIndex = 21
        Me.StatusLabel2.Text = "E-mailなど："
        '
        'RangeGroup
        '
        Me.RangeGroup.Controls.Add(Me.FirstOptionRadio)
        Me.RangeGroup.Controls.Add(Me.SecondOptionRadio)
        Me.RangeGroup.Location = New System.Drawing.Point(263, 115)
        Me.RangeGroup.Name = "GroupBox7"
        Me.RangeGroup.Size = New System.Drawing.Size(101, 66)
        Me.RangeGroup.TabIndex = 20
        Me.RangeGroup.TabStop = False
        Me.RangeGroup.Text = "物件情報の印刷"
        '
        'FirstOptionRadio
        '
        Me.FirstOptionRadio.AutoSize = True
        Me.FirstOptionRadio.Location = New System.Drawing.Point(9, 41)
        Me.FirstOptionRadio.Name = "RadioButton16"
        Me.FirstOptionRadio.Size = New System.Drawing.Size(41, 16)
        Me.FirstOptionRadio.TabIndex = 1
        Me.FirstOptionRadio.TabStop = True
        Me.FirstOptionRadio.Text = "書く"
        Me.FirstOptionRadio.UseVisualStyleBackColor = True
        '
        'SecondOptionRadio
        '
        Me.SecondOptionRadio.AutoSize = True
        Me.SecondOptionRadio.Location = New System.Drawing.Point(9, 21)
        Me.SecondOptionRadio.Name = "RadioButton15"
        Me.SecondOptionRadio.Size = New System.Drawing.Size(65, 16)
        Me.SecondOptionRadio.TabIndex = 0
        Me.SecondOptionRadio.TabStop = True
        Me.SecondOptionRadio.Text = "書かない"
        Me.SecondOptionRadio.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(519, 58)
        Me.ApplyButton.Name = "Button18"
        Me.ApplyButton.Size = New System.Drawing.Size(65, 19)
        Me.ApplyButton.TabIndex = 18
        Me.ApplyButton.Text = "入力完了"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(519, 33)
        Me.CancelButton.Name = "Button17"
        Me.CancelButton.Size = New System.Drawing.Size(65, 19)
        Me.CancelButton.TabIndex = 17
        Me.CancelButton.Text = "入力完了"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(519, 8)
        Me.BrowseButton.Name = "Button16"
        Me.BrowseButton.Size = New System.Drawing.Size(65, 19)
        Me.BrowseButton.TabIndex = 16
        Me.BrowseButton.Text = "入力完了"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'FromPageBox
        '
        Me.FromPageBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FromPageBox.Location = New System.Drawing.Point(93, 58)
        Me.FromPageBox.Name = "TextBox13"
        Me.FromPageBox.Size = New System.Drawing.Size(420, 19)
        Me.FromPageBox.TabIndex = 15
        '
        'ToPageBox
        '
        Me.ToPageBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToPageBox.Location = New System.Drawing.Point(93, 33)
        Me.ToPageBox.Name = "TextBox12"
        Me.ToPageBox.Size = New System.Drawing.Size(420, 19)
        Me.ToPageBox.TabIndex = 14
        '
        'CopiesBox
        '
        Me.CopiesBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CopiesBox.Location = New System.Drawing.Point(93, 8)
        Me.CopiesBox.Name = "TextBox18"
        Me.CopiesBox.Size = New System.Drawing.Size(420, 19)
        Me.CopiesBox.TabIndex = 13
        '
        'FromPageLabel
        '
        Me.FromPageLabel.AutoSize = True
        Me.FromPageLabel.Location = New System.Drawing.Point(17, 62)
        Me.FromPageLabel.Name = "Label9"
        Me.FromPageLabel.Size = New System.Drawing.Size(71, 12)
        Me.FromPageLabel.TabIndex = 12
        Me.FromPageLabel.Text = "電話番号等："
        '
        'ToPageLabel
        '
        Me.ToPageLabel.AutoSize = True
        Me.ToPageLabel.Location = New System.Drawing.Point(17, 38)
        Me.ToPageLabel.Name = "Label8"
        Me.ToPageLabel.Size = New System.Drawing.Size(59, 12)
        Me.ToPageLabel.TabIndex = 11
        Me.ToPageLabel.Text = "会社名等："
        '
        'CopiesLabel
        '
        Me.CopiesLabel.AutoSize = True
        Me.CopiesLabel.Location = New System.Drawing.Point(17, 14)
        Me.CopiesLabel.Name = "Label10"
        Me.CopiesLabel.Size = New System.Drawing.Size(55, 12)
        Me.CopiesLabel.TabIndex = 10
        Me.CopiesLabel.Text = "住 所 等："
        '
        'OrientationGroup
        '
        Me.OrientationGroup.Controls.Add(Me.PortraitRadio)
        Me.OrientationGroup.Controls.Add(Me.LandscapeRadio)
        Me.OrientationGroup.Location = New System.Drawing.Point(140, 115)
        Me.OrientationGroup.Name = "GroupBox6"
        Me.OrientationGroup.Size = New System.Drawing.Size(111, 66)
        Me.OrientationGroup.TabIndex = 9
        Me.OrientationGroup.TabStop = False
        Me.OrientationGroup.Text = "部材毎並び順"
        '
        'PortraitRadio
        '
        Me.PortraitRadio.AutoSize = True
        Me.PortraitRadio.Location = New System.Drawing.Point(9, 41)
        Me.PortraitRadio.Name = "RadioButton14"
        Me.PortraitRadio.Size = New System.Drawing.Size(83, 16)
        Me.PortraitRadio.TabIndex = 1
        Me.PortraitRadio.TabStop = True
        Me.PortraitRadio.Text = "昇順（短→）"
        Me.PortraitRadio.UseVisualStyleBackColor = True
        '
        'LandscapeRadio
        '
        Me.LandscapeRadio.AutoSize = True
        Me.LandscapeRadio.Location = New System.Drawing.Point(9, 21)
        Me.LandscapeRadio.Name = "RadioButton13"
        Me.LandscapeRadio.Size = New System.Drawing.Size(83, 16)
        Me.LandscapeRadio.TabIndex = 0
        Me.LandscapeRadio.TabStop = True
        Me.LandscapeRadio.Text = "降順（長→）"
        Me.LandscapeRadio.UseVisualStyleBackColor = True
        '
        'PaperGroup
        '
        Me.PaperGroup.Controls.Add(Me.PaperA4Radio)
        Me.PaperGroup.Controls.Add(Me.PaperLetterRadio)
        Me.PaperGroup.Location = New System.Drawing.Point(376, 115)
        Me.PaperGroup.Name = "GroupBox5"
        Me.PaperGroup.Size = New System.Drawing.Size(111, 66)
        Me.PaperGroup.TabIndex = 8
        Me.PaperGroup.TabStop = False
        Me.PaperGroup.Text = "印刷様式"
        '
        'PaperA4Radio
        '
        Me.PaperA4Radio.AutoSize = True
        Me.PaperA4Radio.Location = New System.Drawing.Point(9, 41)
        Me.PaperA4Radio.Name = "RadioButton12"
        Me.PaperA4Radio.Size = New System.Drawing.Size(63, 16)
        Me.PaperA4Radio.TabIndex = 1
        Me.PaperA4Radio.TabStop = True
        Me.PaperA4Radio.Text = "KM様式"
        Me.PaperA4Radio.UseVisualStyleBackColor = True
        '
        'PaperLetterRadio
        '
        Me.PaperLetterRadio.AutoSize = True
        Me.PaperLetterRadio.Location = New System.Drawing.Point(9, 21)
        Me.PaperLetterRadio.Name = "RadioButton11"
        Me.PaperLetterRadio.Size = New System.Drawing.Size(71, 16)
        Me.PaperLetterRadio.TabIndex = 0
        Me.PaperLetterRadio.TabStop = True
        Me.PaperLetterRadio.Text = "基本様式"
        Me.PaperLetterRadio.UseVisualStyleBackColor = True
        '
        'MarginGroup
        '
        Me.MarginGroup.Controls.Add(Me.MarginNarrowRadio)
        Me.MarginGroup.Controls.Add(Me.MarginNormalRadio)
        Me.MarginGroup.Controls.Add(Me.MarginWideRadio)
        Me.MarginGroup.Controls.Add(Me.MarginCustomRadio)
        Me.MarginGroup.Location = New System.Drawing.Point(497, 115)
        Me.MarginGroup.Name = "GroupBox4"
        Me.MarginGroup.Size = New System.Drawing.Size(95, 112)
        Me.MarginGroup.TabIndex = 7
        Me.MarginGroup.TabStop = False
        Me.MarginGroup.Text = "パンチ位置"
        '
        'MarginNarrowRadio
        '
        Me.MarginNarrowRadio.AutoSize = True
        Me.MarginNarrowRadio.Location = New System.Drawing.Point(9, 86)
        Me.MarginNarrowRadio.Name = "RadioButton10"
        Me.MarginNarrowRadio.Size = New System.Drawing.Size(76, 16)
        Me.MarginNarrowRadio.TabIndex = 3
        Me.MarginNarrowRadio.TabStop = True
        Me.MarginNarrowRadio.Text = "印刷しない"
        Me.MarginNarrowRadio.UseVisualStyleBackColor = True
        '
        'MarginNormalRadio
        '
        Me.MarginNormalRadio.AutoSize = True
        Me.MarginNormalRadio.Location = New System.Drawing.Point(9, 64)
        Me.MarginNormalRadio.Name = "RadioButton9"
        Me.MarginNormalRadio.Size = New System.Drawing.Size(71, 16)
        Me.MarginNormalRadio.TabIndex = 2
        Me.MarginNormalRadio.TabStop = True
        Me.MarginNormalRadio.Text = "両方印刷"
        Me.MarginNormalRadio.UseVisualStyleBackColor = True
        '
        'MarginWideRadio
        '
        Me.MarginWideRadio.AutoSize = True
        Me.MarginWideRadio.Location = New System.Drawing.Point(9, 43)
        Me.MarginWideRadio.Name = "RadioButton8"
        Me.MarginWideRadio.Size = New System.Drawing.Size(68, 16)
        Me.MarginWideRadio.TabIndex = 1
        Me.MarginWideRadio.TabStop = True
        Me.MarginWideRadio.Text = "上に印刷"
        Me.MarginWideRadio.UseVisualStyleBackColor = True
        '
        'MarginCustomRadio
        '
        Me.MarginCustomRadio.AutoSize = True
        Me.MarginCustomRadio.Location = New System.Drawing.Point(9, 21)
        Me.MarginCustomRadio.Name = "RadioButton7"
        Me.MarginCustomRadio.Size = New System.Drawing.Size(68, 16)
        Me.MarginCustomRadio.TabIndex = 0
        Me.MarginCustomRadio.TabStop = True
        Me.MarginCustomRadio.Text = "左に印刷"
        Me.MarginCustomRadio.UseVisualStyleBackColor = True
        '
        'QualityGroup
        '
        Me.QualityGroup.Controls.Add(Me.AutoRotateRadio)
        Me.QualityGroup.Controls.Add(Me.QualityDraftRadio)
        Me.QualityGroup.Controls.Add(Me.QualityNormalRadio)
        Me.QualityGroup.Controls.Add(Me.QualityHighRadio)
        Me.QualityGroup.Location = New System.Drawing.Point(598, 115)
        Me.QualityGroup.Name = "GroupBox3"
        Me.QualityGroup.Size = New System.Drawing.Size(111, 112)
        Me.QualityGroup.TabIndex = 6
        Me.QualityGroup.TabStop = False
        Me.QualityGroup.Text = "どのタブが上"
        '
        'AutoRotateRadio
        '
        Me.AutoRotateRadio.AutoSize = True
        Me.AutoRotateRadio.Location = New System.Drawing.Point(10, 65)
        Me.AutoRotateRadio.Name = "RadioButton21"
        Me.AutoRotateRadio.Size = New System.Drawing.Size(59, 16)
        Me.AutoRotateRadio.TabIndex = 3
        Me.AutoRotateRadio.TabStop = True
        Me.AutoRotateRadio.Text = "諸条件"
        Me.AutoRotateRadio.UseVisualStyleBackColor = True
        '
        'QualityDraftRadio
        '
        Me.QualityDraftRadio.AutoSize = True
        Me.QualityDraftRadio.Location = New System.Drawing.Point(10, 86)
        Me.QualityDraftRadio.Name = "RadioButton1"
        Me.QualityDraftRadio.Size = New System.Drawing.Size(71, 16)
        Me.QualityDraftRadio.TabIndex = 2
        Me.QualityDraftRadio.TabStop = True
        Me.QualityDraftRadio.Text = "手配明細"
        Me.QualityDraftRadio.UseVisualStyleBackColor = True
        '
        'QualityNormalRadio
        '
        Me.QualityNormalRadio.AutoSize = True
        Me.QualityNormalRadio.Location = New System.Drawing.Point(10, 43)
        Me.QualityNormalRadio.Name = "RadioButton6"
        Me.QualityNormalRadio.Size = New System.Drawing.Size(59, 16)
        Me.QualityNormalRadio.TabIndex = 1
        Me.QualityNormalRadio.TabStop = True
        Me.QualityNormalRadio.Text = "納入先"
        Me.QualityNormalRadio.UseVisualStyleBackColor = True
        '
        'QualityHighRadio
        '
        Me.QualityHighRadio.AutoSize = True
        Me.QualityHighRadio.Location = New System.Drawing.Point(10, 21)
        Me.QualityHighRadio.Name = "RadioButton5"
        Me.QualityHighRadio.Size = New System.Drawing.Size(59, 16)
        Me.QualityHighRadio.TabIndex = 0
        Me.QualityHighRadio.TabStop = True
        Me.QualityHighRadio.Text = "手配先"
        Me.QualityHighRadio.UseVisualStyleBackColor = True
        '
        'ColorGroup
        '
        Me.ColorGroup.Controls.Add(Me.ColorRadio)
        Me.ColorGroup.Controls.Add(Me.MonochromeRadio)
        Me.ColorGroup.Location = New System.Drawing.Point(19, 115)
        Me.ColorGroup.Name = "GroupBox8"
        Me.ColorGroup.Size = New System.Drawing.Size(111, 66)
        Me.ColorGroup.TabIndex = 5
        Me.ColorGroup.TabStop = False
        Me.ColorGroup.Text = "印刷後の処理"
        '
        'ColorRadio
        '
        Me.ColorRadio.AutoSize = True
        Me.ColorRadio.Location = New System.Drawing.Point(9, 41)
        Me.ColorRadio.Name = "RadioButton4"
        Me.ColorRadio.Size = New System.Drawing.Size(74, 16)
        Me.ColorRadio.TabIndex = 1
        Me.ColorRadio.TabStop = True
        Me.ColorRadio.Text = "直ちに戻る"
        Me.ColorRadio.UseVisualStyleBackColor = True
        '
        'MonochromeRadio
        '
        Me.MonochromeRadio.AutoSize = True
        Me.MonochromeRadio.Location = New System.Drawing.Point(9, 21)
        Me.MonochromeRadio.Name = "RadioButton3"
        Me.MonochromeRadio.Size = New System.Drawing.Size(94, 16)
        Me.MonochromeRadio.TabIndex = 0
        Me.MonochromeRadio.TabStop = True
        Me.MonochromeRadio.Text = "そのままの画面"
        Me.MonochromeRadio.UseVisualStyleBackColor = True
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.QuantityLabel.Location = New System.Drawing.Point(322, 228)
        Me.QuantityLabel.Name = "Label17"
        Me.QuantityLabel.Size = New System.Drawing.Size(46, 12)
        Me.QuantityLabel.TabIndex = 144
        Me.QuantityLabel.Text = "(Max88)"
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PriceLabel.Location = New System.Drawing.Point(177, 228)
        Me.PriceLabel.Name = "Label16"
        Me.PriceLabel.Size = New System.Drawing.Size(46, 12)
        Me.PriceLabel.TabIndex = 143
        Me.PriceLabel.Text = "(Max88)"
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TotalLabel.Location = New System.Drawing.Point(177, 203)
        Me.TotalLabel.Name = "Label15"
        Me.TotalLabel.Size = New System.Drawing.Size(46, 12)
        Me.TotalLabel.TabIndex = 142
        Me.TotalLabel.Text = "(Max88)"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(269, 177)
        Me.StatusLabel.Name = "Label6"
        Me.StatusLabel.Size = New System.Drawing.Size(46, 12)
        Me.StatusLabel.TabIndex = 141
        Me.StatusLabel.Text = "(Max88)"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(227, 225)
        Me.QuantityTextBox.Name = "TextBox6"
        Me.QuantityTextBox.Size = New System.Drawing.Size(89, 19)
        Me.QuantityTextBox.TabIndex = 140
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Location = New System.Drawing.Point(61, 225)
        Me.PriceTextBox.Name = "TextBox5"
        Me.PriceTextBox.Size = New System.Drawing.Size(110, 19)
        Me.PriceTextBox.TabIndex = 139
        '
        'TotalTextBox
        '
        Me.TotalTextBox.Location = New System.Drawing.Point(61, 200)
        Me.TotalTextBox.Name = "TextBox10"
        Me.TotalTextBox.Size = New System.Drawing.Size(110, 19)
        Me.TotalTextBox.TabIndex = 138
        '
        'StatusTextBox
        '
        Me.StatusTextBox.Location = New System.Drawing.Point(61, 175)
        Me.StatusTextBox.Name = "TextBox11"
        Me.StatusTextBox.Size = New System.Drawing.Size(193, 19)
        Me.StatusTextBox.TabIndex = 137
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NoteLabel.Location = New System.Drawing.Point(11, 179)
        Me.NoteLabel.Name = "Label7"
        Me.NoteLabel.Size = New System.Drawing.Size(47, 12)
        Me.NoteLabel.TabIndex = 136
        Me.NoteLabel.Text = "納入先："
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DateLabel.Location = New System.Drawing.Point(272, 151)
        Me.DateLabel.Name = "Label13"
        Me.DateLabel.Size = New System.Drawing.Size(46, 12)
        Me.DateLabel.TabIndex = 135
        Me.DateLabel.Text = "(Max88)"
        '
        'OwnerLabel
        '
        Me.OwnerLabel.AutoSize = True
        Me.OwnerLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.OwnerLabel.Location = New System.Drawing.Point(322, 126)
        Me.OwnerLabel.Name = "Label12"
        Me.OwnerLabel.Size = New System.Drawing.Size(46, 12)
        Me.OwnerLabel.TabIndex = 134
        Me.OwnerLabel.Text = "(Max88)"
        '
        'OwnerTextBox
        '
        Me.OwnerTextBox.Location = New System.Drawing.Point(64, 148)
        Me.OwnerTextBox.Name = "TextBox3"
        Me.OwnerTextBox.Size = New System.Drawing.Size(201, 19)
        Me.OwnerTextBox.TabIndex = 133
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(64, 123)
        Me.CodeTextBox.Name = "TextBox4"
        Me.CodeTextBox.Size = New System.Drawing.Size(254, 19)
        Me.CodeTextBox.TabIndex = 132
        '
        'CodeLabel
        '
        Me.CodeLabel.AutoSize = True
        Me.CodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeLabel.Location = New System.Drawing.Point(11, 126)
        Me.CodeLabel.Name = "Label2"
        Me.CodeLabel.Size = New System.Drawing.Size(47, 12)
        Me.CodeLabel.TabIndex = 131
        Me.CodeLabel.Text = "手配先："
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(189, 87)
        Me.CloseButton.Name = "Button12"
        Me.CloseButton.Size = New System.Drawing.Size(57, 23)
        Me.CloseButton.TabIndex = 129
        Me.CloseButton.Text = "納期ｸﾘｱ"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'StartDatePicker
        '
        Me.StartDatePicker.Location = New System.Drawing.Point(252, 89)
        Me.StartDatePicker.Name = "DateTimePicker1"
        Me.StartDatePicker.Size = New System.Drawing.Size(116, 19)
        Me.StartDatePicker.TabIndex = 128
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(71, 89)
        Me.CommentTextBox.Name = "TextBox28"
        Me.CommentTextBox.Size = New System.Drawing.Size(112, 19)
        Me.CommentTextBox.TabIndex = 127
        '
        'CommentLabel
        '
        Me.CommentLabel.AutoSize = True
        Me.CommentLabel.Location = New System.Drawing.Point(6, 92)
        Me.CommentLabel.Name = "Label47"
        Me.CommentLabel.Size = New System.Drawing.Size(59, 12)
        Me.CommentLabel.TabIndex = 126
        Me.CommentLabel.Text = "希望納期："
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AmountTextBox.Location = New System.Drawing.Point(475, 13)
        Me.AmountTextBox.Name = "TextBox15"
        Me.AmountTextBox.ReadOnly = True
        Me.AmountTextBox.Size = New System.Drawing.Size(155, 19)
        Me.AmountTextBox.TabIndex = 125
        '
        'AmountLabel
        '
        Me.AmountLabel.Location = New System.Drawing.Point(382, 15)
        Me.AmountLabel.Name = "Label33"
        Me.AmountLabel.Size = New System.Drawing.Size(97, 17)
        Me.AmountLabel.TabIndex = 124
        Me.AmountLabel.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemsList
        '
        Me.ItemsList.FormattingEnabled = True
        Me.ItemsList.Location = New System.Drawing.Point(384, 43)
        Me.ItemsList.Name = "CheckedListBox1"
        Me.ItemsList.Size = New System.Drawing.Size(246, 102)
        Me.ItemsList.TabIndex = 122
        '
        'ReferenceTextBox
        '
        Me.ReferenceTextBox.Location = New System.Drawing.Point(71, 59)
        Me.ReferenceTextBox.Name = "TextBox9"
        Me.ReferenceTextBox.Size = New System.Drawing.Size(242, 19)
        Me.ReferenceTextBox.TabIndex = 121
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(71, 37)
        Me.DescriptionTextBox.Name = "TextBox8"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(242, 19)
        Me.DescriptionTextBox.TabIndex = 120
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(71, 13)
        Me.RemarksTextBox.Name = "TextBox7"
        Me.RemarksTextBox.Size = New System.Drawing.Size(242, 19)
        Me.RemarksTextBox.TabIndex = 119
        '
        'ReferenceLabel
        '
        Me.ReferenceLabel.AutoSize = True
        Me.ReferenceLabel.Location = New System.Drawing.Point(6, 62)
        Me.ReferenceLabel.Name = "Label5"
        Me.ReferenceLabel.Size = New System.Drawing.Size(63, 12)
        Me.ReferenceLabel.TabIndex = 118
        Me.ReferenceLabel.Text = "ﾌｧｲﾙ名称："
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(6, 40)
        Me.DescriptionLabel.Name = "Label4"
        Me.DescriptionLabel.Size = New System.Drawing.Size(59, 12)
        Me.DescriptionLabel.TabIndex = 117
        Me.DescriptionLabel.Text = "区分名称："
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(6, 16)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(59, 12)
        Me.RemarksLabel.TabIndex = 116
        Me.RemarksLabel.Text = "物件名称："
        '
        'DividerShapes
        '
        Me.DividerShapes.Location = New System.Drawing.Point(3, 3)
        Me.DividerShapes.Margin = New System.Windows.Forms.Padding(0)
        Me.DividerShapes.Name = "ShapeContainer1"
        Me.DividerShapes.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.TopRectangle, Me.BottomRectangle})
        Me.DividerShapes.Size = New System.Drawing.Size(751, 662)
        Me.DividerShapes.TabIndex = 130
        Me.DividerShapes.TabStop = False
        '
        'TopRectangle
        '
        Me.TopRectangle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TopRectangle.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.TopRectangle.Location = New System.Drawing.Point(4, 115)
        Me.TopRectangle.Name = "RectangleShape1"
        Me.TopRectangle.Size = New System.Drawing.Size(365, 51)
        '
        'BottomRectangle
        '
        Me.BottomRectangle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BottomRectangle.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.BottomRectangle.Location = New System.Drawing.Point(4, 169)
        Me.BottomRectangle.Name = "RectangleShape2"
        Me.BottomRectangle.Size = New System.Drawing.Size(365, 75)
        '
        'PrintButton2
        '
        Me.PrintButton2.Location = New System.Drawing.Point(438, 717)
        Me.PrintButton2.Name = "Button15"
        Me.PrintButton2.Size = New System.Drawing.Size(105, 41)
        Me.PrintButton2.TabIndex = 149
        Me.PrintButton2.Text = "プレビュー"
        Me.PrintButton2.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.Location = New System.Drawing.Point(550, 717)
        Me.PreviewButton.Name = "Button31"
        Me.PreviewButton.Size = New System.Drawing.Size(105, 41)
        Me.PreviewButton.TabIndex = 147
        Me.PreviewButton.Text = "印刷開始"
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(749, 5)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(24, 12)
        Me.TitleLabel.TabIndex = 146
        Me.TitleLabel.Text = "F31"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'DestinationEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 762)
        Me.Controls.Add(Me.PrintButton2)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.PreviewButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Name = "Form31"
        Me.Text = "手配書印刷02"
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        Me.DuplexGroup.ResumeLayout(False)
        Me.DuplexGroup.PerformLayout()
        Me.DetailsTab.ResumeLayout(False)
        Me.DetailsTab.PerformLayout()
        Me.DetailTabs.ResumeLayout(False)
        Me.HistoryTab.ResumeLayout(False)
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LogTab.ResumeLayout(False)
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsTab.ResumeLayout(False)
        Me.SettingsTab.PerformLayout()
        Me.PreviewPanel.ResumeLayout(False)
        Me.PreviewPanel.PerformLayout()
        Me.ScalingGroup.ResumeLayout(False)
        Me.ScalingGroup.PerformLayout()
        Me.CollateGroup.ResumeLayout(False)
        Me.CollateGroup.PerformLayout()
        Me.RangeGroup.ResumeLayout(False)
        Me.RangeGroup.PerformLayout()
        Me.OrientationGroup.ResumeLayout(False)
        Me.OrientationGroup.PerformLayout()
        Me.PaperGroup.ResumeLayout(False)
        Me.PaperGroup.PerformLayout()
        Me.MarginGroup.ResumeLayout(False)
        Me.MarginGroup.PerformLayout()
        Me.QualityGroup.ResumeLayout(False)
        Me.QualityGroup.PerformLayout()
        Me.ColorGroup.ResumeLayout(False)
        Me.ColorGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
