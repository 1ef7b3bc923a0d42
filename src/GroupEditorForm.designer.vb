Partial Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With WithEvents, any Handles clause on one of these fields follows the field. Assigning
    ''' a new control detaches the handlers from the old one and attaches them to the new one.
    ''' Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SubtitleLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents TitleBox As System.Windows.Forms.TextBox
    Friend WithEvents AuthorBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceBox As System.Windows.Forms.TextBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DetailBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemsList As System.Windows.Forms.ListBox
    Friend WithEvents PromptLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents FirstBox As System.Windows.Forms.TextBox
    Friend WithEvents SecondBox As System.Windows.Forms.TextBox
    Friend WithEvents ThirdBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceList As System.Windows.Forms.ListBox
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents ResultsTab As System.Windows.Forms.TabPage
    Friend WithEvents ValueBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents NotesBox As System.Windows.Forms.TextBox
    Friend WithEvents LimitLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumLabel As System.Windows.Forms.Label
    Friend WithEvents MaximumLabel As System.Windows.Forms.Label
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents MarginLabel As System.Windows.Forms.Label
    Friend WithEvents OffsetLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleLabel As System.Windows.Forms.Label
    Friend WithEvents RateLabel As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents CopiesLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The print document and the page setup and print dialogs are separate fields. Settings
    ''' chosen in a dialog reach the document only through whatever the dialog's Document
    ''' property is set to.
    ''' </summary>
    Friend WithEvents Document As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintTab As System.Windows.Forms.TabPage
    Friend WithEvents LayoutGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PortraitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LandscapeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ColorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GrayscaleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents PrintTitleBox As System.Windows.Forms.TextBox
    Friend WithEvents PrintHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SetupButton As System.Windows.Forms.Button
    Friend WithEvents MarginBox As System.Windows.Forms.TextBox
    Friend WithEvents DuplexGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SingleSidedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DuplexRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FitToPageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ActualSizeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShrinkRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnLabel As System.Windows.Forms.Label
    Friend WithEvents RowLabel As System.Windows.Forms.Label
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents TopBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents BottomBox As System.Windows.Forms.TextBox
    Friend WithEvents LeftBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents ListLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents RightBox As System.Windows.Forms.TextBox
    Friend WithEvents ScaleBox As System.Windows.Forms.TextBox
    Friend WithEvents CopiesBox As System.Windows.Forms.TextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PromptLabel = New System.Windows.Forms.Label()
        Me.FirstBox = New System.Windows.Forms.TextBox()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.SecondBox = New System.Windows.Forms.TextBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.PaperNameBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel2 = New System.Windows.Forms.Label()
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SubtitleLabel = New System.Windows.Forms.Label()
        Me.PrintTitleBox = New System.Windows.Forms.TextBox()
        Me.ColumnLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.PrintHeightBox = New System.Windows.Forms.TextBox()
        Me.RowLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.TitleBox = New System.Windows.Forms.TextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.AuthorBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SourceBox = New System.Windows.Forms.TextBox()
        Me.SourceList = New System.Windows.Forms.ListBox()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.ThirdBox = New System.Windows.Forms.TextBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DetailBox = New System.Windows.Forms.TextBox()
        Me.CopiesBox = New System.Windows.Forms.TextBox()
        Me.ScaleBox = New System.Windows.Forms.TextBox()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.ResultsTab = New System.Windows.Forms.TabPage()
        Me.PrintTab = New System.Windows.Forms.TabPage()
        Me.MainTabPage = New System.Windows.Forms.TabPage()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CalcAreaButton = New System.Windows.Forms.Button()
        Me.PrintPreviewButton = New System.Windows.Forms.Button()
        Me.CalcCountButton = New System.Windows.Forms.Button()
        Me.ClearInputsButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ValueLabel = New System.Windows.Forms.Label()
        Me.ValueBox = New System.Windows.Forms.TextBox()
        Me.OptionsList = New System.Windows.Forms.CheckedListBox()
        Me.PathLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.ScaleLabel = New System.Windows.Forms.Label()
        Me.OffsetLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.OrientationLabel = New System.Windows.Forms.Label()
        Me.MarginLabel = New System.Windows.Forms.Label()
        Me.HeightLabel = New System.Windows.Forms.Label()
        Me.CopiesLabel = New System.Windows.Forms.Label()
        Me.PageLabel = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.MaximumLabel = New System.Windows.Forms.Label()
        Me.MinimumLabel = New System.Windows.Forms.Label()
        Me.LimitLabel = New System.Windows.Forms.Label()
        Me.NotesBox = New System.Windows.Forms.TextBox()
        Me.LayoutGroup = New System.Windows.Forms.GroupBox()
        Me.GrayscaleRadio = New System.Windows.Forms.RadioButton()
        Me.ColorRadio = New System.Windows.Forms.RadioButton()
        Me.LandscapeRadio = New System.Windows.Forms.RadioButton()
        Me.PortraitRadio = New System.Windows.Forms.RadioButton()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.SaveSettingsButton = New System.Windows.Forms.Button()
        Me.PrinterGroup = New System.Windows.Forms.GroupBox()
        Me.PrinterCaptionLabel = New System.Windows.Forms.Label()
        Me.PaperCaptionLabel = New System.Windows.Forms.Label()
        Me.MarginCaptionLabel = New System.Windows.Forms.Label()
        Me.OrientationCaptionLabel = New System.Windows.Forms.Label()
        Me.CopiesCaptionLabel = New System.Windows.Forms.Label()
        Me.PrinterNameBox = New System.Windows.Forms.TextBox()
        Me.PrinterSetupButton = New System.Windows.Forms.Button()
        Me.MarginTopBox = New System.Windows.Forms.TextBox()
        Me.MarginsGroup = New System.Windows.Forms.GroupBox()
        Me.MarginRightBox = New System.Windows.Forms.TextBox()
        Me.ApplyMarginsButton = New System.Windows.Forms.Button()
        Me.BottomMarginGroup = New System.Windows.Forms.GroupBox()
        Me.MarginBottomBox = New System.Windows.Forms.TextBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SetupButton = New System.Windows.Forms.Button()
        Me.MarginBox = New System.Windows.Forms.TextBox()
        Me.DuplexGroup = New System.Windows.Forms.GroupBox()
        Me.SingleSidedRadio = New System.Windows.Forms.RadioButton()
        Me.DuplexRadio = New System.Windows.Forms.RadioButton()
        Me.FitToPageRadio = New System.Windows.Forms.RadioButton()
        Me.ActualSizeRadio = New System.Windows.Forms.RadioButton()
        Me.ShrinkRadio = New System.Windows.Forms.RadioButton()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TopBox = New System.Windows.Forms.TextBox()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.BottomBox = New System.Windows.Forms.TextBox()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.RightBox = New System.Windows.Forms.TextBox()
        Me.CalcSheetButton = New System.Windows.Forms.Button()
        Me.LengthInputBox = New System.Windows.Forms.TextBox()
        Me.ResetMarginsButton = New System.Windows.Forms.Button()
        Me.MarginLeftBox = New System.Windows.Forms.TextBox()
        Me.PrintPositionGroup = New System.Windows.Forms.GroupBox()
        Me.TopPrintRadio = New System.Windows.Forms.RadioButton()
        Me.LeftPrintRadio = New System.Windows.Forms.RadioButton()
        Me.CalcLengthButton = New System.Windows.Forms.Button()
        Me.UnitWeightInputBox = New System.Windows.Forms.TextBox()
        Me.WidthInputBox = New System.Windows.Forms.TextBox()
        Me.WidthCaptionLabel = New System.Windows.Forms.Label()
        Me.HeightInputBox = New System.Windows.Forms.TextBox()
        Me.HeightCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemLabel = New System.Windows.Forms.Label()
        Me.LeftBox = New System.Windows.Forms.TextBox()
        Me.ListLabel = New System.Windows.Forms.Label()
        Me.SizeInputsGroup = New System.Windows.Forms.GroupBox()
        Me.SizeCaptionLabel = New System.Windows.Forms.Label()
        Me.SizeValueBox = New System.Windows.Forms.TextBox()
        Me.TotalCaptionLabel = New System.Windows.Forms.Label()
        Me.AddItemButton = New System.Windows.Forms.Button()
        Me.RemoveItemButton = New System.Windows.Forms.Button()
        Me.CountCaptionLabel = New System.Windows.Forms.Label()
        Me.TotalBox = New System.Windows.Forms.TextBox()
        Me.UnitCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemListBox = New System.Windows.Forms.ListBox()
        Me.OutputGroup = New System.Windows.Forms.GroupBox()
        Me.SaveCaptionLabel = New System.Windows.Forms.Label()
        Me.SaveLocationBox = New System.Windows.Forms.TextBox()
        Me.StartPrintButton = New System.Windows.Forms.Button()
        Me.PrintCaptionLabel = New System.Windows.Forms.Label()
        Me.OpenFolderButton = New System.Windows.Forms.Button()
        Me.BrowseSaveButton = New System.Windows.Forms.Button()
        Me.OutputBox = New System.Windows.Forms.TextBox()
        Me.NoteCaptionLabel = New System.Windows.Forms.Label()
        Me.PreviewButton2 = New System.Windows.Forms.Button()
        Me.CancelButton2 = New System.Windows.Forms.Button()
        Me.NoteBox = New System.Windows.Forms.TextBox()
        Me.StatusLabel2 = New System.Windows.Forms.Label()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.HelpButton = New System.Windows.Forms.Button()
        Me.StatusBox = New System.Windows.Forms.TextBox()
        Me.CloseButton2 = New System.Windows.Forms.Button()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Document = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.MainTabs.SuspendLayout()
        Me.GeneralTab.SuspendLayout()
        Me.ResultsTab.SuspendLayout()
        Me.PrintTab.SuspendLayout()
        Me.MainTabPage.SuspendLayout()
        Me.LayoutGroup.SuspendLayout()
        Me.PrinterGroup.SuspendLayout()
        Me.MarginsGroup.SuspendLayout()
        Me.BottomMarginGroup.SuspendLayout()
        Me.DuplexGroup.SuspendLayout()
        Me.PrintPositionGroup.SuspendLayout()
        Me.SizeInputsGroup.SuspendLayout()
        Me.OutputGroup.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PromptLabel
        '
        Me.PromptLabel.Location = New System.Drawing.Point(8, 11)
        Me.PromptLabel.Name = "PromptLabel"
        Me.PromptLabel.AutoSize = False
        Me.PromptLabel.Size = New System.Drawing.Size(44, 14)
        Me.PromptLabel.TabIndex = 0
        Me.PromptLabel.Text = "ｸﾞﾙｰﾌﾟ"
        '
        'FirstBox
        '
        Me.FirstBox.ReadOnly = True
        Me.FirstBox.Location = New System.Drawing.Point(56, 8)
        Me.FirstBox.Name = "FirstBox"
        Me.FirstBox.Size = New System.Drawing.Size(52, 19)
        Me.FirstBox.TabIndex = 1
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(112, 11)
        Me.TotalLabel.Name = "TotalLabel"
        Me.TotalLabel.AutoSize = False
        Me.TotalLabel.Size = New System.Drawing.Size(24, 14)
        Me.TotalLabel.TabIndex = 2
        Me.TotalLabel.Text = ""
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(142, 11)
        Me.NoteLabel.Name = "NoteLabel"
        Me.NoteLabel.AutoSize = False
        Me.NoteLabel.Size = New System.Drawing.Size(64, 14)
        Me.NoteLabel.TabIndex = 3
        Me.NoteLabel.Text = "登録部材数"
        '
        'SecondBox
        '
        Me.SecondBox.ReadOnly = True
        Me.SecondBox.Location = New System.Drawing.Point(208, 8)
        Me.SecondBox.Name = "SecondBox"
        Me.SecondBox.Size = New System.Drawing.Size(40, 19)
        Me.SecondBox.TabIndex = 4
        '
        'GroupLabel
        '
        Me.GroupLabel.Location = New System.Drawing.Point(256, 11)
        Me.GroupLabel.Name = "GroupLabel"
        Me.GroupLabel.AutoSize = False
        Me.GroupLabel.Size = New System.Drawing.Size(40, 14)
        Me.GroupLabel.TabIndex = 5
        Me.GroupLabel.Text = "並替え"
        '
        'PaperNameBox
        '
        Me.PaperNameBox.ReadOnly = True
        Me.PaperNameBox.Location = New System.Drawing.Point(300, 8)
        Me.PaperNameBox.Name = "PaperNameBox"
        Me.PaperNameBox.Size = New System.Drawing.Size(76, 19)
        Me.PaperNameBox.TabIndex = 6
        '
        'TitleLabel2
        '
        Me.TitleLabel2.Location = New System.Drawing.Point(580, 11)
        Me.TitleLabel2.Name = "TitleLabel2"
        Me.TitleLabel2.AutoSize = False
        Me.TitleLabel2.Size = New System.Drawing.Size(28, 14)
        Me.TitleLabel2.TabIndex = 7
        Me.TitleLabel2.Text = "F16"
        '
        'ItemsList
        '
        Me.ItemsList.FormattingEnabled = True
        Me.ItemsList.ItemHeight = 12
        Me.ItemsList.Location = New System.Drawing.Point(8, 32)
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.Size = New System.Drawing.Size(100, 196)
        Me.ItemsList.TabIndex = 8
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(112, 32)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(26, 40)
        Me.AddButton.TabIndex = 9
        Me.AddButton.Text = "▲"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(112, 76)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(26, 40)
        Me.RemoveButton.TabIndex = 10
        Me.RemoveButton.Text = "▼"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.ValueColumn, Me.TypeColumn})
        Me.ResultsGrid.MultiSelect = False
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultsGrid.Location = New System.Drawing.Point(142, 32)
        Me.ResultsGrid.Name = "ResultsGrid"
        Me.ResultsGrid.Size = New System.Drawing.Size(236, 200)
        Me.ResultsGrid.TabIndex = 11
        '
        'SubtitleLabel
        '
        Me.SubtitleLabel.Location = New System.Drawing.Point(384, 35)
        Me.SubtitleLabel.Name = "SubtitleLabel"
        Me.SubtitleLabel.AutoSize = False
        Me.SubtitleLabel.Size = New System.Drawing.Size(60, 14)
        Me.SubtitleLabel.TabIndex = 12
        Me.SubtitleLabel.Text = "ｸﾞﾙｰﾌﾟ名"
        '
        'PrintTitleBox
        '
        Me.PrintTitleBox.Location = New System.Drawing.Point(446, 32)
        Me.PrintTitleBox.Name = "PrintTitleBox"
        Me.PrintTitleBox.Size = New System.Drawing.Size(100, 19)
        Me.PrintTitleBox.TabIndex = 13
        '
        'ColumnLabel
        '
        Me.ColumnLabel.Location = New System.Drawing.Point(550, 35)
        Me.ColumnLabel.Name = "ColumnLabel"
        Me.ColumnLabel.AutoSize = False
        Me.ColumnLabel.Size = New System.Drawing.Size(58, 14)
        Me.ColumnLabel.TabIndex = 14
        Me.ColumnLabel.Text = "半角5文字"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Location = New System.Drawing.Point(384, 59)
        Me.HeaderLabel.Name = "HeaderLabel"
        Me.HeaderLabel.AutoSize = False
        Me.HeaderLabel.Size = New System.Drawing.Size(60, 14)
        Me.HeaderLabel.TabIndex = 15
        Me.HeaderLabel.Text = "略 号"
        '
        'PrintHeightBox
        '
        Me.PrintHeightBox.Location = New System.Drawing.Point(446, 56)
        Me.PrintHeightBox.Name = "PrintHeightBox"
        Me.PrintHeightBox.Size = New System.Drawing.Size(100, 19)
        Me.PrintHeightBox.TabIndex = 16
        '
        'RowLabel
        '
        Me.RowLabel.Location = New System.Drawing.Point(550, 59)
        Me.RowLabel.Name = "RowLabel"
        Me.RowLabel.AutoSize = False
        Me.RowLabel.Size = New System.Drawing.Size(58, 14)
        Me.RowLabel.TabIndex = 17
        Me.RowLabel.Text = "半角5文字"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(384, 83)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.AutoSize = False
        Me.TitleLabel.Size = New System.Drawing.Size(60, 14)
        Me.TitleLabel.TabIndex = 18
        Me.TitleLabel.Text = "部材ｻｲｽﾞ"
        '
        'TitleBox
        '
        Me.TitleBox.Location = New System.Drawing.Point(446, 80)
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.Size = New System.Drawing.Size(162, 19)
        Me.TitleBox.TabIndex = 19
        '
        'FooterLabel
        '
        Me.FooterLabel.Location = New System.Drawing.Point(384, 107)
        Me.FooterLabel.Name = "FooterLabel"
        Me.FooterLabel.AutoSize = False
        Me.FooterLabel.Size = New System.Drawing.Size(60, 14)
        Me.FooterLabel.TabIndex = 20
        Me.FooterLabel.Text = "単位重量"
        '
        'AuthorBox
        '
        Me.AuthorBox.Location = New System.Drawing.Point(446, 104)
        Me.AuthorBox.Name = "AuthorBox"
        Me.AuthorBox.Size = New System.Drawing.Size(100, 19)
        Me.AuthorBox.TabIndex = 21
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(384, 131)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.AutoSize = False
        Me.StatusLabel.Size = New System.Drawing.Size(60, 14)
        Me.StatusLabel.TabIndex = 22
        Me.StatusLabel.Text = "付加記号"
        '
        'SourceBox
        '
        Me.SourceBox.Location = New System.Drawing.Point(446, 128)
        Me.SourceBox.Name = "SourceBox"
        Me.SourceBox.Size = New System.Drawing.Size(100, 19)
        Me.SourceBox.TabIndex = 23
        '
        'SourceList
        '
        Me.SourceList.FormattingEnabled = True
        Me.SourceList.ItemHeight = 12
        Me.SourceList.Location = New System.Drawing.Point(550, 128)
        Me.SourceList.Name = "SourceList"
        Me.SourceList.Size = New System.Drawing.Size(58, 40)
        Me.SourceList.TabIndex = 24
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(384, 155)
        Me.CountLabel.Name = "CountLabel"
        Me.CountLabel.AutoSize = False
        Me.CountLabel.Size = New System.Drawing.Size(60, 14)
        Me.CountLabel.TabIndex = 25
        Me.CountLabel.Text = "表示名"
        '
        'ThirdBox
        '
        Me.ThirdBox.ReadOnly = True
        Me.ThirdBox.Location = New System.Drawing.Point(446, 152)
        Me.ThirdBox.Name = "ThirdBox"
        Me.ThirdBox.Size = New System.Drawing.Size(100, 19)
        Me.ThirdBox.TabIndex = 26
        '
        'BrowseButton
        '
        Me.BrowseButton.Location = New System.Drawing.Point(384, 180)
        Me.BrowseButton.Name = "BrowseButton"
        Me.BrowseButton.Size = New System.Drawing.Size(70, 26)
        Me.BrowseButton.TabIndex = 27
        Me.BrowseButton.Text = "追 加"
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(458, 180)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(70, 26)
        Me.CloseButton.TabIndex = 28
        Me.CloseButton.Text = "修 正"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OpenButton
        '
        Me.OpenButton.Location = New System.Drawing.Point(532, 180)
        Me.OpenButton.Name = "OpenButton"
        Me.OpenButton.Size = New System.Drawing.Size(76, 26)
        Me.OpenButton.TabIndex = 29
        Me.OpenButton.Text = "削 除"
        Me.OpenButton.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.Location = New System.Drawing.Point(532, 210)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(76, 26)
        Me.ImportButton.TabIndex = 30
        Me.ImportButton.Text = "終 了"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Location = New System.Drawing.Point(190, 243)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.AutoSize = False
        Me.DescriptionLabel.Size = New System.Drawing.Size(56, 14)
        Me.DescriptionLabel.TabIndex = 31
        Me.DescriptionLabel.Text = "計算方法"
        '
        'DetailBox
        '
        Me.DetailBox.ReadOnly = True
        Me.DetailBox.Location = New System.Drawing.Point(250, 240)
        Me.DetailBox.Name = "DetailBox"
        Me.DetailBox.Size = New System.Drawing.Size(220, 19)
        Me.DetailBox.TabIndex = 32
        '
        'CopiesBox
        '
        Me.CopiesBox.ReadOnly = True
        Me.CopiesBox.Location = New System.Drawing.Point(474, 240)
        Me.CopiesBox.Name = "CopiesBox"
        Me.CopiesBox.Size = New System.Drawing.Size(60, 19)
        Me.CopiesBox.TabIndex = 33
        Me.CopiesBox.Text = "ｸﾞﾙｰﾌﾟ区分"
        '
        'ScaleBox
        '
        Me.ScaleBox.ReadOnly = True
        Me.ScaleBox.Location = New System.Drawing.Point(538, 240)
        Me.ScaleBox.Name = "ScaleBox"
        Me.ScaleBox.Size = New System.Drawing.Size(70, 19)
        Me.ScaleBox.TabIndex = 34
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.GeneralTab)
        Me.MainTabs.Controls.Add(Me.ResultsTab)
        Me.MainTabs.Controls.Add(Me.PrintTab)
        Me.MainTabs.Controls.Add(Me.MainTabPage)
        Me.MainTabs.Location = New System.Drawing.Point(8, 266)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.Size = New System.Drawing.Size(600, 216)
        Me.MainTabs.TabIndex = 35
        '
        'GeneralTab
        '
        Me.GeneralTab.Controls.Add(Me.ExportButton)
        Me.GeneralTab.Controls.Add(Me.ResetButton)
        Me.GeneralTab.Controls.Add(Me.RefreshButton)
        Me.GeneralTab.Controls.Add(Me.CancelButton)
        Me.GeneralTab.Controls.Add(Me.CalcAreaButton)
        Me.GeneralTab.Controls.Add(Me.PrintPreviewButton)
        Me.GeneralTab.Controls.Add(Me.CalcCountButton)
        Me.GeneralTab.Controls.Add(Me.ClearInputsButton)
        Me.GeneralTab.Controls.Add(Me.ApplyButton)
        Me.GeneralTab.UseVisualStyleBackColor = True
        Me.GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTab.Name = "GeneralTab"
        Me.GeneralTab.Size = New System.Drawing.Size(592, 190)
        Me.GeneralTab.TabIndex = 36
        Me.GeneralTab.Text = "ｸﾞﾙｰﾌﾟの編集"
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(6, 8)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(190, 30)
        Me.ExportButton.TabIndex = 37
        Me.ExportButton.Text = "ｸﾞﾙｰﾌﾟの新規作成"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(200, 8)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(190, 30)
        Me.ResetButton.TabIndex = 38
        Me.ResetButton.Text = "現在選択ｸﾞﾙｰﾌﾟの削除"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(394, 8)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(190, 30)
        Me.RefreshButton.TabIndex = 39
        Me.RefreshButton.Text = "ｸﾞﾙｰﾌﾟ名称の変更"
        Me.RefreshButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(6, 44)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(190, 30)
        Me.CancelButton.TabIndex = 40
        Me.CancelButton.Text = "略号の一括変更"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CalcAreaButton
        '
        Me.CalcAreaButton.Location = New System.Drawing.Point(200, 44)
        Me.CalcAreaButton.Name = "CalcAreaButton"
        Me.CalcAreaButton.Size = New System.Drawing.Size(190, 30)
        Me.CalcAreaButton.TabIndex = 41
        Me.CalcAreaButton.Text = "計算方法の変更"
        Me.CalcAreaButton.UseVisualStyleBackColor = True
        '
        'PrintPreviewButton
        '
        Me.PrintPreviewButton.Location = New System.Drawing.Point(394, 44)
        Me.PrintPreviewButton.Name = "PrintPreviewButton"
        Me.PrintPreviewButton.Size = New System.Drawing.Size(190, 30)
        Me.PrintPreviewButton.TabIndex = 42
        Me.PrintPreviewButton.Text = "登録部材の並替え方法の変更"
        Me.PrintPreviewButton.UseVisualStyleBackColor = True
        '
        'CalcCountButton
        '
        Me.CalcCountButton.Location = New System.Drawing.Point(6, 80)
        Me.CalcCountButton.Name = "CalcCountButton"
        Me.CalcCountButton.Size = New System.Drawing.Size(190, 30)
        Me.CalcCountButton.TabIndex = 43
        Me.CalcCountButton.Text = "ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに変更"
        Me.CalcCountButton.UseVisualStyleBackColor = True
        '
        'ClearInputsButton
        '
        Me.ClearInputsButton.Location = New System.Drawing.Point(200, 80)
        Me.ClearInputsButton.Name = "ClearInputsButton"
        Me.ClearInputsButton.Size = New System.Drawing.Size(190, 30)
        Me.ClearInputsButton.TabIndex = 44
        Me.ClearInputsButton.Text = "付加記号の編集"
        Me.ClearInputsButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(394, 80)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(190, 30)
        Me.ApplyButton.TabIndex = 45
        Me.ApplyButton.Text = "部材ﾏｽﾀｰの管理"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ResultsTab
        '
        Me.ResultsTab.Controls.Add(Me.ValueLabel)
        Me.ResultsTab.Controls.Add(Me.ValueBox)
        Me.ResultsTab.Controls.Add(Me.OptionsList)
        Me.ResultsTab.Controls.Add(Me.PathLabel)
        Me.ResultsTab.Controls.Add(Me.NameLabel)
        Me.ResultsTab.Controls.Add(Me.TimeLabel)
        Me.ResultsTab.Controls.Add(Me.ScaleLabel)
        Me.ResultsTab.Controls.Add(Me.OffsetLabel)
        Me.ResultsTab.Controls.Add(Me.DateLabel)
        Me.ResultsTab.Controls.Add(Me.OrientationLabel)
        Me.ResultsTab.Controls.Add(Me.MarginLabel)
        Me.ResultsTab.Controls.Add(Me.HeightLabel)
        Me.ResultsTab.Controls.Add(Me.CopiesLabel)
        Me.ResultsTab.Controls.Add(Me.PageLabel)
        Me.ResultsTab.Controls.Add(Me.SizeLabel)
        Me.ResultsTab.Controls.Add(Me.RateLabel)
        Me.ResultsTab.Controls.Add(Me.WidthLabel)
        Me.ResultsTab.Controls.Add(Me.MaximumLabel)
        Me.ResultsTab.Controls.Add(Me.MinimumLabel)
        Me.ResultsTab.Controls.Add(Me.LimitLabel)
        Me.ResultsTab.Controls.Add(Me.NotesBox)
        Me.ResultsTab.UseVisualStyleBackColor = True
        Me.ResultsTab.Location = New System.Drawing.Point(4, 22)
        Me.ResultsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ResultsTab.Name = "ResultsTab"
        Me.ResultsTab.Size = New System.Drawing.Size(592, 190)
        Me.ResultsTab.TabIndex = 46
        Me.ResultsTab.Text = "ﾌﾟﾘﾝﾀｰ"
        '
        'ValueLabel
        '
        Me.ValueLabel.Location = New System.Drawing.Point(8, 10)
        Me.ValueLabel.Name = "ValueLabel"
        Me.ValueLabel.AutoSize = False
        Me.ValueLabel.Size = New System.Drawing.Size(66, 14)
        Me.ValueLabel.TabIndex = 47
        Me.ValueLabel.Text = "ﾌﾟﾘﾝﾀｰ ="
        '
        'ValueBox
        '
        Me.ValueBox.ReadOnly = True
        Me.ValueBox.Location = New System.Drawing.Point(80, 7)
        Me.ValueBox.Name = "ValueBox"
        Me.ValueBox.Size = New System.Drawing.Size(250, 19)
        Me.ValueBox.TabIndex = 48
        '
        'OptionsList
        '
        Me.OptionsList.FormattingEnabled = True
        Me.OptionsList.Location = New System.Drawing.Point(8, 32)
        Me.OptionsList.Name = "OptionsList"
        Me.OptionsList.Size = New System.Drawing.Size(322, 88)
        Me.OptionsList.TabIndex = 49
        '
        'PathLabel
        '
        Me.PathLabel.Location = New System.Drawing.Point(340, 10)
        Me.PathLabel.Name = "PathLabel"
        Me.PathLabel.AutoSize = False
        Me.PathLabel.Size = New System.Drawing.Size(120, 14)
        Me.PathLabel.TabIndex = 50
        Me.PathLabel.Text = "印刷用紙 = A4縦"
        '
        'NameLabel
        '
        Me.NameLabel.Location = New System.Drawing.Point(340, 34)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.AutoSize = False
        Me.NameLabel.Size = New System.Drawing.Size(60, 14)
        Me.NameLabel.TabIndex = 51
        Me.NameLabel.Text = "用紙幅 ="
        '
        'TimeLabel
        '
        Me.TimeLabel.Location = New System.Drawing.Point(402, 34)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.AutoSize = False
        Me.TimeLabel.Size = New System.Drawing.Size(50, 14)
        Me.TimeLabel.TabIndex = 52
        Me.TimeLabel.Text = ""
        '
        'ScaleLabel
        '
        Me.ScaleLabel.Location = New System.Drawing.Point(340, 52)
        Me.ScaleLabel.Name = "ScaleLabel"
        Me.ScaleLabel.AutoSize = False
        Me.ScaleLabel.Size = New System.Drawing.Size(60, 14)
        Me.ScaleLabel.TabIndex = 53
        Me.ScaleLabel.Text = "用紙高 ="
        '
        'OffsetLabel
        '
        Me.OffsetLabel.Location = New System.Drawing.Point(402, 52)
        Me.OffsetLabel.Name = "OffsetLabel"
        Me.OffsetLabel.AutoSize = False
        Me.OffsetLabel.Size = New System.Drawing.Size(50, 14)
        Me.OffsetLabel.TabIndex = 54
        Me.OffsetLabel.Text = ""
        '
        'DateLabel
        '
        Me.DateLabel.Location = New System.Drawing.Point(340, 70)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.AutoSize = False
        Me.DateLabel.Size = New System.Drawing.Size(60, 14)
        Me.DateLabel.TabIndex = 55
        Me.DateLabel.Text = "印刷幅 ="
        '
        'OrientationLabel
        '
        Me.OrientationLabel.Location = New System.Drawing.Point(402, 70)
        Me.OrientationLabel.Name = "OrientationLabel"
        Me.OrientationLabel.AutoSize = False
        Me.OrientationLabel.Size = New System.Drawing.Size(50, 14)
        Me.OrientationLabel.TabIndex = 56
        Me.OrientationLabel.Text = ""
        '
        'MarginLabel
        '
        Me.MarginLabel.Location = New System.Drawing.Point(340, 88)
        Me.MarginLabel.Name = "MarginLabel"
        Me.MarginLabel.AutoSize = False
        Me.MarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.MarginLabel.TabIndex = 57
        Me.MarginLabel.Text = "印刷高 ="
        '
        'HeightLabel
        '
        Me.HeightLabel.Location = New System.Drawing.Point(402, 88)
        Me.HeightLabel.Name = "HeightLabel"
        Me.HeightLabel.AutoSize = False
        Me.HeightLabel.Size = New System.Drawing.Size(50, 14)
        Me.HeightLabel.TabIndex = 58
        Me.HeightLabel.Text = ""
        '
        'CopiesLabel
        '
        Me.CopiesLabel.Location = New System.Drawing.Point(460, 34)
        Me.CopiesLabel.Name = "CopiesLabel"
        Me.CopiesLabel.AutoSize = False
        Me.CopiesLabel.Size = New System.Drawing.Size(66, 14)
        Me.CopiesLabel.TabIndex = 59
        Me.CopiesLabel.Text = "左ﾏｰｼﾞﾝ ="
        '
        'PageLabel
        '
        Me.PageLabel.Location = New System.Drawing.Point(528, 34)
        Me.PageLabel.Name = "PageLabel"
        Me.PageLabel.AutoSize = False
        Me.PageLabel.Size = New System.Drawing.Size(50, 14)
        Me.PageLabel.TabIndex = 60
        Me.PageLabel.Text = ""
        '
        'SizeLabel
        '
        Me.SizeLabel.Location = New System.Drawing.Point(460, 52)
        Me.SizeLabel.Name = "SizeLabel"
        Me.SizeLabel.AutoSize = False
        Me.SizeLabel.Size = New System.Drawing.Size(66, 14)
        Me.SizeLabel.TabIndex = 61
        Me.SizeLabel.Text = "上ﾏｰｼﾞﾝ ="
        '
        'RateLabel
        '
        Me.RateLabel.Location = New System.Drawing.Point(528, 52)
        Me.RateLabel.Name = "RateLabel"
        Me.RateLabel.AutoSize = False
        Me.RateLabel.Size = New System.Drawing.Size(50, 14)
        Me.RateLabel.TabIndex = 62
        Me.RateLabel.Text = ""
        '
        'WidthLabel
        '
        Me.WidthLabel.Location = New System.Drawing.Point(460, 70)
        Me.WidthLabel.Name = "WidthLabel"
        Me.WidthLabel.AutoSize = False
        Me.WidthLabel.Size = New System.Drawing.Size(66, 14)
        Me.WidthLabel.TabIndex = 63
        Me.WidthLabel.Text = "右ﾏｰｼﾞﾝ ="
        '
        'MaximumLabel
        '
        Me.MaximumLabel.Location = New System.Drawing.Point(528, 70)
        Me.MaximumLabel.Name = "MaximumLabel"
        Me.MaximumLabel.AutoSize = False
        Me.MaximumLabel.Size = New System.Drawing.Size(50, 14)
        Me.MaximumLabel.TabIndex = 64
        Me.MaximumLabel.Text = ""
        '
        'MinimumLabel
        '
        Me.MinimumLabel.Location = New System.Drawing.Point(460, 88)
        Me.MinimumLabel.Name = "MinimumLabel"
        Me.MinimumLabel.AutoSize = False
        Me.MinimumLabel.Size = New System.Drawing.Size(66, 14)
        Me.MinimumLabel.TabIndex = 65
        Me.MinimumLabel.Text = "下ﾏｰｼﾞﾝ ="
        '
        'LimitLabel
        '
        Me.LimitLabel.Location = New System.Drawing.Point(528, 88)
        Me.LimitLabel.Name = "LimitLabel"
        Me.LimitLabel.AutoSize = False
        Me.LimitLabel.Size = New System.Drawing.Size(50, 14)
        Me.LimitLabel.TabIndex = 66
        Me.LimitLabel.Text = ""
        '
        'NotesBox
        '
        Me.NotesBox.ReadOnly = True
        Me.NotesBox.Location = New System.Drawing.Point(8, 128)
        Me.NotesBox.Name = "NotesBox"
        Me.NotesBox.Size = New System.Drawing.Size(576, 19)
        Me.NotesBox.TabIndex = 67
        '
        'PrintTab
        '
        Me.PrintTab.Controls.Add(Me.LayoutGroup)
        Me.PrintTab.Controls.Add(Me.MoveUpButton)
        Me.PrintTab.Controls.Add(Me.PreviewButton)
        Me.PrintTab.UseVisualStyleBackColor = True
        Me.PrintTab.Location = New System.Drawing.Point(4, 22)
        Me.PrintTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PrintTab.Name = "PrintTab"
        Me.PrintTab.Size = New System.Drawing.Size(592, 190)
        Me.PrintTab.TabIndex = 68
        Me.PrintTab.Text = "印 刷"
        '
        'LayoutGroup
        '
        Me.LayoutGroup.Controls.Add(Me.GrayscaleRadio)
        Me.LayoutGroup.Controls.Add(Me.ColorRadio)
        Me.LayoutGroup.Controls.Add(Me.LandscapeRadio)
        Me.LayoutGroup.Controls.Add(Me.PortraitRadio)
        Me.LayoutGroup.Location = New System.Drawing.Point(8, 8)
        Me.LayoutGroup.Name = "LayoutGroup"
        Me.LayoutGroup.Size = New System.Drawing.Size(140, 104)
        Me.LayoutGroup.TabIndex = 69
        Me.LayoutGroup.Text = "パンチ位置"
        '
        'GrayscaleRadio
        '
        Me.GrayscaleRadio.Location = New System.Drawing.Point(10, 18)
        Me.GrayscaleRadio.Name = "GrayscaleRadio"
        Me.GrayscaleRadio.AutoSize = False
        Me.GrayscaleRadio.Size = New System.Drawing.Size(120, 16)
        Me.GrayscaleRadio.TabIndex = 70
        Me.GrayscaleRadio.TabStop = True
        Me.GrayscaleRadio.Text = "左に印刷"
        Me.GrayscaleRadio.UseVisualStyleBackColor = True
        '
        'ColorRadio
        '
        Me.ColorRadio.Location = New System.Drawing.Point(10, 38)
        Me.ColorRadio.Name = "ColorRadio"
        Me.ColorRadio.AutoSize = False
        Me.ColorRadio.Size = New System.Drawing.Size(120, 16)
        Me.ColorRadio.TabIndex = 71
        Me.ColorRadio.TabStop = True
        Me.ColorRadio.Text = "上に印刷"
        Me.ColorRadio.UseVisualStyleBackColor = True
        '
        'LandscapeRadio
        '
        Me.LandscapeRadio.Location = New System.Drawing.Point(10, 58)
        Me.LandscapeRadio.Name = "LandscapeRadio"
        Me.LandscapeRadio.AutoSize = False
        Me.LandscapeRadio.Size = New System.Drawing.Size(120, 16)
        Me.LandscapeRadio.TabIndex = 72
        Me.LandscapeRadio.TabStop = True
        Me.LandscapeRadio.Text = "両方に印刷"
        Me.LandscapeRadio.UseVisualStyleBackColor = True
        '
        'PortraitRadio
        '
        Me.PortraitRadio.Location = New System.Drawing.Point(10, 78)
        Me.PortraitRadio.Name = "PortraitRadio"
        Me.PortraitRadio.AutoSize = False
        Me.PortraitRadio.Size = New System.Drawing.Size(120, 16)
        Me.PortraitRadio.TabIndex = 73
        Me.PortraitRadio.TabStop = True
        Me.PortraitRadio.Text = "印刷しない"
        Me.PortraitRadio.UseVisualStyleBackColor = True
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Location = New System.Drawing.Point(170, 16)
        Me.MoveUpButton.Name = "MoveUpButton"
        Me.MoveUpButton.Size = New System.Drawing.Size(120, 34)
        Me.MoveUpButton.TabIndex = 74
        Me.MoveUpButton.Text = "印 刷"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.Location = New System.Drawing.Point(170, 60)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(120, 34)
        Me.PreviewButton.TabIndex = 75
        Me.PreviewButton.Text = "ﾌﾟﾚﾋﾞｭｰ"
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'MainTabPage
        '
        Me.MainTabPage.Controls.Add(Me.SaveSettingsButton)
        Me.MainTabPage.Controls.Add(Me.PrinterGroup)
        Me.MainTabPage.Controls.Add(Me.MarginTopBox)
        Me.MainTabPage.Controls.Add(Me.MarginsGroup)
        Me.MainTabPage.Controls.Add(Me.BottomMarginGroup)
        Me.MainTabPage.UseVisualStyleBackColor = True
        Me.MainTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MainTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MainTabPage.Name = "MainTabPage"
        Me.MainTabPage.Size = New System.Drawing.Size(592, 190)
        Me.MainTabPage.TabIndex = 76
        Me.MainTabPage.Text = "登録部材の並替え"
        '
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Location = New System.Drawing.Point(6, 8)
        Me.SaveSettingsButton.Name = "SaveSettingsButton"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(190, 30)
        Me.SaveSettingsButton.TabIndex = 77
        Me.SaveSettingsButton.Text = "登録部材の手動並替え"
        Me.SaveSettingsButton.UseVisualStyleBackColor = True
        '
        'PrinterGroup
        '
        Me.PrinterGroup.Controls.Add(Me.PrinterCaptionLabel)
        Me.PrinterGroup.Controls.Add(Me.PaperCaptionLabel)
        Me.PrinterGroup.Controls.Add(Me.MarginCaptionLabel)
        Me.PrinterGroup.Controls.Add(Me.OrientationCaptionLabel)
        Me.PrinterGroup.Controls.Add(Me.CopiesCaptionLabel)
        Me.PrinterGroup.Controls.Add(Me.PrinterNameBox)
        Me.PrinterGroup.Controls.Add(Me.PrinterSetupButton)
        Me.PrinterGroup.Visible = False
        Me.PrinterGroup.Location = New System.Drawing.Point(8, 50)
        Me.PrinterGroup.Name = "PrinterGroup"
        Me.PrinterGroup.Size = New System.Drawing.Size(280, 120)
        Me.PrinterGroup.TabIndex = 78
        '
        'PrinterCaptionLabel
        '
        Me.PrinterCaptionLabel.Location = New System.Drawing.Point(8, 20)
        Me.PrinterCaptionLabel.Name = "PrinterCaptionLabel"
        Me.PrinterCaptionLabel.AutoSize = False
        Me.PrinterCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.PrinterCaptionLabel.TabIndex = 79
        Me.PrinterCaptionLabel.Text = ""
        '
        'PaperCaptionLabel
        '
        Me.PaperCaptionLabel.Location = New System.Drawing.Point(8, 40)
        Me.PaperCaptionLabel.Name = "PaperCaptionLabel"
        Me.PaperCaptionLabel.AutoSize = False
        Me.PaperCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.PaperCaptionLabel.TabIndex = 80
        Me.PaperCaptionLabel.Text = ""
        '
        'MarginCaptionLabel
        '
        Me.MarginCaptionLabel.Location = New System.Drawing.Point(8, 60)
        Me.MarginCaptionLabel.Name = "MarginCaptionLabel"
        Me.MarginCaptionLabel.AutoSize = False
        Me.MarginCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.MarginCaptionLabel.TabIndex = 81
        Me.MarginCaptionLabel.Text = ""
        '
        'OrientationCaptionLabel
        '
        Me.OrientationCaptionLabel.Location = New System.Drawing.Point(8, 80)
        Me.OrientationCaptionLabel.Name = "OrientationCaptionLabel"
        Me.OrientationCaptionLabel.AutoSize = False
        Me.OrientationCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.OrientationCaptionLabel.TabIndex = 82
        Me.OrientationCaptionLabel.Text = ""
        '
        'CopiesCaptionLabel
        '
        Me.CopiesCaptionLabel.Location = New System.Drawing.Point(8, 100)
        Me.CopiesCaptionLabel.Name = "CopiesCaptionLabel"
        Me.CopiesCaptionLabel.AutoSize = False
        Me.CopiesCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.CopiesCaptionLabel.TabIndex = 83
        Me.CopiesCaptionLabel.Text = ""
        '
        'PrinterNameBox
        '
        Me.PrinterNameBox.Location = New System.Drawing.Point(80, 17)
        Me.PrinterNameBox.Name = "PrinterNameBox"
        Me.PrinterNameBox.Size = New System.Drawing.Size(180, 19)
        Me.PrinterNameBox.TabIndex = 84
        '
        'PrinterSetupButton
        '
        Me.PrinterSetupButton.Location = New System.Drawing.Point(80, 60)
        Me.PrinterSetupButton.Name = "PrinterSetupButton"
        Me.PrinterSetupButton.Size = New System.Drawing.Size(100, 26)
        Me.PrinterSetupButton.TabIndex = 85
        Me.PrinterSetupButton.Text = ""
        Me.PrinterSetupButton.UseVisualStyleBackColor = True
        '
        'MarginTopBox
        '
        Me.MarginTopBox.Visible = False
        Me.MarginTopBox.Location = New System.Drawing.Point(300, 50)
        Me.MarginTopBox.Name = "MarginTopBox"
        Me.MarginTopBox.Size = New System.Drawing.Size(80, 19)
        Me.MarginTopBox.TabIndex = 86
        '
        'MarginsGroup
        '
        Me.MarginsGroup.Controls.Add(Me.MarginRightBox)
        Me.MarginsGroup.Controls.Add(Me.ApplyMarginsButton)
        Me.MarginsGroup.Visible = False
        Me.MarginsGroup.Location = New System.Drawing.Point(300, 76)
        Me.MarginsGroup.Name = "MarginsGroup"
        Me.MarginsGroup.Size = New System.Drawing.Size(140, 50)
        Me.MarginsGroup.TabIndex = 87
        '
        'MarginRightBox
        '
        Me.MarginRightBox.Location = New System.Drawing.Point(8, 18)
        Me.MarginRightBox.Name = "MarginRightBox"
        Me.MarginRightBox.Size = New System.Drawing.Size(60, 19)
        Me.MarginRightBox.TabIndex = 88
        '
        'ApplyMarginsButton
        '
        Me.ApplyMarginsButton.Location = New System.Drawing.Point(74, 16)
        Me.ApplyMarginsButton.Name = "ApplyMarginsButton"
        Me.ApplyMarginsButton.Size = New System.Drawing.Size(60, 26)
        Me.ApplyMarginsButton.TabIndex = 89
        Me.ApplyMarginsButton.Text = ""
        Me.ApplyMarginsButton.UseVisualStyleBackColor = True
        '
        'BottomMarginGroup
        '
        Me.BottomMarginGroup.Controls.Add(Me.MarginBottomBox)
        Me.BottomMarginGroup.Visible = False
        Me.BottomMarginGroup.Location = New System.Drawing.Point(450, 76)
        Me.BottomMarginGroup.Name = "BottomMarginGroup"
        Me.BottomMarginGroup.Size = New System.Drawing.Size(140, 50)
        Me.BottomMarginGroup.TabIndex = 90
        '
        'MarginBottomBox
        '
        Me.MarginBottomBox.Location = New System.Drawing.Point(8, 18)
        Me.MarginBottomBox.Name = "MarginBottomBox"
        Me.MarginBottomBox.Size = New System.Drawing.Size(60, 19)
        Me.MarginBottomBox.TabIndex = 91
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(14, 500)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(200, 34)
        Me.PrintButton.TabIndex = 92
        Me.PrintButton.Text = "ｸﾞﾙｰﾌﾟ作成の実行"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'SetupButton
        '
        Me.SetupButton.Location = New System.Drawing.Point(14, 549)
        Me.SetupButton.Name = "SetupButton"
        Me.SetupButton.Size = New System.Drawing.Size(200, 34)
        Me.SetupButton.TabIndex = 93
        Me.SetupButton.Text = "新規作成のｷｬﾝｾﾙ"
        Me.SetupButton.UseVisualStyleBackColor = True
        '
        'MarginBox
        '
        Me.MarginBox.Multiline = True
        Me.MarginBox.ReadOnly = True
        Me.MarginBox.Location = New System.Drawing.Point(14, 500)
        Me.MarginBox.Name = "MarginBox"
        Me.MarginBox.Size = New System.Drawing.Size(200, 60)
        Me.MarginBox.TabIndex = 94
        Me.MarginBox.Text = "上の欄にｸﾞﾙｰﾌﾟ名・略号・部材ｻｲｽﾞ・付加記号・単位重量を記入し、計算方法を選んで下さい。"
        '
        'DuplexGroup
        '
        Me.DuplexGroup.Controls.Add(Me.SingleSidedRadio)
        Me.DuplexGroup.Controls.Add(Me.DuplexRadio)
        Me.DuplexGroup.Controls.Add(Me.FitToPageRadio)
        Me.DuplexGroup.Controls.Add(Me.ActualSizeRadio)
        Me.DuplexGroup.Controls.Add(Me.ShrinkRadio)
        Me.DuplexGroup.Location = New System.Drawing.Point(354, 500)
        Me.DuplexGroup.Name = "DuplexGroup"
        Me.DuplexGroup.Size = New System.Drawing.Size(260, 124)
        Me.DuplexGroup.TabIndex = 95
        Me.DuplexGroup.Text = "計算方法"
        '
        'SingleSidedRadio
        '
        Me.SingleSidedRadio.Location = New System.Drawing.Point(10, 18)
        Me.SingleSidedRadio.Name = "SingleSidedRadio"
        Me.SingleSidedRadio.AutoSize = False
        Me.SingleSidedRadio.Size = New System.Drawing.Size(240, 16)
        Me.SingleSidedRadio.TabIndex = 96
        Me.SingleSidedRadio.TabStop = True
        Me.SingleSidedRadio.Text = "単位重量(Kg/m)に、長さを掛ける"
        Me.SingleSidedRadio.UseVisualStyleBackColor = True
        '
        'DuplexRadio
        '
        Me.DuplexRadio.Location = New System.Drawing.Point(10, 38)
        Me.DuplexRadio.Name = "DuplexRadio"
        Me.DuplexRadio.AutoSize = False
        Me.DuplexRadio.Size = New System.Drawing.Size(240, 16)
        Me.DuplexRadio.TabIndex = 97
        Me.DuplexRadio.TabStop = True
        Me.DuplexRadio.Text = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me.DuplexRadio.UseVisualStyleBackColor = True
        '
        'FitToPageRadio
        '
        Me.FitToPageRadio.Location = New System.Drawing.Point(10, 58)
        Me.FitToPageRadio.Name = "FitToPageRadio"
        Me.FitToPageRadio.AutoSize = False
        Me.FitToPageRadio.Size = New System.Drawing.Size(240, 16)
        Me.FitToPageRadio.TabIndex = 98
        Me.FitToPageRadio.TabStop = True
        Me.FitToPageRadio.Text = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me.FitToPageRadio.UseVisualStyleBackColor = True
        '
        'ActualSizeRadio
        '
        Me.ActualSizeRadio.Location = New System.Drawing.Point(10, 78)
        Me.ActualSizeRadio.Name = "ActualSizeRadio"
        Me.ActualSizeRadio.AutoSize = False
        Me.ActualSizeRadio.Size = New System.Drawing.Size(240, 16)
        Me.ActualSizeRadio.TabIndex = 99
        Me.ActualSizeRadio.TabStop = True
        Me.ActualSizeRadio.Text = "本数（数量）に、重量(Kg/本)を掛ける"
        Me.ActualSizeRadio.UseVisualStyleBackColor = True
        '
        'ShrinkRadio
        '
        Me.ShrinkRadio.Location = New System.Drawing.Point(10, 98)
        Me.ShrinkRadio.Name = "ShrinkRadio"
        Me.ShrinkRadio.AutoSize = False
        Me.ShrinkRadio.Size = New System.Drawing.Size(240, 16)
        Me.ShrinkRadio.TabIndex = 100
        Me.ShrinkRadio.TabStop = True
        Me.ShrinkRadio.Text = "未指定"
        Me.ShrinkRadio.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(11, 647)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(200, 34)
        Me.SaveButton.TabIndex = 101
        Me.SaveButton.Text = "ｸﾞﾙｰﾌﾟ削除の実行"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'TopBox
        '
        Me.TopBox.Multiline = True
        Me.TopBox.ReadOnly = True
        Me.TopBox.Location = New System.Drawing.Point(51, 647)
        Me.TopBox.Name = "TopBox"
        Me.TopBox.Size = New System.Drawing.Size(200, 60)
        Me.TopBox.TabIndex = 102
        Me.TopBox.Text = "上に表示中のｸﾞﾙｰﾌﾟを、その登録部材と共に削除します。"
        '
        'LoadButton
        '
        Me.LoadButton.Location = New System.Drawing.Point(161, 647)
        Me.LoadButton.Name = "LoadButton"
        Me.LoadButton.Size = New System.Drawing.Size(200, 34)
        Me.LoadButton.TabIndex = 103
        Me.LoadButton.Text = "ｸﾞﾙｰﾌﾟ名称変更の実行"
        Me.LoadButton.UseVisualStyleBackColor = True
        '
        'BottomBox
        '
        Me.BottomBox.Multiline = True
        Me.BottomBox.ReadOnly = True
        Me.BottomBox.Location = New System.Drawing.Point(206, 647)
        Me.BottomBox.Name = "BottomBox"
        Me.BottomBox.Size = New System.Drawing.Size(200, 60)
        Me.BottomBox.TabIndex = 104
        Me.BottomBox.Text = "右の欄に新しいｸﾞﾙｰﾌﾟ名を記入して下さい。"
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(313, 647)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(200, 34)
        Me.DeleteButton.TabIndex = 105
        Me.DeleteButton.Text = "略号一括変更の実行"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'RightBox
        '
        Me.RightBox.Multiline = True
        Me.RightBox.ReadOnly = True
        Me.RightBox.Location = New System.Drawing.Point(353, 647)
        Me.RightBox.Name = "RightBox"
        Me.RightBox.Size = New System.Drawing.Size(200, 60)
        Me.RightBox.TabIndex = 106
        Me.RightBox.Text = "上の略号を、右の欄の新しい略号名に一括変更します。"
        '
        'CalcSheetButton
        '
        Me.CalcSheetButton.Location = New System.Drawing.Point(466, 647)
        Me.CalcSheetButton.Name = "CalcSheetButton"
        Me.CalcSheetButton.Size = New System.Drawing.Size(200, 34)
        Me.CalcSheetButton.TabIndex = 107
        Me.CalcSheetButton.Text = "計算方法変更の実行"
        Me.CalcSheetButton.UseVisualStyleBackColor = True
        '
        'LengthInputBox
        '
        Me.LengthInputBox.Multiline = True
        Me.LengthInputBox.ReadOnly = True
        Me.LengthInputBox.Location = New System.Drawing.Point(506, 647)
        Me.LengthInputBox.Name = "LengthInputBox"
        Me.LengthInputBox.Size = New System.Drawing.Size(200, 60)
        Me.LengthInputBox.TabIndex = 108
        Me.LengthInputBox.Text = "右で新しい計算方法を選んで下さい。"
        '
        'ResetMarginsButton
        '
        Me.ResetMarginsButton.Location = New System.Drawing.Point(700, 626)
        Me.ResetMarginsButton.Name = "ResetMarginsButton"
        Me.ResetMarginsButton.Size = New System.Drawing.Size(200, 34)
        Me.ResetMarginsButton.TabIndex = 109
        Me.ResetMarginsButton.Text = "並替え方法変更の実行"
        Me.ResetMarginsButton.UseVisualStyleBackColor = True
        '
        'MarginLeftBox
        '
        Me.MarginLeftBox.Multiline = True
        Me.MarginLeftBox.ReadOnly = True
        Me.MarginLeftBox.Location = New System.Drawing.Point(700, 666)
        Me.MarginLeftBox.Name = "MarginLeftBox"
        Me.MarginLeftBox.Size = New System.Drawing.Size(200, 60)
        Me.MarginLeftBox.TabIndex = 110
        Me.MarginLeftBox.Text = "右で登録部材の並替え方法を選んで下さい。"
        '
        'PrintPositionGroup
        '
        Me.PrintPositionGroup.Controls.Add(Me.TopPrintRadio)
        Me.PrintPositionGroup.Controls.Add(Me.LeftPrintRadio)
        Me.PrintPositionGroup.Location = New System.Drawing.Point(478, 788)
        Me.PrintPositionGroup.Name = "PrintPositionGroup"
        Me.PrintPositionGroup.Size = New System.Drawing.Size(200, 70)
        Me.PrintPositionGroup.TabIndex = 111
        Me.PrintPositionGroup.Text = "登録部材の並替え方法"
        '
        'TopPrintRadio
        '
        Me.TopPrintRadio.Location = New System.Drawing.Point(10, 20)
        Me.TopPrintRadio.Name = "TopPrintRadio"
        Me.TopPrintRadio.AutoSize = False
        Me.TopPrintRadio.Size = New System.Drawing.Size(160, 16)
        Me.TopPrintRadio.TabIndex = 112
        Me.TopPrintRadio.TabStop = True
        Me.TopPrintRadio.Text = "自動並替え"
        Me.TopPrintRadio.UseVisualStyleBackColor = True
        '
        'LeftPrintRadio
        '
        Me.LeftPrintRadio.Location = New System.Drawing.Point(10, 42)
        Me.LeftPrintRadio.Name = "LeftPrintRadio"
        Me.LeftPrintRadio.AutoSize = False
        Me.LeftPrintRadio.Size = New System.Drawing.Size(160, 16)
        Me.LeftPrintRadio.TabIndex = 113
        Me.LeftPrintRadio.TabStop = True
        Me.LeftPrintRadio.Text = "並替しない"
        Me.LeftPrintRadio.UseVisualStyleBackColor = True
        '
        'CalcLengthButton
        '
        Me.CalcLengthButton.Location = New System.Drawing.Point(14, 619)
        Me.CalcLengthButton.Name = "CalcLengthButton"
        Me.CalcLengthButton.Size = New System.Drawing.Size(200, 46)
        Me.CalcLengthButton.TabIndex = 114
        Me.CalcLengthButton.Text = "ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに登録"
        Me.CalcLengthButton.UseVisualStyleBackColor = True
        '
        'UnitWeightInputBox
        '
        Me.UnitWeightInputBox.ReadOnly = True
        Me.UnitWeightInputBox.Location = New System.Drawing.Point(154, 619)
        Me.UnitWeightInputBox.Name = "UnitWeightInputBox"
        Me.UnitWeightInputBox.Size = New System.Drawing.Size(320, 19)
        Me.UnitWeightInputBox.TabIndex = 115
        Me.UnitWeightInputBox.Text = "選択中のｸﾞﾙｰﾌﾟをﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟにします。"
        '
        'WidthInputBox
        '
        Me.WidthInputBox.ReadOnly = True
        Me.WidthInputBox.Location = New System.Drawing.Point(154, 644)
        Me.WidthInputBox.Name = "WidthInputBox"
        Me.WidthInputBox.Size = New System.Drawing.Size(320, 19)
        Me.WidthInputBox.TabIndex = 116
        Me.WidthInputBox.Text = "計算方法が (Kg/m)x長さ のｸﾞﾙｰﾌﾟのみ登録できます。"
        '
        'WidthCaptionLabel
        '
        Me.WidthCaptionLabel.Location = New System.Drawing.Point(14, 694)
        Me.WidthCaptionLabel.Name = "WidthCaptionLabel"
        Me.WidthCaptionLabel.AutoSize = False
        Me.WidthCaptionLabel.Size = New System.Drawing.Size(150, 14)
        Me.WidthCaptionLabel.TabIndex = 117
        Me.WidthCaptionLabel.Text = "現在のﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟ"
        '
        'HeightInputBox
        '
        Me.HeightInputBox.ReadOnly = True
        Me.HeightInputBox.Location = New System.Drawing.Point(81, 714)
        Me.HeightInputBox.Name = "HeightInputBox"
        Me.HeightInputBox.Size = New System.Drawing.Size(100, 19)
        Me.HeightInputBox.TabIndex = 118
        '
        'HeightCaptionLabel
        '
        Me.HeightCaptionLabel.Location = New System.Drawing.Point(190, 717)
        Me.HeightCaptionLabel.Name = "HeightCaptionLabel"
        Me.HeightCaptionLabel.AutoSize = False
        Me.HeightCaptionLabel.Size = New System.Drawing.Size(60, 14)
        Me.HeightCaptionLabel.TabIndex = 119
        Me.HeightCaptionLabel.Text = ""
        '
        'ItemLabel
        '
        Me.ItemLabel.Location = New System.Drawing.Point(154, 783)
        Me.ItemLabel.Name = "ItemLabel"
        Me.ItemLabel.AutoSize = False
        Me.ItemLabel.Size = New System.Drawing.Size(120, 14)
        Me.ItemLabel.TabIndex = 120
        Me.ItemLabel.Text = "新しいｸﾞﾙｰﾌﾟ名"
        '
        'LeftBox
        '
        Me.LeftBox.Location = New System.Drawing.Point(175, 785)
        Me.LeftBox.Name = "LeftBox"
        Me.LeftBox.Size = New System.Drawing.Size(80, 19)
        Me.LeftBox.TabIndex = 121
        '
        'ListLabel
        '
        Me.ListLabel.Location = New System.Drawing.Point(175, 836)
        Me.ListLabel.Name = "ListLabel"
        Me.ListLabel.AutoSize = False
        Me.ListLabel.Size = New System.Drawing.Size(100, 14)
        Me.ListLabel.TabIndex = 122
        Me.ListLabel.Text = "(半角5文字以内)"
        '
        'SizeInputsGroup
        '
        Me.SizeInputsGroup.Controls.Add(Me.SizeCaptionLabel)
        Me.SizeInputsGroup.Controls.Add(Me.SizeValueBox)
        Me.SizeInputsGroup.Controls.Add(Me.TotalCaptionLabel)
        Me.SizeInputsGroup.Controls.Add(Me.AddItemButton)
        Me.SizeInputsGroup.Controls.Add(Me.RemoveItemButton)
        Me.SizeInputsGroup.Controls.Add(Me.CountCaptionLabel)
        Me.SizeInputsGroup.Controls.Add(Me.TotalBox)
        Me.SizeInputsGroup.Controls.Add(Me.UnitCaptionLabel)
        Me.SizeInputsGroup.Controls.Add(Me.ItemCaptionLabel)
        Me.SizeInputsGroup.Controls.Add(Me.ItemListBox)
        Me.SizeInputsGroup.Location = New System.Drawing.Point(476, 619)
        Me.SizeInputsGroup.Name = "SizeInputsGroup"
        Me.SizeInputsGroup.Size = New System.Drawing.Size(380, 164)
        Me.SizeInputsGroup.TabIndex = 123
        Me.SizeInputsGroup.Text = "付加記号の編集"
        '
        'SizeCaptionLabel
        '
        Me.SizeCaptionLabel.Location = New System.Drawing.Point(10, 24)
        Me.SizeCaptionLabel.Name = "SizeCaptionLabel"
        Me.SizeCaptionLabel.AutoSize = False
        Me.SizeCaptionLabel.Size = New System.Drawing.Size(52, 14)
        Me.SizeCaptionLabel.TabIndex = 124
        Me.SizeCaptionLabel.Text = "付加記号"
        '
        'SizeValueBox
        '
        Me.SizeValueBox.Location = New System.Drawing.Point(64, 21)
        Me.SizeValueBox.Name = "SizeValueBox"
        Me.SizeValueBox.Size = New System.Drawing.Size(70, 19)
        Me.SizeValueBox.TabIndex = 125
        '
        'TotalCaptionLabel
        '
        Me.TotalCaptionLabel.Location = New System.Drawing.Point(138, 24)
        Me.TotalCaptionLabel.Name = "TotalCaptionLabel"
        Me.TotalCaptionLabel.AutoSize = False
        Me.TotalCaptionLabel.Size = New System.Drawing.Size(70, 14)
        Me.TotalCaptionLabel.TabIndex = 126
        Me.TotalCaptionLabel.Text = "半角5文字以内"
        '
        'AddItemButton
        '
        Me.AddItemButton.Location = New System.Drawing.Point(10, 52)
        Me.AddItemButton.Name = "AddItemButton"
        Me.AddItemButton.Size = New System.Drawing.Size(90, 30)
        Me.AddItemButton.TabIndex = 127
        Me.AddItemButton.Text = "追 加"
        Me.AddItemButton.UseVisualStyleBackColor = True
        '
        'RemoveItemButton
        '
        Me.RemoveItemButton.Location = New System.Drawing.Point(106, 52)
        Me.RemoveItemButton.Name = "RemoveItemButton"
        Me.RemoveItemButton.Size = New System.Drawing.Size(90, 30)
        Me.RemoveItemButton.TabIndex = 128
        Me.RemoveItemButton.Text = "削 除"
        Me.RemoveItemButton.UseVisualStyleBackColor = True
        '
        'CountCaptionLabel
        '
        Me.CountCaptionLabel.Location = New System.Drawing.Point(10, 96)
        Me.CountCaptionLabel.Name = "CountCaptionLabel"
        Me.CountCaptionLabel.AutoSize = False
        Me.CountCaptionLabel.Size = New System.Drawing.Size(52, 14)
        Me.CountCaptionLabel.TabIndex = 129
        Me.CountCaptionLabel.Text = "登録数"
        '
        'TotalBox
        '
        Me.TotalBox.ReadOnly = True
        Me.TotalBox.Location = New System.Drawing.Point(64, 93)
        Me.TotalBox.Name = "TotalBox"
        Me.TotalBox.Size = New System.Drawing.Size(40, 19)
        Me.TotalBox.TabIndex = 130
        '
        'UnitCaptionLabel
        '
        Me.UnitCaptionLabel.Location = New System.Drawing.Point(108, 96)
        Me.UnitCaptionLabel.Name = "UnitCaptionLabel"
        Me.UnitCaptionLabel.AutoSize = False
        Me.UnitCaptionLabel.Size = New System.Drawing.Size(20, 14)
        Me.UnitCaptionLabel.TabIndex = 131
        Me.UnitCaptionLabel.Text = "件"
        '
        'ItemCaptionLabel
        '
        Me.ItemCaptionLabel.Location = New System.Drawing.Point(214, 14)
        Me.ItemCaptionLabel.Name = "ItemCaptionLabel"
        Me.ItemCaptionLabel.AutoSize = False
        Me.ItemCaptionLabel.Size = New System.Drawing.Size(150, 14)
        Me.ItemCaptionLabel.TabIndex = 132
        Me.ItemCaptionLabel.Text = "登録済みの付加記号"
        '
        'ItemListBox
        '
        Me.ItemListBox.FormattingEnabled = True
        Me.ItemListBox.ItemHeight = 12
        Me.ItemListBox.Location = New System.Drawing.Point(214, 30)
        Me.ItemListBox.Name = "ItemListBox"
        Me.ItemListBox.Size = New System.Drawing.Size(156, 124)
        Me.ItemListBox.TabIndex = 133
        '
        'OutputGroup
        '
        Me.OutputGroup.Controls.Add(Me.SaveCaptionLabel)
        Me.OutputGroup.Controls.Add(Me.SaveLocationBox)
        Me.OutputGroup.Controls.Add(Me.StartPrintButton)
        Me.OutputGroup.Controls.Add(Me.PrintCaptionLabel)
        Me.OutputGroup.Controls.Add(Me.OpenFolderButton)
        Me.OutputGroup.Controls.Add(Me.BrowseSaveButton)
        Me.OutputGroup.Controls.Add(Me.OutputBox)
        Me.OutputGroup.Controls.Add(Me.NoteCaptionLabel)
        Me.OutputGroup.Controls.Add(Me.PreviewButton2)
        Me.OutputGroup.Controls.Add(Me.CancelButton2)
        Me.OutputGroup.Controls.Add(Me.NoteBox)
        Me.OutputGroup.Controls.Add(Me.StatusLabel2)
        Me.OutputGroup.Controls.Add(Me.OkButton)
        Me.OutputGroup.Controls.Add(Me.HelpButton)
        Me.OutputGroup.Controls.Add(Me.StatusBox)
        Me.OutputGroup.Controls.Add(Me.CloseButton2)
        Me.OutputGroup.Location = New System.Drawing.Point(14, 880)
        Me.OutputGroup.Name = "OutputGroup"
        Me.OutputGroup.Size = New System.Drawing.Size(596, 180)
        Me.OutputGroup.TabIndex = 134
        Me.OutputGroup.Text = "部材ﾏｽﾀｰの管理"
        '
        'SaveCaptionLabel
        '
        Me.SaveCaptionLabel.Location = New System.Drawing.Point(10, 24)
        Me.SaveCaptionLabel.Name = "SaveCaptionLabel"
        Me.SaveCaptionLabel.AutoSize = False
        Me.SaveCaptionLabel.Size = New System.Drawing.Size(96, 14)
        Me.SaveCaptionLabel.TabIndex = 135
        Me.SaveCaptionLabel.Text = "外部ﾃﾞｰﾀ保存場所"
        '
        'SaveLocationBox
        '
        Me.SaveLocationBox.ReadOnly = True
        Me.SaveLocationBox.Location = New System.Drawing.Point(110, 21)
        Me.SaveLocationBox.Name = "SaveLocationBox"
        Me.SaveLocationBox.Size = New System.Drawing.Size(320, 19)
        Me.SaveLocationBox.TabIndex = 136
        '
        'StartPrintButton
        '
        Me.StartPrintButton.Location = New System.Drawing.Point(436, 17)
        Me.StartPrintButton.Name = "StartPrintButton"
        Me.StartPrintButton.Size = New System.Drawing.Size(150, 28)
        Me.StartPrintButton.TabIndex = 137
        Me.StartPrintButton.Text = "外部ﾃﾞｰﾀ保存場所の指定"
        Me.StartPrintButton.UseVisualStyleBackColor = True
        '
        'PrintCaptionLabel
        '
        Me.PrintCaptionLabel.Location = New System.Drawing.Point(10, 61)
        Me.PrintCaptionLabel.Name = "PrintCaptionLabel"
        Me.PrintCaptionLabel.AutoSize = False
        Me.PrintCaptionLabel.Size = New System.Drawing.Size(96, 14)
        Me.PrintCaptionLabel.TabIndex = 138
        Me.PrintCaptionLabel.Text = "部材ﾏｽﾀｰ"
        '
        'OpenFolderButton
        '
        Me.OpenFolderButton.Location = New System.Drawing.Point(110, 53)
        Me.OpenFolderButton.Name = "OpenFolderButton"
        Me.OpenFolderButton.Size = New System.Drawing.Size(120, 28)
        Me.OpenFolderButton.TabIndex = 139
        Me.OpenFolderButton.Text = "外部保存"
        Me.OpenFolderButton.UseVisualStyleBackColor = True
        '
        'BrowseSaveButton
        '
        Me.BrowseSaveButton.Location = New System.Drawing.Point(236, 53)
        Me.BrowseSaveButton.Name = "BrowseSaveButton"
        Me.BrowseSaveButton.Size = New System.Drawing.Size(150, 28)
        Me.BrowseSaveButton.TabIndex = 140
        Me.BrowseSaveButton.Text = "外部保存場所より読込み"
        Me.BrowseSaveButton.UseVisualStyleBackColor = True
        '
        'OutputBox
        '
        Me.OutputBox.ReadOnly = True
        Me.OutputBox.Location = New System.Drawing.Point(392, 57)
        Me.OutputBox.Name = "OutputBox"
        Me.OutputBox.Size = New System.Drawing.Size(194, 19)
        Me.OutputBox.TabIndex = 141
        Me.OutputBox.Text = "F02_部材ﾏｽﾀｰNew.DAT・MSTDR"
        '
        'NoteCaptionLabel
        '
        Me.NoteCaptionLabel.Location = New System.Drawing.Point(10, 95)
        Me.NoteCaptionLabel.Name = "NoteCaptionLabel"
        Me.NoteCaptionLabel.AutoSize = False
        Me.NoteCaptionLabel.Size = New System.Drawing.Size(96, 14)
        Me.NoteCaptionLabel.TabIndex = 142
        Me.NoteCaptionLabel.Text = "材質ﾏｽﾀｰ"
        '
        'PreviewButton2
        '
        Me.PreviewButton2.Location = New System.Drawing.Point(110, 87)
        Me.PreviewButton2.Name = "PreviewButton2"
        Me.PreviewButton2.Size = New System.Drawing.Size(120, 28)
        Me.PreviewButton2.TabIndex = 143
        Me.PreviewButton2.Text = "外部保存"
        Me.PreviewButton2.UseVisualStyleBackColor = True
        '
        'CancelButton2
        '
        Me.CancelButton2.Location = New System.Drawing.Point(236, 87)
        Me.CancelButton2.Name = "CancelButton2"
        Me.CancelButton2.Size = New System.Drawing.Size(150, 28)
        Me.CancelButton2.TabIndex = 144
        Me.CancelButton2.Text = "外部保存場所より読込み"
        Me.CancelButton2.UseVisualStyleBackColor = True
        '
        'NoteBox
        '
        Me.NoteBox.ReadOnly = True
        Me.NoteBox.Location = New System.Drawing.Point(392, 91)
        Me.NoteBox.Name = "NoteBox"
        Me.NoteBox.Size = New System.Drawing.Size(194, 19)
        Me.NoteBox.TabIndex = 145
        Me.NoteBox.Text = "F03_材質.DAT"
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Location = New System.Drawing.Point(10, 129)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.AutoSize = False
        Me.StatusLabel2.Size = New System.Drawing.Size(96, 14)
        Me.StatusLabel2.TabIndex = 146
        Me.StatusLabel2.Text = "部材付加記号"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(110, 121)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(120, 28)
        Me.OkButton.TabIndex = 147
        Me.OkButton.Text = "外部保存"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'HelpButton
        '
        Me.HelpButton.Location = New System.Drawing.Point(236, 121)
        Me.HelpButton.Name = "HelpButton"
        Me.HelpButton.Size = New System.Drawing.Size(150, 28)
        Me.HelpButton.TabIndex = 148
        Me.HelpButton.Text = "外部保存場所より読込み"
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'StatusBox
        '
        Me.StatusBox.ReadOnly = True
        Me.StatusBox.Location = New System.Drawing.Point(392, 125)
        Me.StatusBox.Name = "StatusBox"
        Me.StatusBox.Size = New System.Drawing.Size(194, 19)
        Me.StatusBox.TabIndex = 149
        Me.StatusBox.Text = "F16_部材管理_備考.DAT"
        '
        'CloseButton2
        '
        Me.CloseButton2.Location = New System.Drawing.Point(436, 146)
        Me.CloseButton2.Name = "CloseButton2"
        Me.CloseButton2.Size = New System.Drawing.Size(150, 28)
        Me.CloseButton2.TabIndex = 150
        Me.CloseButton2.Text = "部材ﾏｽﾀｰ管理の終了"
        Me.CloseButton2.UseVisualStyleBackColor = True
        '
        'NameColumn
        '
        Me.NameColumn.HeaderText = "No"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NameColumn.Width = 36
        '
        'ValueColumn
        '
        Me.ValueColumn.HeaderText = "部材名"
        Me.ValueColumn.Name = "ValueColumn"
        Me.ValueColumn.ReadOnly = True
        Me.ValueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ValueColumn.Width = 136
        '
        'TypeColumn
        '
        Me.TypeColumn.HeaderText = "単位重量"
        Me.TypeColumn.Name = "TypeColumn"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TypeColumn.Width = 60
        '
        'GroupEditorForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(615, 489)
        Me.Controls.Add(Me.PromptLabel)
        Me.Controls.Add(Me.FirstBox)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.SecondBox)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.PaperNameBox)
        Me.Controls.Add(Me.TitleLabel2)
        Me.Controls.Add(Me.ItemsList)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.ResultsGrid)
        Me.Controls.Add(Me.SubtitleLabel)
        Me.Controls.Add(Me.PrintTitleBox)
        Me.Controls.Add(Me.ColumnLabel)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.PrintHeightBox)
        Me.Controls.Add(Me.RowLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.TitleBox)
        Me.Controls.Add(Me.FooterLabel)
        Me.Controls.Add(Me.AuthorBox)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.SourceBox)
        Me.Controls.Add(Me.SourceList)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.ThirdBox)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OpenButton)
        Me.Controls.Add(Me.ImportButton)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DetailBox)
        Me.Controls.Add(Me.CopiesBox)
        Me.Controls.Add(Me.ScaleBox)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.SetupButton)
        Me.Controls.Add(Me.MarginBox)
        Me.Controls.Add(Me.DuplexGroup)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.TopBox)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.BottomBox)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.RightBox)
        Me.Controls.Add(Me.CalcSheetButton)
        Me.Controls.Add(Me.LengthInputBox)
        Me.Controls.Add(Me.ResetMarginsButton)
        Me.Controls.Add(Me.MarginLeftBox)
        Me.Controls.Add(Me.PrintPositionGroup)
        Me.Controls.Add(Me.CalcLengthButton)
        Me.Controls.Add(Me.UnitWeightInputBox)
        Me.Controls.Add(Me.WidthInputBox)
        Me.Controls.Add(Me.WidthCaptionLabel)
        Me.Controls.Add(Me.HeightInputBox)
        Me.Controls.Add(Me.HeightCaptionLabel)
        Me.Controls.Add(Me.ItemLabel)
        Me.Controls.Add(Me.LeftBox)
        Me.Controls.Add(Me.ListLabel)
        Me.Controls.Add(Me.SizeInputsGroup)
        Me.Controls.Add(Me.OutputGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form16"
        Me.Text = "部材ﾏｽﾀｰ管理"
        Me.OutputGroup.ResumeLayout(False)
        Me.OutputGroup.PerformLayout()
        Me.SizeInputsGroup.ResumeLayout(False)
        Me.SizeInputsGroup.PerformLayout()
        Me.PrintPositionGroup.ResumeLayout(False)
        Me.PrintPositionGroup.PerformLayout()
        Me.DuplexGroup.ResumeLayout(False)
        Me.DuplexGroup.PerformLayout()
        Me.BottomMarginGroup.ResumeLayout(False)
        Me.BottomMarginGroup.PerformLayout()
        Me.MarginsGroup.ResumeLayout(False)
        Me.MarginsGroup.PerformLayout()
        Me.PrinterGroup.ResumeLayout(False)
        Me.PrinterGroup.PerformLayout()
        Me.LayoutGroup.ResumeLayout(False)
        Me.LayoutGroup.PerformLayout()
        Me.MainTabPage.ResumeLayout(False)
        Me.MainTabPage.PerformLayout()
        Me.PrintTab.ResumeLayout(False)
        Me.PrintTab.PerformLayout()
        Me.ResultsTab.ResumeLayout(False)
        Me.ResultsTab.PerformLayout()
        Me.GeneralTab.ResumeLayout(False)
        Me.GeneralTab.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
