<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CuttingPlanForm))
        Me.MainGrid = New System.Windows.Forms.DataGridView
        Me.ColumnFactor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnLength = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnWeight = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnPitch = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnCount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SecondaryGrid = New System.Windows.Forms.DataGridView
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnSeq = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RefreshButton = New System.Windows.Forms.Button
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.DetailGrid = New System.Windows.Forms.DataGridView
        Me.IdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeaderLabel = New System.Windows.Forms.Label
        Me.FooterLabel = New System.Windows.Forms.Label
        Me.CaptionLabel = New System.Windows.Forms.Label
        Me.ClearButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.PrintButton = New System.Windows.Forms.Button
        Me.ExportButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.HelpButton = New System.Windows.Forms.Button
        Me.NextButton = New System.Windows.Forms.Button
        Me.PreviousButton = New System.Windows.Forms.Button
        Me.AddButton = New System.Windows.Forms.Button
        Me.RemoveButton = New System.Windows.Forms.Button
        Me.EditButton = New System.Windows.Forms.Button
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.CopyButton = New System.Windows.Forms.Button
        Me.PasteButton = New System.Windows.Forms.Button
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.ResetButton = New System.Windows.Forms.Button
        Me.UndoButton = New System.Windows.Forms.Button
        Me.RedoButton = New System.Windows.Forms.Button
        Me.NoteLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.AddressTextBox = New System.Windows.Forms.TextBox
        Me.PhoneLabel = New System.Windows.Forms.Label
        Me.EmailTextBox = New System.Windows.Forms.TextBox
        Me.FaxLabel = New System.Windows.Forms.Label
        Me.CityTextBox = New System.Windows.Forms.TextBox
        Me.ZipLabel = New System.Windows.Forms.Label
        Me.CountryTextBox = New System.Windows.Forms.TextBox
        Me.RegionLabel = New System.Windows.Forms.Label
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.DateLabel = New System.Windows.Forms.Label
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.ScanButton = New System.Windows.Forms.Button
        Me.ImportButton = New System.Windows.Forms.Button
        Me.SyncButton = New System.Windows.Forms.Button
        Me.ConnectButton = New System.Windows.Forms.Button
        Me.RunButton = New System.Windows.Forms.Button
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.StopButton = New System.Windows.Forms.Button
        Me.FilterTextBox = New System.Windows.Forms.TextBox
        Me.SearchTextBox = New System.Windows.Forms.TextBox
        Me.MainTabs = New System.Windows.Forms.TabControl
        Me.SecondTab = New System.Windows.Forms.TabPage
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.TextBoxInput = New System.Windows.Forms.TextBox
        Me.ShowButton = New System.Windows.Forms.Button
        Me.FilterGroup = New System.Windows.Forms.GroupBox
        Me.FilterOneRadio = New System.Windows.Forms.RadioButton
        Me.FilterTwoRadio = New System.Windows.Forms.RadioButton
        Me.OptionsGroup = New System.Windows.Forms.GroupBox
        Me.OptionOneRadio = New System.Windows.Forms.RadioButton
        Me.OptionTwoRadio = New System.Windows.Forms.RadioButton
        Me.OptionThreeRadio = New System.Windows.Forms.RadioButton
        Me.FirstTab = New System.Windows.Forms.TabPage
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.LabelNote = New System.Windows.Forms.Label
        Me.LabelUnit = New System.Windows.Forms.Label
        Me.LabelHeader2 = New System.Windows.Forms.Label
        Me.ButtonPrevious = New System.Windows.Forms.Button
        Me.ButtonNext = New System.Windows.Forms.Button
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.ButtonRemove = New System.Windows.Forms.Button
        Me.ButtonApply = New System.Windows.Forms.Button
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.TextBoxFactor = New System.Windows.Forms.TextBox
        Me.TextBoxLength = New System.Windows.Forms.TextBox
        Me.TextBoxWeight = New System.Windows.Forms.TextBox
        Me.ButtonUnitSelect = New System.Windows.Forms.Button
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.TextBoxPitch = New System.Windows.Forms.TextBox
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.TextBoxCount = New System.Windows.Forms.TextBox
        Me.ReportDocument = New System.Drawing.Printing.PrintDocument
        Me.LabelOne = New System.Windows.Forms.Label
        Me.LabelTwo = New System.Windows.Forms.Label
        Me.LabelThree = New System.Windows.Forms.Label
        Me.LabelFour = New System.Windows.Forms.Label
        Me.LabelFive = New System.Windows.Forms.Label
        Me.LabelSix = New System.Windows.Forms.Label
        Me.ResizeButton = New System.Windows.Forms.Button
        Me.RotateButton = New System.Windows.Forms.Button
        Me.ZoomInButton = New System.Windows.Forms.Button
        Me.ZoomOutButton = New System.Windows.Forms.Button
        Me.LoadProgressBar = New System.Windows.Forms.ProgressBar
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.LabelHeader1 = New System.Windows.Forms.Label
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.LabelStatus = New System.Windows.Forms.Label
        Me.LabelValue = New System.Windows.Forms.Label
        Me.LabelFunctionKey = New System.Windows.Forms.Label
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.ButtonOpen = New System.Windows.Forms.Button
        Me.TextBoxFileName = New System.Windows.Forms.TextBox
        Me.GroupBoxDisplay = New System.Windows.Forms.GroupBox
        Me.RadioButtonSixtyPoints = New System.Windows.Forms.RadioButton
        Me.RadioButtonThirtyPoints = New System.Windows.Forms.RadioButton
        Me.TabPageMain = New System.Windows.Forms.TabPage
        Me.GroupBoxPosition = New System.Windows.Forms.GroupBox
        Me.RadioButtonExplicitPoint = New System.Windows.Forms.RadioButton
        Me.RadioButtonNoExplicitPoint = New System.Windows.Forms.RadioButton
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        Me.SecondTab.SuspendLayout()
        Me.FilterGroup.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.FirstTab.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.GroupBoxDisplay.SuspendLayout()
        Me.TabPageMain.SuspendLayout()
        Me.GroupBoxPosition.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainGrid
        '
        Me.MainGrid.AllowUserToAddRows = False
        Me.MainGrid.AllowUserToResizeColumns = False
        Me.MainGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MainGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.MainGrid.ColumnHeadersHeight = 30
        Me.MainGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MainGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnFactor, Me.ColumnLength, Me.ColumnWeight, Me.ColumnPitch, Me.ColumnCount, Me.ColumnUnit, Me.ColumnName})
        Me.MainGrid.Location = New System.Drawing.Point(158, 33)
        Me.MainGrid.Name = "DataGridView1"
        Me.MainGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MainGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.MainGrid.RowHeadersVisible = False
        Me.MainGrid.RowTemplate.Height = 21
        Me.MainGrid.ShowCellToolTips = False
        Me.MainGrid.Size = New System.Drawing.Size(439, 166)
        Me.MainGrid.TabIndex = 0
        '
        'ColumnFactor
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnFactor.DefaultCellStyle = DataGridViewCellStyle23
        Me.ColumnFactor.HeaderText = "No"
        Me.ColumnFactor.Name = "Column1"
        Me.ColumnFactor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnFactor.Width = 30
        '
        'ColumnLength
        '
        DataGridViewCellStyle22 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColumnLength.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColumnLength.HeaderText = "部 材 サ イ ズ"
        Me.ColumnLength.Name = "Column2"
        Me.ColumnLength.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnLength.Width = 140
        '
        'ColumnWeight
        '
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColumnWeight.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColumnWeight.HeaderText = "材" & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & Global.Microsoft.VisualBasic.ChrW(12288) & "質"
        Me.ColumnWeight.Name = "Column3"
        Me.ColumnWeight.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnPitch
        '
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnPitch.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColumnPitch.HeaderText = "全案"
        Me.ColumnPitch.Name = "Column4"
        Me.ColumnPitch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPitch.Width = 36
        '
        'ColumnCount
        '
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnCount.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnCount.HeaderText = "最適"
        Me.ColumnCount.Name = "Column5"
        Me.ColumnCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCount.Width = 36
        '
        'ColumnUnit
        '
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnUnit.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColumnUnit.HeaderText = "取合"
        Me.ColumnUnit.Name = "Column6"
        Me.ColumnUnit.Width = 36
        '
        'ColumnName
        '
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColumnName.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnName.HeaderText = "表示"
        Me.ColumnName.Name = "表示"
        Me.ColumnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnName.Width = 40
        '
        'SecondaryGrid
        '
        Me.SecondaryGrid.AllowUserToAddRows = False
        Me.SecondaryGrid.AllowUserToResizeColumns = False
        Me.SecondaryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SecondaryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.SecondaryGrid.ColumnHeadersHeight = 30
        Me.SecondaryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.QuantityColumn, Me.TotalColumn, Me.ColumnSeq})
        Me.SecondaryGrid.Location = New System.Drawing.Point(606, 33)
        Me.SecondaryGrid.Name = "DataGridView2"
        Me.SecondaryGrid.RowHeadersVisible = False
        Me.SecondaryGrid.RowHeadersWidth = 30
        Me.SecondaryGrid.RowTemplate.Height = 21
        Me.SecondaryGrid.Size = New System.Drawing.Size(161, 245)
        Me.SecondaryGrid.TabIndex = 1
        '
        'DateColumn
        '
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateColumn.HeaderText = "No"
        Me.DateColumn.Name = "Column7"
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DateColumn.Width = 30
        '
        'QuantityColumn
        '
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.QuantityColumn.HeaderText = "長" & Global.Microsoft.VisualBasic.ChrW(12288) & "さ"
        Me.QuantityColumn.Name = "Column8"
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 50
        '
        'TotalColumn
        '
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TotalColumn.HeaderText = "本"
        Me.TotalColumn.Name = "Column9"
        Me.TotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalColumn.Width = 30
        '
        'ColumnSeq
        '
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnSeq.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColumnSeq.HeaderText = "残"
        Me.ColumnSeq.Name = "Column10"
        Me.ColumnSeq.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSeq.Width = 30
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(691, 340)
        Me.RefreshButton.Name = "Button1"
        Me.RefreshButton.Size = New System.Drawing.Size(76, 30)
        Me.RefreshButton.TabIndex = 2
        Me.RefreshButton.Text = "終了"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(161, 9)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(68, 18)
        Me.TitleLabel.TabIndex = 3
        Me.TitleLabel.Text = "ファイル名称"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(235, 9)
        Me.StatusLabel.Name = "Label2"
        Me.StatusLabel.Size = New System.Drawing.Size(236, 18)
        Me.StatusLabel.TabIndex = 4
        Me.StatusLabel.Text = "label2"
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowUserToAddRows = False
        Me.DetailGrid.AllowUserToResizeColumns = False
        Me.DetailGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DetailGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DetailGrid.ColumnHeadersHeight = 30
        Me.DetailGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdColumn, Me.NameColumn, Me.ValueColumn})
        Me.DetailGrid.Location = New System.Drawing.Point(7, 73)
        Me.DetailGrid.Name = "DataGridView3"
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DetailGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DetailGrid.RowHeadersVisible = False
        Me.DetailGrid.RowTemplate.Height = 21
        Me.DetailGrid.Size = New System.Drawing.Size(140, 227)
        Me.DetailGrid.TabIndex = 5
        '
        'IdColumn
        '
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IdColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.IdColumn.HeaderText = "No"
        Me.IdColumn.Name = "Column11"
        Me.IdColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IdColumn.Width = 30
        '
        'NameColumn
        '
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.NameColumn.HeaderText = "長 さ"
        Me.NameColumn.Name = "Column12"
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 52
        '
        'ValueColumn
        '
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ValueColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.ValueColumn.HeaderText = "本数"
        Me.ValueColumn.Name = "Column13"
        Me.ValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValueColumn.Width = 35
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(10, 32)
        Me.HeaderLabel.Name = "Label3"
        Me.HeaderLabel.Size = New System.Drawing.Size(54, 13)
        Me.HeaderLabel.TabIndex = 6
        Me.HeaderLabel.Text = "合計本数"
        Me.HeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(70, 32)
        Me.FooterLabel.Name = "Label4"
        Me.FooterLabel.Size = New System.Drawing.Size(30, 15)
        Me.FooterLabel.TabIndex = 7
        Me.FooterLabel.Text = "label4"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(106, 32)
        Me.CaptionLabel.Name = "Label5"
        Me.CaptionLabel.Size = New System.Drawing.Size(22, 15)
        Me.CaptionLabel.TabIndex = 8
        Me.CaptionLabel.Text = "本"
        Me.CaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(552, 6)
        Me.ClearButton.Name = "Button2"
        Me.ClearButton.Size = New System.Drawing.Size(43, 20)
        Me.ClearButton.TabIndex = 9
        Me.ClearButton.Text = "全X"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(503, 6)
        Me.SaveButton.Name = "Button3"
        Me.SaveButton.Size = New System.Drawing.Size(43, 20)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = "全○"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(542, 206)
        Me.PrintButton.Name = "Button4"
        Me.PrintButton.Size = New System.Drawing.Size(56, 22)
        Me.PrintButton.TabIndex = 11
        Me.PrintButton.Text = "mﾋﾟｯﾁ"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(542, 231)
        Me.ExportButton.Name = "Button5"
        Me.ExportButton.Size = New System.Drawing.Size(56, 22)
        Me.ExportButton.TabIndex = 12
        Me.ExportButton.Text = "追 加"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(542, 257)
        Me.CloseButton.Name = "Button6"
        Me.CloseButton.Size = New System.Drawing.Size(56, 22)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "修 正"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Location = New System.Drawing.Point(480, 206)
        Me.HelpButton.Name = "Button7"
        Me.HelpButton.Size = New System.Drawing.Size(56, 22)
        Me.HelpButton.TabIndex = 14
        Me.HelpButton.Text = "削 除"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'NextButton
        '
        Me.NextButton.Location = New System.Drawing.Point(479, 231)
        Me.NextButton.Name = "Button8"
        Me.NextButton.Size = New System.Drawing.Size(56, 22)
        Me.NextButton.TabIndex = 15
        Me.NextButton.Text = "クリア"
        Me.NextButton.UseVisualStyleBackColor = True
        '
        'PreviousButton
        '
        Me.PreviousButton.Location = New System.Drawing.Point(542, 284)
        Me.PreviousButton.Name = "Button9"
        Me.PreviousButton.Size = New System.Drawing.Size(55, 22)
        Me.PreviousButton.TabIndex = 16
        Me.PreviousButton.Text = "呼出し"
        Me.PreviousButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(542, 312)
        Me.AddButton.Name = "Button10"
        Me.AddButton.Size = New System.Drawing.Size(55, 22)
        Me.AddButton.TabIndex = 17
        Me.AddButton.Text = "記 憶"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(606, 284)
        Me.RemoveButton.Name = "Button11"
        Me.RemoveButton.Size = New System.Drawing.Size(22, 22)
        Me.RemoveButton.TabIndex = 18
        Me.RemoveButton.Text = "１"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(629, 284)
        Me.EditButton.Name = "Button12"
        Me.EditButton.Size = New System.Drawing.Size(22, 22)
        Me.EditButton.TabIndex = 19
        Me.EditButton.Text = "２"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(652, 284)
        Me.DeleteButton.Name = "Button13"
        Me.DeleteButton.Size = New System.Drawing.Size(22, 22)
        Me.DeleteButton.TabIndex = 20
        Me.DeleteButton.Text = "３"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(675, 284)
        Me.CopyButton.Name = "Button14"
        Me.CopyButton.Size = New System.Drawing.Size(22, 22)
        Me.CopyButton.TabIndex = 21
        Me.CopyButton.Text = "４"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'PasteButton
        '
        Me.PasteButton.Location = New System.Drawing.Point(698, 284)
        Me.PasteButton.Name = "Button15"
        Me.PasteButton.Size = New System.Drawing.Size(22, 22)
        Me.PasteButton.TabIndex = 22
        Me.PasteButton.Text = "５"
        Me.PasteButton.UseVisualStyleBackColor = True
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(606, 312)
        Me.BrowseButton.Name = "Button16"
        Me.BrowseButton.Size = New System.Drawing.Size(22, 22)
        Me.BrowseButton.TabIndex = 27
        Me.BrowseButton.Text = "１"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(629, 312)
        Me.ApplyButton.Name = "Button17"
        Me.ApplyButton.Size = New System.Drawing.Size(22, 22)
        Me.ApplyButton.TabIndex = 26
        Me.ApplyButton.Text = "２"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(652, 312)
        Me.ResetButton.Name = "Button18"
        Me.ResetButton.Size = New System.Drawing.Size(22, 22)
        Me.ResetButton.TabIndex = 25
        Me.ResetButton.Text = "３"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'UndoButton
        '
        Me.UndoButton.Location = New System.Drawing.Point(675, 312)
        Me.UndoButton.Name = "Button19"
        Me.UndoButton.Size = New System.Drawing.Size(22, 22)
        Me.UndoButton.TabIndex = 24
        Me.UndoButton.Text = "４"
        Me.UndoButton.UseVisualStyleBackColor = True
        '
        'RedoButton
        '
        Me.RedoButton.Location = New System.Drawing.Point(698, 312)
        Me.RedoButton.Name = "Button20"
        Me.RedoButton.Size = New System.Drawing.Size(22, 22)
        Me.RedoButton.TabIndex = 23
        Me.RedoButton.Text = "５"
        Me.RedoButton.UseVisualStyleBackColor = True
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(157, 210)
        Me.NoteLabel.Name = "Label6"
        Me.NoteLabel.Size = New System.Drawing.Size(54, 13)
        Me.NoteLabel.TabIndex = 6
        Me.NoteLabel.Text = "切断代"
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(213, 207)
        Me.NameTextBox.Name = "TextBox1"
        Me.NameTextBox.Size = New System.Drawing.Size(44, 19)
        Me.NameTextBox.TabIndex = 28
        Me.NameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(213, 231)
        Me.AddressTextBox.Name = "TextBox2"
        Me.AddressTextBox.Size = New System.Drawing.Size(44, 19)
        Me.AddressTextBox.TabIndex = 30
        Me.AddressTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PhoneLabel
        '
        Me.PhoneLabel.Location = New System.Drawing.Point(157, 234)
        Me.PhoneLabel.Name = "Label7"
        Me.PhoneLabel.Size = New System.Drawing.Size(54, 13)
        Me.PhoneLabel.TabIndex = 29
        Me.PhoneLabel.Text = "材料余長"
        Me.PhoneLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EmailTextBox
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(213, 255)
        Me.EmailTextBox.Name = "TextBox3"
        Me.EmailTextBox.Size = New System.Drawing.Size(44, 19)
        Me.EmailTextBox.TabIndex = 32
        Me.EmailTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FaxLabel
        '
        Me.FaxLabel.Location = New System.Drawing.Point(157, 258)
        Me.FaxLabel.Name = "Label8"
        Me.FaxLabel.Size = New System.Drawing.Size(54, 13)
        Me.FaxLabel.TabIndex = 31
        Me.FaxLabel.Text = "にぎり代"
        Me.FaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(213, 279)
        Me.CityTextBox.Name = "TextBox4"
        Me.CityTextBox.Size = New System.Drawing.Size(44, 19)
        Me.CityTextBox.TabIndex = 34
        Me.CityTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ZipLabel
        '
        Me.ZipLabel.Location = New System.Drawing.Point(157, 282)
        Me.ZipLabel.Name = "Label9"
        Me.ZipLabel.Size = New System.Drawing.Size(54, 13)
        Me.ZipLabel.TabIndex = 33
        Me.ZipLabel.Text = "歩留基準"
        Me.ZipLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CountryTextBox
        '
        Me.CountryTextBox.Location = New System.Drawing.Point(342, 255)
        Me.CountryTextBox.Name = "TextBox5"
        Me.CountryTextBox.Size = New System.Drawing.Size(44, 19)
        Me.CountryTextBox.TabIndex = 36
        Me.CountryTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RegionLabel
        '
        Me.RegionLabel.Location = New System.Drawing.Point(263, 258)
        Me.RegionLabel.Name = "Label10"
        Me.RegionLabel.Size = New System.Drawing.Size(78, 13)
        Me.RegionLabel.TabIndex = 35
        Me.RegionLabel.Text = "ピッチ      (0.1)"
        Me.RegionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Location = New System.Drawing.Point(342, 279)
        Me.CodeTextBox.Name = "TextBox6"
        Me.CodeTextBox.Size = New System.Drawing.Size(44, 19)
        Me.CodeTextBox.TabIndex = 38
        Me.CodeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(263, 282)
        Me.DateLabel.Name = "Label11"
        Me.DateLabel.Size = New System.Drawing.Size(78, 13)
        Me.DateLabel.TabIndex = 37
        Me.DateLabel.Text = "繰返回数 (30)"
        Me.DateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimeLabel
        '
        Me.TimeLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TimeLabel.Location = New System.Drawing.Point(319, 207)
        Me.TimeLabel.Name = "Label12"
        Me.TimeLabel.Size = New System.Drawing.Size(68, 18)
        Me.TimeLabel.TabIndex = 39
        Me.TimeLabel.Text = "label12"
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TotalLabel
        '
        Me.TotalLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TotalLabel.Location = New System.Drawing.Point(319, 230)
        Me.TotalLabel.Name = "Label13"
        Me.TotalLabel.Size = New System.Drawing.Size(68, 18)
        Me.TotalLabel.TabIndex = 40
        Me.TotalLabel.Text = "label13"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScanButton
        '
        Me.ScanButton.Location = New System.Drawing.Point(163, 304)
        Me.ScanButton.Name = "Button21"
        Me.ScanButton.Size = New System.Drawing.Size(76, 22)
        Me.ScanButton.TabIndex = 41
        Me.ScanButton.Text = "材料計画"
        Me.ScanButton.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.Location = New System.Drawing.Point(163, 332)
        Me.ImportButton.Name = "Button22"
        Me.ImportButton.Size = New System.Drawing.Size(76, 22)
        Me.ImportButton.TabIndex = 42
        Me.ImportButton.Text = "次の部材"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'SyncButton
        '
        Me.SyncButton.Location = New System.Drawing.Point(247, 304)
        Me.SyncButton.Name = "Button23"
        Me.SyncButton.Size = New System.Drawing.Size(70, 22)
        Me.SyncButton.TabIndex = 43
        Me.SyncButton.Text = "おまかせ"
        Me.SyncButton.UseVisualStyleBackColor = True
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(522, 340)
        Me.ConnectButton.Name = "Button24"
        Me.ConnectButton.Size = New System.Drawing.Size(76, 30)
        Me.ConnectButton.TabIndex = 44
        Me.ConnectButton.Text = "手配の印刷"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'RunButton
        '
        Me.RunButton.Location = New System.Drawing.Point(606, 340)
        Me.RunButton.Name = "Button25"
        Me.RunButton.Size = New System.Drawing.Size(76, 30)
        Me.RunButton.TabIndex = 45
        Me.RunButton.Text = "計画の印刷"
        Me.RunButton.UseVisualStyleBackColor = True
        '
        'MessageLabel
        '
        Me.MessageLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MessageLabel.Location = New System.Drawing.Point(329, 306)
        Me.MessageLabel.Name = "Label14"
        Me.MessageLabel.Size = New System.Drawing.Size(58, 18)
        Me.MessageLabel.TabIndex = 46
        Me.MessageLabel.Text = "label14"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(7, 306)
        Me.StopButton.Name = "Button26"
        Me.StopButton.Size = New System.Drawing.Size(93, 31)
        Me.StopButton.TabIndex = 47
        Me.StopButton.Text = "設定変更"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'FilterTextBox
        '
        Me.FilterTextBox.Location = New System.Drawing.Point(637, 9)
        Me.FilterTextBox.Name = "TextBox7"
        Me.FilterTextBox.Size = New System.Drawing.Size(49, 19)
        Me.FilterTextBox.TabIndex = 49
        Me.FilterTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(692, 9)
        Me.SearchTextBox.Name = "TextBox8"
        Me.SearchTextBox.Size = New System.Drawing.Size(29, 19)
        Me.SearchTextBox.TabIndex = 50
        Me.SearchTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.SecondTab)
        Me.MainTabs.Controls.Add(Me.FirstTab)
        Me.MainTabs.Controls.Add(Me.TabPageMain)
        Me.MainTabs.Location = New System.Drawing.Point(436, 27)
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(331, 235)
        Me.MainTabs.TabIndex = 51
        '
        'SecondTab
        '
        Me.SecondTab.Controls.Add(Me.ButtonSearch)
        Me.SecondTab.Controls.Add(Me.TextBoxInput)
        Me.SecondTab.Controls.Add(Me.ShowButton)
        Me.SecondTab.Controls.Add(Me.FilterGroup)
        Me.SecondTab.Controls.Add(Me.OptionsGroup)
        Me.SecondTab.Location = New System.Drawing.Point(4, 22)
        Me.SecondTab.Name = "TabPage3"
        Me.SecondTab.Size = New System.Drawing.Size(323, 209)
        Me.SecondTab.TabIndex = 2
        Me.SecondTab.Text = "設定 (1)"
        Me.SecondTab.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(13, 156)
        Me.ButtonSearch.Name = "Button28"
        Me.ButtonSearch.Size = New System.Drawing.Size(141, 40)
        Me.ButtonSearch.TabIndex = 5
        Me.ButtonSearch.Text = "部材並び順のﾌﾟﾚﾋﾞｭｰ"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'TextBoxInput
        '
        Me.TextBoxInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBoxInput.Location = New System.Drawing.Point(13, 13)
        Me.TextBoxInput.Multiline = True
        Me.TextBoxInput.Name = "TextBox14"
        Me.TextBoxInput.ReadOnly = True
        Me.TextBoxInput.Size = New System.Drawing.Size(291, 32)
        Me.TextBoxInput.TabIndex = 4
        Me.TextBoxInput.Text = "下記項目いずれも 『部材・材質の並び順管理』 で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "管理し設定可能。ここでは設定表示の" & _
            "み。"
        Me.TextBoxInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ShowButton
        '
        Me.ShowButton.Location = New System.Drawing.Point(161, 157)
        Me.ShowButton.Name = "Button34"
        Me.ShowButton.Size = New System.Drawing.Size(143, 40)
        Me.ShowButton.TabIndex = 2
        Me.ShowButton.Text = "部材並び順の印刷"
        Me.ShowButton.UseVisualStyleBackColor = True
        '
        'FilterGroup
        '
        Me.FilterGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FilterGroup.Controls.Add(Me.FilterOneRadio)
        Me.FilterGroup.Controls.Add(Me.FilterTwoRadio)
        Me.FilterGroup.Location = New System.Drawing.Point(161, 63)
        Me.FilterGroup.Name = "GroupBox2"
        Me.FilterGroup.Size = New System.Drawing.Size(107, 65)
        Me.FilterGroup.TabIndex = 1
        Me.FilterGroup.TabStop = False
        Me.FilterGroup.Text = "部材の並び順"
        '
        'FilterOneRadio
        '
        Me.FilterOneRadio.AutoSize = True
        Me.FilterOneRadio.Location = New System.Drawing.Point(21, 42)
        Me.FilterOneRadio.Name = "RadioButton5"
        Me.FilterOneRadio.Size = New System.Drawing.Size(65, 16)
        Me.FilterOneRadio.TabIndex = 1
        Me.FilterOneRadio.TabStop = True
        Me.FilterOneRadio.Text = "小さい順"
        Me.FilterOneRadio.UseVisualStyleBackColor = True
        '
        'FilterTwoRadio
        '
        Me.FilterTwoRadio.AutoSize = True
        Me.FilterTwoRadio.Location = New System.Drawing.Point(21, 23)
        Me.FilterTwoRadio.Name = "RadioButton4"
        Me.FilterTwoRadio.Size = New System.Drawing.Size(66, 16)
        Me.FilterTwoRadio.TabIndex = 0
        Me.FilterTwoRadio.TabStop = True
        Me.FilterTwoRadio.Text = "大きい順"
        Me.FilterTwoRadio.UseVisualStyleBackColor = True
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.OptionsGroup.Controls.Add(Me.OptionOneRadio)
        Me.OptionsGroup.Controls.Add(Me.OptionTwoRadio)
        Me.OptionsGroup.Controls.Add(Me.OptionThreeRadio)
        Me.OptionsGroup.Location = New System.Drawing.Point(13, 63)
        Me.OptionsGroup.Name = "GroupBox1"
        Me.OptionsGroup.Size = New System.Drawing.Size(141, 85)
        Me.OptionsGroup.TabIndex = 0
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "部材のソートキー"
        '
        'OptionOneRadio
        '
        Me.OptionOneRadio.AutoSize = True
        Me.OptionOneRadio.Location = New System.Drawing.Point(21, 62)
        Me.OptionOneRadio.Name = "RadioButton3"
        Me.OptionOneRadio.Size = New System.Drawing.Size(93, 16)
        Me.OptionOneRadio.TabIndex = 2
        Me.OptionOneRadio.TabStop = True
        Me.OptionOneRadio.Text = "H+SS400+500"
        Me.OptionOneRadio.UseVisualStyleBackColor = True
        '
        'OptionTwoRadio
        '
        Me.OptionTwoRadio.AutoSize = True
        Me.OptionTwoRadio.Location = New System.Drawing.Point(21, 42)
        Me.OptionTwoRadio.Name = "RadioButton2"
        Me.OptionTwoRadio.Size = New System.Drawing.Size(93, 16)
        Me.OptionTwoRadio.TabIndex = 1
        Me.OptionTwoRadio.TabStop = True
        Me.OptionTwoRadio.Text = "SS400+H+500"
        Me.OptionTwoRadio.UseVisualStyleBackColor = True
        '
        'OptionThreeRadio
        '
        Me.OptionThreeRadio.AutoSize = True
        Me.OptionThreeRadio.Location = New System.Drawing.Point(21, 23)
        Me.OptionThreeRadio.Name = "RadioButton1"
        Me.OptionThreeRadio.Size = New System.Drawing.Size(93, 16)
        Me.OptionThreeRadio.TabIndex = 0
        Me.OptionThreeRadio.TabStop = True
        Me.OptionThreeRadio.Text = "H+500+SS400"
        Me.OptionThreeRadio.UseVisualStyleBackColor = True
        '
        'FirstTab
        '
        Me.FirstTab.Controls.Add(Me.LabelCaption)
        Me.FirstTab.Controls.Add(Me.LabelNote)
        Me.FirstTab.Controls.Add(Me.LabelUnit)
        Me.FirstTab.Controls.Add(Me.LabelHeader2)
        Me.FirstTab.Controls.Add(Me.ButtonPrevious)
        Me.FirstTab.Controls.Add(Me.ButtonNext)
        Me.FirstTab.Controls.Add(Me.ButtonAdd)
        Me.FirstTab.Controls.Add(Me.ButtonRemove)
        Me.FirstTab.Controls.Add(Me.ButtonApply)
        Me.FirstTab.Controls.Add(Me.ButtonHelp)
        Me.FirstTab.Controls.Add(Me.TextBoxFactor)
        Me.FirstTab.Controls.Add(Me.TextBoxLength)
        Me.FirstTab.Controls.Add(Me.TextBoxWeight)
        Me.FirstTab.Controls.Add(Me.ButtonUnitSelect)
        Me.FirstTab.Controls.Add(Me.ButtonRefresh)
        Me.FirstTab.Controls.Add(Me.TextBoxPitch)
        Me.FirstTab.Controls.Add(Me.ButtonEdit)
        Me.FirstTab.Controls.Add(Me.ButtonDelete)
        Me.FirstTab.Controls.Add(Me.TextBoxCount)
        Me.FirstTab.Location = New System.Drawing.Point(4, 22)
        Me.FirstTab.Name = "TabPage2"
        Me.FirstTab.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTab.Size = New System.Drawing.Size(323, 209)
        Me.FirstTab.TabIndex = 1
        Me.FirstTab.Text = "取合条件"
        Me.FirstTab.UseVisualStyleBackColor = True
        '
        'LabelCaption
        '
        Me.LabelCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCaption.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCaption.Location = New System.Drawing.Point(235, 37)
        Me.LabelCaption.Name = "Label27"
        Me.LabelCaption.Size = New System.Drawing.Size(34, 20)
        Me.LabelCaption.TabIndex = 19
        Me.LabelCaption.Text = "呼出"
        Me.LabelCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNote
        '
        Me.LabelNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelNote.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNote.Location = New System.Drawing.Point(278, 37)
        Me.LabelNote.Name = "Label19"
        Me.LabelNote.Size = New System.Drawing.Size(34, 20)
        Me.LabelNote.TabIndex = 18
        Me.LabelNote.Text = "記憶"
        Me.LabelNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUnit
        '
        Me.LabelUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelUnit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelUnit.Location = New System.Drawing.Point(8, 38)
        Me.LabelUnit.Name = "Label18"
        Me.LabelUnit.Size = New System.Drawing.Size(211, 20)
        Me.LabelUnit.TabIndex = 17
        Me.LabelUnit.Text = "取 合 条 件 の 名 前"
        Me.LabelUnit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHeader2
        '
        Me.LabelHeader2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelHeader2.Location = New System.Drawing.Point(24, 14)
        Me.LabelHeader2.Name = "Label17"
        Me.LabelHeader2.Size = New System.Drawing.Size(271, 17)
        Me.LabelHeader2.TabIndex = 16
        Me.LabelHeader2.Text = "取合条件の記憶と呼び出しが、５ｾｯﾄ出来ます。"
        Me.LabelHeader2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonPrevious
        '
        Me.ButtonPrevious.Location = New System.Drawing.Point(277, 178)
        Me.ButtonPrevious.Name = "Button50"
        Me.ButtonPrevious.Size = New System.Drawing.Size(34, 22)
        Me.ButtonPrevious.TabIndex = 15
        Me.ButtonPrevious.Text = "５"
        Me.ButtonPrevious.UseVisualStyleBackColor = True
        '
        'ButtonNext
        '
        Me.ButtonNext.Location = New System.Drawing.Point(233, 178)
        Me.ButtonNext.Name = "Button49"
        Me.ButtonNext.Size = New System.Drawing.Size(34, 22)
        Me.ButtonNext.TabIndex = 14
        Me.ButtonNext.Text = "５"
        Me.ButtonNext.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(277, 150)
        Me.ButtonAdd.Name = "Button48"
        Me.ButtonAdd.Size = New System.Drawing.Size(34, 22)
        Me.ButtonAdd.TabIndex = 13
        Me.ButtonAdd.Text = "４"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(233, 150)
        Me.ButtonRemove.Name = "Button47"
        Me.ButtonRemove.Size = New System.Drawing.Size(34, 22)
        Me.ButtonRemove.TabIndex = 12
        Me.ButtonRemove.Text = "４"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(277, 122)
        Me.ButtonApply.Name = "Button46"
        Me.ButtonApply.Size = New System.Drawing.Size(34, 22)
        Me.ButtonApply.TabIndex = 11
        Me.ButtonApply.Text = "３"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Location = New System.Drawing.Point(233, 122)
        Me.ButtonHelp.Name = "Button45"
        Me.ButtonHelp.Size = New System.Drawing.Size(34, 22)
        Me.ButtonHelp.TabIndex = 10
        Me.ButtonHelp.Text = "３"
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'TextBoxFactor
        '
        Me.TextBoxFactor.Location = New System.Drawing.Point(10, 180)
        Me.TextBoxFactor.Name = "TextBox13"
        Me.TextBoxFactor.Size = New System.Drawing.Size(209, 19)
        Me.TextBoxFactor.TabIndex = 9
        '
        'TextBoxLength
        '
        Me.TextBoxLength.Location = New System.Drawing.Point(10, 152)
        Me.TextBoxLength.Name = "TextBox12"
        Me.TextBoxLength.Size = New System.Drawing.Size(209, 19)
        Me.TextBoxLength.TabIndex = 8
        '
        'TextBoxWeight
        '
        Me.TextBoxWeight.Location = New System.Drawing.Point(10, 124)
        Me.TextBoxWeight.Name = "TextBox11"
        Me.TextBoxWeight.Size = New System.Drawing.Size(209, 19)
        Me.TextBoxWeight.TabIndex = 7
        '
        'ButtonUnitSelect
        '
        Me.ButtonUnitSelect.Location = New System.Drawing.Point(277, 94)
        Me.ButtonUnitSelect.Name = "Button44"
        Me.ButtonUnitSelect.Size = New System.Drawing.Size(34, 22)
        Me.ButtonUnitSelect.TabIndex = 6
        Me.ButtonUnitSelect.Text = "２"
        Me.ButtonUnitSelect.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(233, 94)
        Me.ButtonRefresh.Name = "Button43"
        Me.ButtonRefresh.Size = New System.Drawing.Size(34, 22)
        Me.ButtonRefresh.TabIndex = 5
        Me.ButtonRefresh.Text = "２"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'TextBoxPitch
        '
        Me.TextBoxPitch.Location = New System.Drawing.Point(10, 96)
        Me.TextBoxPitch.Name = "TextBox10"
        Me.TextBoxPitch.Size = New System.Drawing.Size(209, 19)
        Me.TextBoxPitch.TabIndex = 4
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Location = New System.Drawing.Point(277, 67)
        Me.ButtonEdit.Name = "Button42"
        Me.ButtonEdit.Size = New System.Drawing.Size(34, 22)
        Me.ButtonEdit.TabIndex = 3
        Me.ButtonEdit.Text = "１"
        Me.ButtonEdit.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(233, 67)
        Me.ButtonDelete.Name = "Button41"
        Me.ButtonDelete.Size = New System.Drawing.Size(34, 22)
        Me.ButtonDelete.TabIndex = 2
        Me.ButtonDelete.Text = "１"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'TextBoxCount
        '
        Me.TextBoxCount.Location = New System.Drawing.Point(10, 69)
        Me.TextBoxCount.Name = "TextBox9"
        Me.TextBoxCount.Size = New System.Drawing.Size(209, 19)
        Me.TextBoxCount.TabIndex = 1
        '
        'LabelOne
        '
        Me.LabelOne.Location = New System.Drawing.Point(10, 51)
        Me.LabelOne.Name = "Label21"
        Me.LabelOne.Size = New System.Drawing.Size(29, 12)
        Me.LabelOne.TabIndex = 53
        Me.LabelOne.Text = "Label21"
        Me.LabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTwo
        '
        Me.LabelTwo.Location = New System.Drawing.Point(85, 51)
        Me.LabelTwo.Name = "Label22"
        Me.LabelTwo.Size = New System.Drawing.Size(38, 12)
        Me.LabelTwo.TabIndex = 53
        Me.LabelTwo.Text = "Label22"
        Me.LabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelThree
        '
        Me.LabelThree.AutoSize = True
        Me.LabelThree.Location = New System.Drawing.Point(41, 51)
        Me.LabelThree.Name = "Label23"
        Me.LabelThree.Size = New System.Drawing.Size(33, 12)
        Me.LabelThree.TabIndex = 54
        Me.LabelThree.Text = "Kg/m"
        Me.LabelThree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFour
        '
        Me.LabelFour.AutoSize = True
        Me.LabelFour.Location = New System.Drawing.Point(128, 51)
        Me.LabelFour.Name = "Label24"
        Me.LabelFour.Size = New System.Drawing.Size(18, 12)
        Me.LabelFour.TabIndex = 55
        Me.LabelFour.Text = "Kg"
        Me.LabelFour.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelFive
        '
        Me.LabelFive.Location = New System.Drawing.Point(263, 228)
        Me.LabelFive.Name = "Label25"
        Me.LabelFive.Size = New System.Drawing.Size(54, 18)
        Me.LabelFive.TabIndex = 58
        Me.LabelFive.Text = "換算歩留"
        Me.LabelFive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSix
        '
        Me.LabelSix.Location = New System.Drawing.Point(263, 209)
        Me.LabelSix.Name = "Label26"
        Me.LabelSix.Size = New System.Drawing.Size(54, 18)
        Me.LabelSix.TabIndex = 57
        Me.LabelSix.Text = "総合歩留"
        Me.LabelSix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResizeButton
        '
        Me.ResizeButton.Location = New System.Drawing.Point(722, 284)
        Me.ResizeButton.Name = "Button35"
        Me.ResizeButton.Size = New System.Drawing.Size(22, 22)
        Me.ResizeButton.TabIndex = 21
        Me.ResizeButton.Text = "６"
        Me.ResizeButton.UseVisualStyleBackColor = True
        '
        'RotateButton
        '
        Me.RotateButton.Location = New System.Drawing.Point(745, 284)
        Me.RotateButton.Name = "Button36"
        Me.RotateButton.Size = New System.Drawing.Size(22, 22)
        Me.RotateButton.TabIndex = 22
        Me.RotateButton.Text = "７"
        Me.RotateButton.UseVisualStyleBackColor = True
        '
        'ZoomInButton
        '
        Me.ZoomInButton.Location = New System.Drawing.Point(745, 312)
        Me.ZoomInButton.Name = "Button37"
        Me.ZoomInButton.Size = New System.Drawing.Size(22, 22)
        Me.ZoomInButton.TabIndex = 23
        Me.ZoomInButton.Text = "７"
        Me.ZoomInButton.UseVisualStyleBackColor = True
        '
        'ZoomOutButton
        '
        Me.ZoomOutButton.Location = New System.Drawing.Point(722, 312)
        Me.ZoomOutButton.Name = "Button38"
        Me.ZoomOutButton.Size = New System.Drawing.Size(22, 22)
        Me.ZoomOutButton.TabIndex = 24
        Me.ZoomOutButton.Text = "６"
        Me.ZoomOutButton.UseVisualStyleBackColor = True
        '
        'LoadProgressBar
        '
        Me.LoadProgressBar.Location = New System.Drawing.Point(248, 336)
        Me.LoadProgressBar.Name = "ProgressBar1"
        Me.LoadProgressBar.Size = New System.Drawing.Size(139, 17)
        Me.LoadProgressBar.TabIndex = 59
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(395, 231)
        Me.ButtonOk.Name = "Button27"
        Me.ButtonOk.Size = New System.Drawing.Size(78, 22)
        Me.ButtonOk.TabIndex = 60
        Me.ButtonOk.Text = "単mと12/10"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(7, 340)
        Me.ButtonCancel.Name = "Button39"
        Me.ButtonCancel.Size = New System.Drawing.Size(93, 32)
        Me.ButtonCancel.TabIndex = 61
        Me.ButtonCancel.Text = "複合取合"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelHeader1
        '
        Me.LabelHeader1.Location = New System.Drawing.Point(10, 12)
        Me.LabelHeader1.Name = "Label20"
        Me.LabelHeader1.Size = New System.Drawing.Size(136, 13)
        Me.LabelHeader1.TabIndex = 62
        Me.LabelHeader1.Text = "label20"
        Me.LabelHeader1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelMain
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.Control
        Me.PanelMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMain.Controls.Add(Me.ButtonStop)
        Me.PanelMain.Controls.Add(Me.ButtonStart)
        Me.PanelMain.Location = New System.Drawing.Point(102, 306)
        Me.PanelMain.Name = "Panel1"
        Me.PanelMain.Size = New System.Drawing.Size(48, 67)
        Me.PanelMain.TabIndex = 65
        '
        'ButtonStop
        '
        Me.ButtonStop.Location = New System.Drawing.Point(2, 3)
        Me.ButtonStop.Name = "Button40"
        Me.ButtonStop.Size = New System.Drawing.Size(41, 30)
        Me.ButtonStop.TabIndex = 1
        Me.ButtonStop.Text = "位置"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(2, 35)
        Me.ButtonStart.Name = "Button51"
        Me.ButtonStart.Size = New System.Drawing.Size(41, 28)
        Me.ButtonStart.TabIndex = 0
        Me.ButtonStart.Text = "表示"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(401, 209)
        Me.LabelStatus.Name = "Label28"
        Me.LabelStatus.Size = New System.Drawing.Size(64, 11)
        Me.LabelStatus.TabIndex = 66
        Me.LabelStatus.Text = "各長さ 10 回"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelValue
        '
        Me.LabelValue.AutoSize = True
        Me.LabelValue.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelValue.Location = New System.Drawing.Point(402, 221)
        Me.LabelValue.Name = "Label29"
        Me.LabelValue.Size = New System.Drawing.Size(64, 11)
        Me.LabelValue.TabIndex = 67
        Me.LabelValue.Text = "@1.5mmﾋﾟｯﾁ"
        Me.LabelValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelFunctionKey
        '
        Me.LabelFunctionKey.AutoSize = True
        Me.LabelFunctionKey.Location = New System.Drawing.Point(737, 12)
        Me.LabelFunctionKey.Name = "Label30"
        Me.LabelFunctionKey.Size = New System.Drawing.Size(24, 12)
        Me.LabelFunctionKey.TabIndex = 68
        Me.LabelFunctionKey.Text = "F10"
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(397, 334)
        Me.LabelTitle.Name = "Label16"
        Me.LabelTitle.Size = New System.Drawing.Size(69, 12)
        Me.LabelTitle.TabIndex = 70
        Me.LabelTitle.Text = "取合のラップ"
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(395, 256)
        Me.ButtonOpen.Name = "Button29"
        Me.ButtonOpen.Size = New System.Drawing.Size(78, 23)
        Me.ButtonOpen.TabIndex = 71
        Me.ButtonOpen.Text = "ﾍﾞｽﾄおまかせ"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'TextBoxFileName
        '
        Me.TextBoxFileName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxFileName.Location = New System.Drawing.Point(395, 350)
        Me.TextBoxFileName.Name = "TextBox15"
        Me.TextBoxFileName.ReadOnly = True
        Me.TextBoxFileName.Size = New System.Drawing.Size(76, 19)
        Me.TextBoxFileName.TabIndex = 72
        Me.TextBoxFileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxDisplay
        '
        Me.GroupBoxDisplay.Controls.Add(Me.RadioButtonSixtyPoints)
        Me.GroupBoxDisplay.Controls.Add(Me.RadioButtonThirtyPoints)
        Me.GroupBoxDisplay.Location = New System.Drawing.Point(395, 281)
        Me.GroupBoxDisplay.Name = "GroupBox3"
        Me.GroupBoxDisplay.Size = New System.Drawing.Size(76, 48)
        Me.GroupBoxDisplay.TabIndex = 73
        Me.GroupBoxDisplay.TabStop = False
        Me.GroupBoxDisplay.Text = "繰返し回数"
        '
        'RadioButtonSixtyPoints
        '
        Me.RadioButtonSixtyPoints.AutoSize = True
        Me.RadioButtonSixtyPoints.Location = New System.Drawing.Point(6, 30)
        Me.RadioButtonSixtyPoints.Name = "RadioButton7"
        Me.RadioButtonSixtyPoints.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonSixtyPoints.TabIndex = 1
        Me.RadioButtonSixtyPoints.TabStop = True
        Me.RadioButtonSixtyPoints.Text = "60回"
        Me.RadioButtonSixtyPoints.UseVisualStyleBackColor = True
        '
        'RadioButtonThirtyPoints
        '
        Me.RadioButtonThirtyPoints.AutoSize = True
        Me.RadioButtonThirtyPoints.Location = New System.Drawing.Point(6, 14)
        Me.RadioButtonThirtyPoints.Name = "RadioButton6"
        Me.RadioButtonThirtyPoints.Size = New System.Drawing.Size(47, 16)
        Me.RadioButtonThirtyPoints.TabIndex = 0
        Me.RadioButtonThirtyPoints.TabStop = True
        Me.RadioButtonThirtyPoints.Text = "30回"
        Me.RadioButtonThirtyPoints.UseVisualStyleBackColor = True
        '
        'TabPageMain
        '
        Me.TabPageMain.Controls.Add(Me.GroupBoxPosition)
        Me.TabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMain.Name = "TabPage1"
        Me.TabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMain.Size = New System.Drawing.Size(323, 209)
        Me.TabPageMain.TabIndex = 3
        Me.TabPageMain.Text = "その他"
        Me.TabPageMain.UseVisualStyleBackColor = True
        '
        'GroupBoxPosition
        '
        Me.GroupBoxPosition.Controls.Add(Me.RadioButtonNoExplicitPoint)
        Me.GroupBoxPosition.Controls.Add(Me.RadioButtonExplicitPoint)
        Me.GroupBoxPosition.Location = New System.Drawing.Point(14, 14)
        Me.GroupBoxPosition.Name = "GroupBox4"
        Me.GroupBoxPosition.Size = New System.Drawing.Size(220, 69)
        Me.GroupBoxPosition.TabIndex = 0
        Me.GroupBoxPosition.TabStop = False
        Me.GroupBoxPosition.Text = "素材残数量の 『 0ﾎﾟｲﾝﾄ 』 位置明示"
        '
        'RadioButtonExplicitPoint
        '
        Me.RadioButtonExplicitPoint.AutoSize = True
        Me.RadioButtonExplicitPoint.Location = New System.Drawing.Point(13, 22)
        Me.RadioButtonExplicitPoint.Name = "RadioButton8"
        Me.RadioButtonExplicitPoint.Size = New System.Drawing.Size(198, 16)
        Me.RadioButtonExplicitPoint.TabIndex = 0
        Me.RadioButtonExplicitPoint.TabStop = True
        Me.RadioButtonExplicitPoint.Text = "素材の 『 0ﾎﾟｲﾝﾄ 』 位置を明示する"
        Me.RadioButtonExplicitPoint.UseVisualStyleBackColor = True
        '
        'RadioButtonNoExplicitPoint
        '
        Me.RadioButtonNoExplicitPoint.AutoSize = True
        Me.RadioButtonNoExplicitPoint.Location = New System.Drawing.Point(13, 44)
        Me.RadioButtonNoExplicitPoint.Name = "RadioButton9"
        Me.RadioButtonNoExplicitPoint.Size = New System.Drawing.Size(138, 16)
        Me.RadioButtonNoExplicitPoint.TabIndex = 1
        Me.RadioButtonNoExplicitPoint.TabStop = True
        Me.RadioButtonNoExplicitPoint.Text = "『0ﾎﾟｲﾝﾄ』 を明示しない"
        Me.RadioButtonNoExplicitPoint.UseVisualStyleBackColor = True
        '
        'CuttingPlanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(777, 376)
        Me.Controls.Add(Me.GroupBoxDisplay)
        Me.Controls.Add(Me.TextBoxFileName)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.LabelFunctionKey)
        Me.Controls.Add(Me.LabelValue)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.LabelHeader1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.LabelFour)
        Me.Controls.Add(Me.LabelThree)
        Me.Controls.Add(Me.LabelTwo)
        Me.Controls.Add(Me.LabelOne)
        Me.Controls.Add(Me.SearchTextBox)
        Me.Controls.Add(Me.FilterTextBox)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.RunButton)
        Me.Controls.Add(Me.ConnectButton)
        Me.Controls.Add(Me.SyncButton)
        Me.Controls.Add(Me.ImportButton)
        Me.Controls.Add(Me.ScanButton)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.DateLabel)
        Me.Controls.Add(Me.CountryTextBox)
        Me.Controls.Add(Me.RegionLabel)
        Me.Controls.Add(Me.CityTextBox)
        Me.Controls.Add(Me.ZipLabel)
        Me.Controls.Add(Me.EmailTextBox)
        Me.Controls.Add(Me.FaxLabel)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(Me.PhoneLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ZoomOutButton)
        Me.Controls.Add(Me.UndoButton)
        Me.Controls.Add(Me.ZoomInButton)
        Me.Controls.Add(Me.RotateButton)
        Me.Controls.Add(Me.RedoButton)
        Me.Controls.Add(Me.ResizeButton)
        Me.Controls.Add(Me.PasteButton)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.PreviousButton)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.CaptionLabel)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.DetailGrid)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.SecondaryGrid)
        Me.Controls.Add(Me.MainGrid)
        Me.Controls.Add(Me.LabelFive)
        Me.Controls.Add(Me.LabelSix)
        Me.Controls.Add(Me.LoadProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form10"
        Me.Text = "材料計画"
        CType(Me.MainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondaryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        Me.SecondTab.ResumeLayout(False)
        Me.SecondTab.PerformLayout()
        Me.FilterGroup.ResumeLayout(False)
        Me.FilterGroup.PerformLayout()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.FirstTab.ResumeLayout(False)
        Me.FirstTab.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.GroupBoxDisplay.ResumeLayout(False)
        Me.GroupBoxDisplay.PerformLayout()
        Me.TabPageMain.ResumeLayout(False)
        Me.GroupBoxPosition.ResumeLayout(False)
        Me.GroupBoxPosition.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
