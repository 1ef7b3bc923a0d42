<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderSheetForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As DataGridViewCellStyle, DataGridViewCellStyle11 As DataGridViewCellStyle, DataGridViewCellStyle12 As DataGridViewCellStyle, DataGridViewCellStyle13 As DataGridViewCellStyle, DataGridViewCellStyle14 As DataGridViewCellStyle, DataGridViewCellStyle15 As DataGridViewCellStyle, DataGridViewCellStyle16 As DataGridViewCellStyle, DataGridViewCellStyle17 As DataGridViewCellStyle, DataGridViewCellStyle18 As DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As New DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As New DataGridViewCellStyle()
        DataGridViewCellStyle10 = New DataGridViewCellStyle()
        DataGridViewCellStyle11 = New DataGridViewCellStyle()
        DataGridViewCellStyle12 = New DataGridViewCellStyle()
        DataGridViewCellStyle13 = New DataGridViewCellStyle()
        DataGridViewCellStyle14 = New DataGridViewCellStyle()
        DataGridViewCellStyle15 = New DataGridViewCellStyle()
        DataGridViewCellStyle16 = New DataGridViewCellStyle()
        DataGridViewCellStyle17 = New DataGridViewCellStyle()
        DataGridViewCellStyle18 = New DataGridViewCellStyle()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(OrderSheetForm))
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.FifteenthButton = New System.Windows.Forms.Button()
        Me.FourteenthButton = New System.Windows.Forms.Button()
        Me.FourthButton = New System.Windows.Forms.Button()
        Me.FifthButton = New System.Windows.Forms.Button()
        Me.SixthButton = New System.Windows.Forms.Button()
        Me.SeventhButton = New System.Windows.Forms.Button()
        Me.EighthButton = New System.Windows.Forms.Button()
        Me.NinthButton = New System.Windows.Forms.Button()
        Me.SecondGrid = New System.Windows.Forms.DataGridView()
        Me.FirstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecondColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThirdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FourthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FourthTabPage = New System.Windows.Forms.TabPage()
        Me.TwentySecondButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.SixteenthButton = New System.Windows.Forms.Button()
        Me.SeventeenthButton = New System.Windows.Forms.Button()
        Me.EighteenthButton = New System.Windows.Forms.Button()
        Me.NineteenthButton = New System.Windows.Forms.Button()
        Me.TwentiethButton = New System.Windows.Forms.Button()
        Me.TwentyFirstButton = New System.Windows.Forms.Button()
        Me.ThirdGrid = New System.Windows.Forms.DataGridView()
        Me.ColumnNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeliveryContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeliveryAddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeliveryPhoneColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeliveryStandardColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.SaveHint = New System.Windows.Forms.Label()
        Me.SaveStatus = New System.Windows.Forms.Label()
        Me.SaveNameInput = New System.Windows.Forms.TextBox()
        Me.SaveNameCaption = New System.Windows.Forms.Label()
        Me.SearchInput = New System.Windows.Forms.TextBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.FirstGrid = New System.Windows.Forms.DataGridView()
        Me.ItemNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MemberSizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaterialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LengthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdjustmentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalQuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PieceWeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderWeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CutWeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WeightPerMeterColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemIndexColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ThirdTabPage = New System.Windows.Forms.TabPage()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.OrderFileGroup = New System.Windows.Forms.GroupBox()
        Me.CreateOrderFileRadio = New System.Windows.Forms.RadioButton()
        Me.NoOrderFileRadio = New System.Windows.Forms.RadioButton()
        Me.ThirteenthButton = New System.Windows.Forms.Button()
        Me.ThirteenthTextBox = New System.Windows.Forms.TextBox()
        Me.EleventhLabel = New System.Windows.Forms.Label()
        Me.SixthGroupBox = New System.Windows.Forms.GroupBox()
        Me.ThirteenthRadioButton = New System.Windows.Forms.RadioButton()
        Me.FourteenthRadioButton = New System.Windows.Forms.RadioButton()
        Me.EleventhButton = New System.Windows.Forms.Button()
        Me.TwelfthButton = New System.Windows.Forms.Button()
        Me.TenthButton = New System.Windows.Forms.Button()
        Me.TenthTextBox = New System.Windows.Forms.TextBox()
        Me.EleventhTextBox = New System.Windows.Forms.TextBox()
        Me.TwelfthTextBox = New System.Windows.Forms.TextBox()
        Me.SixthLabel = New System.Windows.Forms.Label()
        Me.SeventhLabel = New System.Windows.Forms.Label()
        Me.EighthLabel = New System.Windows.Forms.Label()
        Me.FirstGroupBox = New System.Windows.Forms.GroupBox()
        Me.FirstRadioButton = New System.Windows.Forms.RadioButton()
        Me.SecondRadioButton = New System.Windows.Forms.RadioButton()
        Me.SecondGroupBox = New System.Windows.Forms.GroupBox()
        Me.ThirdRadioButton = New System.Windows.Forms.RadioButton()
        Me.FourthRadioButton = New System.Windows.Forms.RadioButton()
        Me.ThirdGroupBox = New System.Windows.Forms.GroupBox()
        Me.FifthRadioButton = New System.Windows.Forms.RadioButton()
        Me.SixthRadioButton = New System.Windows.Forms.RadioButton()
        Me.SeventhRadioButton = New System.Windows.Forms.RadioButton()
        Me.EighthRadioButton = New System.Windows.Forms.RadioButton()
        Me.FourthGroupBox = New System.Windows.Forms.GroupBox()
        Me.ModeRadioFirst = New System.Windows.Forms.RadioButton()
        Me.NinthRadioButton = New System.Windows.Forms.RadioButton()
        Me.TenthRadioButton = New System.Windows.Forms.RadioButton()
        Me.FifthGroupBox = New System.Windows.Forms.GroupBox()
        Me.EleventhRadioButton = New System.Windows.Forms.RadioButton()
        Me.TwelfthRadioButton = New System.Windows.Forms.RadioButton()
        Me.DetailsTab = New System.Windows.Forms.TabPage()
        Me.LinePitchInput = New System.Windows.Forms.TextBox()
        Me.LinePitchCaption = New System.Windows.Forms.Label()
        Me.RowCountInput = New System.Windows.Forms.TextBox()
        Me.RowCountCaption = New System.Windows.Forms.Label()
        Me.AdjustedPositionYInput = New System.Windows.Forms.TextBox()
        Me.AdjustedPositionYCaption = New System.Windows.Forms.Label()
        Me.AllowanceYInput = New System.Windows.Forms.TextBox()
        Me.AllowanceYCaption = New System.Windows.Forms.Label()
        Me.FrameHeightInput = New System.Windows.Forms.TextBox()
        Me.FrameHeightCaption = New System.Windows.Forms.Label()
        Me.BasePositionYInput = New System.Windows.Forms.TextBox()
        Me.BasePositionYCaption = New System.Windows.Forms.Label()
        Me.SearchResultInput = New System.Windows.Forms.TextBox()
        Me.SearchCaption = New System.Windows.Forms.Label()
        Me.AllowanceXInput = New System.Windows.Forms.TextBox()
        Me.AllowanceXCaption = New System.Windows.Forms.Label()
        Me.FrameWidthInput = New System.Windows.Forms.TextBox()
        Me.FrameWidthCaption = New System.Windows.Forms.Label()
        Me.BasePositionXInput = New System.Windows.Forms.TextBox()
        Me.BasePositionXCaption = New System.Windows.Forms.Label()
        Me.BottomMarginValueLabel = New System.Windows.Forms.Label()
        Me.BottomMarginCaption = New System.Windows.Forms.Label()
        Me.RightMarginValueLabel = New System.Windows.Forms.Label()
        Me.RightMarginCaption = New System.Windows.Forms.Label()
        Me.PrintHeightValueLabel = New System.Windows.Forms.Label()
        Me.PrintHeightCaption = New System.Windows.Forms.Label()
        Me.PaperHeightValueLabel = New System.Windows.Forms.Label()
        Me.PaperHeightCaption = New System.Windows.Forms.Label()
        Me.TopMarginValueLabel = New System.Windows.Forms.Label()
        Me.TopMarginCaption = New System.Windows.Forms.Label()
        Me.LeftMarginValueLabel = New System.Windows.Forms.Label()
        Me.LeftMarginCaption = New System.Windows.Forms.Label()
        Me.PrintWidthValueLabel = New System.Windows.Forms.Label()
        Me.PrintWidthCaption = New System.Windows.Forms.Label()
        Me.PaperWidthValueLabel = New System.Windows.Forms.Label()
        Me.PaperWidthCaption = New System.Windows.Forms.Label()
        Me.PaperSizeInput = New System.Windows.Forms.TextBox()
        Me.PaperSizeCaption = New System.Windows.Forms.Label()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.FirstTextBox = New System.Windows.Forms.TextBox()
        Me.SecondTextBox = New System.Windows.Forms.TextBox()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.ThirdTextBox = New System.Windows.Forms.TextBox()
        Me.FourthTextBox = New System.Windows.Forms.TextBox()
        Me.FifthTextBox = New System.Windows.Forms.TextBox()
        Me.SixthTextBox = New System.Windows.Forms.TextBox()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.FifthLabel = New System.Windows.Forms.Label()
        Me.SeventhTextBox = New System.Windows.Forms.TextBox()
        Me.EighthTextBox = New System.Windows.Forms.TextBox()
        Me.NinthTextBox = New System.Windows.Forms.TextBox()
        Me.FirstButton = New System.Windows.Forms.Button()
        Me.ItemList = New System.Windows.Forms.CheckedListBox()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.ThirdButton = New System.Windows.Forms.Button()
        Me.NinthLabel = New System.Windows.Forms.Label()
        Me.TenthLabel = New System.Windows.Forms.Label()
        Me.TwelfthLabel = New System.Windows.Forms.Label()
        Me.ThirteenthLabel = New System.Windows.Forms.Label()
        Me.FourteenthLabel = New System.Windows.Forms.Label()
        Me.FifteenthLabel = New System.Windows.Forms.Label()
        Me.FrameShapes = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.DetailShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.BannerShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.MemberList = New System.Windows.Forms.CheckedListBox()
        Me.OrderSheetDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrinterNameInput = New System.Windows.Forms.TextBox()
        Me.PrinterCaption = New System.Windows.Forms.Label()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.PageLayoutDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PrintOptionsDialog = New System.Windows.Forms.PrintDialog()
        Me.DueDateInput = New System.Windows.Forms.TextBox()
        Me.DueDateCaption = New System.Windows.Forms.Label()
        Me.DateSelector = New System.Windows.Forms.DateTimePicker()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.FunctionKeyLabel = New System.Windows.Forms.Label()
        Me.MainTabControl.SuspendLayout()
        Me.FirstTabPage.SuspendLayout()
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FourthTabPage.SuspendLayout()
        CType(Me.ThirdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecondTabPage.SuspendLayout()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThirdTabPage.SuspendLayout()
        Me.OrderFileGroup.SuspendLayout()
        Me.SixthGroupBox.SuspendLayout()
        Me.FirstGroupBox.SuspendLayout()
        Me.SecondGroupBox.SuspendLayout()
        Me.ThirdGroupBox.SuspendLayout()
        Me.FourthGroupBox.SuspendLayout()
        Me.FifthGroupBox.SuspendLayout()
        Me.DetailsTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.FirstTabPage)
        Me.MainTabControl.Controls.Add(Me.FourthTabPage)
        Me.MainTabControl.Controls.Add(Me.SecondTabPage)
        Me.MainTabControl.Controls.Add(Me.ThirdTabPage)
        Me.MainTabControl.Controls.Add(Me.DetailsTab)
        Me.MainTabControl.Location = New System.Drawing.Point(10, 252)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(739, 289)
        Me.MainTabControl.TabIndex = 0
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.FifteenthButton)
        Me.FirstTabPage.Controls.Add(Me.FourteenthButton)
        Me.FirstTabPage.Controls.Add(Me.FourthButton)
        Me.FirstTabPage.Controls.Add(Me.FifthButton)
        Me.FirstTabPage.Controls.Add(Me.SixthButton)
        Me.FirstTabPage.Controls.Add(Me.SeventhButton)
        Me.FirstTabPage.Controls.Add(Me.EighthButton)
        Me.FirstTabPage.Controls.Add(Me.NinthButton)
        Me.FirstTabPage.Controls.Add(Me.SecondGrid)
        Me.FirstTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FirstTabPage.Name = "TabPage1"
        Me.FirstTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FirstTabPage.Size = New System.Drawing.Size(731, 263)
        Me.FirstTabPage.TabIndex = 0
        Me.FirstTabPage.Text = "手　配　先"
        Me.FirstTabPage.UseVisualStyleBackColor = True
        '
        'FifteenthButton
        '
        Me.FifteenthButton.Location = New System.Drawing.Point(574, 203)
        Me.FifteenthButton.Name = "Button22"
        Me.FifteenthButton.Size = New System.Drawing.Size(59, 50)
        Me.FifteenthButton.TabIndex = 20
        Me.FifteenthButton.Text = "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "手配先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "解除"
        Me.FifteenthButton.UseVisualStyleBackColor = True
        '
        'FourteenthButton
        '
        Me.FourteenthButton.Location = New System.Drawing.Point(509, 203)
        Me.FourteenthButton.Name = "Button20"
        Me.FourteenthButton.Size = New System.Drawing.Size(59, 50)
        Me.FourteenthButton.TabIndex = 19
        Me.FourteenthButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "手配先"
        Me.FourteenthButton.UseVisualStyleBackColor = True
        '
        'FourthButton
        '
        Me.FourthButton.Location = New System.Drawing.Point(574, 12)
        Me.FourthButton.Name = "Button9"
        Me.FourthButton.Size = New System.Drawing.Size(59, 29)
        Me.FourthButton.TabIndex = 18
        Me.FourthButton.Text = "ｸﾘｱｰ"
        Me.FourthButton.UseVisualStyleBackColor = True
        '
        'FifthButton
        '
        Me.FifthButton.Location = New System.Drawing.Point(509, 166)
        Me.FifthButton.Name = "Button8"
        Me.FifthButton.Size = New System.Drawing.Size(59, 29)
        Me.FifthButton.TabIndex = 17
        Me.FifthButton.Text = "下へ"
        Me.FifthButton.UseVisualStyleBackColor = True
        '
        'SixthButton
        '
        Me.SixthButton.Location = New System.Drawing.Point(509, 131)
        Me.SixthButton.Name = "Button7"
        Me.SixthButton.Size = New System.Drawing.Size(59, 29)
        Me.SixthButton.TabIndex = 16
        Me.SixthButton.Text = "上へ"
        Me.SixthButton.UseVisualStyleBackColor = True
        '
        'SeventhButton
        '
        Me.SeventhButton.Location = New System.Drawing.Point(509, 82)
        Me.SeventhButton.Name = "Button6"
        Me.SeventhButton.Size = New System.Drawing.Size(59, 29)
        Me.SeventhButton.TabIndex = 15
        Me.SeventhButton.Text = "修正"
        Me.SeventhButton.UseVisualStyleBackColor = True
        '
        'EighthButton
        '
        Me.EighthButton.Location = New System.Drawing.Point(509, 47)
        Me.EighthButton.Name = "Button5"
        Me.EighthButton.Size = New System.Drawing.Size(59, 29)
        Me.EighthButton.TabIndex = 14
        Me.EighthButton.Text = "削除"
        Me.EighthButton.UseVisualStyleBackColor = True
        '
        'NinthButton
        '
        Me.NinthButton.Location = New System.Drawing.Point(509, 12)
        Me.NinthButton.Name = "Button4"
        Me.NinthButton.Size = New System.Drawing.Size(59, 29)
        Me.NinthButton.TabIndex = 13
        Me.NinthButton.Text = "追加"
        Me.NinthButton.UseVisualStyleBackColor = True
        '
        'SecondGrid
        '
        Me.SecondGrid.AllowUserToResizeColumns = False
        Me.SecondGrid.AllowUserToResizeRows = False
        Me.SecondGrid.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SecondGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.SecondGrid.ColumnHeadersHeight = 30
        Me.SecondGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.SecondGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FirstColumn, Me.SecondColumn, Me.ThirdColumn, Me.FourthColumn})
        Me.SecondGrid.Location = New System.Drawing.Point(8, 12)
        Me.SecondGrid.Name = "DataGridView2"
        Me.SecondGrid.ReadOnly = True
        Me.SecondGrid.RowHeadersVisible = False
        Me.SecondGrid.RowTemplate.Height = 21
        Me.SecondGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SecondGrid.ShowCellToolTips = False
        Me.SecondGrid.Size = New System.Drawing.Size(483, 241)
        Me.SecondGrid.TabIndex = 0
        '
        'FirstColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FirstColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.FirstColumn.HeaderText = "No"
        Me.FirstColumn.Name = "Column11"
        Me.FirstColumn.ReadOnly = True
        Me.FirstColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FirstColumn.Width = 20
        '
        'SecondColumn
        '
        Me.SecondColumn.HeaderText = "手　　配　　先"
        Me.SecondColumn.Name = "Column12"
        Me.SecondColumn.ReadOnly = True
        Me.SecondColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SecondColumn.Width = 250
        '
        'ThirdColumn
        '
        Me.ThirdColumn.HeaderText = "担 当 者"
        Me.ThirdColumn.Name = "Column13"
        Me.ThirdColumn.ReadOnly = True
        Me.ThirdColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ThirdColumn.Width = 150
        '
        'FourthColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FourthColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.FourthColumn.HeaderText = "標準"
        Me.FourthColumn.Name = "Column20"
        Me.FourthColumn.ReadOnly = True
        Me.FourthColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FourthColumn.Width = 40
        '
        'FourthTabPage
        '
        Me.FourthTabPage.Controls.Add(Me.TwentySecondButton)
        Me.FourthTabPage.Controls.Add(Me.ExitButton)
        Me.FourthTabPage.Controls.Add(Me.SixteenthButton)
        Me.FourthTabPage.Controls.Add(Me.SeventeenthButton)
        Me.FourthTabPage.Controls.Add(Me.EighteenthButton)
        Me.FourthTabPage.Controls.Add(Me.NineteenthButton)
        Me.FourthTabPage.Controls.Add(Me.TwentiethButton)
        Me.FourthTabPage.Controls.Add(Me.TwentyFirstButton)
        Me.FourthTabPage.Controls.Add(Me.ThirdGrid)
        Me.FourthTabPage.Location = New System.Drawing.Point(4, 22)
        Me.FourthTabPage.Name = "TabPage5"
        Me.FourthTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FourthTabPage.Size = New System.Drawing.Size(731, 263)
        Me.FourthTabPage.TabIndex = 4
        Me.FourthTabPage.Text = "納　入　先"
        Me.FourthTabPage.UseVisualStyleBackColor = True
        '
        'TwentySecondButton
        '
        Me.TwentySecondButton.Location = New System.Drawing.Point(667, 198)
        Me.TwentySecondButton.Name = "Button30"
        Me.TwentySecondButton.Size = New System.Drawing.Size(59, 55)
        Me.TwentySecondButton.TabIndex = 8
        Me.TwentySecondButton.Text = "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "納入先" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "解除"
        Me.TwentySecondButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(602, 198)
        Me.ExitButton.Name = "Button29"
        Me.ExitButton.Size = New System.Drawing.Size(59, 55)
        Me.ExitButton.TabIndex = 7
        Me.ExitButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "標準" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "納入先"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'SixteenthButton
        '
        Me.SixteenthButton.Location = New System.Drawing.Point(667, 12)
        Me.SixteenthButton.Name = "Button28"
        Me.SixteenthButton.Size = New System.Drawing.Size(59, 29)
        Me.SixteenthButton.TabIndex = 6
        Me.SixteenthButton.Text = "クリア"
        Me.SixteenthButton.UseVisualStyleBackColor = True
        '
        'SeventeenthButton
        '
        Me.SeventeenthButton.Location = New System.Drawing.Point(602, 157)
        Me.SeventeenthButton.Name = "Button27"
        Me.SeventeenthButton.Size = New System.Drawing.Size(59, 29)
        Me.SeventeenthButton.TabIndex = 5
        Me.SeventeenthButton.Text = "下　へ"
        Me.SeventeenthButton.UseVisualStyleBackColor = True
        '
        'EighteenthButton
        '
        Me.EighteenthButton.Location = New System.Drawing.Point(602, 122)
        Me.EighteenthButton.Name = "Button26"
        Me.EighteenthButton.Size = New System.Drawing.Size(59, 29)
        Me.EighteenthButton.TabIndex = 4
        Me.EighteenthButton.Text = "上　へ"
        Me.EighteenthButton.UseVisualStyleBackColor = True
        '
        'NineteenthButton
        '
        Me.NineteenthButton.Location = New System.Drawing.Point(602, 82)
        Me.NineteenthButton.Name = "Button25"
        Me.NineteenthButton.Size = New System.Drawing.Size(59, 29)
        Me.NineteenthButton.TabIndex = 3
        Me.NineteenthButton.Text = "修　正"
        Me.NineteenthButton.UseVisualStyleBackColor = True
        '
        'TwentiethButton
        '
        Me.TwentiethButton.Location = New System.Drawing.Point(602, 47)
        Me.TwentiethButton.Name = "Button24"
        Me.TwentiethButton.Size = New System.Drawing.Size(59, 29)
        Me.TwentiethButton.TabIndex = 2
        Me.TwentiethButton.Text = "削　除"
        Me.TwentiethButton.UseVisualStyleBackColor = True
        '
        'TwentyFirstButton
        '
        Me.TwentyFirstButton.Location = New System.Drawing.Point(602, 12)
        Me.TwentyFirstButton.Name = "Button23"
        Me.TwentyFirstButton.Size = New System.Drawing.Size(59, 29)
        Me.TwentyFirstButton.TabIndex = 1
        Me.TwentyFirstButton.Text = "追　加"
        Me.TwentyFirstButton.UseVisualStyleBackColor = True
        '
        'ThirdGrid
        '
        Me.ThirdGrid.AllowUserToResizeColumns = False
        Me.ThirdGrid.AllowUserToResizeRows = False
        Me.ThirdGrid.AllowUserToAddRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ThirdGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ThirdGrid.ColumnHeadersHeight = 30
        Me.ThirdGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ThirdGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnNumber, Me.ColumnName, Me.DeliveryContactColumn, Me.DeliveryAddressColumn, Me.DeliveryPhoneColumn, Me.DeliveryStandardColumn})
        Me.ThirdGrid.Location = New System.Drawing.Point(8, 12)
        Me.ThirdGrid.Name = "DataGridView4"
        Me.ThirdGrid.ReadOnly = True
        Me.ThirdGrid.RowHeadersVisible = False
        Me.ThirdGrid.RowTemplate.Height = 21
        Me.ThirdGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ThirdGrid.ShowCellToolTips = False
        Me.ThirdGrid.Size = New System.Drawing.Size(583, 241)
        Me.ThirdGrid.TabIndex = 0
        '
        'ColumnNumber
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnNumber.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnNumber.HeaderText = "No"
        Me.ColumnNumber.Name = "Column21"
        Me.ColumnNumber.ReadOnly = True
        Me.ColumnNumber.Width = 20
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "納　　入　　先"
        Me.ColumnName.Name = "Column22"
        Me.ColumnName.ReadOnly = True
        Me.ColumnName.Width = 190
        '
        'DeliveryContactColumn
        '
        Me.DeliveryContactColumn.HeaderText = "担 当 者"
        Me.DeliveryContactColumn.Name = "Column23"
        Me.DeliveryContactColumn.ReadOnly = True
        Me.DeliveryContactColumn.Width = 110
        '
        'DeliveryAddressColumn
        '
        Me.DeliveryAddressColumn.HeaderText = "住所（概要）"
        Me.DeliveryAddressColumn.Name = "Column24"
        Me.DeliveryAddressColumn.ReadOnly = True
        Me.DeliveryAddressColumn.Width = 110
        '
        'DeliveryPhoneColumn
        '
        Me.DeliveryPhoneColumn.HeaderText = "電話番号"
        Me.DeliveryPhoneColumn.Name = "Column25"
        Me.DeliveryPhoneColumn.ReadOnly = True
        Me.DeliveryPhoneColumn.Width = 90
        '
        'DeliveryStandardColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeliveryStandardColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DeliveryStandardColumn.HeaderText = "標準"
        Me.DeliveryStandardColumn.Name = "Column26"
        Me.DeliveryStandardColumn.ReadOnly = True
        Me.DeliveryStandardColumn.Width = 40
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.SaveHint)
        Me.SecondTabPage.Controls.Add(Me.SaveStatus)
        Me.SecondTabPage.Controls.Add(Me.SaveNameInput)
        Me.SecondTabPage.Controls.Add(Me.SaveNameCaption)
        Me.SecondTabPage.Controls.Add(Me.SearchInput)
        Me.SecondTabPage.Controls.Add(Me.SaveButton)
        Me.SecondTabPage.Controls.Add(Me.FirstGrid)
        Me.SecondTabPage.Location = New System.Drawing.Point(4, 22)
        Me.SecondTabPage.Name = "TabPage2"
        Me.SecondTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SecondTabPage.Size = New System.Drawing.Size(731, 263)
        Me.SecondTabPage.TabIndex = 1
        Me.SecondTabPage.Text = "手　配　明　細"
        Me.SecondTabPage.UseVisualStyleBackColor = True
        '
        'SaveHint
        '
        Me.SaveHint.AutoSize = True
        Me.SaveHint.Location = New System.Drawing.Point(413, 12)
        Me.SaveHint.Name = "Label36"
        Me.SaveHint.Size = New System.Drawing.Size(50, 12)
        Me.SaveHint.TabIndex = 8
        Me.SaveHint.Text = "本に変更"
        '
        'SaveStatus
        '
        Me.SaveStatus.AutoSize = True
        Me.SaveStatus.Location = New System.Drawing.Point(276, 11)
        Me.SaveStatus.Name = "Label34"
        Me.SaveStatus.Size = New System.Drawing.Size(92, 12)
        Me.SaveStatus.TabIndex = 7
        Me.SaveStatus.Text = "の調整本数を → "
        '
        'SaveNameInput
        '
        Me.SaveNameInput.Location = New System.Drawing.Point(244, 8)
        Me.SaveNameInput.Name = "TextBox16"
        Me.SaveNameInput.ReadOnly = True
        Me.SaveNameInput.Size = New System.Drawing.Size(24, 19)
        Me.SaveNameInput.TabIndex = 6
        Me.SaveNameInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SaveNameCaption
        '
        Me.SaveNameCaption.AutoSize = True
        Me.SaveNameCaption.Location = New System.Drawing.Point(219, 12)
        Me.SaveNameCaption.Name = "Label35"
        Me.SaveNameCaption.Size = New System.Drawing.Size(19, 12)
        Me.SaveNameCaption.TabIndex = 5
        Me.SaveNameCaption.Text = "No"
        '
        'SearchInput
        '
        Me.SearchInput.Location = New System.Drawing.Point(368, 9)
        Me.SearchInput.Name = "TextBox17"
        Me.SearchInput.Size = New System.Drawing.Size(39, 19)
        Me.SearchInput.TabIndex = 4
        Me.SearchInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(469, 7)
        Me.SaveButton.Name = "Button11"
        Me.SaveButton.Size = New System.Drawing.Size(97, 23)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "本数を確定"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'FirstGrid
        '
        Me.FirstGrid.AllowUserToResizeColumns = False
        Me.FirstGrid.AllowUserToResizeRows = False
        Me.FirstGrid.AllowUserToAddRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FirstGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.FirstGrid.ColumnHeadersHeight = 30
        Me.FirstGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.FirstGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNumberColumn, Me.MemberSizeColumn, Me.MaterialColumn, Me.LengthColumn, Me.QuantityColumn, Me.AdjustmentColumn, Me.TotalQuantityColumn, Me.PieceWeightColumn, Me.OrderWeightColumn, Me.CutWeightColumn, Me.WeightPerMeterColumn, Me.ItemIndexColumn})
        Me.FirstGrid.Location = New System.Drawing.Point(8, 32)
        Me.FirstGrid.Name = "DataGridView1"
        Me.FirstGrid.RowHeadersVisible = False
        Me.FirstGrid.RowTemplate.Height = 21
        Me.FirstGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.FirstGrid.ShowCellToolTips = False
        Me.FirstGrid.Size = New System.Drawing.Size(703, 222)
        Me.FirstGrid.TabIndex = 0
        '
        'ItemNumberColumn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ItemNumberColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.ItemNumberColumn.HeaderText = "No"
        Me.ItemNumberColumn.Name = "Column1"
        Me.ItemNumberColumn.ReadOnly = True
        Me.ItemNumberColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemNumberColumn.Width = 20
        '
        'MemberSizeColumn
        '
        Me.MemberSizeColumn.HeaderText = "部　材　サ　イ　ズ"
        Me.MemberSizeColumn.Name = "Column2"
        Me.MemberSizeColumn.ReadOnly = True
        Me.MemberSizeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MemberSizeColumn.Width = 140
        '
        'MaterialColumn
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MaterialColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.MaterialColumn.HeaderText = "材　質"
        Me.MaterialColumn.Name = "Column3"
        Me.MaterialColumn.ReadOnly = True
        Me.MaterialColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MaterialColumn.Width = 80
        '
        'LengthColumn
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.LengthColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.LengthColumn.HeaderText = "長　さ"
        Me.LengthColumn.Name = "Column4"
        Me.LengthColumn.ReadOnly = True
        Me.LengthColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LengthColumn.Width = 60
        '
        'QuantityColumn
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.QuantityColumn.HeaderText = "本数"
        Me.QuantityColumn.Name = "Column5"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 40
        '
        'AdjustmentColumn
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AdjustmentColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AdjustmentColumn.HeaderText = "調整"
        Me.AdjustmentColumn.Name = "Column6"
        Me.AdjustmentColumn.ReadOnly = True
        Me.AdjustmentColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AdjustmentColumn.Width = 40
        '
        'TotalQuantityColumn
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalQuantityColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalQuantityColumn.HeaderText = "合計本"
        Me.TotalQuantityColumn.Name = "Column7"
        Me.TotalQuantityColumn.ReadOnly = True
        Me.TotalQuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalQuantityColumn.Width = 48
        '
        'PieceWeightColumn
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PieceWeightColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.PieceWeightColumn.HeaderText = "Kg/本"
        Me.PieceWeightColumn.Name = "Column8"
        Me.PieceWeightColumn.ReadOnly = True
        Me.PieceWeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PieceWeightColumn.Width = 48
        '
        'OrderWeightColumn
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OrderWeightColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.OrderWeightColumn.HeaderText = "手配重量"
        Me.OrderWeightColumn.Name = "Column9"
        Me.OrderWeightColumn.ReadOnly = True
        Me.OrderWeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OrderWeightColumn.Width = 60
        '
        'CutWeightColumn
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CutWeightColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.CutWeightColumn.HeaderText = "取合重量"
        Me.CutWeightColumn.Name = "Column10"
        Me.CutWeightColumn.ReadOnly = True
        Me.CutWeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CutWeightColumn.Width = 60
        '
        'WeightPerMeterColumn
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.WeightPerMeterColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.WeightPerMeterColumn.HeaderText = "Kg/m"
        Me.WeightPerMeterColumn.Name = "Column14"
        Me.WeightPerMeterColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WeightPerMeterColumn.Width = 40
        '
        'ItemIndexColumn
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ItemIndexColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.ItemIndexColumn.HeaderText = "配番"
        Me.ItemIndexColumn.Name = "Column15"
        Me.ItemIndexColumn.Width = 40
        '
        'ThirdTabPage
        '
        Me.ThirdTabPage.Controls.Add(Me.OrderFileGroup)
        Me.ThirdTabPage.Controls.Add(Me.ThirteenthButton)
        Me.ThirdTabPage.Controls.Add(Me.ThirteenthTextBox)
        Me.ThirdTabPage.Controls.Add(Me.EleventhLabel)
        Me.ThirdTabPage.Controls.Add(Me.SixthGroupBox)
        Me.ThirdTabPage.Controls.Add(Me.EleventhButton)
        Me.ThirdTabPage.Controls.Add(Me.TwelfthButton)
        Me.ThirdTabPage.Controls.Add(Me.TenthButton)
        Me.ThirdTabPage.Controls.Add(Me.TenthTextBox)
        Me.ThirdTabPage.Controls.Add(Me.EleventhTextBox)
        Me.ThirdTabPage.Controls.Add(Me.TwelfthTextBox)
        Me.ThirdTabPage.Controls.Add(Me.SixthLabel)
        Me.ThirdTabPage.Controls.Add(Me.SeventhLabel)
        Me.ThirdTabPage.Controls.Add(Me.EighthLabel)
        Me.ThirdTabPage.Controls.Add(Me.FirstGroupBox)
        Me.ThirdTabPage.Controls.Add(Me.SecondGroupBox)
        Me.ThirdTabPage.Controls.Add(Me.ThirdGroupBox)
        Me.ThirdTabPage.Controls.Add(Me.FourthGroupBox)
        Me.ThirdTabPage.Controls.Add(Me.FifthGroupBox)
        Me.ThirdTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ThirdTabPage.Name = "TabPage3"
        Me.ThirdTabPage.Size = New System.Drawing.Size(731, 263)
        Me.ThirdTabPage.TabIndex = 2
        Me.ThirdTabPage.Text = "会社情報・諸条件"
        Me.ThirdTabPage.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(653, 158)
        Me.ResetButton.Name = "Button13"
        Me.ResetButton.Size = New System.Drawing.Size(95, 45)
        Me.ResetButton.TabIndex = 25
        Me.ResetButton.Text = "今の手配ﾃﾞｰﾀ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "を記録"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'OrderFileGroup
        '
        Me.OrderFileGroup.Controls.Add(Me.CreateOrderFileRadio)
        Me.OrderFileGroup.Controls.Add(Me.NoOrderFileRadio)
        Me.OrderFileGroup.Location = New System.Drawing.Point(496, 115)
        Me.OrderFileGroup.Name = "GroupBox1"
        Me.OrderFileGroup.Size = New System.Drawing.Size(109, 66)
        Me.OrderFileGroup.TabIndex = 24
        Me.OrderFileGroup.TabStop = False
        Me.OrderFileGroup.Text = "手配書ﾃﾞｰﾀ作成"
        '
        'CreateOrderFileRadio
        '
        Me.CreateOrderFileRadio.AutoSize = True
        Me.CreateOrderFileRadio.Location = New System.Drawing.Point(9, 21)
        Me.CreateOrderFileRadio.Name = "RadioButton2"
        Me.CreateOrderFileRadio.Size = New System.Drawing.Size(66, 16)
        Me.CreateOrderFileRadio.TabIndex = 1
        Me.CreateOrderFileRadio.TabStop = True
        Me.CreateOrderFileRadio.Text = "作成する"
        Me.CreateOrderFileRadio.UseVisualStyleBackColor = True
        '
        'NoOrderFileRadio
        '
        Me.NoOrderFileRadio.AutoSize = True
        Me.NoOrderFileRadio.Location = New System.Drawing.Point(9, 41)
        Me.NoOrderFileRadio.Name = "RadioButton17"
        Me.NoOrderFileRadio.Size = New System.Drawing.Size(76, 16)
        Me.NoOrderFileRadio.TabIndex = 0
        Me.NoOrderFileRadio.TabStop = True
        Me.NoOrderFileRadio.Text = "作成しない"
        Me.NoOrderFileRadio.UseVisualStyleBackColor = True
        '
        'ThirteenthButton
        '
        Me.ThirteenthButton.Location = New System.Drawing.Point(519, 83)
        Me.ThirteenthButton.Name = "Button19"
        Me.ThirteenthButton.Size = New System.Drawing.Size(65, 19)
        Me.ThirteenthButton.TabIndex = 23
        Me.ThirteenthButton.Text = "入力完了"
        Me.ThirteenthButton.UseVisualStyleBackColor = True
        '
        'ThirteenthTextBox
        '
        Me.ThirteenthTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ThirteenthTextBox.Location = New System.Drawing.Point(93, 83)
        Me.ThirteenthTextBox.Name = "TextBox14"
        Me.ThirteenthTextBox.Size = New System.Drawing.Size(420, 19)
        Me.ThirteenthTextBox.TabIndex = 22
        '
        'EleventhLabel
        '
        Me.EleventhLabel.AutoSize = True
        Me.EleventhLabel.Location = New System.Drawing.Point(17, 87)
        Me.EleventhLabel.Name = "Label14"
        Me.EleventhLabel.Size = New System.Drawing.Size(64, 12)
        Me.EleventhLabel.TabIndex = 21
        Me.EleventhLabel.Text = "E-mailなど："
        '
        'SixthGroupBox
        '
        Me.SixthGroupBox.Controls.Add(Me.ThirteenthRadioButton)
        Me.SixthGroupBox.Controls.Add(Me.FourteenthRadioButton)
        Me.SixthGroupBox.Location = New System.Drawing.Point(372, 190)
        Me.SixthGroupBox.Name = "GroupBox7"
        Me.SixthGroupBox.Size = New System.Drawing.Size(111, 66)
        Me.SixthGroupBox.TabIndex = 20
        Me.SixthGroupBox.TabStop = False
        Me.SixthGroupBox.Text = "物件情報の印刷"
        '
        'ThirteenthRadioButton
        '
        Me.ThirteenthRadioButton.AutoSize = True
        Me.ThirteenthRadioButton.Location = New System.Drawing.Point(9, 41)
        Me.ThirteenthRadioButton.Name = "RadioButton16"
        Me.ThirteenthRadioButton.Size = New System.Drawing.Size(41, 16)
        Me.ThirteenthRadioButton.TabIndex = 1
        Me.ThirteenthRadioButton.TabStop = True
        Me.ThirteenthRadioButton.Text = "書く"
        Me.ThirteenthRadioButton.UseVisualStyleBackColor = True
        '
        'FourteenthRadioButton
        '
        Me.FourteenthRadioButton.AutoSize = True
        Me.FourteenthRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.FourteenthRadioButton.Name = "RadioButton15"
        Me.FourteenthRadioButton.Size = New System.Drawing.Size(65, 16)
        Me.FourteenthRadioButton.TabIndex = 0
        Me.FourteenthRadioButton.TabStop = True
        Me.FourteenthRadioButton.Text = "書かない"
        Me.FourteenthRadioButton.UseVisualStyleBackColor = True
        '
        'EleventhButton
        '
        Me.EleventhButton.Location = New System.Drawing.Point(519, 58)
        Me.EleventhButton.Name = "Button18"
        Me.EleventhButton.Size = New System.Drawing.Size(65, 19)
        Me.EleventhButton.TabIndex = 18
        Me.EleventhButton.Text = "入力完了"
        Me.EleventhButton.UseVisualStyleBackColor = True
        '
        'TwelfthButton
        '
        Me.TwelfthButton.Location = New System.Drawing.Point(519, 33)
        Me.TwelfthButton.Name = "Button17"
        Me.TwelfthButton.Size = New System.Drawing.Size(65, 19)
        Me.TwelfthButton.TabIndex = 17
        Me.TwelfthButton.Text = "入力完了"
        Me.TwelfthButton.UseVisualStyleBackColor = True
        '
        'TenthButton
        '
        Me.TenthButton.Location = New System.Drawing.Point(519, 8)
        Me.TenthButton.Name = "Button16"
        Me.TenthButton.Size = New System.Drawing.Size(65, 19)
        Me.TenthButton.TabIndex = 16
        Me.TenthButton.Text = "入力完了"
        Me.TenthButton.UseVisualStyleBackColor = True
        '
        'TenthTextBox
        '
        Me.TenthTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TenthTextBox.Location = New System.Drawing.Point(93, 58)
        Me.TenthTextBox.Name = "TextBox13"
        Me.TenthTextBox.Size = New System.Drawing.Size(420, 19)
        Me.TenthTextBox.TabIndex = 15
        '
        'EleventhTextBox
        '
        Me.EleventhTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.EleventhTextBox.Location = New System.Drawing.Point(93, 33)
        Me.EleventhTextBox.Name = "TextBox12"
        Me.EleventhTextBox.Size = New System.Drawing.Size(420, 19)
        Me.EleventhTextBox.TabIndex = 14
        '
        'TwelfthTextBox
        '
        Me.TwelfthTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TwelfthTextBox.Location = New System.Drawing.Point(93, 8)
        Me.TwelfthTextBox.Name = "TextBox11"
        Me.TwelfthTextBox.Size = New System.Drawing.Size(420, 19)
        Me.TwelfthTextBox.TabIndex = 13
        '
        'SixthLabel
        '
        Me.SixthLabel.AutoSize = True
        Me.SixthLabel.Location = New System.Drawing.Point(17, 62)
        Me.SixthLabel.Name = "Label9"
        Me.SixthLabel.Size = New System.Drawing.Size(71, 12)
        Me.SixthLabel.TabIndex = 12
        Me.SixthLabel.Text = "電話番号等："
        '
        'SeventhLabel
        '
        Me.SeventhLabel.AutoSize = True
        Me.SeventhLabel.Location = New System.Drawing.Point(17, 38)
        Me.SeventhLabel.Name = "Label8"
        Me.SeventhLabel.Size = New System.Drawing.Size(59, 12)
        Me.SeventhLabel.TabIndex = 11
        Me.SeventhLabel.Text = "会社名等："
        '
        'EighthLabel
        '
        Me.EighthLabel.AutoSize = True
        Me.EighthLabel.Location = New System.Drawing.Point(17, 14)
        Me.EighthLabel.Name = "Label7"
        Me.EighthLabel.Size = New System.Drawing.Size(55, 12)
        Me.EighthLabel.TabIndex = 10
        Me.EighthLabel.Text = "住 所 等："
        '
        'FirstGroupBox
        '
        Me.FirstGroupBox.Controls.Add(Me.FirstRadioButton)
        Me.FirstGroupBox.Controls.Add(Me.SecondRadioButton)
        Me.FirstGroupBox.Location = New System.Drawing.Point(372, 115)
        Me.FirstGroupBox.Name = "GroupBox6"
        Me.FirstGroupBox.Size = New System.Drawing.Size(111, 66)
        Me.FirstGroupBox.TabIndex = 9
        Me.FirstGroupBox.TabStop = False
        Me.FirstGroupBox.Text = "部材毎並び順"
        '
        'FirstRadioButton
        '
        Me.FirstRadioButton.AutoSize = True
        Me.FirstRadioButton.Location = New System.Drawing.Point(9, 41)
        Me.FirstRadioButton.Name = "RadioButton14"
        Me.FirstRadioButton.Size = New System.Drawing.Size(83, 16)
        Me.FirstRadioButton.TabIndex = 1
        Me.FirstRadioButton.TabStop = True
        Me.FirstRadioButton.Text = "昇順（短→）"
        Me.FirstRadioButton.UseVisualStyleBackColor = True
        '
        'SecondRadioButton
        '
        Me.SecondRadioButton.AutoSize = True
        Me.SecondRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.SecondRadioButton.Name = "RadioButton13"
        Me.SecondRadioButton.Size = New System.Drawing.Size(83, 16)
        Me.SecondRadioButton.TabIndex = 0
        Me.SecondRadioButton.TabStop = True
        Me.SecondRadioButton.Text = "降順（長→）"
        Me.SecondRadioButton.UseVisualStyleBackColor = True
        '
        'SecondGroupBox
        '
        Me.SecondGroupBox.Controls.Add(Me.ThirdRadioButton)
        Me.SecondGroupBox.Controls.Add(Me.FourthRadioButton)
        Me.SecondGroupBox.Location = New System.Drawing.Point(19, 190)
        Me.SecondGroupBox.Name = "GroupBox5"
        Me.SecondGroupBox.Size = New System.Drawing.Size(111, 66)
        Me.SecondGroupBox.TabIndex = 8
        Me.SecondGroupBox.TabStop = False
        Me.SecondGroupBox.Text = "印刷様式"
        '
        'ThirdRadioButton
        '
        Me.ThirdRadioButton.AutoSize = True
        Me.ThirdRadioButton.Location = New System.Drawing.Point(9, 41)
        Me.ThirdRadioButton.Name = "RadioButton12"
        Me.ThirdRadioButton.Size = New System.Drawing.Size(63, 16)
        Me.ThirdRadioButton.TabIndex = 1
        Me.ThirdRadioButton.TabStop = True
        Me.ThirdRadioButton.Text = "KM様式"
        Me.ThirdRadioButton.UseVisualStyleBackColor = True
        '
        'FourthRadioButton
        '
        Me.FourthRadioButton.AutoSize = True
        Me.FourthRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.FourthRadioButton.Name = "RadioButton11"
        Me.FourthRadioButton.Size = New System.Drawing.Size(71, 16)
        Me.FourthRadioButton.TabIndex = 0
        Me.FourthRadioButton.TabStop = True
        Me.FourthRadioButton.Text = "基本様式"
        Me.FourthRadioButton.UseVisualStyleBackColor = True
        '
        'ThirdGroupBox
        '
        Me.ThirdGroupBox.Controls.Add(Me.FifthRadioButton)
        Me.ThirdGroupBox.Controls.Add(Me.SixthRadioButton)
        Me.ThirdGroupBox.Controls.Add(Me.SeventhRadioButton)
        Me.ThirdGroupBox.Controls.Add(Me.EighthRadioButton)
        Me.ThirdGroupBox.Location = New System.Drawing.Point(263, 115)
        Me.ThirdGroupBox.Name = "GroupBox4"
        Me.ThirdGroupBox.Size = New System.Drawing.Size(95, 112)
        Me.ThirdGroupBox.TabIndex = 7
        Me.ThirdGroupBox.TabStop = False
        Me.ThirdGroupBox.Text = "パンチ位置"
        '
        'FifthRadioButton
        '
        Me.FifthRadioButton.AutoSize = True
        Me.FifthRadioButton.Location = New System.Drawing.Point(9, 86)
        Me.FifthRadioButton.Name = "RadioButton10"
        Me.FifthRadioButton.Size = New System.Drawing.Size(76, 16)
        Me.FifthRadioButton.TabIndex = 3
        Me.FifthRadioButton.TabStop = True
        Me.FifthRadioButton.Text = "印刷しない"
        Me.FifthRadioButton.UseVisualStyleBackColor = True
        '
        'SixthRadioButton
        '
        Me.SixthRadioButton.AutoSize = True
        Me.SixthRadioButton.Location = New System.Drawing.Point(9, 64)
        Me.SixthRadioButton.Name = "RadioButton9"
        Me.SixthRadioButton.Size = New System.Drawing.Size(71, 16)
        Me.SixthRadioButton.TabIndex = 2
        Me.SixthRadioButton.TabStop = True
        Me.SixthRadioButton.Text = "両方印刷"
        Me.SixthRadioButton.UseVisualStyleBackColor = True
        '
        'SeventhRadioButton
        '
        Me.SeventhRadioButton.AutoSize = True
        Me.SeventhRadioButton.Location = New System.Drawing.Point(9, 43)
        Me.SeventhRadioButton.Name = "RadioButton8"
        Me.SeventhRadioButton.Size = New System.Drawing.Size(68, 16)
        Me.SeventhRadioButton.TabIndex = 1
        Me.SeventhRadioButton.TabStop = True
        Me.SeventhRadioButton.Text = "上に印刷"
        Me.SeventhRadioButton.UseVisualStyleBackColor = True
        '
        'EighthRadioButton
        '
        Me.EighthRadioButton.AutoSize = True
        Me.EighthRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.EighthRadioButton.Name = "RadioButton7"
        Me.EighthRadioButton.Size = New System.Drawing.Size(68, 16)
        Me.EighthRadioButton.TabIndex = 0
        Me.EighthRadioButton.TabStop = True
        Me.EighthRadioButton.Text = "左に印刷"
        Me.EighthRadioButton.UseVisualStyleBackColor = True
        '
        'FourthGroupBox
        '
        Me.FourthGroupBox.Controls.Add(Me.ModeRadioFirst)
        Me.FourthGroupBox.Controls.Add(Me.NinthRadioButton)
        Me.FourthGroupBox.Controls.Add(Me.TenthRadioButton)
        Me.FourthGroupBox.Location = New System.Drawing.Point(140, 115)
        Me.FourthGroupBox.Name = "GroupBox3"
        Me.FourthGroupBox.Size = New System.Drawing.Size(111, 91)
        Me.FourthGroupBox.TabIndex = 6
        Me.FourthGroupBox.TabStop = False
        Me.FourthGroupBox.Text = "どちらにタブが上"
        '
        'ModeRadioFirst
        '
        Me.ModeRadioFirst.AutoSize = True
        Me.ModeRadioFirst.Location = New System.Drawing.Point(9, 64)
        Me.ModeRadioFirst.Name = "RadioButton1"
        Me.ModeRadioFirst.Size = New System.Drawing.Size(71, 16)
        Me.ModeRadioFirst.TabIndex = 2
        Me.ModeRadioFirst.TabStop = True
        Me.ModeRadioFirst.Text = "手配明細"
        Me.ModeRadioFirst.UseVisualStyleBackColor = True
        '
        'NinthRadioButton
        '
        Me.NinthRadioButton.AutoSize = True
        Me.NinthRadioButton.Location = New System.Drawing.Point(9, 43)
        Me.NinthRadioButton.Name = "RadioButton6"
        Me.NinthRadioButton.Size = New System.Drawing.Size(59, 16)
        Me.NinthRadioButton.TabIndex = 1
        Me.NinthRadioButton.TabStop = True
        Me.NinthRadioButton.Text = "納入先"
        Me.NinthRadioButton.UseVisualStyleBackColor = True
        '
        'TenthRadioButton
        '
        Me.TenthRadioButton.AutoSize = True
        Me.TenthRadioButton.Location = New System.Drawing.Point(10, 21)
        Me.TenthRadioButton.Name = "RadioButton5"
        Me.TenthRadioButton.Size = New System.Drawing.Size(59, 16)
        Me.TenthRadioButton.TabIndex = 0
        Me.TenthRadioButton.TabStop = True
        Me.TenthRadioButton.Text = "手配先"
        Me.TenthRadioButton.UseVisualStyleBackColor = True
        '
        'FifthGroupBox
        '
        Me.FifthGroupBox.Controls.Add(Me.EleventhRadioButton)
        Me.FifthGroupBox.Controls.Add(Me.TwelfthRadioButton)
        Me.FifthGroupBox.Location = New System.Drawing.Point(19, 115)
        Me.FifthGroupBox.Name = "GroupBox2"
        Me.FifthGroupBox.Size = New System.Drawing.Size(111, 66)
        Me.FifthGroupBox.TabIndex = 5
        Me.FifthGroupBox.TabStop = False
        Me.FifthGroupBox.Text = "印刷後の処理"
        '
        'EleventhRadioButton
        '
        Me.EleventhRadioButton.AutoSize = True
        Me.EleventhRadioButton.Location = New System.Drawing.Point(9, 41)
        Me.EleventhRadioButton.Name = "RadioButton4"
        Me.EleventhRadioButton.Size = New System.Drawing.Size(74, 16)
        Me.EleventhRadioButton.TabIndex = 1
        Me.EleventhRadioButton.TabStop = True
        Me.EleventhRadioButton.Text = "直ちに戻る"
        Me.EleventhRadioButton.UseVisualStyleBackColor = True
        '
        'TwelfthRadioButton
        '
        Me.TwelfthRadioButton.AutoSize = True
        Me.TwelfthRadioButton.Location = New System.Drawing.Point(9, 21)
        Me.TwelfthRadioButton.Name = "RadioButton3"
        Me.TwelfthRadioButton.Size = New System.Drawing.Size(94, 16)
        Me.TwelfthRadioButton.TabIndex = 0
        Me.TwelfthRadioButton.TabStop = True
        Me.TwelfthRadioButton.Text = "そのままの画面"
        Me.TwelfthRadioButton.UseVisualStyleBackColor = True
        '
        'DetailsTab
        '
        Me.DetailsTab.Controls.Add(Me.LinePitchInput)
        Me.DetailsTab.Controls.Add(Me.LinePitchCaption)
        Me.DetailsTab.Controls.Add(Me.RowCountInput)
        Me.DetailsTab.Controls.Add(Me.RowCountCaption)
        Me.DetailsTab.Controls.Add(Me.AdjustedPositionYInput)
        Me.DetailsTab.Controls.Add(Me.AdjustedPositionYCaption)
        Me.DetailsTab.Controls.Add(Me.AllowanceYInput)
        Me.DetailsTab.Controls.Add(Me.AllowanceYCaption)
        Me.DetailsTab.Controls.Add(Me.FrameHeightInput)
        Me.DetailsTab.Controls.Add(Me.FrameHeightCaption)
        Me.DetailsTab.Controls.Add(Me.BasePositionYInput)
        Me.DetailsTab.Controls.Add(Me.BasePositionYCaption)
        Me.DetailsTab.Controls.Add(Me.SearchResultInput)
        Me.DetailsTab.Controls.Add(Me.SearchCaption)
        Me.DetailsTab.Controls.Add(Me.AllowanceXInput)
        Me.DetailsTab.Controls.Add(Me.AllowanceXCaption)
        Me.DetailsTab.Controls.Add(Me.FrameWidthInput)
        Me.DetailsTab.Controls.Add(Me.FrameWidthCaption)
        Me.DetailsTab.Controls.Add(Me.BasePositionXInput)
        Me.DetailsTab.Controls.Add(Me.BasePositionXCaption)
        Me.DetailsTab.Controls.Add(Me.BottomMarginValueLabel)
        Me.DetailsTab.Controls.Add(Me.BottomMarginCaption)
        Me.DetailsTab.Controls.Add(Me.RightMarginValueLabel)
        Me.DetailsTab.Controls.Add(Me.RightMarginCaption)
        Me.DetailsTab.Controls.Add(Me.PrintHeightValueLabel)
        Me.DetailsTab.Controls.Add(Me.PrintHeightCaption)
        Me.DetailsTab.Controls.Add(Me.PaperHeightValueLabel)
        Me.DetailsTab.Controls.Add(Me.PaperHeightCaption)
        Me.DetailsTab.Controls.Add(Me.TopMarginValueLabel)
        Me.DetailsTab.Controls.Add(Me.TopMarginCaption)
        Me.DetailsTab.Controls.Add(Me.LeftMarginValueLabel)
        Me.DetailsTab.Controls.Add(Me.LeftMarginCaption)
        Me.DetailsTab.Controls.Add(Me.PrintWidthValueLabel)
        Me.DetailsTab.Controls.Add(Me.PrintWidthCaption)
        Me.DetailsTab.Controls.Add(Me.PaperWidthValueLabel)
        Me.DetailsTab.Controls.Add(Me.PaperWidthCaption)
        Me.DetailsTab.Controls.Add(Me.PaperSizeInput)
        Me.DetailsTab.Controls.Add(Me.PaperSizeCaption)
        Me.DetailsTab.Location = New System.Drawing.Point(4, 22)
        Me.DetailsTab.Name = "TabPage4"
        Me.DetailsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DetailsTab.Size = New System.Drawing.Size(731, 263)
        Me.DetailsTab.TabIndex = 5
        Me.DetailsTab.Text = "印刷情報"
        Me.DetailsTab.UseVisualStyleBackColor = True
        '
        'LinePitchInput
        '
        Me.LinePitchInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinePitchInput.Location = New System.Drawing.Point(277, 166)
        Me.LinePitchInput.Name = "TextBox27"
        Me.LinePitchInput.ReadOnly = True
        Me.LinePitchInput.Size = New System.Drawing.Size(38, 19)
        Me.LinePitchInput.TabIndex = 138
        Me.LinePitchInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinePitchCaption
        '
        Me.LinePitchCaption.Location = New System.Drawing.Point(155, 168)
        Me.LinePitchCaption.Name = "Label46"
        Me.LinePitchCaption.Size = New System.Drawing.Size(116, 17)
        Me.LinePitchCaption.TabIndex = 137
        Me.LinePitchCaption.Text = "行のﾋﾟｯﾁ (mm/行) ="
        Me.LinePitchCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RowCountInput
        '
        Me.RowCountInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RowCountInput.Location = New System.Drawing.Point(277, 143)
        Me.RowCountInput.Name = "TextBox26"
        Me.RowCountInput.ReadOnly = True
        Me.RowCountInput.Size = New System.Drawing.Size(38, 19)
        Me.RowCountInput.TabIndex = 136
        Me.RowCountInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'RowCountCaption
        '
        Me.RowCountCaption.Location = New System.Drawing.Point(166, 145)
        Me.RowCountCaption.Name = "Label45"
        Me.RowCountCaption.Size = New System.Drawing.Size(105, 17)
        Me.RowCountCaption.TabIndex = 135
        Me.RowCountCaption.Text = "総行数 ="
        Me.RowCountCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AdjustedPositionYInput
        '
        Me.AdjustedPositionYInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AdjustedPositionYInput.Location = New System.Drawing.Point(277, 236)
        Me.AdjustedPositionYInput.Name = "TextBox25"
        Me.AdjustedPositionYInput.ReadOnly = True
        Me.AdjustedPositionYInput.Size = New System.Drawing.Size(38, 19)
        Me.AdjustedPositionYInput.TabIndex = 134
        Me.AdjustedPositionYInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AdjustedPositionYCaption
        '
        Me.AdjustedPositionYCaption.Location = New System.Drawing.Point(139, 238)
        Me.AdjustedPositionYCaption.Name = "Label44"
        Me.AdjustedPositionYCaption.Size = New System.Drawing.Size(132, 17)
        Me.AdjustedPositionYCaption.TabIndex = 133
        Me.AdjustedPositionYCaption.Text = "実際の基本印刷位置y ="
        Me.AdjustedPositionYCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AllowanceYInput
        '
        Me.AllowanceYInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AllowanceYInput.Location = New System.Drawing.Point(277, 213)
        Me.AllowanceYInput.Name = "TextBox24"
        Me.AllowanceYInput.ReadOnly = True
        Me.AllowanceYInput.Size = New System.Drawing.Size(38, 19)
        Me.AllowanceYInput.TabIndex = 132
        Me.AllowanceYInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AllowanceYCaption
        '
        Me.AllowanceYCaption.Location = New System.Drawing.Point(166, 215)
        Me.AllowanceYCaption.Name = "Label43"
        Me.AllowanceYCaption.Size = New System.Drawing.Size(105, 17)
        Me.AllowanceYCaption.TabIndex = 131
        Me.AllowanceYCaption.Text = "印刷余裕寸法y ="
        Me.AllowanceYCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrameHeightInput
        '
        Me.FrameHeightInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FrameHeightInput.Location = New System.Drawing.Point(277, 189)
        Me.FrameHeightInput.Name = "TextBox23"
        Me.FrameHeightInput.ReadOnly = True
        Me.FrameHeightInput.Size = New System.Drawing.Size(38, 19)
        Me.FrameHeightInput.TabIndex = 130
        Me.FrameHeightInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameHeightCaption
        '
        Me.FrameHeightCaption.Location = New System.Drawing.Point(166, 191)
        Me.FrameHeightCaption.Name = "Label42"
        Me.FrameHeightCaption.Size = New System.Drawing.Size(105, 17)
        Me.FrameHeightCaption.TabIndex = 129
        Me.FrameHeightCaption.Text = "印刷枠の必要高さ ="
        Me.FrameHeightCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BasePositionYInput
        '
        Me.BasePositionYInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BasePositionYInput.Location = New System.Drawing.Point(277, 120)
        Me.BasePositionYInput.Name = "TextBox22"
        Me.BasePositionYInput.ReadOnly = True
        Me.BasePositionYInput.Size = New System.Drawing.Size(38, 19)
        Me.BasePositionYInput.TabIndex = 128
        Me.BasePositionYInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BasePositionYCaption
        '
        Me.BasePositionYCaption.Location = New System.Drawing.Point(166, 122)
        Me.BasePositionYCaption.Name = "Label41"
        Me.BasePositionYCaption.Size = New System.Drawing.Size(105, 17)
        Me.BasePositionYCaption.TabIndex = 127
        Me.BasePositionYCaption.Text = "基本印刷位置y ="
        Me.BasePositionYCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SearchResultInput
        '
        Me.SearchResultInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchResultInput.Location = New System.Drawing.Point(277, 87)
        Me.SearchResultInput.Name = "TextBox21"
        Me.SearchResultInput.ReadOnly = True
        Me.SearchResultInput.Size = New System.Drawing.Size(38, 19)
        Me.SearchResultInput.TabIndex = 126
        Me.SearchResultInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SearchCaption
        '
        Me.SearchCaption.Location = New System.Drawing.Point(139, 89)
        Me.SearchCaption.Name = "Label40"
        Me.SearchCaption.Size = New System.Drawing.Size(132, 17)
        Me.SearchCaption.TabIndex = 125
        Me.SearchCaption.Text = "実際の基本印刷位置x ="
        Me.SearchCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AllowanceXInput
        '
        Me.AllowanceXInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AllowanceXInput.Location = New System.Drawing.Point(277, 62)
        Me.AllowanceXInput.Name = "TextBox20"
        Me.AllowanceXInput.ReadOnly = True
        Me.AllowanceXInput.Size = New System.Drawing.Size(38, 19)
        Me.AllowanceXInput.TabIndex = 124
        Me.AllowanceXInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AllowanceXCaption
        '
        Me.AllowanceXCaption.Location = New System.Drawing.Point(166, 64)
        Me.AllowanceXCaption.Name = "Label39"
        Me.AllowanceXCaption.Size = New System.Drawing.Size(105, 16)
        Me.AllowanceXCaption.TabIndex = 123
        Me.AllowanceXCaption.Text = "印刷余裕寸法x ="
        Me.AllowanceXCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrameWidthInput
        '
        Me.FrameWidthInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FrameWidthInput.Location = New System.Drawing.Point(277, 37)
        Me.FrameWidthInput.Name = "TextBox19"
        Me.FrameWidthInput.ReadOnly = True
        Me.FrameWidthInput.Size = New System.Drawing.Size(38, 19)
        Me.FrameWidthInput.TabIndex = 122
        Me.FrameWidthInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrameWidthCaption
        '
        Me.FrameWidthCaption.Location = New System.Drawing.Point(166, 39)
        Me.FrameWidthCaption.Name = "Label38"
        Me.FrameWidthCaption.Size = New System.Drawing.Size(105, 16)
        Me.FrameWidthCaption.TabIndex = 121
        Me.FrameWidthCaption.Text = "印刷枠の必要幅 ="
        Me.FrameWidthCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BasePositionXInput
        '
        Me.BasePositionXInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BasePositionXInput.Location = New System.Drawing.Point(277, 14)
        Me.BasePositionXInput.Name = "TextBox18"
        Me.BasePositionXInput.ReadOnly = True
        Me.BasePositionXInput.Size = New System.Drawing.Size(38, 19)
        Me.BasePositionXInput.TabIndex = 120
        Me.BasePositionXInput.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BasePositionXCaption
        '
        Me.BasePositionXCaption.Location = New System.Drawing.Point(166, 16)
        Me.BasePositionXCaption.Name = "Label37"
        Me.BasePositionXCaption.Size = New System.Drawing.Size(105, 17)
        Me.BasePositionXCaption.TabIndex = 119
        Me.BasePositionXCaption.Text = "基本印刷位置x ="
        Me.BasePositionXCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BottomMarginValueLabel
        '
        Me.BottomMarginValueLabel.Location = New System.Drawing.Point(77, 162)
        Me.BottomMarginValueLabel.Name = "Label19"
        Me.BottomMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.BottomMarginValueLabel.TabIndex = 118
        Me.BottomMarginValueLabel.Text = "label19"
        Me.BottomMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomMarginCaption
        '
        Me.BottomMarginCaption.Location = New System.Drawing.Point(16, 162)
        Me.BottomMarginCaption.Name = "Label18"
        Me.BottomMarginCaption.Size = New System.Drawing.Size(60, 14)
        Me.BottomMarginCaption.TabIndex = 117
        Me.BottomMarginCaption.Text = "下ﾏｰｼﾞﾝ ="
        Me.BottomMarginCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RightMarginValueLabel
        '
        Me.RightMarginValueLabel.Location = New System.Drawing.Point(77, 132)
        Me.RightMarginValueLabel.Name = "Label10"
        Me.RightMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.RightMarginValueLabel.TabIndex = 116
        Me.RightMarginValueLabel.Text = "label10"
        Me.RightMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RightMarginCaption
        '
        Me.RightMarginCaption.Location = New System.Drawing.Point(16, 132)
        Me.RightMarginCaption.Name = "Label11"
        Me.RightMarginCaption.Size = New System.Drawing.Size(60, 14)
        Me.RightMarginCaption.TabIndex = 115
        Me.RightMarginCaption.Text = "右ﾏｰｼﾞﾝ ="
        Me.RightMarginCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintHeightValueLabel
        '
        Me.PrintHeightValueLabel.Location = New System.Drawing.Point(74, 96)
        Me.PrintHeightValueLabel.Name = "Label20"
        Me.PrintHeightValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PrintHeightValueLabel.TabIndex = 114
        Me.PrintHeightValueLabel.Text = "label20"
        Me.PrintHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintHeightCaption
        '
        Me.PrintHeightCaption.Location = New System.Drawing.Point(14, 96)
        Me.PrintHeightCaption.Name = "Label21"
        Me.PrintHeightCaption.Size = New System.Drawing.Size(55, 14)
        Me.PrintHeightCaption.TabIndex = 113
        Me.PrintHeightCaption.Text = "印刷高 ="
        Me.PrintHeightCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperHeightValueLabel
        '
        Me.PaperHeightValueLabel.Location = New System.Drawing.Point(75, 61)
        Me.PaperHeightValueLabel.Name = "Label22"
        Me.PaperHeightValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PaperHeightValueLabel.TabIndex = 112
        Me.PaperHeightValueLabel.Text = "label22"
        Me.PaperHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperHeightCaption
        '
        Me.PaperHeightCaption.Location = New System.Drawing.Point(14, 61)
        Me.PaperHeightCaption.Name = "Label23"
        Me.PaperHeightCaption.Size = New System.Drawing.Size(55, 14)
        Me.PaperHeightCaption.TabIndex = 111
        Me.PaperHeightCaption.Text = "用紙高 ="
        Me.PaperHeightCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TopMarginValueLabel
        '
        Me.TopMarginValueLabel.Location = New System.Drawing.Point(77, 148)
        Me.TopMarginValueLabel.Name = "Label24"
        Me.TopMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.TopMarginValueLabel.TabIndex = 110
        Me.TopMarginValueLabel.Text = "label24"
        Me.TopMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopMarginCaption
        '
        Me.TopMarginCaption.Location = New System.Drawing.Point(16, 148)
        Me.TopMarginCaption.Name = "Label25"
        Me.TopMarginCaption.Size = New System.Drawing.Size(60, 14)
        Me.TopMarginCaption.TabIndex = 109
        Me.TopMarginCaption.Text = "上ﾏｰｼﾞﾝ ="
        Me.TopMarginCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LeftMarginValueLabel
        '
        Me.LeftMarginValueLabel.Location = New System.Drawing.Point(77, 116)
        Me.LeftMarginValueLabel.Name = "Label26"
        Me.LeftMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.LeftMarginValueLabel.TabIndex = 108
        Me.LeftMarginValueLabel.Text = "label26"
        Me.LeftMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LeftMarginCaption
        '
        Me.LeftMarginCaption.Location = New System.Drawing.Point(16, 116)
        Me.LeftMarginCaption.Name = "Label27"
        Me.LeftMarginCaption.Size = New System.Drawing.Size(60, 14)
        Me.LeftMarginCaption.TabIndex = 107
        Me.LeftMarginCaption.Text = "左ﾏｰｼﾞﾝ ="
        Me.LeftMarginCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintWidthValueLabel
        '
        Me.PrintWidthValueLabel.Location = New System.Drawing.Point(74, 79)
        Me.PrintWidthValueLabel.Name = "Label28"
        Me.PrintWidthValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PrintWidthValueLabel.TabIndex = 106
        Me.PrintWidthValueLabel.Text = "label28"
        Me.PrintWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintWidthCaption
        '
        Me.PrintWidthCaption.Location = New System.Drawing.Point(14, 79)
        Me.PrintWidthCaption.Name = "Label29"
        Me.PrintWidthCaption.Size = New System.Drawing.Size(55, 14)
        Me.PrintWidthCaption.TabIndex = 105
        Me.PrintWidthCaption.Text = "印刷幅 ="
        Me.PrintWidthCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperWidthValueLabel
        '
        Me.PaperWidthValueLabel.Location = New System.Drawing.Point(75, 42)
        Me.PaperWidthValueLabel.Name = "Label30"
        Me.PaperWidthValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PaperWidthValueLabel.TabIndex = 104
        Me.PaperWidthValueLabel.Text = "label30"
        Me.PaperWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperWidthCaption
        '
        Me.PaperWidthCaption.Location = New System.Drawing.Point(14, 42)
        Me.PaperWidthCaption.Name = "Label31"
        Me.PaperWidthCaption.Size = New System.Drawing.Size(55, 14)
        Me.PaperWidthCaption.TabIndex = 103
        Me.PaperWidthCaption.Text = "用紙幅 ="
        Me.PaperWidthCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperSizeInput
        '
        Me.PaperSizeInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PaperSizeInput.Location = New System.Drawing.Point(94, 14)
        Me.PaperSizeInput.Name = "TextBox10"
        Me.PaperSizeInput.ReadOnly = True
        Me.PaperSizeInput.Size = New System.Drawing.Size(34, 19)
        Me.PaperSizeInput.TabIndex = 102
        '
        'PaperSizeCaption
        '
        Me.PaperSizeCaption.Location = New System.Drawing.Point(18, 16)
        Me.PaperSizeCaption.Name = "Label32"
        Me.PaperSizeCaption.Size = New System.Drawing.Size(68, 16)
        Me.PaperSizeCaption.TabIndex = 101
        Me.PaperSizeCaption.Text = "印刷用紙 ="
        Me.PaperSizeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FirstLabel
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FirstLabel.Location = New System.Drawing.Point(15, 116)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(47, 12)
        Me.FirstLabel.TabIndex = 1
        Me.FirstLabel.Text = "手配先："
        '
        'FirstTextBox
        '
        Me.FirstTextBox.Location = New System.Drawing.Point(68, 113)
        Me.FirstTextBox.Name = "TextBox1"
        Me.FirstTextBox.Size = New System.Drawing.Size(254, 19)
        Me.FirstTextBox.TabIndex = 2
        '
        'SecondTextBox
        '
        Me.SecondTextBox.Location = New System.Drawing.Point(68, 138)
        Me.SecondTextBox.Name = "TextBox2"
        Me.SecondTextBox.Size = New System.Drawing.Size(201, 19)
        Me.SecondTextBox.TabIndex = 4
        '
        'SecondLabel
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SecondLabel.Location = New System.Drawing.Point(18, 170)
        Me.SecondLabel.Name = "Label2"
        Me.SecondLabel.Size = New System.Drawing.Size(47, 12)
        Me.SecondLabel.TabIndex = 3
        Me.SecondLabel.Text = "納入先："
        '
        'ThirdTextBox
        '
        Me.ThirdTextBox.Location = New System.Drawing.Point(68, 166)
        Me.ThirdTextBox.Name = "TextBox3"
        Me.ThirdTextBox.Size = New System.Drawing.Size(193, 19)
        Me.ThirdTextBox.TabIndex = 5
        '
        'FourthTextBox
        '
        Me.FourthTextBox.Location = New System.Drawing.Point(68, 191)
        Me.FourthTextBox.Name = "TextBox4"
        Me.FourthTextBox.Size = New System.Drawing.Size(110, 19)
        Me.FourthTextBox.TabIndex = 6
        '
        'FifthTextBox
        '
        Me.FifthTextBox.Location = New System.Drawing.Point(68, 216)
        Me.FifthTextBox.Name = "TextBox5"
        Me.FifthTextBox.Size = New System.Drawing.Size(110, 19)
        Me.FifthTextBox.TabIndex = 7
        '
        'SixthTextBox
        '
        Me.SixthTextBox.Location = New System.Drawing.Point(234, 216)
        Me.SixthTextBox.Name = "TextBox6"
        Me.SixthTextBox.Size = New System.Drawing.Size(89, 19)
        Me.SixthTextBox.TabIndex = 8
        '
        'ThirdLabel
        '
        Me.ThirdLabel.AutoSize = True
        Me.ThirdLabel.Location = New System.Drawing.Point(15, 9)
        Me.ThirdLabel.Name = "Label3"
        Me.ThirdLabel.Size = New System.Drawing.Size(59, 12)
        Me.ThirdLabel.TabIndex = 9
        Me.ThirdLabel.Text = "物件名称："
        '
        'FourthLabel
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Location = New System.Drawing.Point(15, 33)
        Me.FourthLabel.Name = "Label4"
        Me.FourthLabel.Size = New System.Drawing.Size(59, 12)
        Me.FourthLabel.TabIndex = 10
        Me.FourthLabel.Text = "区分名称："
        '
        'FifthLabel
        '
        Me.FifthLabel.AutoSize = True
        Me.FifthLabel.Location = New System.Drawing.Point(15, 55)
        Me.FifthLabel.Name = "Label5"
        Me.FifthLabel.Size = New System.Drawing.Size(63, 12)
        Me.FifthLabel.TabIndex = 11
        Me.FifthLabel.Text = "ﾌｧｲﾙ名称："
        '
        'SeventhTextBox
        '
        Me.SeventhTextBox.Location = New System.Drawing.Point(80, 6)
        Me.SeventhTextBox.Name = "TextBox7"
        Me.SeventhTextBox.Size = New System.Drawing.Size(242, 19)
        Me.SeventhTextBox.TabIndex = 12
        '
        'EighthTextBox
        '
        Me.EighthTextBox.Location = New System.Drawing.Point(80, 30)
        Me.EighthTextBox.Name = "TextBox8"
        Me.EighthTextBox.Size = New System.Drawing.Size(242, 19)
        Me.EighthTextBox.TabIndex = 13
        '
        'NinthTextBox
        '
        Me.NinthTextBox.Location = New System.Drawing.Point(80, 52)
        Me.NinthTextBox.Name = "TextBox9"
        Me.NinthTextBox.Size = New System.Drawing.Size(242, 19)
        Me.NinthTextBox.TabIndex = 14
        '
        'FirstButton
        '
        Me.FirstButton.Location = New System.Drawing.Point(653, 16)
        Me.FirstButton.Name = "Button1"
        Me.FirstButton.Size = New System.Drawing.Size(95, 33)
        Me.FirstButton.TabIndex = 16
        Me.FirstButton.Text = "クリップ複写"
        Me.FirstButton.UseVisualStyleBackColor = True
        '
        'ItemList
        '
        Me.ItemList.FormattingEnabled = True
        Me.ItemList.Location = New System.Drawing.Point(393, 36)
        Me.ItemList.Name = "CheckedListBox1"
        Me.ItemList.Size = New System.Drawing.Size(246, 88)
        Me.ItemList.TabIndex = 17
        '
        'SecondButton
        '
        Me.SecondButton.Location = New System.Drawing.Point(653, 106)
        Me.SecondButton.Name = "Button2"
        Me.SecondButton.Size = New System.Drawing.Size(95, 45)
        Me.SecondButton.TabIndex = 20
        Me.SecondButton.Text = "印刷開始"
        Me.SecondButton.UseVisualStyleBackColor = True
        '
        'ThirdButton
        '
        Me.ThirdButton.Location = New System.Drawing.Point(652, 212)
        Me.ThirdButton.Name = "Button3"
        Me.ThirdButton.Size = New System.Drawing.Size(95, 50)
        Me.ThirdButton.TabIndex = 21
        Me.ThirdButton.Text = "終　了"
        Me.ThirdButton.UseVisualStyleBackColor = True
        '
        'NinthLabel
        '
        Me.NinthLabel.AutoSize = True
        Me.NinthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.NinthLabel.Location = New System.Drawing.Point(326, 116)
        Me.NinthLabel.Name = "Label12"
        Me.NinthLabel.Size = New System.Drawing.Size(46, 12)
        Me.NinthLabel.TabIndex = 22
        Me.NinthLabel.Text = "(Max88)"
        '
        'TenthLabel
        '
        Me.TenthLabel.AutoSize = True
        Me.TenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TenthLabel.Location = New System.Drawing.Point(276, 141)
        Me.TenthLabel.Name = "Label13"
        Me.TenthLabel.Size = New System.Drawing.Size(46, 12)
        Me.TenthLabel.TabIndex = 23
        Me.TenthLabel.Text = "(Max88)"
        '
        'TwelfthLabel
        '
        Me.TwelfthLabel.AutoSize = True
        Me.TwelfthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TwelfthLabel.Location = New System.Drawing.Point(276, 168)
        Me.TwelfthLabel.Name = "Label6"
        Me.TwelfthLabel.Size = New System.Drawing.Size(46, 12)
        Me.TwelfthLabel.TabIndex = 24
        Me.TwelfthLabel.Text = "(Max88)"
        '
        'ThirteenthLabel
        '
        Me.ThirteenthLabel.AutoSize = True
        Me.ThirteenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ThirteenthLabel.Location = New System.Drawing.Point(184, 194)
        Me.ThirteenthLabel.Name = "Label15"
        Me.ThirteenthLabel.Size = New System.Drawing.Size(46, 12)
        Me.ThirteenthLabel.TabIndex = 25
        Me.ThirteenthLabel.Text = "(Max88)"
        '
        'FourteenthLabel
        '
        Me.FourteenthLabel.AutoSize = True
        Me.FourteenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FourteenthLabel.Location = New System.Drawing.Point(184, 219)
        Me.FourteenthLabel.Name = "Label16"
        Me.FourteenthLabel.Size = New System.Drawing.Size(46, 12)
        Me.FourteenthLabel.TabIndex = 26
        Me.FourteenthLabel.Text = "(Max88)"
        '
        'FifteenthLabel
        '
        Me.FifteenthLabel.AutoSize = True
        Me.FifteenthLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FifteenthLabel.Location = New System.Drawing.Point(329, 219)
        Me.FifteenthLabel.Name = "Label17"
        Me.FifteenthLabel.Size = New System.Drawing.Size(46, 12)
        Me.FifteenthLabel.TabIndex = 27
        Me.FifteenthLabel.Text = "(Max88)"
        '
        'FrameShapes
        '
        Me.FrameShapes.Location = New System.Drawing.Point(0, 0)
        Me.FrameShapes.Margin = New System.Windows.Forms.Padding(0)
        Me.FrameShapes.Name = "ShapeContainer1"
        Me.FrameShapes.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.DetailShape, Me.BannerShape})
        Me.FrameShapes.Size = New System.Drawing.Size(757, 548)
        Me.FrameShapes.TabIndex = 28
        Me.FrameShapes.TabStop = False
        '
        'DetailShape
        '
        Me.DetailShape.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DetailShape.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.DetailShape.Location = New System.Drawing.Point(10, 163)
        Me.DetailShape.Name = "RectangleShape2"
        Me.DetailShape.Size = New System.Drawing.Size(365, 75)
        '
        'BannerShape
        '
        Me.BannerShape.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BannerShape.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.BannerShape.Location = New System.Drawing.Point(10, 109)
        Me.BannerShape.Name = "RectangleShape1"
        Me.BannerShape.Size = New System.Drawing.Size(365, 51)
        '
        'MemberList
        '
        Me.MemberList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MemberList.FormattingEnabled = True
        Me.MemberList.Location = New System.Drawing.Point(394, 137)
        Me.MemberList.Name = "CheckedListBox2"
        Me.MemberList.Size = New System.Drawing.Size(245, 102)
        Me.MemberList.TabIndex = 29
        '
        'PrinterNameInput
        '
        Me.PrinterNameInput.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrinterNameInput.Location = New System.Drawing.Point(444, 6)
        Me.PrinterNameInput.Name = "TextBox15"
        Me.PrinterNameInput.ReadOnly = True
        Me.PrinterNameInput.Size = New System.Drawing.Size(195, 19)
        Me.PrinterNameInput.TabIndex = 110
        '
        'PrinterCaption
        '
        Me.PrinterCaption.Location = New System.Drawing.Point(357, 7)
        Me.PrinterCaption.Name = "Label33"
        Me.PrinterCaption.Size = New System.Drawing.Size(97, 17)
        Me.PrinterCaption.TabIndex = 109
        Me.PrinterCaption.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.PrinterCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(653, 55)
        Me.PrintButton.Name = "Button10"
        Me.PrintButton.Size = New System.Drawing.Size(95, 45)
        Me.PrintButton.TabIndex = 111
        Me.PrintButton.Text = "プレビュー"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'PageLayoutDialog
        '
        Me.PageLayoutDialog.Document = Me.OrderSheetDocument
        '
        'PrintOptionsDialog
        '
        Me.PrintOptionsDialog.Document = Me.OrderSheetDocument
        Me.PrintOptionsDialog.UseEXDialog = True
        '
        'DueDateInput
        '
        Me.DueDateInput.Location = New System.Drawing.Point(80, 82)
        Me.DueDateInput.Name = "TextBox28"
        Me.DueDateInput.Size = New System.Drawing.Size(112, 19)
        Me.DueDateInput.TabIndex = 113
        '
        'DueDateCaption
        '
        Me.DueDateCaption.AutoSize = True
        Me.DueDateCaption.Location = New System.Drawing.Point(15, 85)
        Me.DueDateCaption.Name = "Label47"
        Me.DueDateCaption.Size = New System.Drawing.Size(59, 12)
        Me.DueDateCaption.TabIndex = 112
        Me.DueDateCaption.Text = "希望納期："
        '
        'DateSelector
        '
        Me.DateSelector.Location = New System.Drawing.Point(261, 82)
        Me.DateSelector.Name = "DateTimePicker1"
        Me.DateSelector.Size = New System.Drawing.Size(116, 19)
        Me.DateSelector.TabIndex = 114
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(198, 80)
        Me.ClearButton.Name = "Button12"
        Me.ClearButton.Size = New System.Drawing.Size(57, 23)
        Me.ClearButton.TabIndex = 115
        Me.ClearButton.Text = "納期ｸﾘｱ"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'FunctionKeyLabel
        '
        Me.FunctionKeyLabel.AutoSize = True
        Me.FunctionKeyLabel.Location = New System.Drawing.Point(723, 1)
        Me.FunctionKeyLabel.Name = "Label48"
        Me.FunctionKeyLabel.Size = New System.Drawing.Size(24, 12)
        Me.FunctionKeyLabel.TabIndex = 116
        Me.FunctionKeyLabel.Text = "F19"
        '
        'OrderSheetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 548)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.FunctionKeyLabel)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.DateSelector)
        Me.Controls.Add(Me.DueDateInput)
        Me.Controls.Add(Me.DueDateCaption)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PrinterNameInput)
        Me.Controls.Add(Me.PrinterCaption)
        Me.Controls.Add(Me.MemberList)
        Me.Controls.Add(Me.FifteenthLabel)
        Me.Controls.Add(Me.FourteenthLabel)
        Me.Controls.Add(Me.ThirteenthLabel)
        Me.Controls.Add(Me.TwelfthLabel)
        Me.Controls.Add(Me.TenthLabel)
        Me.Controls.Add(Me.NinthLabel)
        Me.Controls.Add(Me.ThirdButton)
        Me.Controls.Add(Me.SecondButton)
        Me.Controls.Add(Me.ItemList)
        Me.Controls.Add(Me.FirstButton)
        Me.Controls.Add(Me.NinthTextBox)
        Me.Controls.Add(Me.EighthTextBox)
        Me.Controls.Add(Me.SeventhTextBox)
        Me.Controls.Add(Me.FifthLabel)
        Me.Controls.Add(Me.FourthLabel)
        Me.Controls.Add(Me.ThirdLabel)
        Me.Controls.Add(Me.SixthTextBox)
        Me.Controls.Add(Me.FifthTextBox)
        Me.Controls.Add(Me.FourthTextBox)
        Me.Controls.Add(Me.ThirdTextBox)
        Me.Controls.Add(Me.SecondTextBox)
        Me.Controls.Add(Me.SecondLabel)
        Me.Controls.Add(Me.FirstTextBox)
        Me.Controls.Add(Me.FirstLabel)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.FrameShapes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form19"
        Me.Text = "材料手配書の印刷 "
        Me.MainTabControl.ResumeLayout(False)
        Me.FirstTabPage.ResumeLayout(False)
        CType(Me.SecondGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FourthTabPage.ResumeLayout(False)
        CType(Me.ThirdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecondTabPage.ResumeLayout(False)
        Me.SecondTabPage.PerformLayout()
        CType(Me.FirstGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThirdTabPage.ResumeLayout(False)
        Me.ThirdTabPage.PerformLayout()
        Me.OrderFileGroup.ResumeLayout(False)
        Me.OrderFileGroup.PerformLayout()
        Me.SixthGroupBox.ResumeLayout(False)
        Me.SixthGroupBox.PerformLayout()
        Me.FirstGroupBox.ResumeLayout(False)
        Me.FirstGroupBox.PerformLayout()
        Me.SecondGroupBox.ResumeLayout(False)
        Me.SecondGroupBox.PerformLayout()
        Me.ThirdGroupBox.ResumeLayout(False)
        Me.ThirdGroupBox.PerformLayout()
        Me.FourthGroupBox.ResumeLayout(False)
        Me.FourthGroupBox.PerformLayout()
        Me.FifthGroupBox.ResumeLayout(False)
        Me.FifthGroupBox.PerformLayout()
        Me.DetailsTab.ResumeLayout(False)
        Me.DetailsTab.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
