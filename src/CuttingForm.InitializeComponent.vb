Partial Public Class CuttingForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CuttingForm))
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.SubtitleLabel = New System.Windows.Forms.Label
        Me.DateLabel = New System.Windows.Forms.Label
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.ErrorLabel = New System.Windows.Forms.Label
        Me.PrimaryGrid = New System.Windows.Forms.DataGridView
        Me.ItemCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MaterialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SecondaryGrid = New System.Windows.Forms.DataGridView
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GridTitleLabel = New System.Windows.Forms.Label
        Me.GridNoteLabel = New System.Windows.Forms.Label
        Me.GridFooterLabel = New System.Windows.Forms.Label
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.SearchLabel = New System.Windows.Forms.Label
        Me.FilterBox = New System.Windows.Forms.TextBox
        Me.FilterLabel = New System.Windows.Forms.Label
        Me.AmountBox = New System.Windows.Forms.TextBox
        Me.AmountLabel = New System.Windows.Forms.Label
        Me.RateBox = New System.Windows.Forms.TextBox
        Me.RateLabel = New System.Windows.Forms.Label
        Me.TaxBox = New System.Windows.Forms.TextBox
        Me.TaxLabel = New System.Windows.Forms.Label
        Me.DiscountBox = New System.Windows.Forms.TextBox
        Me.DiscountLabel = New System.Windows.Forms.Label
        Me.TotalValueLabel = New System.Windows.Forms.Label
        Me.BalanceLabel = New System.Windows.Forms.Label
        Me.DueLabel = New System.Windows.Forms.Label
        Me.LoadProgress = New System.Windows.Forms.ProgressBar
        Me.SaveButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.ItemsGrid = New System.Windows.Forms.DataGridView
        Me.PartNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QuantityColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WidthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LengthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OrderColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AddButton = New System.Windows.Forms.Button
        Me.ChoicesList = New System.Windows.Forms.ListBox
        Me.ChoicesLabel = New System.Windows.Forms.Label
        Me.SelectedList = New System.Windows.Forms.ListBox
        Me.HistoryGrid = New System.Windows.Forms.DataGridView
        Me.DueDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CostColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RemarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ReferenceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HistoryLabel = New System.Windows.Forms.Label
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.ReasonLabel = New System.Windows.Forms.Label
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.OptionOneRadio = New System.Windows.Forms.RadioButton
        Me.OptionTwoRadio = New System.Windows.Forms.RadioButton
        Me.EnableCheck = New System.Windows.Forms.CheckBox
        Me.ModeGroup = New System.Windows.Forms.GroupBox
        Me.ModeOneRadio = New System.Windows.Forms.RadioButton
        Me.ModeTwoRadio = New System.Windows.Forms.RadioButton
        Me.ModeLabel = New System.Windows.Forms.Label
        Me.ModeNoteLabel = New System.Windows.Forms.Label
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.ApplyLabel = New System.Windows.Forms.Label
        Me.ApplyNoteLabel = New System.Windows.Forms.Label
        Me.ResetButton = New System.Windows.Forms.Button
        Me.ResetLabel = New System.Windows.Forms.Label
        Me.ExportButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.PrintLabel = New System.Windows.Forms.Label
        Me.ExportLabel = New System.Windows.Forms.Label
        Me.ImportLabel = New System.Windows.Forms.Label
        Me.SyncLabel = New System.Windows.Forms.Label
        Me.SyncButton = New System.Windows.Forms.Button
        Me.SyncStatusLabel = New System.Windows.Forms.Label
        Me.SyncNoteLabel = New System.Windows.Forms.Label
        Me.CodeBox = New System.Windows.Forms.TextBox
        Me.CodeLabel = New System.Windows.Forms.Label
        Me.CodeHintLabel = New System.Windows.Forms.Label
        Me.NoteBox = New System.Windows.Forms.TextBox
        Me.NoteTitleLabel = New System.Windows.Forms.Label
        Me.CategoryCombo = New System.Windows.Forms.ComboBox
        Me.CategoryLabel = New System.Windows.Forms.Label
        Me.LocationBox = New System.Windows.Forms.TextBox
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.PathBox = New System.Windows.Forms.TextBox
        Me.PathGroup = New System.Windows.Forms.GroupBox
        Me.CloseButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.HostBox = New System.Windows.Forms.TextBox
        Me.HostLabel = New System.Windows.Forms.Label
        Me.PortBox = New System.Windows.Forms.TextBox
        Me.TestButton = New System.Windows.Forms.Button
        Me.PortLabel = New System.Windows.Forms.Label
        Me.UserBox = New System.Windows.Forms.TextBox
        Me.UserLabel = New System.Windows.Forms.Label
        Me.LoginButton = New System.Windows.Forms.Button
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.FirstTab = New System.Windows.Forms.TabPage
        Me.FirstGroupBox = New System.Windows.Forms.GroupBox
        Me.FirstGroupAllRowsRadio = New System.Windows.Forms.RadioButton
        Me.FirstGroupRemainingRadio = New System.Windows.Forms.RadioButton
        Me.SummaryGroup = New System.Windows.Forms.GroupBox
        Me.FirstGroupFreeRadio = New System.Windows.Forms.RadioButton
        Me.FirstGroupBottomRadio = New System.Windows.Forms.RadioButton
        Me.FirstGroupTopRadio = New System.Windows.Forms.RadioButton
        Me.SecondTab = New System.Windows.Forms.TabPage
        Me.SecondGroupBox = New System.Windows.Forms.GroupBox
        Me.SecondGroupBottomRadio = New System.Windows.Forms.RadioButton
        Me.SecondGroupTopRadio = New System.Windows.Forms.RadioButton
        Me.DetailTabPage = New System.Windows.Forms.TabPage
        Me.RecordGroupBox = New System.Windows.Forms.GroupBox
        Me.RecordYesRadio = New System.Windows.Forms.RadioButton
        Me.RecordNoRadio = New System.Windows.Forms.RadioButton
        Me.ApplyButton2 = New System.Windows.Forms.Button
        Me.InputTextBox = New System.Windows.Forms.TextBox
        Me.ConfirmButton2 = New System.Windows.Forms.Button
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.NoteTextBox = New System.Windows.Forms.TextBox
        Me.NoteLabel2 = New System.Windows.Forms.Label
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.StatusLabel2 = New System.Windows.Forms.Label
        CType(Me.PrimaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        Me.ModeGroup.SuspendLayout()
        Me.PathGroup.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.FirstGroupBox.SuspendLayout()
        Me.SummaryGroup.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.SecondGroupBox.SuspendLayout()
        Me.DetailTabPage.SuspendLayout()
        Me.RecordGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(6, 7)
        Me.HeaderLabel.Name = "Label20"
        Me.HeaderLabel.Size = New System.Drawing.Size(175, 13)
        Me.HeaderLabel.TabIndex = 72
        Me.HeaderLabel.Text = "label20"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.AutoSize = True
        Me.SubtitleLabel.Location = New System.Drawing.Point(50, 55)
        Me.SubtitleLabel.Name = "Label24"
        Me.SubtitleLabel.Size = New System.Drawing.Size(18, 12)
        Me.SubtitleLabel.TabIndex = 71
        Me.SubtitleLabel.Text = "Kg"
        Me.SubtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(36, 38)
        Me.DateLabel.Name = "Label23"
        Me.DateLabel.Size = New System.Drawing.Size(33, 12)
        Me.DateLabel.TabIndex = 70
        Me.DateLabel.Text = "Kg/m"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(7, 55)
        Me.TimeLabel.Name = "Label22"
        Me.TimeLabel.Size = New System.Drawing.Size(38, 12)
        Me.TimeLabel.TabIndex = 68
        Me.TimeLabel.Text = "Label22"
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(5, 38)
        Me.TotalLabel.Name = "Label21"
        Me.TotalLabel.Size = New System.Drawing.Size(29, 12)
        Me.TotalLabel.TabIndex = 69
        Me.TotalLabel.Text = "Label21"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(82, 23)
        Me.CountLabel.Name = "Label5"
        Me.CountLabel.Size = New System.Drawing.Size(22, 15)
        Me.CountLabel.TabIndex = 67
        Me.CountLabel.Text = "本"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(46, 23)
        Me.NoteLabel.Name = "Label4"
        Me.NoteLabel.Size = New System.Drawing.Size(30, 15)
        Me.NoteLabel.TabIndex = 66
        Me.NoteLabel.Text = "label4"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(5, 23)
        Me.StatusLabel.Name = "Label3"
        Me.StatusLabel.Size = New System.Drawing.Size(29, 15)
        Me.StatusLabel.TabIndex = 65
        Me.StatusLabel.Text = "本数"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(572, 8)
        Me.FooterLabel.Name = "Label1"
        Me.FooterLabel.Size = New System.Drawing.Size(57, 12)
        Me.FooterLabel.TabIndex = 63
        Me.FooterLabel.Text = "ファイル名"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorLabel
        '
        Me.ErrorLabel.Location = New System.Drawing.Point(401, 34)
        Me.ErrorLabel.Name = "Label9"
        Me.ErrorLabel.Size = New System.Drawing.Size(54, 13)
        Me.ErrorLabel.TabIndex = 73
        Me.ErrorLabel.Text = "素材明細"
        Me.ErrorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrimaryGrid
        '
        Me.PrimaryGrid.AllowUserToAddRows = False
        Me.PrimaryGrid.AllowUserToResizeColumns = False
        Me.PrimaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrimaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.PrimaryGrid.ColumnHeadersHeight = 30
        Me.PrimaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PrimaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemCodeColumn, Me.ItemNameColumn, Me.ColorColumn, Me.MaterialColumn})
        Me.PrimaryGrid.Location = New System.Drawing.Point(8, 105)
        Me.PrimaryGrid.Name = "DataGridView3"
        Me.PrimaryGrid.ReadOnly = True
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PrimaryGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.PrimaryGrid.RowHeadersVisible = False
        Me.PrimaryGrid.RowTemplate.Height = 21
        Me.PrimaryGrid.ShowCellToolTips = False
        Me.PrimaryGrid.Size = New System.Drawing.Size(175, 333)
        Me.PrimaryGrid.TabIndex = 74
        '
        'ItemCodeColumn
        '
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ItemCodeColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemCodeColumn.HeaderText = "No"
        Me.ItemCodeColumn.Name = "Column11"
        Me.ItemCodeColumn.ReadOnly = True
        Me.ItemCodeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemCodeColumn.Width = 30
        '
        'ItemNameColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemNameColumn.HeaderText = "長 さ"
        Me.ItemNameColumn.Name = "Column12"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemNameColumn.Width = 52
        '
        'ColorColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColorColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColorColumn.HeaderText = "本数"
        Me.ColorColumn.Name = "Column13"
        Me.ColorColumn.ReadOnly = True
        Me.ColorColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColorColumn.Width = 35
        '
        'MaterialColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MaterialColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.MaterialColumn.HeaderText = "残本数"
        Me.MaterialColumn.Name = "Column15"
        Me.MaterialColumn.ReadOnly = True
        Me.MaterialColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MaterialColumn.Width = 35
        '
        'SecondaryGrid
        '
        Me.SecondaryGrid.AllowUserToAddRows = False
        Me.SecondaryGrid.AllowUserToResizeColumns = False
        Me.SecondaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SecondaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.SecondaryGrid.ColumnHeadersHeight = 30
        Me.SecondaryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.SecondaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.ValueColumn, Me.QuantityColumn, Me.PriceColumn})
        Me.SecondaryGrid.Location = New System.Drawing.Point(403, 51)
        Me.SecondaryGrid.MultiSelect = False
        Me.SecondaryGrid.Name = "DataGridView2"
        Me.SecondaryGrid.ReadOnly = True
        Me.SecondaryGrid.RowHeadersVisible = False
        Me.SecondaryGrid.RowHeadersWidth = 30
        Me.SecondaryGrid.RowTemplate.Height = 21
        Me.SecondaryGrid.ShowCellToolTips = False
        Me.SecondaryGrid.Size = New System.Drawing.Size(161, 128)
        Me.SecondaryGrid.TabIndex = 75
        '
        'NameColumn
        '
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.NameColumn.HeaderText = "No"
        Me.NameColumn.Name = "Column7"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 30
        '
        'ValueColumn
        '
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ValueColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ValueColumn.HeaderText = "長　さ"
        Me.ValueColumn.Name = "Column8"
        Me.ValueColumn.ReadOnly = True
        Me.ValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValueColumn.Width = 50
        '
        'QuantityColumn
        '
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.QuantityColumn.HeaderText = "本"
        Me.QuantityColumn.Name = "Column9"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 30
        '
        'PriceColumn
        '
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PriceColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.PriceColumn.HeaderText = "残"
        Me.PriceColumn.Name = "Column10"
        Me.PriceColumn.ReadOnly = True
        Me.PriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PriceColumn.Width = 30
        '
        'GridTitleLabel
        '
        Me.GridTitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GridTitleLabel.Location = New System.Drawing.Point(6, 80)
        Me.GridTitleLabel.Name = "Label10"
        Me.GridTitleLabel.Size = New System.Drawing.Size(73, 19)
        Me.GridTitleLabel.TabIndex = 76
        Me.GridTitleLabel.Text = "製品明細"
        Me.GridTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridNoteLabel
        '
        Me.GridNoteLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridNoteLabel.Location = New System.Drawing.Point(456, 434)
        Me.GridNoteLabel.Name = "Label13"
        Me.GridNoteLabel.Size = New System.Drawing.Size(69, 18)
        Me.GridNoteLabel.TabIndex = 90
        Me.GridNoteLabel.Text = "label13"
        Me.GridNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GridFooterLabel
        '
        Me.GridFooterLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridFooterLabel.Location = New System.Drawing.Point(456, 411)
        Me.GridFooterLabel.Name = "Label12"
        Me.GridFooterLabel.Size = New System.Drawing.Size(69, 18)
        Me.GridFooterLabel.TabIndex = 89
        Me.GridFooterLabel.Text = "label12"
        Me.GridFooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SearchBox
        '
        Me.SearchBox.Location = New System.Drawing.Point(693, 385)
        Me.SearchBox.Name = "TextBox6"
        Me.SearchBox.ReadOnly = True
        Me.SearchBox.Size = New System.Drawing.Size(44, 19)
        Me.SearchBox.TabIndex = 88
        Me.SearchBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SearchLabel
        '
        Me.SearchLabel.Location = New System.Drawing.Point(614, 388)
        Me.SearchLabel.Name = "Label11"
        Me.SearchLabel.Size = New System.Drawing.Size(78, 13)
        Me.SearchLabel.TabIndex = 87
        Me.SearchLabel.Text = "繰返回数 (30)"
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilterBox
        '
        Me.FilterBox.Location = New System.Drawing.Point(693, 361)
        Me.FilterBox.Name = "TextBox5"
        Me.FilterBox.ReadOnly = True
        Me.FilterBox.Size = New System.Drawing.Size(44, 19)
        Me.FilterBox.TabIndex = 86
        Me.FilterBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FilterLabel
        '
        Me.FilterLabel.Location = New System.Drawing.Point(614, 364)
        Me.FilterLabel.Name = "Label6"
        Me.FilterLabel.Size = New System.Drawing.Size(78, 13)
        Me.FilterLabel.TabIndex = 85
        Me.FilterLabel.Text = "ピッチ      (0.1)"
        Me.FilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(562, 385)
        Me.AmountBox.Name = "TextBox4"
        Me.AmountBox.ReadOnly = True
        Me.AmountBox.Size = New System.Drawing.Size(44, 19)
        Me.AmountBox.TabIndex = 84
        Me.AmountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmountLabel
        '
        Me.AmountLabel.Location = New System.Drawing.Point(506, 388)
        Me.AmountLabel.Name = "Label7"
        Me.AmountLabel.Size = New System.Drawing.Size(54, 13)
        Me.AmountLabel.TabIndex = 83
        Me.AmountLabel.Text = "歩留基準"
        Me.AmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RateBox
        '
        Me.RateBox.Location = New System.Drawing.Point(562, 361)
        Me.RateBox.Name = "TextBox3"
        Me.RateBox.ReadOnly = True
        Me.RateBox.Size = New System.Drawing.Size(44, 19)
        Me.RateBox.TabIndex = 82
        Me.RateBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RateLabel
        '
        Me.RateLabel.Location = New System.Drawing.Point(506, 364)
        Me.RateLabel.Name = "Label8"
        Me.RateLabel.Size = New System.Drawing.Size(54, 13)
        Me.RateLabel.TabIndex = 81
        Me.RateLabel.Text = "にぎり代"
        Me.RateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TaxBox
        '
        Me.TaxBox.Location = New System.Drawing.Point(456, 385)
        Me.TaxBox.Name = "TextBox2"
        Me.TaxBox.ReadOnly = True
        Me.TaxBox.Size = New System.Drawing.Size(44, 19)
        Me.TaxBox.TabIndex = 80
        Me.TaxBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TaxLabel
        '
        Me.TaxLabel.Location = New System.Drawing.Point(400, 388)
        Me.TaxLabel.Name = "Label14"
        Me.TaxLabel.Size = New System.Drawing.Size(54, 13)
        Me.TaxLabel.TabIndex = 79
        Me.TaxLabel.Text = "材料余長"
        Me.TaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DiscountBox
        '
        Me.DiscountBox.Location = New System.Drawing.Point(456, 361)
        Me.DiscountBox.Name = "TextBox1"
        Me.DiscountBox.ReadOnly = True
        Me.DiscountBox.Size = New System.Drawing.Size(44, 19)
        Me.DiscountBox.TabIndex = 78
        Me.DiscountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DiscountLabel
        '
        Me.DiscountLabel.Location = New System.Drawing.Point(400, 364)
        Me.DiscountLabel.Name = "Label15"
        Me.DiscountLabel.Size = New System.Drawing.Size(54, 13)
        Me.DiscountLabel.TabIndex = 77
        Me.DiscountLabel.Text = "切断代"
        Me.DiscountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalValueLabel
        '
        Me.TotalValueLabel.Location = New System.Drawing.Point(400, 433)
        Me.TotalValueLabel.Name = "Label25"
        Me.TotalValueLabel.Size = New System.Drawing.Size(54, 18)
        Me.TotalValueLabel.TabIndex = 92
        Me.TotalValueLabel.Text = "換算歩留"
        Me.TotalValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Location = New System.Drawing.Point(400, 412)
        Me.BalanceLabel.Name = "Label26"
        Me.BalanceLabel.Size = New System.Drawing.Size(54, 18)
        Me.BalanceLabel.TabIndex = 91
        Me.BalanceLabel.Text = "総合歩留"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DueLabel
        '
        Me.DueLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DueLabel.Location = New System.Drawing.Point(685, 411)
        Me.DueLabel.Name = "Label16"
        Me.DueLabel.Size = New System.Drawing.Size(51, 18)
        Me.DueLabel.TabIndex = 93
        Me.DueLabel.Text = "label16"
        Me.DueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoadProgress
        '
        Me.LoadProgress.Location = New System.Drawing.Point(533, 438)
        Me.LoadProgress.Name = "ProgressBar1"
        Me.LoadProgress.Size = New System.Drawing.Size(203, 12)
        Me.LoadProgress.TabIndex = 94
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(608, 410)
        Me.SaveButton.Name = "Button23"
        Me.SaveButton.Size = New System.Drawing.Size(70, 22)
        Me.SaveButton.TabIndex = 96
        Me.SaveButton.Text = "おまかせ"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(531, 410)
        Me.CancelButton.Name = "Button21"
        Me.CancelButton.Size = New System.Drawing.Size(69, 22)
        Me.CancelButton.TabIndex = 95
        Me.CancelButton.Text = "材料計画"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        Me.ItemsGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.ItemsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.ItemsGrid.ColumnHeadersHeight = 36
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PartNameColumn, Me.QuantityColumn2, Me.UnitColumn, Me.WidthColumn, Me.HeightColumn, Me.LengthColumn, Me.WeightColumn, Me.CodeColumn, Me.NoteColumn, Me.SizeColumn, Me.StockColumn, Me.OrderColumn})
        Me.ItemsGrid.Location = New System.Drawing.Point(12, 460)
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.RowTemplate.Height = 21
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.Size = New System.Drawing.Size(730, 224)
        Me.ItemsGrid.TabIndex = 97
        '
        'PartNameColumn
        '
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PartNameColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.PartNameColumn.HeaderText = "No"
        Me.PartNameColumn.Name = "Column1"
        Me.PartNameColumn.ReadOnly = True
        Me.PartNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PartNameColumn.Width = 30
        '
        'QuantityColumn2
        '
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.QuantityColumn2.HeaderText = "最長   製品"
        Me.QuantityColumn2.Name = "Column2"
        Me.QuantityColumn2.ReadOnly = True
        Me.QuantityColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn2.Width = 53
        '
        'UnitColumn
        '
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UnitColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.UnitColumn.HeaderText = "素材長"
        Me.UnitColumn.Name = "Column3"
        Me.UnitColumn.ReadOnly = True
        Me.UnitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UnitColumn.Width = 52
        '
        'WidthColumn
        '
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.WidthColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.WidthColumn.HeaderText = "素材  本数"
        Me.WidthColumn.Name = "Column4"
        Me.WidthColumn.ReadOnly = True
        Me.WidthColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WidthColumn.Width = 40
        '
        'HeightColumn
        '
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HeightColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.HeightColumn.HeaderText = "歩留"
        Me.HeightColumn.Name = "Column5"
        Me.HeightColumn.ReadOnly = True
        Me.HeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.HeightColumn.Width = 40
        '
        'LengthColumn
        '
        DataGridViewCellStyle18 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LengthColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.LengthColumn.HeaderText = "残材mm"
        Me.LengthColumn.Name = "Column6"
        Me.LengthColumn.ReadOnly = True
        Me.LengthColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LengthColumn.Width = 52
        '
        'WeightColumn
        '
        DataGridViewCellStyle19 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.WeightColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.WeightColumn.HeaderText = "製品本数"
        Me.WeightColumn.Name = "DataGridViewTextBoxColumn1"
        Me.WeightColumn.ReadOnly = True
        Me.WeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WeightColumn.Width = 40
        '
        'CodeColumn
        '
        DataGridViewCellStyle20 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CodeColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.CodeColumn.HeaderText = "特1"
        Me.CodeColumn.Name = "DataGridViewTextBoxColumn2"
        Me.CodeColumn.ReadOnly = True
        Me.CodeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CodeColumn.Width = 30
        '
        'NoteColumn
        '
        DataGridViewCellStyle21 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NoteColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.NoteColumn.HeaderText = "特2"
        Me.NoteColumn.Name = "DataGridViewTextBoxColumn3"
        Me.NoteColumn.ReadOnly = True
        Me.NoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NoteColumn.Width = 30
        '
        'SizeColumn
        '
        DataGridViewCellStyle22 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SizeColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.SizeColumn.HeaderText = "材  料  計  画  内  容　（編集後は、並替えを実施）"
        Me.SizeColumn.Name = "DataGridViewTextBoxColumn4"
        Me.SizeColumn.ReadOnly = True
        Me.SizeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SizeColumn.Width = 310
        '
        'StockColumn
        '
        DataGridViewCellStyle23 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.StockColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.StockColumn.HeaderText = "0"
        Me.StockColumn.Name = "DataGridViewTextBoxColumn5"
        Me.StockColumn.ReadOnly = True
        Me.StockColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StockColumn.Width = 15
        '
        'OrderColumn
        '
        Me.OrderColumn.HeaderText = "M"
        Me.OrderColumn.Name = "DataGridViewTextBoxColumn6"
        Me.OrderColumn.ReadOnly = True
        Me.OrderColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.OrderColumn.Width = 15
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(654, 102)
        Me.AddButton.Name = "Button1"
        Me.AddButton.Size = New System.Drawing.Size(72, 55)
        Me.AddButton.TabIndex = 98
        Me.AddButton.Text = "複合取合終了"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'ChoicesList
        '
        Me.ChoicesList.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChoicesList.FormattingEnabled = True
        Me.ChoicesList.ItemHeight = 12
        Me.ChoicesList.Location = New System.Drawing.Point(191, 50)
        Me.ChoicesList.Name = "ListBox1"
        Me.ChoicesList.Size = New System.Drawing.Size(80, 208)
        Me.ChoicesList.TabIndex = 99
        '
        'ChoicesLabel
        '
        Me.ChoicesLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChoicesLabel.Location = New System.Drawing.Point(187, 8)
        Me.ChoicesLabel.Name = "Label17"
        Me.ChoicesLabel.Size = New System.Drawing.Size(57, 19)
        Me.ChoicesLabel.TabIndex = 100
        Me.ChoicesLabel.Text = "素材長さ"
        Me.ChoicesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedList
        '
        Me.SelectedList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SelectedList.FormattingEnabled = True
        Me.SelectedList.ItemHeight = 12
        Me.SelectedList.Location = New System.Drawing.Point(189, 308)
        Me.SelectedList.Name = "ListBox2"
        Me.SelectedList.Size = New System.Drawing.Size(118, 124)
        Me.SelectedList.TabIndex = 102
        '
        'HistoryGrid
        '
        Me.HistoryGrid.AllowUserToAddRows = False
        Me.HistoryGrid.AllowUserToResizeColumns = False
        Me.HistoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle24 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.HistoryGrid.ColumnHeadersHeight = 36
        Me.HistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DueDateColumn, Me.SupplierColumn, Me.CostColumn, Me.TotalColumn, Me.StatusColumn, Me.RemarkColumn, Me.ReferenceColumn})
        Me.HistoryGrid.Location = New System.Drawing.Point(403, 215)
        Me.HistoryGrid.Name = "DataGridView4"
        Me.HistoryGrid.RowHeadersVisible = False
        Me.HistoryGrid.RowHeadersWidth = 30
        Me.HistoryGrid.RowTemplate.Height = 21
        Me.HistoryGrid.ShowCellToolTips = False
        Me.HistoryGrid.Size = New System.Drawing.Size(332, 137)
        Me.HistoryGrid.TabIndex = 103
        '
        'DueDateColumn
        '
        DataGridViewCellStyle25 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DueDateColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.DueDateColumn.HeaderText = "No"
        Me.DueDateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DueDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DueDateColumn.Width = 25
        '
        'SupplierColumn
        '
        DataGridViewCellStyle26 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.SupplierColumn.HeaderText = "原本"
        Me.SupplierColumn.Name = "Column16"
        Me.SupplierColumn.Width = 20
        '
        'CostColumn
        '
        DataGridViewCellStyle27 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CostColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.CostColumn.HeaderText = "仮 ファイル名"
        Me.CostColumn.Name = "Column14"
        Me.CostColumn.Width = 55
        '
        'TotalColumn
        '
        DataGridViewCellStyle28 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.TotalColumn.HeaderText = "総合 歩留"
        Me.TotalColumn.Name = "DataGridViewTextBoxColumn8"
        Me.TotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalColumn.Width = 35
        '
        'StatusColumn
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.StatusColumn.HeaderText = "換算 歩留"
        Me.StatusColumn.Name = "DataGridViewTextBoxColumn9"
        Me.StatusColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StatusColumn.Width = 35
        '
        'RemarkColumn
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RemarkColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.RemarkColumn.HeaderText = "作 成 時 間"
        Me.RemarkColumn.Name = "DataGridViewTextBoxColumn10"
        Me.RemarkColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RemarkColumn.Width = 115
        '
        'ReferenceColumn
        '
        Me.ReferenceColumn.HeaderText = "最適"
        Me.ReferenceColumn.Name = "Column17"
        Me.ReferenceColumn.Width = 20
        '
        'HistoryLabel
        '
        Me.HistoryLabel.Location = New System.Drawing.Point(405, 197)
        Me.HistoryLabel.Name = "Label19"
        Me.HistoryLabel.Size = New System.Drawing.Size(54, 13)
        Me.HistoryLabel.TabIndex = 104
        Me.HistoryLabel.Text = "取合明細"
        Me.HistoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(461, 185)
        Me.RemoveButton.Name = "Button2"
        Me.RemoveButton.Size = New System.Drawing.Size(78, 29)
        Me.RemoveButton.TabIndex = 105
        Me.RemoveButton.Text = "取合の編集"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'ReasonLabel
        '
        Me.ReasonLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ReasonLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ReasonLabel.Location = New System.Drawing.Point(191, 285)
        Me.ReasonLabel.Name = "Label27"
        Me.ReasonLabel.Size = New System.Drawing.Size(46, 17)
        Me.ReasonLabel.TabIndex = 110
        Me.ReasonLabel.Text = "Label27"
        Me.ReasonLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DetailLabel
        '
        Me.DetailLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DetailLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DetailLabel.Location = New System.Drawing.Point(241, 285)
        Me.DetailLabel.Name = "Label28"
        Me.DetailLabel.Size = New System.Drawing.Size(68, 17)
        Me.DetailLabel.TabIndex = 109
        Me.DetailLabel.Text = "Label28"
        Me.DetailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(318, 282)
        Me.ConfirmButton.Name = "Button3"
        Me.ConfirmButton.Size = New System.Drawing.Size(70, 33)
        Me.ConfirmButton.TabIndex = 111
        Me.ConfirmButton.Text = "製品戻し"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.Add(Me.OptionOneRadio)
        Me.OptionsGroup.Controls.Add(Me.OptionTwoRadio)
        Me.OptionsGroup.Location = New System.Drawing.Point(318, 319)
        Me.OptionsGroup.Name = "GroupBox1"
        Me.OptionsGroup.Size = New System.Drawing.Size(65, 50)
        Me.OptionsGroup.TabIndex = 113
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "選択"
        '
        'OptionOneRadio
        '
        Me.OptionOneRadio.AutoSize = True
        Me.OptionOneRadio.Location = New System.Drawing.Point(10, 30)
        Me.OptionOneRadio.Name = "RadioButton2"
        Me.OptionOneRadio.Size = New System.Drawing.Size(47, 16)
        Me.OptionOneRadio.TabIndex = 1
        Me.OptionOneRadio.TabStop = True
        Me.OptionOneRadio.Text = "連続"
        Me.OptionOneRadio.UseVisualStyleBackColor = True
        '
        'OptionTwoRadio
        '
        Me.OptionTwoRadio.AutoSize = True
        Me.OptionTwoRadio.Location = New System.Drawing.Point(10, 13)
        Me.OptionTwoRadio.Name = "RadioButton1"
        Me.OptionTwoRadio.Size = New System.Drawing.Size(43, 16)
        Me.OptionTwoRadio.TabIndex = 0
        Me.OptionTwoRadio.TabStop = True
        Me.OptionTwoRadio.Text = "１行"
        Me.OptionTwoRadio.UseVisualStyleBackColor = True
        '
        'EnableCheck
        '
        Me.EnableCheck.AutoSize = True
        Me.EnableCheck.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EnableCheck.Location = New System.Drawing.Point(197, 438)
        Me.EnableCheck.Name = "CheckBox1"
        Me.EnableCheck.Size = New System.Drawing.Size(96, 16)
        Me.EnableCheck.TabIndex = 114
        Me.EnableCheck.Text = "複数行選択中"
        Me.EnableCheck.UseVisualStyleBackColor = True
        '
        'ModeGroup
        '
        Me.ModeGroup.Controls.Add(Me.ModeOneRadio)
        Me.ModeGroup.Controls.Add(Me.ModeTwoRadio)
        Me.ModeGroup.Location = New System.Drawing.Point(316, 375)
        Me.ModeGroup.Name = "GroupBox2"
        Me.ModeGroup.Size = New System.Drawing.Size(78, 69)
        Me.ModeGroup.TabIndex = 115
        Me.ModeGroup.TabStop = False
        Me.ModeGroup.Text = "複数情報表示"
        '
        'ModeOneRadio
        '
        Me.ModeOneRadio.AutoSize = True
        Me.ModeOneRadio.Location = New System.Drawing.Point(9, 47)
        Me.ModeOneRadio.Name = "RadioButton4"
        Me.ModeOneRadio.Size = New System.Drawing.Size(59, 16)
        Me.ModeOneRadio.TabIndex = 1
        Me.ModeOneRadio.TabStop = True
        Me.ModeOneRadio.Text = "非表示"
        Me.ModeOneRadio.UseVisualStyleBackColor = True
        '
        'ModeTwoRadio
        '
        Me.ModeTwoRadio.AutoSize = True
        Me.ModeTwoRadio.Location = New System.Drawing.Point(9, 29)
        Me.ModeTwoRadio.Name = "RadioButton3"
        Me.ModeTwoRadio.Size = New System.Drawing.Size(47, 16)
        Me.ModeTwoRadio.TabIndex = 0
        Me.ModeTwoRadio.TabStop = True
        Me.ModeTwoRadio.Text = "表示"
        Me.ModeTwoRadio.UseVisualStyleBackColor = True
        '
        'ModeLabel
        '
        Me.ModeLabel.Location = New System.Drawing.Point(277, 153)
        Me.ModeLabel.Name = "Label29"
        Me.ModeLabel.Size = New System.Drawing.Size(32, 19)
        Me.ModeLabel.TabIndex = 116
        Me.ModeLabel.Text = "残長"
        Me.ModeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModeNoteLabel
        '
        Me.ModeNoteLabel.Location = New System.Drawing.Point(316, 153)
        Me.ModeNoteLabel.Name = "Label30"
        Me.ModeNoteLabel.Size = New System.Drawing.Size(44, 19)
        Me.ModeNoteLabel.TabIndex = 117
        Me.ModeNoteLabel.Text = "Label30"
        Me.ModeNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(276, 175)
        Me.ApplyButton.Name = "Button4"
        Me.ApplyButton.Size = New System.Drawing.Size(39, 23)
        Me.ApplyButton.TabIndex = 118
        Me.ApplyButton.Text = "最長"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ApplyLabel
        '
        Me.ApplyLabel.Location = New System.Drawing.Point(316, 178)
        Me.ApplyLabel.Name = "Label31"
        Me.ApplyLabel.Size = New System.Drawing.Size(44, 19)
        Me.ApplyLabel.TabIndex = 119
        Me.ApplyLabel.Text = "Label31"
        Me.ApplyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ApplyNoteLabel
        '
        Me.ApplyNoteLabel.Location = New System.Drawing.Point(316, 207)
        Me.ApplyNoteLabel.Name = "Label33"
        Me.ApplyNoteLabel.Size = New System.Drawing.Size(44, 19)
        Me.ApplyNoteLabel.TabIndex = 121
        Me.ApplyNoteLabel.Text = "Label33"
        Me.ApplyNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(276, 204)
        Me.ResetButton.Name = "Button5"
        Me.ResetButton.Size = New System.Drawing.Size(39, 23)
        Me.ResetButton.TabIndex = 120
        Me.ResetButton.Text = "２分"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'ResetLabel
        '
        Me.ResetLabel.Location = New System.Drawing.Point(316, 234)
        Me.ResetLabel.Name = "Label34"
        Me.ResetLabel.Size = New System.Drawing.Size(44, 19)
        Me.ResetLabel.TabIndex = 123
        Me.ResetLabel.Text = "label34"
        Me.ResetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(276, 233)
        Me.ExportButton.Name = "Button6"
        Me.ExportButton.Size = New System.Drawing.Size(39, 23)
        Me.ExportButton.TabIndex = 122
        Me.ExportButton.Text = "３分"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(100, 22)
        Me.PrintButton.Name = "Button7"
        Me.PrintButton.Size = New System.Drawing.Size(85, 35)
        Me.PrintButton.TabIndex = 124
        Me.PrintButton.Text = "新規取合"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'PrintLabel
        '
        Me.PrintLabel.Location = New System.Drawing.Point(363, 178)
        Me.PrintLabel.Name = "Label35"
        Me.PrintLabel.Size = New System.Drawing.Size(40, 19)
        Me.PrintLabel.TabIndex = 125
        Me.PrintLabel.Text = "Label35"
        Me.PrintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExportLabel
        '
        Me.ExportLabel.Location = New System.Drawing.Point(363, 207)
        Me.ExportLabel.Name = "Label36"
        Me.ExportLabel.Size = New System.Drawing.Size(40, 19)
        Me.ExportLabel.TabIndex = 126
        Me.ExportLabel.Text = "Label36"
        Me.ExportLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImportLabel
        '
        Me.ImportLabel.Location = New System.Drawing.Point(363, 234)
        Me.ImportLabel.Name = "Label37"
        Me.ImportLabel.Size = New System.Drawing.Size(40, 19)
        Me.ImportLabel.TabIndex = 127
        Me.ImportLabel.Text = "label37"
        Me.ImportLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SyncLabel
        '
        Me.SyncLabel.Location = New System.Drawing.Point(363, 153)
        Me.SyncLabel.Name = "Label38"
        Me.SyncLabel.Size = New System.Drawing.Size(40, 19)
        Me.SyncLabel.TabIndex = 128
        Me.SyncLabel.Text = "98.5%"
        Me.SyncLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SyncButton
        '
        Me.SyncButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SyncButton.Location = New System.Drawing.Point(276, 118)
        Me.SyncButton.Name = "Button8"
        Me.SyncButton.Size = New System.Drawing.Size(121, 31)
        Me.SyncButton.TabIndex = 129
        Me.SyncButton.Text = "取 合 確 定"
        Me.SyncButton.UseVisualStyleBackColor = False
        '
        'SyncStatusLabel
        '
        Me.SyncStatusLabel.Location = New System.Drawing.Point(276, 84)
        Me.SyncStatusLabel.Name = "Label41"
        Me.SyncStatusLabel.Size = New System.Drawing.Size(56, 18)
        Me.SyncStatusLabel.TabIndex = 134
        Me.SyncStatusLabel.Text = "取合本数"
        Me.SyncStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SyncNoteLabel
        '
        Me.SyncNoteLabel.Location = New System.Drawing.Point(382, 83)
        Me.SyncNoteLabel.Name = "Label43"
        Me.SyncNoteLabel.Size = New System.Drawing.Size(18, 18)
        Me.SyncNoteLabel.TabIndex = 136
        Me.SyncNoteLabel.Text = "本"
        Me.SyncNoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodeBox
        '
        Me.CodeBox.Location = New System.Drawing.Point(335, 82)
        Me.CodeBox.Name = "TextBox7"
        Me.CodeBox.Size = New System.Drawing.Size(44, 19)
        Me.CodeBox.TabIndex = 137
        Me.CodeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CodeLabel
        '
        Me.CodeLabel.Location = New System.Drawing.Point(184, 32)
        Me.CodeLabel.Name = "Label42"
        Me.CodeLabel.Size = New System.Drawing.Size(82, 14)
        Me.CodeLabel.TabIndex = 138
        Me.CodeLabel.Text = "取合候補欄"
        Me.CodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CodeHintLabel
        '
        Me.CodeHintLabel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CodeHintLabel.Location = New System.Drawing.Point(278, 102)
        Me.CodeHintLabel.Name = "Label44"
        Me.CodeHintLabel.Size = New System.Drawing.Size(116, 14)
        Me.CodeHintLabel.TabIndex = 139
        Me.CodeHintLabel.Text = "(取合候補欄を含む本数)"
        Me.CodeHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoteBox
        '
        Me.NoteBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoteBox.Location = New System.Drawing.Point(547, 188)
        Me.NoteBox.Name = "TextBox8"
        Me.NoteBox.ReadOnly = True
        Me.NoteBox.Size = New System.Drawing.Size(133, 22)
        Me.NoteBox.TabIndex = 140
        '
        'NoteTitleLabel
        '
        Me.NoteTitleLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NoteTitleLabel.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoteTitleLabel.Location = New System.Drawing.Point(192, 263)
        Me.NoteTitleLabel.Name = "Label32"
        Me.NoteTitleLabel.Size = New System.Drawing.Size(68, 17)
        Me.NoteTitleLabel.TabIndex = 141
        Me.NoteTitleLabel.Text = "Label32"
        Me.NoteTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CategoryCombo
        '
        Me.CategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryCombo.FormattingEnabled = True
        Me.CategoryCombo.Location = New System.Drawing.Point(686, 188)
        Me.CategoryCombo.Name = "ComboBox1"
        Me.CategoryCombo.Size = New System.Drawing.Size(46, 20)
        Me.CategoryCombo.TabIndex = 142
        '
        'CategoryLabel
        '
        Me.CategoryLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CategoryLabel.ForeColor = System.Drawing.Color.Red
        Me.CategoryLabel.Location = New System.Drawing.Point(681, 170)
        Me.CategoryLabel.Name = "Label39"
        Me.CategoryLabel.Size = New System.Drawing.Size(60, 14)
        Me.CategoryLabel.TabIndex = 143
        Me.CategoryLabel.Text = "最適取合"
        Me.CategoryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LocationBox
        '
        Me.LocationBox.Location = New System.Drawing.Point(574, 24)
        Me.LocationBox.Name = "TextBox9"
        Me.LocationBox.ReadOnly = True
        Me.LocationBox.Size = New System.Drawing.Size(162, 19)
        Me.LocationBox.TabIndex = 144
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(574, 102)
        Me.BrowseButton.Name = "Button9"
        Me.BrowseButton.Size = New System.Drawing.Size(74, 38)
        Me.BrowseButton.TabIndex = 145
        Me.BrowseButton.Text = "現在の編集の中止"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'PathBox
        '
        Me.PathBox.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PathBox.Location = New System.Drawing.Point(250, 7)
        Me.PathBox.Name = "TextBox10"
        Me.PathBox.ReadOnly = True
        Me.PathBox.Size = New System.Drawing.Size(55, 20)
        Me.PathBox.TabIndex = 148
        Me.PathBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PathGroup
        '
        Me.PathGroup.Controls.Add(Me.CloseButton)
        Me.PathGroup.Controls.Add(Me.HelpButton)
        Me.PathGroup.Location = New System.Drawing.Point(574, 47)
        Me.PathGroup.Name = "GroupBox3"
        Me.PathGroup.Size = New System.Drawing.Size(158, 50)
        Me.PathGroup.TabIndex = 149
        Me.PathGroup.TabStop = False
        Me.PathGroup.Text = "残本数の自動取合"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(80, 18)
        Me.CloseButton.Name = "Button12"
        Me.CloseButton.Size = New System.Drawing.Size(72, 24)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "おまかせ"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Location = New System.Drawing.Point(6, 18)
        Me.HelpButton.Name = "Button11"
        Me.HelpButton.Size = New System.Drawing.Size(72, 24)
        Me.HelpButton.TabIndex = 0
        Me.HelpButton.Text = "１回"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'HostBox
        '
        Me.HostBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HostBox.Location = New System.Drawing.Point(143, 59)
        Me.HostBox.Name = "TextBox11"
        Me.HostBox.ReadOnly = True
        Me.HostBox.Size = New System.Drawing.Size(42, 19)
        Me.HostBox.TabIndex = 151
        Me.HostBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HostLabel
        '
        Me.HostLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HostLabel.Location = New System.Drawing.Point(97, 61)
        Me.HostLabel.Name = "Label2"
        Me.HostLabel.Size = New System.Drawing.Size(44, 19)
        Me.HostLabel.TabIndex = 150
        Me.HostLabel.Text = "製品長"
        Me.HostLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PortBox
        '
        Me.PortBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PortBox.Location = New System.Drawing.Point(99, 81)
        Me.PortBox.Name = "TextBox12"
        Me.PortBox.Size = New System.Drawing.Size(29, 19)
        Me.PortBox.TabIndex = 152
        Me.PortBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TestButton
        '
        Me.TestButton.Location = New System.Drawing.Point(134, 80)
        Me.TestButton.Name = "Button10"
        Me.TestButton.Size = New System.Drawing.Size(51, 21)
        Me.TestButton.TabIndex = 153
        Me.TestButton.Text = "候補ｲﾝ"
        Me.TestButton.UseVisualStyleBackColor = True
        '
        'PortLabel
        '
        Me.PortLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PortLabel.Location = New System.Drawing.Point(272, 31)
        Me.PortLabel.Name = "Label18"
        Me.PortLabel.Size = New System.Drawing.Size(96, 19)
        Me.PortLabel.TabIndex = 154
        Me.PortLabel.Text = "今のﾘｽﾄ中本数"
        Me.PortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserBox
        '
        Me.UserBox.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UserBox.Location = New System.Drawing.Point(280, 52)
        Me.UserBox.Name = "TextBox13"
        Me.UserBox.ReadOnly = True
        Me.UserBox.Size = New System.Drawing.Size(35, 20)
        Me.UserBox.TabIndex = 155
        Me.UserBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UserLabel
        '
        Me.UserLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UserLabel.Location = New System.Drawing.Point(321, 52)
        Me.UserLabel.Name = "Label40"
        Me.UserLabel.Size = New System.Drawing.Size(24, 19)
        Me.UserLabel.TabIndex = 156
        Me.UserLabel.Text = "本"
        Me.UserLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LoginButton
        '
        Me.LoginButton.Location = New System.Drawing.Point(526, 8)
        Me.LoginButton.Name = "Button13"
        Me.LoginButton.Size = New System.Drawing.Size(42, 36)
        Me.LoginButton.TabIndex = 157
        Me.LoginButton.Text = "設定"
        Me.LoginButton.UseVisualStyleBackColor = True
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.FirstTab)
        Me.MainTabs.Controls.Add(Me.SecondTab)
        Me.MainTabs.Controls.Add(Me.DetailTabPage)
        Me.MainTabs.Location = New System.Drawing.Point(138, 524)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(262, 114)
        Me.MainTabs.TabIndex = 158
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.FirstGroupBox)
        Me.FirstTab.Controls.Add(Me.SummaryGroup)
        Me.FirstTab.Location = New System.Drawing.Point(4, 21)
        Me.FirstTab.Name = "TabPage1"
        Me.FirstTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTab.Size = New System.Drawing.Size(254, 89)
        Me.FirstTab.TabIndex = 0
        Me.FirstTab.Text = "製品欄設定"
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'FirstGroupBox
        '
        Me.FirstGroupBox.Controls.Add(Me.FirstGroupAllRowsRadio)
        Me.FirstGroupBox.Controls.Add(Me.FirstGroupRemainingRadio)
        Me.FirstGroupBox.Location = New System.Drawing.Point(123, 6)
        Me.FirstGroupBox.Name = "GroupBox5"
        Me.FirstGroupBox.Size = New System.Drawing.Size(110, 77)
        Me.FirstGroupBox.TabIndex = 1
        Me.FirstGroupBox.TabStop = False
        Me.FirstGroupBox.Text = "製品欄表示方法"
        '
        'FirstGroupAllRowsRadio
        '
        Me.FirstGroupAllRowsRadio.AutoSize = True
        Me.FirstGroupAllRowsRadio.Location = New System.Drawing.Point(6, 47)
        Me.FirstGroupAllRowsRadio.Name = "RadioButton9"
        Me.FirstGroupAllRowsRadio.Size = New System.Drawing.Size(90, 16)
        Me.FirstGroupAllRowsRadio.TabIndex = 2
        Me.FirstGroupAllRowsRadio.TabStop = True
        Me.FirstGroupAllRowsRadio.Text = "全ての行表示"
        Me.FirstGroupAllRowsRadio.UseVisualStyleBackColor = True
        '
        'FirstGroupRemainingRadio
        '
        Me.FirstGroupRemainingRadio.AutoSize = True
        Me.FirstGroupRemainingRadio.Location = New System.Drawing.Point(6, 25)
        Me.FirstGroupRemainingRadio.Name = "RadioButton8"
        Me.FirstGroupRemainingRadio.Size = New System.Drawing.Size(92, 16)
        Me.FirstGroupRemainingRadio.TabIndex = 1
        Me.FirstGroupRemainingRadio.TabStop = True
        Me.FirstGroupRemainingRadio.Text = "残本数行のみ"
        Me.FirstGroupRemainingRadio.UseVisualStyleBackColor = True
        '
        'SummaryGroup
        '
        Me.SummaryGroup.Controls.Add(Me.FirstGroupFreeRadio)
        Me.SummaryGroup.Controls.Add(Me.FirstGroupBottomRadio)
        Me.SummaryGroup.Controls.Add(Me.FirstGroupTopRadio)
        Me.SummaryGroup.Location = New System.Drawing.Point(7, 6)
        Me.SummaryGroup.Name = "GroupBox4"
        Me.SummaryGroup.Size = New System.Drawing.Size(110, 77)
        Me.SummaryGroup.TabIndex = 0
        Me.SummaryGroup.TabStop = False
        Me.SummaryGroup.Text = "製品欄表示位置"
        '
        'FirstGroupFreeRadio
        '
        Me.FirstGroupFreeRadio.AutoSize = True
        Me.FirstGroupFreeRadio.Location = New System.Drawing.Point(6, 37)
        Me.FirstGroupFreeRadio.Name = "RadioButton7"
        Me.FirstGroupFreeRadio.Size = New System.Drawing.Size(71, 16)
        Me.FirstGroupFreeRadio.TabIndex = 2
        Me.FirstGroupFreeRadio.TabStop = True
        Me.FirstGroupFreeRadio.Text = "不定位置"
        Me.FirstGroupFreeRadio.UseVisualStyleBackColor = True
        '
        'FirstGroupBottomRadio
        '
        Me.FirstGroupBottomRadio.AutoSize = True
        Me.FirstGroupBottomRadio.Location = New System.Drawing.Point(6, 55)
        Me.FirstGroupBottomRadio.Name = "RadioButton6"
        Me.FirstGroupBottomRadio.Size = New System.Drawing.Size(92, 16)
        Me.FirstGroupBottomRadio.TabIndex = 1
        Me.FirstGroupBottomRadio.TabStop = True
        Me.FirstGroupBottomRadio.Text = "最下段を表示"
        Me.FirstGroupBottomRadio.UseVisualStyleBackColor = True
        '
        'FirstGroupTopRadio
        '
        Me.FirstGroupTopRadio.AutoSize = True
        Me.FirstGroupTopRadio.Location = New System.Drawing.Point(6, 18)
        Me.FirstGroupTopRadio.Name = "RadioButton5"
        Me.FirstGroupTopRadio.Size = New System.Drawing.Size(92, 16)
        Me.FirstGroupTopRadio.TabIndex = 0
        Me.FirstGroupTopRadio.TabStop = True
        Me.FirstGroupTopRadio.Text = "最上段を表示"
        Me.FirstGroupTopRadio.UseVisualStyleBackColor = True
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.SecondGroupBox)
        Me.SecondTab.Location = New System.Drawing.Point(4, 21)
        Me.SecondTab.Name = "TabPage2"
        Me.SecondTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTab.Size = New System.Drawing.Size(254, 89)
        Me.SecondTab.TabIndex = 1
        Me.SecondTab.Text = "取合欄設定"
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'SecondGroupBox
        '
        Me.SecondGroupBox.Controls.Add(Me.SecondGroupBottomRadio)
        Me.SecondGroupBox.Controls.Add(Me.SecondGroupTopRadio)
        Me.SecondGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.SecondGroupBox.Name = "GroupBox6"
        Me.SecondGroupBox.Size = New System.Drawing.Size(110, 77)
        Me.SecondGroupBox.TabIndex = 25
        Me.SecondGroupBox.TabStop = False
        Me.SecondGroupBox.Text = "取合欄表示位置"
        '
        'SecondGroupBottomRadio
        '
        Me.SecondGroupBottomRadio.AutoSize = True
        Me.SecondGroupBottomRadio.Location = New System.Drawing.Point(6, 48)
        Me.SecondGroupBottomRadio.Name = "RadioButton10"
        Me.SecondGroupBottomRadio.Size = New System.Drawing.Size(92, 16)
        Me.SecondGroupBottomRadio.TabIndex = 1
        Me.SecondGroupBottomRadio.TabStop = True
        Me.SecondGroupBottomRadio.Text = "最下段を表示"
        Me.SecondGroupBottomRadio.UseVisualStyleBackColor = True
        '
        'SecondGroupTopRadio
        '
        Me.SecondGroupTopRadio.AutoSize = True
        Me.SecondGroupTopRadio.Location = New System.Drawing.Point(6, 23)
        Me.SecondGroupTopRadio.Name = "RadioButton11"
        Me.SecondGroupTopRadio.Size = New System.Drawing.Size(92, 16)
        Me.SecondGroupTopRadio.TabIndex = 0
        Me.SecondGroupTopRadio.TabStop = True
        Me.SecondGroupTopRadio.Text = "最上段を表示"
        Me.SecondGroupTopRadio.UseVisualStyleBackColor = True
        '
        'DetailTabPage
        '
        Me.DetailTabPage.Controls.Add(Me.RecordGroupBox)
        Me.DetailTabPage.Location = New System.Drawing.Point(4, 21)
        Me.DetailTabPage.Name = "TabPage3"
        Me.DetailTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailTabPage.Size = New System.Drawing.Size(254, 89)
        Me.DetailTabPage.TabIndex = 2
        Me.DetailTabPage.Text = "その他の設定"
        Me.DetailTabPage.UseVisualStyleBackColor = True
        '
        'RecordGroupBox
        '
        Me.RecordGroupBox.Controls.Add(Me.RecordYesRadio)
        Me.RecordGroupBox.Controls.Add(Me.RecordNoRadio)
        Me.RecordGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.RecordGroupBox.Name = "GroupBox7"
        Me.RecordGroupBox.Size = New System.Drawing.Size(110, 77)
        Me.RecordGroupBox.TabIndex = 26
        Me.RecordGroupBox.TabStop = False
        Me.RecordGroupBox.Text = "取合履歴の記録"
        '
        'RecordYesRadio
        '
        Me.RecordYesRadio.AutoSize = True
        Me.RecordYesRadio.Location = New System.Drawing.Point(6, 23)
        Me.RecordYesRadio.Name = "RadioButton12"
        Me.RecordYesRadio.Size = New System.Drawing.Size(66, 16)
        Me.RecordYesRadio.TabIndex = 1
        Me.RecordYesRadio.TabStop = True
        Me.RecordYesRadio.Text = "記録する"
        Me.RecordYesRadio.UseVisualStyleBackColor = True
        '
        'RecordNoRadio
        '
        Me.RecordNoRadio.AutoSize = True
        Me.RecordNoRadio.Location = New System.Drawing.Point(6, 48)
        Me.RecordNoRadio.Name = "RadioButton13"
        Me.RecordNoRadio.Size = New System.Drawing.Size(76, 16)
        Me.RecordNoRadio.TabIndex = 0
        Me.RecordNoRadio.TabStop = True
        Me.RecordNoRadio.Text = "記録しない"
        Me.RecordNoRadio.UseVisualStyleBackColor = True
        '
        'ApplyButton2
        '
        Me.ApplyButton2.Location = New System.Drawing.Point(574, 144)
        Me.ApplyButton2.Name = "Button14"
        Me.ApplyButton2.Size = New System.Drawing.Size(74, 38)
        Me.ApplyButton2.TabIndex = 159
        Me.ApplyButton2.Text = "現在選択  印刷"
        Me.ApplyButton2.UseVisualStyleBackColor = True
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(483, 8)
        Me.InputTextBox.Name = "TextBox14"
        Me.InputTextBox.Size = New System.Drawing.Size(41, 19)
        Me.InputTextBox.TabIndex = 160
        Me.InputTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ConfirmButton2
        '
        Me.ConfirmButton2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConfirmButton2.Location = New System.Drawing.Point(403, 6)
        Me.ConfirmButton2.Name = "Button15"
        Me.ConfirmButton2.Size = New System.Drawing.Size(77, 24)
        Me.ConfirmButton2.TabIndex = 161
        Me.ConfirmButton2.Text = "秘密のﾎﾟｹｯﾄ"
        Me.HelpToolTip.SetToolTip(Me.ConfirmButton2, "ｸﾘｯｸした時、一回だけ任意の長さを設定できます。")
        Me.ConfirmButton2.UseVisualStyleBackColor = True
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(71, 440)
        Me.NoteTextBox.Name = "TextBox15"
        Me.NoteTextBox.ReadOnly = True
        Me.NoteTextBox.Size = New System.Drawing.Size(19, 19)
        Me.NoteTextBox.TabIndex = 163
        Me.NoteTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NoteLabel2
        '
        Me.NoteLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NoteLabel2.Location = New System.Drawing.Point(7, 441)
        Me.NoteLabel2.Name = "Label45"
        Me.NoteLabel2.Size = New System.Drawing.Size(63, 16)
        Me.NoteLabel2.TabIndex = 162
        Me.NoteLabel2.Text = "素材IndexF"
        Me.NoteLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TitleTextBox.Location = New System.Drawing.Point(160, 440)
        Me.TitleTextBox.Name = "TextBox16"
        Me.TitleTextBox.ReadOnly = True
        Me.TitleTextBox.Size = New System.Drawing.Size(19, 19)
        Me.TitleTextBox.TabIndex = 165
        Me.TitleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(100, 441)
        Me.TitleLabel.Name = "Label46"
        Me.TitleLabel.Size = New System.Drawing.Size(61, 16)
        Me.TitleLabel.TabIndex = 164
        Me.TitleLabel.Text = "製品取合F"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel2
        '
        Me.StatusLabel2.AutoSize = True
        Me.StatusLabel2.Location = New System.Drawing.Point(712, 8)
        Me.StatusLabel2.Name = "Label47"
        Me.StatusLabel2.Size = New System.Drawing.Size(24, 12)
        Me.StatusLabel2.TabIndex = 166
        Me.StatusLabel2.Text = "F12"
        '
        'CuttingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 696)
        Me.Controls.Add(Me.StatusLabel2)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.NoteLabel2)
        Me.Controls.Add(Me.ConfirmButton2)
        Me.Controls.Add(Me.InputTextBox)
        Me.Controls.Add(Me.ApplyButton2)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.UserLabel)
        Me.Controls.Add(Me.UserBox)
        Me.Controls.Add(Me.PortLabel)
        Me.Controls.Add(Me.TestButton)
        Me.Controls.Add(Me.PortBox)
        Me.Controls.Add(Me.HostBox)
        Me.Controls.Add(Me.HostLabel)
        Me.Controls.Add(Me.PathGroup)
        Me.Controls.Add(Me.PathBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.LocationBox)
        Me.Controls.Add(Me.CategoryLabel)
        Me.Controls.Add(Me.CategoryCombo)
        Me.Controls.Add(Me.NoteTitleLabel)
        Me.Controls.Add(Me.NoteBox)
        Me.Controls.Add(Me.CodeHintLabel)
        Me.Controls.Add(Me.CodeLabel)
        Me.Controls.Add(Me.CodeBox)
        Me.Controls.Add(Me.SyncNoteLabel)
        Me.Controls.Add(Me.SyncStatusLabel)
        Me.Controls.Add(Me.SyncButton)
        Me.Controls.Add(Me.SyncLabel)
        Me.Controls.Add(Me.ImportLabel)
        Me.Controls.Add(Me.ExportLabel)
        Me.Controls.Add(Me.PrintLabel)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.ResetLabel)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.ApplyNoteLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ApplyLabel)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.ModeNoteLabel)
        Me.Controls.Add(Me.ModeLabel)
        Me.Controls.Add(Me.ModeGroup)
        Me.Controls.Add(Me.EnableCheck)
        Me.Controls.Add(Me.OptionsGroup)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.ReasonLabel)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.HistoryLabel)
        Me.Controls.Add(Me.HistoryGrid)
        Me.Controls.Add(Me.SelectedList)
        Me.Controls.Add(Me.ChoicesLabel)
        Me.Controls.Add(Me.ChoicesList)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.ItemsGrid)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.DueLabel)
        Me.Controls.Add(Me.LoadProgress)
        Me.Controls.Add(Me.GridNoteLabel)
        Me.Controls.Add(Me.GridFooterLabel)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.FilterBox)
        Me.Controls.Add(Me.FilterLabel)
        Me.Controls.Add(Me.AmountBox)
        Me.Controls.Add(Me.AmountLabel)
        Me.Controls.Add(Me.RateBox)
        Me.Controls.Add(Me.RateLabel)
        Me.Controls.Add(Me.TaxBox)
        Me.Controls.Add(Me.TaxLabel)
        Me.Controls.Add(Me.DiscountBox)
        Me.Controls.Add(Me.DiscountLabel)
        Me.Controls.Add(Me.TotalValueLabel)
        Me.Controls.Add(Me.BalanceLabel)
        Me.Controls.Add(Me.GridTitleLabel)
        Me.Controls.Add(Me.SecondaryGrid)
        Me.Controls.Add(Me.PrimaryGrid)
        Me.Controls.Add(Me.ErrorLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.FooterLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(763, 980)
        Me.MinimumSize = New System.Drawing.Size(763, 730)
        Me.Name = "Form12"
        Me.Text = "複合取合"
        CType(Me.PrimaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.ModeGroup.ResumeLayout(False)
        Me.ModeGroup.PerformLayout()
        Me.PathGroup.ResumeLayout(False)
        Me.MainTabs.ResumeLayout(False)
        Me.FirstTab.ResumeLayout(False)
        Me.FirstGroupBox.ResumeLayout(False)
        Me.FirstGroupBox.PerformLayout()
        Me.SummaryGroup.ResumeLayout(False)
        Me.SummaryGroup.PerformLayout()
        Me.SecondTab.ResumeLayout(False)
        Me.SecondGroupBox.ResumeLayout(False)
        Me.SecondGroupBox.PerformLayout()
        Me.DetailTabPage.ResumeLayout(False)
        Me.RecordGroupBox.ResumeLayout(False)
        Me.RecordGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
