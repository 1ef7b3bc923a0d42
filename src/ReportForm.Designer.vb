<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SectionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SectionRadioOne = New System.Windows.Forms.RadioButton()
        Me.SectionRadioTwo = New System.Windows.Forms.RadioButton()
        Me.SectionRadioThree = New System.Windows.Forms.RadioButton()
        Me.ShapeGroupBox = New System.Windows.Forms.GroupBox()
        Me.ShapeRadioOne = New System.Windows.Forms.RadioButton()
        Me.ShapeRadioTwo = New System.Windows.Forms.RadioButton()
        Me.ShapeRadioThree = New System.Windows.Forms.RadioButton()
        Me.ShapeRadioFour = New System.Windows.Forms.RadioButton()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.MaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me.MaterialRadioOne = New System.Windows.Forms.RadioButton()
        Me.MaterialRadioTwo = New System.Windows.Forms.RadioButton()
        Me.UnitGroupBox = New System.Windows.Forms.GroupBox()
        Me.UnitRadioOne = New System.Windows.Forms.RadioButton()
        Me.UnitRadioTwo = New System.Windows.Forms.RadioButton()
        Me.QuantityGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuantityRadioOne = New System.Windows.Forms.RadioButton()
        Me.QuantityRadioTwo = New System.Windows.Forms.RadioButton()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.WeightTextBox = New System.Windows.Forms.TextBox()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.LengthTextBox = New System.Windows.Forms.TextBox()
        Me.LengthLabel = New System.Windows.Forms.Label()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.HeightLabel = New System.Windows.Forms.Label()
        Me.ThicknessLabel = New System.Windows.Forms.Label()
        Me.UnitLabelOne = New System.Windows.Forms.Label()
        Me.UnitLabelTwo = New System.Windows.Forms.Label()
        Me.UnitLabelThree = New System.Windows.Forms.Label()
        Me.UnitLabelFour = New System.Windows.Forms.Label()
        Me.UnitLabelFive = New System.Windows.Forms.Label()
        Me.UnitLabelSix = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.SubtotalLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.RemarkLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.ReportDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrintSetupDialog = New System.Windows.Forms.PrintDialog()
        Me.PageLayoutDialog = New System.Windows.Forms.PageSetupDialog()
        Me.PreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.ItemListBox = New System.Windows.Forms.CheckedListBox()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.ItemCodeLabel = New System.Windows.Forms.Label()
        Me.ItemSizeLabel = New System.Windows.Forms.Label()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.GradeTextBox = New System.Windows.Forms.TextBox()
        Me.MemoTextBox = New System.Windows.Forms.TextBox()
        Me.MemoLabel = New System.Windows.Forms.Label()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.StatusInfoLabel = New System.Windows.Forms.Label()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.EnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.SectionGroupBox.SuspendLayout()
        Me.ShapeGroupBox.SuspendLayout()
        Me.MaterialGroupBox.SuspendLayout()
        Me.UnitGroupBox.SuspendLayout()
        Me.QuantityGroupBox.SuspendLayout()
        Me.ActionGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(3, 9)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(113, 22)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "印刷するﾌｧｲﾙ名称"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SectionGroupBox
        '
        Me.SectionGroupBox.Controls.Add(Me.SectionRadioOne)
        Me.SectionGroupBox.Controls.Add(Me.SectionRadioTwo)
        Me.SectionGroupBox.Controls.Add(Me.SectionRadioThree)
        Me.SectionGroupBox.Location = New System.Drawing.Point(8, 35)
        Me.SectionGroupBox.Name = "GroupBox1"
        Me.SectionGroupBox.Size = New System.Drawing.Size(93, 76)
        Me.SectionGroupBox.TabIndex = 1
        Me.SectionGroupBox.TabStop = False
        Me.SectionGroupBox.Text = "印刷内容"
        '
        'SectionRadioOne
        '
        Me.SectionRadioOne.AutoSize = True
        Me.SectionRadioOne.Location = New System.Drawing.Point(11, 54)
        Me.SectionRadioOne.Name = "RadioButton3"
        Me.SectionRadioOne.Size = New System.Drawing.Size(71, 16)
        Me.SectionRadioOne.TabIndex = 2
        Me.SectionRadioOne.TabStop = True
        Me.SectionRadioOne.Text = "両方印刷"
        Me.SectionRadioOne.UseVisualStyleBackColor = True
        '
        'SectionRadioTwo
        '
        Me.SectionRadioTwo.AutoSize = True
        Me.SectionRadioTwo.Location = New System.Drawing.Point(11, 35)
        Me.SectionRadioTwo.Name = "RadioButton2"
        Me.SectionRadioTwo.Size = New System.Drawing.Size(65, 16)
        Me.SectionRadioTwo.TabIndex = 1
        Me.SectionRadioTwo.TabStop = True
        Me.SectionRadioTwo.Text = "ﾏｰｸ付き"
        Me.SectionRadioTwo.UseVisualStyleBackColor = True
        '
        'SectionRadioThree
        '
        Me.SectionRadioThree.AutoSize = True
        Me.SectionRadioThree.Location = New System.Drawing.Point(11, 17)
        Me.SectionRadioThree.Name = "RadioButton1"
        Me.SectionRadioThree.Size = New System.Drawing.Size(73, 16)
        Me.SectionRadioThree.TabIndex = 0
        Me.SectionRadioThree.TabStop = True
        Me.SectionRadioThree.Text = "ﾍﾞｰｽ計画"
        Me.SectionRadioThree.UseVisualStyleBackColor = True
        '
        'ShapeGroupBox
        '
        Me.ShapeGroupBox.Controls.Add(Me.ShapeRadioOne)
        Me.ShapeGroupBox.Controls.Add(Me.ShapeRadioTwo)
        Me.ShapeGroupBox.Controls.Add(Me.ShapeRadioThree)
        Me.ShapeGroupBox.Controls.Add(Me.ShapeRadioFour)
        Me.ShapeGroupBox.Location = New System.Drawing.Point(8, 120)
        Me.ShapeGroupBox.Name = "GroupBox2"
        Me.ShapeGroupBox.Size = New System.Drawing.Size(93, 99)
        Me.ShapeGroupBox.TabIndex = 2
        Me.ShapeGroupBox.TabStop = False
        Me.ShapeGroupBox.Text = "ﾊﾟﾝﾁ位置印刷"
        '
        'ShapeRadioOne
        '
        Me.ShapeRadioOne.AutoSize = True
        Me.ShapeRadioOne.Location = New System.Drawing.Point(11, 75)
        Me.ShapeRadioOne.Name = "RadioButton7"
        Me.ShapeRadioOne.Size = New System.Drawing.Size(76, 16)
        Me.ShapeRadioOne.TabIndex = 3
        Me.ShapeRadioOne.TabStop = True
        Me.ShapeRadioOne.Text = "印刷しない"
        Me.ShapeRadioOne.UseVisualStyleBackColor = True
        '
        'ShapeRadioTwo
        '
        Me.ShapeRadioTwo.AutoSize = True
        Me.ShapeRadioTwo.Location = New System.Drawing.Point(11, 56)
        Me.ShapeRadioTwo.Name = "RadioButton6"
        Me.ShapeRadioTwo.Size = New System.Drawing.Size(71, 16)
        Me.ShapeRadioTwo.TabIndex = 2
        Me.ShapeRadioTwo.TabStop = True
        Me.ShapeRadioTwo.Text = "両方印刷"
        Me.ShapeRadioTwo.UseVisualStyleBackColor = True
        '
        'ShapeRadioThree
        '
        Me.ShapeRadioThree.AutoSize = True
        Me.ShapeRadioThree.Location = New System.Drawing.Point(11, 37)
        Me.ShapeRadioThree.Name = "RadioButton5"
        Me.ShapeRadioThree.Size = New System.Drawing.Size(68, 16)
        Me.ShapeRadioThree.TabIndex = 1
        Me.ShapeRadioThree.TabStop = True
        Me.ShapeRadioThree.Text = "上に印刷"
        Me.ShapeRadioThree.UseVisualStyleBackColor = True
        '
        'ShapeRadioFour
        '
        Me.ShapeRadioFour.AutoSize = True
        Me.ShapeRadioFour.Location = New System.Drawing.Point(11, 19)
        Me.ShapeRadioFour.Name = "RadioButton4"
        Me.ShapeRadioFour.Size = New System.Drawing.Size(68, 16)
        Me.ShapeRadioFour.TabIndex = 0
        Me.ShapeRadioFour.TabStop = True
        Me.ShapeRadioFour.Text = "左に印刷"
        Me.ShapeRadioFour.UseVisualStyleBackColor = True
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(122, 11)
        Me.NameTextBox.Name = "TextBox1"
        Me.NameTextBox.ReadOnly = True
        Me.NameTextBox.Size = New System.Drawing.Size(172, 19)
        Me.NameTextBox.TabIndex = 3
        '
        'MaterialGroupBox
        '
        Me.MaterialGroupBox.Controls.Add(Me.MaterialRadioOne)
        Me.MaterialGroupBox.Controls.Add(Me.MaterialRadioTwo)
        Me.MaterialGroupBox.Location = New System.Drawing.Point(115, 36)
        Me.MaterialGroupBox.Name = "GroupBox3"
        Me.MaterialGroupBox.Size = New System.Drawing.Size(93, 56)
        Me.MaterialGroupBox.TabIndex = 4
        Me.MaterialGroupBox.TabStop = False
        Me.MaterialGroupBox.Text = "両方印刷の時"
        '
        'MaterialRadioOne
        '
        Me.MaterialRadioOne.AutoSize = True
        Me.MaterialRadioOne.Enabled = False
        Me.MaterialRadioOne.Location = New System.Drawing.Point(11, 34)
        Me.MaterialRadioOne.Name = "RadioButton9"
        Me.MaterialRadioOne.Size = New System.Drawing.Size(76, 16)
        Me.MaterialRadioOne.TabIndex = 1
        Me.MaterialRadioOne.TabStop = True
        Me.MaterialRadioOne.Text = "停止しない"
        Me.MaterialRadioOne.UseVisualStyleBackColor = True
        '
        'MaterialRadioTwo
        '
        Me.MaterialRadioTwo.AutoSize = True
        Me.MaterialRadioTwo.Enabled = False
        Me.MaterialRadioTwo.Location = New System.Drawing.Point(11, 17)
        Me.MaterialRadioTwo.Name = "RadioButton8"
        Me.MaterialRadioTwo.Size = New System.Drawing.Size(71, 16)
        Me.MaterialRadioTwo.TabIndex = 0
        Me.MaterialRadioTwo.TabStop = True
        Me.MaterialRadioTwo.Text = "中間停止"
        Me.MaterialRadioTwo.UseVisualStyleBackColor = True
        '
        'UnitGroupBox
        '
        Me.UnitGroupBox.Controls.Add(Me.UnitRadioOne)
        Me.UnitGroupBox.Controls.Add(Me.UnitRadioTwo)
        Me.UnitGroupBox.Location = New System.Drawing.Point(115, 99)
        Me.UnitGroupBox.Name = "GroupBox4"
        Me.UnitGroupBox.Size = New System.Drawing.Size(93, 56)
        Me.UnitGroupBox.TabIndex = 5
        Me.UnitGroupBox.TabStop = False
        Me.UnitGroupBox.Text = "計画書Mの時"
        '
        'UnitRadioOne
        '
        Me.UnitRadioOne.AutoSize = True
        Me.UnitRadioOne.Location = New System.Drawing.Point(11, 17)
        Me.UnitRadioOne.Name = "RadioButton10"
        Me.UnitRadioOne.Size = New System.Drawing.Size(75, 16)
        Me.UnitRadioOne.TabIndex = 1
        Me.UnitRadioOne.TabStop = True
        Me.UnitRadioOne.Text = "残を付ける"
        Me.UnitRadioOne.UseVisualStyleBackColor = True
        '
        'UnitRadioTwo
        '
        Me.UnitRadioTwo.AutoSize = True
        Me.UnitRadioTwo.Location = New System.Drawing.Point(11, 34)
        Me.UnitRadioTwo.Name = "RadioButton11"
        Me.UnitRadioTwo.Size = New System.Drawing.Size(65, 16)
        Me.UnitRadioTwo.TabIndex = 0
        Me.UnitRadioTwo.TabStop = True
        Me.UnitRadioTwo.Text = "付けない"
        Me.UnitRadioTwo.UseVisualStyleBackColor = True
        '
        'QuantityGroupBox
        '
        Me.QuantityGroupBox.Controls.Add(Me.QuantityRadioOne)
        Me.QuantityGroupBox.Controls.Add(Me.QuantityRadioTwo)
        Me.QuantityGroupBox.Location = New System.Drawing.Point(115, 163)
        Me.QuantityGroupBox.Name = "GroupBox5"
        Me.QuantityGroupBox.Size = New System.Drawing.Size(93, 56)
        Me.QuantityGroupBox.TabIndex = 6
        Me.QuantityGroupBox.TabStop = False
        Me.QuantityGroupBox.Text = "素材の並び順"
        '
        'QuantityRadioOne
        '
        Me.QuantityRadioOne.AutoSize = True
        Me.QuantityRadioOne.Location = New System.Drawing.Point(11, 17)
        Me.QuantityRadioOne.Name = "RadioButton12"
        Me.QuantityRadioOne.Size = New System.Drawing.Size(79, 16)
        Me.QuantityRadioOne.TabIndex = 1
        Me.QuantityRadioOne.TabStop = True
        Me.QuantityRadioOne.Text = "降順(長→)"
        Me.QuantityRadioOne.UseVisualStyleBackColor = True
        '
        'QuantityRadioTwo
        '
        Me.QuantityRadioTwo.AutoSize = True
        Me.QuantityRadioTwo.Location = New System.Drawing.Point(11, 34)
        Me.QuantityRadioTwo.Name = "RadioButton13"
        Me.QuantityRadioTwo.Size = New System.Drawing.Size(79, 16)
        Me.QuantityRadioTwo.TabIndex = 0
        Me.QuantityRadioTwo.TabStop = True
        Me.QuantityRadioTwo.Text = "昇順(短→)"
        Me.QuantityRadioTwo.UseVisualStyleBackColor = True
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.AddButton)
        Me.ActionGroupBox.Controls.Add(Me.ValueTextBox)
        Me.ActionGroupBox.Location = New System.Drawing.Point(8, 256)
        Me.ActionGroupBox.Name = "GroupBox6"
        Me.ActionGroupBox.Size = New System.Drawing.Size(286, 48)
        Me.ActionGroupBox.TabIndex = 7
        Me.ActionGroupBox.TabStop = False
        Me.ActionGroupBox.Text = "材料計画書のﾀｲﾄﾙ"
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(6, 19)
        Me.AddButton.Name = "Button1"
        Me.AddButton.Size = New System.Drawing.Size(57, 21)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "初期化"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Location = New System.Drawing.Point(70, 20)
        Me.ValueTextBox.Name = "TextBox2"
        Me.ValueTextBox.Size = New System.Drawing.Size(210, 19)
        Me.ValueTextBox.TabIndex = 0
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(426, 197)
        Me.ClearButton.Name = "Button5"
        Me.ClearButton.Size = New System.Drawing.Size(82, 153)
        Me.ClearButton.TabIndex = 21
        Me.ClearButton.Text = "印刷"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(310, 197)
        Me.ResetButton.Name = "Button4"
        Me.ResetButton.Size = New System.Drawing.Size(110, 74)
        Me.ResetButton.TabIndex = 20
        Me.ResetButton.Text = "ﾌﾟﾚﾋﾞｭｰ"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'CalculateButton
        '
        Me.CalculateButton.Location = New System.Drawing.Point(310, 276)
        Me.CalculateButton.Name = "Button2"
        Me.CalculateButton.Size = New System.Drawing.Size(110, 74)
        Me.CalculateButton.TabIndex = 19
        Me.CalculateButton.Text = "終了  (ｷｬﾝｾﾙ)"
        Me.CalculateButton.UseVisualStyleBackColor = True
        '
        'WeightTextBox
        '
        Me.WeightTextBox.Location = New System.Drawing.Point(401, 379)
        Me.WeightTextBox.Name = "TextBox3"
        Me.WeightTextBox.Size = New System.Drawing.Size(37, 19)
        Me.WeightTextBox.TabIndex = 77
        Me.WeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WeightLabel
        '
        Me.WeightLabel.Location = New System.Drawing.Point(219, 47)
        Me.WeightLabel.Name = "Label3"
        Me.WeightLabel.Size = New System.Drawing.Size(40, 12)
        Me.WeightLabel.TabIndex = 83
        Me.WeightLabel.Text = "用紙 ="
        Me.WeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LengthTextBox
        '
        Me.LengthTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LengthTextBox.Location = New System.Drawing.Point(263, 44)
        Me.LengthTextBox.Name = "TextBox6"
        Me.LengthTextBox.ReadOnly = True
        Me.LengthTextBox.Size = New System.Drawing.Size(34, 19)
        Me.LengthTextBox.TabIndex = 84
        '
        'LengthLabel
        '
        Me.LengthLabel.Location = New System.Drawing.Point(212, 70)
        Me.LengthLabel.Name = "Label4"
        Me.LengthLabel.Size = New System.Drawing.Size(55, 14)
        Me.LengthLabel.TabIndex = 85
        Me.LengthLabel.Text = "用紙幅="
        Me.LengthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WidthLabel
        '
        Me.WidthLabel.Location = New System.Drawing.Point(267, 70)
        Me.WidthLabel.Name = "Label5"
        Me.WidthLabel.Size = New System.Drawing.Size(45, 14)
        Me.WidthLabel.TabIndex = 86
        Me.WidthLabel.Text = "label5"
        Me.WidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeightLabel
        '
        Me.HeightLabel.Location = New System.Drawing.Point(266, 107)
        Me.HeightLabel.Name = "Label7"
        Me.HeightLabel.Size = New System.Drawing.Size(45, 14)
        Me.HeightLabel.TabIndex = 88
        Me.HeightLabel.Text = "label7"
        Me.HeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ThicknessLabel
        '
        Me.ThicknessLabel.Location = New System.Drawing.Point(211, 107)
        Me.ThicknessLabel.Name = "Label6"
        Me.ThicknessLabel.Size = New System.Drawing.Size(55, 14)
        Me.ThicknessLabel.TabIndex = 87
        Me.ThicknessLabel.Text = "印刷幅="
        Me.ThicknessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitLabelOne
        '
        Me.UnitLabelOne.Location = New System.Drawing.Point(274, 144)
        Me.UnitLabelOne.Name = "Label9"
        Me.UnitLabelOne.Size = New System.Drawing.Size(30, 14)
        Me.UnitLabelOne.TabIndex = 90
        Me.UnitLabelOne.Text = "label9"
        Me.UnitLabelOne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitLabelTwo
        '
        Me.UnitLabelTwo.Location = New System.Drawing.Point(219, 144)
        Me.UnitLabelTwo.Name = "Label8"
        Me.UnitLabelTwo.Size = New System.Drawing.Size(55, 14)
        Me.UnitLabelTwo.TabIndex = 89
        Me.UnitLabelTwo.Text = "左ﾏｰｼﾞﾝ="
        Me.UnitLabelTwo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitLabelThree
        '
        Me.UnitLabelThree.Location = New System.Drawing.Point(274, 176)
        Me.UnitLabelThree.Name = "Label11"
        Me.UnitLabelThree.Size = New System.Drawing.Size(30, 14)
        Me.UnitLabelThree.TabIndex = 92
        Me.UnitLabelThree.Text = "label11"
        Me.UnitLabelThree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitLabelFour
        '
        Me.UnitLabelFour.Location = New System.Drawing.Point(219, 176)
        Me.UnitLabelFour.Name = "Label10"
        Me.UnitLabelFour.Size = New System.Drawing.Size(55, 14)
        Me.UnitLabelFour.TabIndex = 91
        Me.UnitLabelFour.Text = "上ﾏｰｼﾞﾝ="
        Me.UnitLabelFour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitLabelFive
        '
        Me.UnitLabelFive.Location = New System.Drawing.Point(274, 190)
        Me.UnitLabelFive.Name = "Label19"
        Me.UnitLabelFive.Size = New System.Drawing.Size(30, 14)
        Me.UnitLabelFive.TabIndex = 100
        Me.UnitLabelFive.Text = "label19"
        Me.UnitLabelFive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitLabelSix
        '
        Me.UnitLabelSix.Location = New System.Drawing.Point(219, 190)
        Me.UnitLabelSix.Name = "Label18"
        Me.UnitLabelSix.Size = New System.Drawing.Size(55, 14)
        Me.UnitLabelSix.TabIndex = 99
        Me.UnitLabelSix.Text = "下ﾏｰｼﾞﾝ="
        Me.UnitLabelSix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(274, 160)
        Me.CountLabel.Name = "Label17"
        Me.CountLabel.Size = New System.Drawing.Size(30, 14)
        Me.CountLabel.TabIndex = 98
        Me.CountLabel.Text = "label17"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalLabel
        '
        Me.TotalLabel.Location = New System.Drawing.Point(219, 160)
        Me.TotalLabel.Name = "Label16"
        Me.TotalLabel.Size = New System.Drawing.Size(55, 14)
        Me.TotalLabel.TabIndex = 97
        Me.TotalLabel.Text = "右ﾏｰｼﾞﾝ="
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SubtotalLabel
        '
        Me.SubtotalLabel.Location = New System.Drawing.Point(266, 124)
        Me.SubtotalLabel.Name = "Label15"
        Me.SubtotalLabel.Size = New System.Drawing.Size(45, 14)
        Me.SubtotalLabel.TabIndex = 96
        Me.SubtotalLabel.Text = "label15"
        Me.SubtotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NoteLabel
        '
        Me.NoteLabel.Location = New System.Drawing.Point(211, 124)
        Me.NoteLabel.Name = "Label14"
        Me.NoteLabel.Size = New System.Drawing.Size(55, 14)
        Me.NoteLabel.TabIndex = 95
        Me.NoteLabel.Text = "印刷高="
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RemarkLabel
        '
        Me.RemarkLabel.Location = New System.Drawing.Point(267, 89)
        Me.RemarkLabel.Name = "Label13"
        Me.RemarkLabel.Size = New System.Drawing.Size(45, 14)
        Me.RemarkLabel.TabIndex = 94
        Me.RemarkLabel.Text = "label13"
        Me.RemarkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(212, 89)
        Me.StatusLabel.Name = "Label12"
        Me.StatusLabel.Size = New System.Drawing.Size(55, 14)
        Me.StatusLabel.TabIndex = 93
        Me.StatusLabel.Text = "用紙高="
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(243, 379)
        Me.DetailLabel.Name = "Label21"
        Me.DetailLabel.Size = New System.Drawing.Size(152, 16)
        Me.DetailLabel.TabIndex = 102
        Me.DetailLabel.Text = "試験用の材料計画欄幅 → "
        Me.DetailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SummaryLabel
        '
        Me.SummaryLabel.Location = New System.Drawing.Point(444, 383)
        Me.SummaryLabel.Name = "Label23"
        Me.SummaryLabel.Size = New System.Drawing.Size(40, 12)
        Me.SummaryLabel.TabIndex = 104
        Me.SummaryLabel.Text = "mm"
        Me.SummaryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintSetupDialog
        '
        Me.PrintSetupDialog.Document = Me.ReportDocument
        Me.PrintSetupDialog.UseEXDialog = True
        '
        'PageLayoutDialog
        '
        Me.PageLayoutDialog.Document = Me.ReportDocument
        '
        'PreviewDialog
        '
        Me.PreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PreviewDialog.Document = Me.ReportDocument
        Me.PreviewDialog.Enabled = True
        Me.PreviewDialog.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PreviewDialog.Name = "PrintPreviewDialog1"
        Me.PreviewDialog.Visible = False
        '
        'ItemListBox
        '
        Me.ItemListBox.FormattingEnabled = True
        Me.ItemListBox.Location = New System.Drawing.Point(310, 61)
        Me.ItemListBox.Name = "CheckedListBox1"
        Me.ItemListBox.Size = New System.Drawing.Size(198, 130)
        Me.ItemListBox.TabIndex = 106
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ItemNameTextBox.Location = New System.Drawing.Point(312, 33)
        Me.ItemNameTextBox.Name = "TextBox7"
        Me.ItemNameTextBox.ReadOnly = True
        Me.ItemNameTextBox.Size = New System.Drawing.Size(195, 19)
        Me.ItemNameTextBox.TabIndex = 108
        '
        'ItemCodeLabel
        '
        Me.ItemCodeLabel.Location = New System.Drawing.Point(312, 12)
        Me.ItemCodeLabel.Name = "Label24"
        Me.ItemCodeLabel.Size = New System.Drawing.Size(97, 17)
        Me.ItemCodeLabel.TabIndex = 107
        Me.ItemCodeLabel.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.ItemCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ItemSizeLabel
        '
        Me.ItemSizeLabel.Location = New System.Drawing.Point(285, 401)
        Me.ItemSizeLabel.Name = "Label2"
        Me.ItemSizeLabel.Size = New System.Drawing.Size(174, 12)
        Me.ItemSizeLabel.TabIndex = 109
        Me.ItemSizeLabel.Text = "(狭めたい寸法を 正の数で入力)"
        Me.ItemSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RegisterButton
        '
        Me.RegisterButton.Location = New System.Drawing.Point(8, 379)
        Me.RegisterButton.Name = "Button3"
        Me.RegisterButton.Size = New System.Drawing.Size(92, 41)
        Me.RegisterButton.TabIndex = 110
        Me.RegisterButton.Text = "ﾍﾟｰｼﾞ設定"
        Me.RegisterButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(114, 379)
        Me.RemoveButton.Name = "Button6"
        Me.RemoveButton.Size = New System.Drawing.Size(91, 41)
        Me.RemoveButton.TabIndex = 111
        Me.RemoveButton.Text = "印刷ﾀﾞｲｱﾛｸﾞ"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'GradeTextBox
        '
        Me.GradeTextBox.Location = New System.Drawing.Point(8, 231)
        Me.GradeTextBox.Name = "TextBox4"
        Me.GradeTextBox.ReadOnly = True
        Me.GradeTextBox.Size = New System.Drawing.Size(197, 19)
        Me.GradeTextBox.TabIndex = 112
        '
        'MemoTextBox
        '
        Me.MemoTextBox.Location = New System.Drawing.Point(214, 231)
        Me.MemoTextBox.Name = "TextBox5"
        Me.MemoTextBox.ReadOnly = True
        Me.MemoTextBox.Size = New System.Drawing.Size(74, 19)
        Me.MemoTextBox.TabIndex = 113
        '
        'MemoLabel
        '
        Me.MemoLabel.AutoSize = True
        Me.MemoLabel.Location = New System.Drawing.Point(483, 14)
        Me.MemoLabel.Name = "Label20"
        Me.MemoLabel.Size = New System.Drawing.Size(24, 12)
        Me.MemoLabel.TabIndex = 114
        Me.MemoLabel.Text = "F13"
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.Add(Me.StatusInfoLabel)
        Me.OptionsGroupBox.Controls.Add(Me.SearchTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.EnableCheckBox)
        Me.OptionsGroupBox.Location = New System.Drawing.Point(12, 310)
        Me.OptionsGroupBox.Name = "GroupBox7"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(227, 40)
        Me.OptionsGroupBox.TabIndex = 115
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "メモの記入"
        '
        'StatusInfoLabel
        '
        Me.StatusInfoLabel.AutoSize = True
        Me.StatusInfoLabel.Location = New System.Drawing.Point(83, 19)
        Me.StatusInfoLabel.Name = "Label22"
        Me.StatusInfoLabel.Size = New System.Drawing.Size(52, 12)
        Me.StatusInfoLabel.TabIndex = 116
        Me.StatusInfoLabel.Text = "ﾒﾓの内容"
        '
        'SearchTextBox
        '
        Me.SearchTextBox.Location = New System.Drawing.Point(141, 15)
        Me.SearchTextBox.Name = "ﾒﾓ内容TB"
        Me.SearchTextBox.Size = New System.Drawing.Size(74, 19)
        Me.SearchTextBox.TabIndex = 116
        '
        'EnableCheckBox
        '
        Me.EnableCheckBox.AutoSize = True
        Me.EnableCheckBox.Location = New System.Drawing.Point(7, 18)
        Me.EnableCheckBox.Name = "ﾒﾓ使用Cbx"
        Me.EnableCheckBox.Size = New System.Drawing.Size(70, 16)
        Me.EnableCheckBox.TabIndex = 116
        Me.EnableCheckBox.Text = "ﾒﾓを使用"
        Me.EnableCheckBox.UseVisualStyleBackColor = True
        '
        'ReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 437)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.MemoLabel)
        Me.Controls.Add(Me.MemoTextBox)
        Me.Controls.Add(Me.GradeTextBox)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.RegisterButton)
        Me.Controls.Add(Me.ItemSizeLabel)
        Me.Controls.Add(Me.ItemNameTextBox)
        Me.Controls.Add(Me.ItemCodeLabel)
        Me.Controls.Add(Me.ItemListBox)
        Me.Controls.Add(Me.SummaryLabel)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.UnitLabelFive)
        Me.Controls.Add(Me.UnitLabelSix)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.SubtotalLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.RemarkLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.UnitLabelThree)
        Me.Controls.Add(Me.UnitLabelFour)
        Me.Controls.Add(Me.UnitLabelOne)
        Me.Controls.Add(Me.UnitLabelTwo)
        Me.Controls.Add(Me.HeightLabel)
        Me.Controls.Add(Me.ThicknessLabel)
        Me.Controls.Add(Me.WidthLabel)
        Me.Controls.Add(Me.LengthLabel)
        Me.Controls.Add(Me.LengthTextBox)
        Me.Controls.Add(Me.WeightLabel)
        Me.Controls.Add(Me.WeightTextBox)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.CalculateButton)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.QuantityGroupBox)
        Me.Controls.Add(Me.UnitGroupBox)
        Me.Controls.Add(Me.MaterialGroupBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.ShapeGroupBox)
        Me.Controls.Add(Me.SectionGroupBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form13"
        Me.Text = "材料計画の印刷"
        Me.SectionGroupBox.ResumeLayout(False)
        Me.SectionGroupBox.PerformLayout()
        Me.ShapeGroupBox.ResumeLayout(False)
        Me.ShapeGroupBox.PerformLayout()
        Me.MaterialGroupBox.ResumeLayout(False)
        Me.MaterialGroupBox.PerformLayout()
        Me.UnitGroupBox.ResumeLayout(False)
        Me.UnitGroupBox.PerformLayout()
        Me.QuantityGroupBox.ResumeLayout(False)
        Me.QuantityGroupBox.PerformLayout()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ActionGroupBox.PerformLayout()
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
