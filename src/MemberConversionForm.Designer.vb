<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemberConversionForm
    Inherits System.Windows.Forms.Form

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MemberConversionForm))
        Me.ShortCodeBox = New System.Windows.Forms.TextBox
        Me.ChangeMethodButton = New System.Windows.Forms.Button
        Me.MethodTitleLabel = New System.Windows.Forms.Label
        Me.ExistingChangeButton = New System.Windows.Forms.Button
        Me.UnknownCodeBox = New System.Windows.Forms.TextBox
        Me.UnknownCodeGroup = New System.Windows.Forms.GroupBox
        Me.ListIndexBox = New System.Windows.Forms.TextBox
        Me.MethodSpecGroup = New System.Windows.Forms.GroupBox
        Me.UnspecifiedMethodRadio = New System.Windows.Forms.RadioButton
        Me.WeightPerPieceRadio = New System.Windows.Forms.RadioButton
        Me.AreaWeightRadio = New System.Windows.Forms.RadioButton
        Me.DimensionWeightRadio = New System.Windows.Forms.RadioButton
        Me.UnitLengthRadio = New System.Windows.Forms.RadioButton
        Me.NewCodeLabel = New System.Windows.Forms.Label
        Me.UnknownCodeList = New System.Windows.Forms.ListBox
        Me.FinishCodeButton = New System.Windows.Forms.Button
        Me.MasterPriorityRadio = New System.Windows.Forms.RadioButton
        Me.CodeInfoBox = New System.Windows.Forms.TextBox
        Me.LengthHintLabel = New System.Windows.Forms.Label
        Me.ContinueHintBox = New System.Windows.Forms.TextBox
        Me.NewCodeBox = New System.Windows.Forms.TextBox
        Me.PrivatePriorityRadio = New System.Windows.Forms.RadioButton
        Me.DeleteRowButton = New System.Windows.Forms.Button
        Me.NewCodeTextBox = New System.Windows.Forms.TextBox
        Me.MethodChoiceGroup = New System.Windows.Forms.GroupBox
        Me.AlternateUnspecifiedRadio = New System.Windows.Forms.RadioButton
        Me.AltWeightPerPieceRadio = New System.Windows.Forms.RadioButton
        Me.AltAreaWeightRadio = New System.Windows.Forms.RadioButton
        Me.AltDimensionWeightRadio = New System.Windows.Forms.RadioButton
        Me.AltUnitLengthRadio = New System.Windows.Forms.RadioButton
        Me.NewRegistrationLabel = New System.Windows.Forms.Label
        Me.MatchOrderGroup = New System.Windows.Forms.GroupBox
        Me.InstructionBox = New System.Windows.Forms.TextBox
        Me.PersonalMemberGroup = New System.Windows.Forms.GroupBox
        Me.NewRegistrationButton = New System.Windows.Forms.Button
        Me.RegisteredListLabel = New System.Windows.Forms.Label
        Me.PersonalCodeList = New System.Windows.Forms.ListBox
        Me.CancelImportButton = New System.Windows.Forms.Button
        Me.ContinueImportButton = New System.Windows.Forms.Button
        Me.DetailGrid = New System.Windows.Forms.DataGridView
        Me.NumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LengthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MaterialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DetailCodeBox = New System.Windows.Forms.TextBox
        Me.DetailNameBox = New System.Windows.Forms.TextBox
        Me.MarkLabel = New System.Windows.Forms.Label
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.MarkBox = New System.Windows.Forms.TextBox
        Me.OldFormatCheck = New System.Windows.Forms.CheckBox
        Me.CompatibleCheck = New System.Windows.Forms.CheckBox
        Me.MasterTableButton = New System.Windows.Forms.Button
        Me.MasterCodeList = New System.Windows.Forms.ListBox
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.UnknownCodeGroup.SuspendLayout()
        Me.MethodSpecGroup.SuspendLayout()
        Me.MethodChoiceGroup.SuspendLayout()
        Me.MatchOrderGroup.SuspendLayout()
        Me.PersonalMemberGroup.SuspendLayout()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ShortCodeBox
        '
        Me.ShortCodeBox.Location = New System.Drawing.Point(293, 390)
        Me.ShortCodeBox.Name = "TextBox4"
        Me.ShortCodeBox.ReadOnly = True
        Me.ShortCodeBox.Size = New System.Drawing.Size(49, 19)
        Me.ShortCodeBox.TabIndex = 50
        Me.ShortCodeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChangeMethodButton
        '
        Me.ChangeMethodButton.Location = New System.Drawing.Point(260, 284)
        Me.ChangeMethodButton.Name = "Button12"
        Me.ChangeMethodButton.Size = New System.Drawing.Size(82, 54)
        Me.ChangeMethodButton.TabIndex = 51
        Me.ChangeMethodButton.Text = "計算方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更"
        Me.ChangeMethodButton.UseVisualStyleBackColor = True
        '
        'MethodTitleLabel
        '
        Me.MethodTitleLabel.AutoSize = True
        Me.MethodTitleLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MethodTitleLabel.ForeColor = System.Drawing.Color.Red
        Me.MethodTitleLabel.Location = New System.Drawing.Point(175, 22)
        Me.MethodTitleLabel.Name = "Label5"
        Me.MethodTitleLabel.Size = New System.Drawing.Size(105, 15)
        Me.MethodTitleLabel.TabIndex = 52
        Me.MethodTitleLabel.Text = "計算方法（案）"
        Me.MethodTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExistingChangeButton
        '
        Me.ExistingChangeButton.Location = New System.Drawing.Point(260, 488)
        Me.ExistingChangeButton.Name = "Button8"
        Me.ExistingChangeButton.Size = New System.Drawing.Size(82, 54)
        Me.ExistingChangeButton.TabIndex = 49
        Me.ExistingChangeButton.Text = "計算方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更"
        Me.ExistingChangeButton.UseVisualStyleBackColor = True
        '
        'UnknownCodeBox
        '
        Me.UnknownCodeBox.Location = New System.Drawing.Point(293, 250)
        Me.UnknownCodeBox.Name = "TextBox8"
        Me.UnknownCodeBox.ReadOnly = True
        Me.UnknownCodeBox.Size = New System.Drawing.Size(49, 19)
        Me.UnknownCodeBox.TabIndex = 50
        Me.UnknownCodeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UnknownCodeGroup
        '
        Me.UnknownCodeGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UnknownCodeGroup.Controls.Add(Me.MethodTitleLabel)
        Me.UnknownCodeGroup.Controls.Add(Me.ChangeMethodButton)
        Me.UnknownCodeGroup.Controls.Add(Me.UnknownCodeBox)
        Me.UnknownCodeGroup.Controls.Add(Me.ListIndexBox)
        Me.UnknownCodeGroup.Controls.Add(Me.MethodSpecGroup)
        Me.UnknownCodeGroup.Controls.Add(Me.NewCodeLabel)
        Me.UnknownCodeGroup.Controls.Add(Me.UnknownCodeList)
        Me.UnknownCodeGroup.Location = New System.Drawing.Point(10, 600)
        Me.UnknownCodeGroup.Name = "GroupBox4"
        Me.UnknownCodeGroup.Size = New System.Drawing.Size(359, 372)
        Me.UnknownCodeGroup.TabIndex = 78
        Me.UnknownCodeGroup.TabStop = False
        Me.UnknownCodeGroup.Text = "計算方法が不明な略号"
        '
        'ListIndexBox
        '
        Me.ListIndexBox.Location = New System.Drawing.Point(260, 250)
        Me.ListIndexBox.Name = "TextBox9"
        Me.ListIndexBox.ReadOnly = True
        Me.ListIndexBox.Size = New System.Drawing.Size(27, 19)
        Me.ListIndexBox.TabIndex = 48
        Me.ListIndexBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MethodSpecGroup
        '
        Me.MethodSpecGroup.Controls.Add(Me.UnspecifiedMethodRadio)
        Me.MethodSpecGroup.Controls.Add(Me.WeightPerPieceRadio)
        Me.MethodSpecGroup.Controls.Add(Me.AreaWeightRadio)
        Me.MethodSpecGroup.Controls.Add(Me.DimensionWeightRadio)
        Me.MethodSpecGroup.Controls.Add(Me.UnitLengthRadio)
        Me.MethodSpecGroup.Location = New System.Drawing.Point(10, 249)
        Me.MethodSpecGroup.Name = "GroupBox5"
        Me.MethodSpecGroup.Size = New System.Drawing.Size(236, 111)
        Me.MethodSpecGroup.TabIndex = 44
        Me.MethodSpecGroup.TabStop = False
        Me.MethodSpecGroup.Text = "計算方法の指定"
        '
        'UnspecifiedMethodRadio
        '
        Me.UnspecifiedMethodRadio.AutoSize = True
        Me.UnspecifiedMethodRadio.Location = New System.Drawing.Point(6, 85)
        Me.UnspecifiedMethodRadio.Name = "RadioButton7"
        Me.UnspecifiedMethodRadio.Size = New System.Drawing.Size(59, 16)
        Me.UnspecifiedMethodRadio.TabIndex = 4
        Me.UnspecifiedMethodRadio.TabStop = True
        Me.UnspecifiedMethodRadio.Text = "未指定"
        Me.UnspecifiedMethodRadio.UseVisualStyleBackColor = True
        '
        'WeightPerPieceRadio
        '
        Me.WeightPerPieceRadio.AutoSize = True
        Me.WeightPerPieceRadio.Location = New System.Drawing.Point(6, 67)
        Me.WeightPerPieceRadio.Name = "RadioButton8"
        Me.WeightPerPieceRadio.Size = New System.Drawing.Size(203, 16)
        Me.WeightPerPieceRadio.TabIndex = 3
        Me.WeightPerPieceRadio.TabStop = True
        Me.WeightPerPieceRadio.Text = "本数（数量）に、重量(Kg/本)を掛ける"
        Me.WeightPerPieceRadio.UseVisualStyleBackColor = True
        '
        'AreaWeightRadio
        '
        Me.AreaWeightRadio.AutoSize = True
        Me.AreaWeightRadio.Location = New System.Drawing.Point(6, 49)
        Me.AreaWeightRadio.Name = "RadioButton9"
        Me.AreaWeightRadio.Size = New System.Drawing.Size(211, 16)
        Me.AreaWeightRadio.TabIndex = 2
        Me.AreaWeightRadio.TabStop = True
        Me.AreaWeightRadio.Text = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me.AreaWeightRadio.UseVisualStyleBackColor = True
        '
        'DimensionWeightRadio
        '
        Me.DimensionWeightRadio.AutoSize = True
        Me.DimensionWeightRadio.Location = New System.Drawing.Point(6, 32)
        Me.DimensionWeightRadio.Name = "RadioButton10"
        Me.DimensionWeightRadio.Size = New System.Drawing.Size(221, 16)
        Me.DimensionWeightRadio.TabIndex = 1
        Me.DimensionWeightRadio.TabStop = True
        Me.DimensionWeightRadio.Text = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me.DimensionWeightRadio.UseVisualStyleBackColor = True
        '
        'UnitLengthRadio
        '
        Me.UnitLengthRadio.AutoSize = True
        Me.UnitLengthRadio.Location = New System.Drawing.Point(6, 15)
        Me.UnitLengthRadio.Name = "RadioButton12"
        Me.UnitLengthRadio.Size = New System.Drawing.Size(184, 16)
        Me.UnitLengthRadio.TabIndex = 0
        Me.UnitLengthRadio.TabStop = True
        Me.UnitLengthRadio.Text = "単位重量(Kg/m)に、長さを掛ける"
        Me.UnitLengthRadio.UseVisualStyleBackColor = True
        '
        'NewCodeLabel
        '
        Me.NewCodeLabel.AutoSize = True
        Me.NewCodeLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewCodeLabel.Location = New System.Drawing.Point(56, 25)
        Me.NewCodeLabel.Name = "Label7"
        Me.NewCodeLabel.Size = New System.Drawing.Size(119, 12)
        Me.NewCodeLabel.TabIndex = 9
        Me.NewCodeLabel.Text = "新規に出てきた略号と"
        Me.NewCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnknownCodeList
        '
        Me.UnknownCodeList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UnknownCodeList.FormattingEnabled = True
        Me.UnknownCodeList.ItemHeight = 12
        Me.UnknownCodeList.Location = New System.Drawing.Point(7, 47)
        Me.UnknownCodeList.Name = "ListBox4"
        Me.UnknownCodeList.Size = New System.Drawing.Size(335, 196)
        Me.UnknownCodeList.TabIndex = 0
        '
        'FinishCodeButton
        '
        Me.FinishCodeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FinishCodeButton.Location = New System.Drawing.Point(387, 600)
        Me.FinishCodeButton.Name = "Button10"
        Me.FinishCodeButton.Size = New System.Drawing.Size(144, 54)
        Me.FinishCodeButton.TabIndex = 76
        Me.FinishCodeButton.Text = "略号確認作業の終了"
        Me.FinishCodeButton.UseVisualStyleBackColor = False
        '
        'MasterPriorityRadio
        '
        Me.MasterPriorityRadio.AutoSize = True
        Me.MasterPriorityRadio.Location = New System.Drawing.Point(8, 19)
        Me.MasterPriorityRadio.Name = "RadioButton1"
        Me.MasterPriorityRadio.Size = New System.Drawing.Size(100, 16)
        Me.MasterPriorityRadio.TabIndex = 0
        Me.MasterPriorityRadio.TabStop = True
        Me.MasterPriorityRadio.Text = "部材ﾏｽﾀｰ優先"
        Me.MasterPriorityRadio.UseVisualStyleBackColor = True
        '
        'CodeInfoBox
        '
        Me.CodeInfoBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeInfoBox.Location = New System.Drawing.Point(387, 672)
        Me.CodeInfoBox.Multiline = True
        Me.CodeInfoBox.Name = "TextBox7"
        Me.CodeInfoBox.ReadOnly = True
        Me.CodeInfoBox.Size = New System.Drawing.Size(429, 145)
        Me.CodeInfoBox.TabIndex = 77
        Me.CodeInfoBox.Text = resources.GetString("TextBox7.Text")
        '
        'LengthHintLabel
        '
        Me.LengthHintLabel.Location = New System.Drawing.Point(99, 405)
        Me.LengthHintLabel.Name = "Label17"
        Me.LengthHintLabel.Size = New System.Drawing.Size(57, 20)
        Me.LengthHintLabel.TabIndex = 51
        Me.LengthHintLabel.Text = "(5文字迄)"
        Me.LengthHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContinueHintBox
        '
        Me.ContinueHintBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ContinueHintBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ContinueHintBox.ForeColor = System.Drawing.Color.Red
        Me.ContinueHintBox.Location = New System.Drawing.Point(537, 600)
        Me.ContinueHintBox.Multiline = True
        Me.ContinueHintBox.Name = "TextBox5"
        Me.ContinueHintBox.ReadOnly = True
        Me.ContinueHintBox.Size = New System.Drawing.Size(225, 54)
        Me.ContinueHintBox.TabIndex = 79
        Me.ContinueHintBox.Text = "・元の画面に戻ったら" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　『読込継続』か『読込ｷｬﾝｾﾙ』　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ボタンを押して下" & _
            "さい。"
        Me.ContinueHintBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NewCodeBox
        '
        Me.NewCodeBox.Location = New System.Drawing.Point(260, 390)
        Me.NewCodeBox.Name = "TextBox2"
        Me.NewCodeBox.ReadOnly = True
        Me.NewCodeBox.Size = New System.Drawing.Size(27, 19)
        Me.NewCodeBox.TabIndex = 48
        Me.NewCodeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PrivatePriorityRadio
        '
        Me.PrivatePriorityRadio.AutoSize = True
        Me.PrivatePriorityRadio.Location = New System.Drawing.Point(8, 38)
        Me.PrivatePriorityRadio.Name = "RadioButton2"
        Me.PrivatePriorityRadio.Size = New System.Drawing.Size(117, 16)
        Me.PrivatePriorityRadio.TabIndex = 1
        Me.PrivatePriorityRadio.TabStop = True
        Me.PrivatePriorityRadio.Text = "私の登録部材優先"
        Me.PrivatePriorityRadio.UseVisualStyleBackColor = True
        '
        'DeleteRowButton
        '
        Me.DeleteRowButton.Location = New System.Drawing.Point(260, 417)
        Me.DeleteRowButton.Name = "Button7"
        Me.DeleteRowButton.Size = New System.Drawing.Size(82, 65)
        Me.DeleteRowButton.TabIndex = 47
        Me.DeleteRowButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "削　除"
        Me.DeleteRowButton.UseVisualStyleBackColor = True
        '
        'NewCodeTextBox
        '
        Me.NewCodeTextBox.Location = New System.Drawing.Point(104, 386)
        Me.NewCodeTextBox.Name = "TextBox1"
        Me.NewCodeTextBox.Size = New System.Drawing.Size(46, 19)
        Me.NewCodeTextBox.TabIndex = 46
        '
        'MethodChoiceGroup
        '
        Me.MethodChoiceGroup.Controls.Add(Me.AlternateUnspecifiedRadio)
        Me.MethodChoiceGroup.Controls.Add(Me.AltWeightPerPieceRadio)
        Me.MethodChoiceGroup.Controls.Add(Me.AltAreaWeightRadio)
        Me.MethodChoiceGroup.Controls.Add(Me.AltDimensionWeightRadio)
        Me.MethodChoiceGroup.Controls.Add(Me.AltUnitLengthRadio)
        Me.MethodChoiceGroup.Location = New System.Drawing.Point(10, 431)
        Me.MethodChoiceGroup.Name = "GroupBox88"
        Me.MethodChoiceGroup.Size = New System.Drawing.Size(236, 111)
        Me.MethodChoiceGroup.TabIndex = 44
        Me.MethodChoiceGroup.TabStop = False
        Me.MethodChoiceGroup.Text = "計算方法の指定（後で変更も可能）"
        '
        'AlternateUnspecifiedRadio
        '
        Me.AlternateUnspecifiedRadio.AutoSize = True
        Me.AlternateUnspecifiedRadio.Location = New System.Drawing.Point(6, 85)
        Me.AlternateUnspecifiedRadio.Name = "RadioButton11"
        Me.AlternateUnspecifiedRadio.Size = New System.Drawing.Size(59, 16)
        Me.AlternateUnspecifiedRadio.TabIndex = 4
        Me.AlternateUnspecifiedRadio.TabStop = True
        Me.AlternateUnspecifiedRadio.Text = "未指定"
        Me.AlternateUnspecifiedRadio.UseVisualStyleBackColor = True
        '
        'AltWeightPerPieceRadio
        '
        Me.AltWeightPerPieceRadio.AutoSize = True
        Me.AltWeightPerPieceRadio.Location = New System.Drawing.Point(6, 67)
        Me.AltWeightPerPieceRadio.Name = "RadioButton6"
        Me.AltWeightPerPieceRadio.Size = New System.Drawing.Size(203, 16)
        Me.AltWeightPerPieceRadio.TabIndex = 3
        Me.AltWeightPerPieceRadio.TabStop = True
        Me.AltWeightPerPieceRadio.Text = "本数（数量）に、重量(Kg/本)を掛ける"
        Me.AltWeightPerPieceRadio.UseVisualStyleBackColor = True
        '
        'AltAreaWeightRadio
        '
        Me.AltAreaWeightRadio.AutoSize = True
        Me.AltAreaWeightRadio.Location = New System.Drawing.Point(6, 49)
        Me.AltAreaWeightRadio.Name = "RadioButton5"
        Me.AltAreaWeightRadio.Size = New System.Drawing.Size(211, 16)
        Me.AltAreaWeightRadio.TabIndex = 2
        Me.AltAreaWeightRadio.TabStop = True
        Me.AltAreaWeightRadio.Text = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me.AltAreaWeightRadio.UseVisualStyleBackColor = True
        '
        'AltDimensionWeightRadio
        '
        Me.AltDimensionWeightRadio.AutoSize = True
        Me.AltDimensionWeightRadio.Location = New System.Drawing.Point(6, 32)
        Me.AltDimensionWeightRadio.Name = "RadioButton4"
        Me.AltDimensionWeightRadio.Size = New System.Drawing.Size(221, 16)
        Me.AltDimensionWeightRadio.TabIndex = 1
        Me.AltDimensionWeightRadio.TabStop = True
        Me.AltDimensionWeightRadio.Text = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me.AltDimensionWeightRadio.UseVisualStyleBackColor = True
        '
        'AltUnitLengthRadio
        '
        Me.AltUnitLengthRadio.AutoSize = True
        Me.AltUnitLengthRadio.Location = New System.Drawing.Point(6, 15)
        Me.AltUnitLengthRadio.Name = "RadioButton3"
        Me.AltUnitLengthRadio.Size = New System.Drawing.Size(184, 16)
        Me.AltUnitLengthRadio.TabIndex = 0
        Me.AltUnitLengthRadio.TabStop = True
        Me.AltUnitLengthRadio.Text = "単位重量(Kg/m)に、長さを掛ける"
        Me.AltUnitLengthRadio.UseVisualStyleBackColor = True
        '
        'NewRegistrationLabel
        '
        Me.NewRegistrationLabel.AutoSize = True
        Me.NewRegistrationLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewRegistrationLabel.Location = New System.Drawing.Point(8, 389)
        Me.NewRegistrationLabel.Name = "Label4"
        Me.NewRegistrationLabel.Size = New System.Drawing.Size(94, 12)
        Me.NewRegistrationLabel.TabIndex = 45
        Me.NewRegistrationLabel.Text = "新規登録の略号"
        Me.NewRegistrationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MatchOrderGroup
        '
        Me.MatchOrderGroup.Controls.Add(Me.PrivatePriorityRadio)
        Me.MatchOrderGroup.Controls.Add(Me.MasterPriorityRadio)
        Me.MatchOrderGroup.Location = New System.Drawing.Point(387, 366)
        Me.MatchOrderGroup.Name = "GroupBox3"
        Me.MatchOrderGroup.Size = New System.Drawing.Size(133, 66)
        Me.MatchOrderGroup.TabIndex = 75
        Me.MatchOrderGroup.TabStop = False
        Me.MatchOrderGroup.Text = "読込み時の照合順位"
        '
        'InstructionBox
        '
        Me.InstructionBox.Location = New System.Drawing.Point(387, 438)
        Me.InstructionBox.Multiline = True
        Me.InstructionBox.Name = "TextBox3"
        Me.InstructionBox.ReadOnly = True
        Me.InstructionBox.Size = New System.Drawing.Size(429, 124)
        Me.InstructionBox.TabIndex = 74
        Me.InstructionBox.Text = "読込みだ部材は、以下の方法で計算方法を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1).部材マスターで登録された　『" & _
            "略号』　の計算方法と照合する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2).左の欄　『私の登録部材』　に登録された　『略号』　の計算方法と照合する。" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(3).いずれにも無かった略号は、読込み後左のリストに出るので計算方法を設定する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※重要で" & _
            "す　→　項(1) と 項(2) は、照合の優先順位を設定可能"
        '
        'PersonalMemberGroup
        '
        Me.PersonalMemberGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PersonalMemberGroup.Controls.Add(Me.LengthHintLabel)
        Me.PersonalMemberGroup.Controls.Add(Me.ShortCodeBox)
        Me.PersonalMemberGroup.Controls.Add(Me.ExistingChangeButton)
        Me.PersonalMemberGroup.Controls.Add(Me.NewCodeBox)
        Me.PersonalMemberGroup.Controls.Add(Me.DeleteRowButton)
        Me.PersonalMemberGroup.Controls.Add(Me.NewCodeTextBox)
        Me.PersonalMemberGroup.Controls.Add(Me.NewRegistrationLabel)
        Me.PersonalMemberGroup.Controls.Add(Me.MethodChoiceGroup)
        Me.PersonalMemberGroup.Controls.Add(Me.NewRegistrationButton)
        Me.PersonalMemberGroup.Controls.Add(Me.RegisteredListLabel)
        Me.PersonalMemberGroup.Controls.Add(Me.PersonalCodeList)
        Me.PersonalMemberGroup.Location = New System.Drawing.Point(10, 9)
        Me.PersonalMemberGroup.Name = "GroupBox1"
        Me.PersonalMemberGroup.Size = New System.Drawing.Size(359, 553)
        Me.PersonalMemberGroup.TabIndex = 73
        Me.PersonalMemberGroup.TabStop = False
        Me.PersonalMemberGroup.Text = "私の登録部材"
        '
        'NewRegistrationButton
        '
        Me.NewRegistrationButton.Location = New System.Drawing.Point(162, 386)
        Me.NewRegistrationButton.Name = "Button6"
        Me.NewRegistrationButton.Size = New System.Drawing.Size(80, 34)
        Me.NewRegistrationButton.TabIndex = 10
        Me.NewRegistrationButton.Text = "新規登録"
        Me.NewRegistrationButton.UseVisualStyleBackColor = True
        '
        'RegisteredListLabel
        '
        Me.RegisteredListLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RegisteredListLabel.Location = New System.Drawing.Point(81, 25)
        Me.RegisteredListLabel.Name = "Label3"
        Me.RegisteredListLabel.Size = New System.Drawing.Size(161, 16)
        Me.RegisteredListLabel.TabIndex = 9
        Me.RegisteredListLabel.Text = "登　録　済　み　の　略　号"
        Me.RegisteredListLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PersonalCodeList
        '
        Me.PersonalCodeList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PersonalCodeList.FormattingEnabled = True
        Me.PersonalCodeList.ItemHeight = 12
        Me.PersonalCodeList.Location = New System.Drawing.Point(7, 47)
        Me.PersonalCodeList.Name = "ListBox2"
        Me.PersonalCodeList.Size = New System.Drawing.Size(335, 328)
        Me.PersonalCodeList.TabIndex = 0
        '
        'CancelImportButton
        '
        Me.CancelImportButton.Location = New System.Drawing.Point(551, 297)
        Me.CancelImportButton.Name = "Button4"
        Me.CancelImportButton.Size = New System.Drawing.Size(127, 48)
        Me.CancelImportButton.TabIndex = 68
        Me.CancelImportButton.Text = "明細ﾃﾞｰﾀの読込ｷｬﾝｾﾙ"
        Me.CancelImportButton.UseVisualStyleBackColor = True
        '
        'ContinueImportButton
        '
        Me.ContinueImportButton.Location = New System.Drawing.Point(684, 297)
        Me.ContinueImportButton.Name = "Button3"
        Me.ContinueImportButton.Size = New System.Drawing.Size(127, 48)
        Me.ContinueImportButton.TabIndex = 67
        Me.ContinueImportButton.Text = "明細ﾃﾞｰﾀの読込継続"
        Me.ContinueImportButton.UseVisualStyleBackColor = True
        '
        'DetailGrid
        '
        Me.DetailGrid.AllowUserToAddRows = False
        Me.DetailGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DetailGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DetailGrid.ColumnHeadersHeight = 30
        Me.DetailGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DetailGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumberColumn, Me.MarkColumn, Me.SizeColumn, Me.LengthColumn, Me.CountColumn, Me.MaterialColumn, Me.WeightColumn})
        Me.DetailGrid.Location = New System.Drawing.Point(384, 34)
        Me.DetailGrid.Name = "DataGridView1"
        Me.DetailGrid.RowHeadersVisible = False
        Me.DetailGrid.RowTemplate.Height = 21
        Me.DetailGrid.Size = New System.Drawing.Size(427, 251)
        Me.DetailGrid.TabIndex = 80
        '
        'NumberColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NumberColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.NumberColumn.HeaderText = "No"
        Me.NumberColumn.Name = "Column1"
        Me.NumberColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NumberColumn.Width = 35
        '
        'MarkColumn
        '
        Me.MarkColumn.HeaderText = "マーク"
        Me.MarkColumn.Name = "Column2"
        Me.MarkColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MarkColumn.Width = 65
        '
        'SizeColumn
        '
        Me.SizeColumn.HeaderText = "部材サイズ"
        Me.SizeColumn.Name = "Column3"
        Me.SizeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SizeColumn.Width = 125
        '
        'LengthColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N1"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.LengthColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.LengthColumn.HeaderText = "長さ"
        Me.LengthColumn.Name = "Column4"
        Me.LengthColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LengthColumn.Width = 50
        '
        'CountColumn
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.CountColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.CountColumn.HeaderText = "本数"
        Me.CountColumn.Name = "Column5"
        Me.CountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CountColumn.Width = 40
        '
        'MaterialColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle5.Format = "##0.000"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.MaterialColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.MaterialColumn.HeaderText = "材質"
        Me.MaterialColumn.Name = "Column6"
        Me.MaterialColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MaterialColumn.Width = 55
        '
        'WeightColumn
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.NullValue = Nothing
        Me.WeightColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.WeightColumn.HeaderText = "Kg/m"
        Me.WeightColumn.Name = "Column8"
        Me.WeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.WeightColumn.Width = 35
        '
        'DetailCodeBox
        '
        Me.DetailCodeBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DetailCodeBox.Location = New System.Drawing.Point(420, 9)
        Me.DetailCodeBox.Name = "TextBox6"
        Me.DetailCodeBox.ReadOnly = True
        Me.DetailCodeBox.Size = New System.Drawing.Size(92, 19)
        Me.DetailCodeBox.TabIndex = 81
        '
        'DetailNameBox
        '
        Me.DetailNameBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DetailNameBox.Location = New System.Drawing.Point(623, 9)
        Me.DetailNameBox.Name = "TextBox10"
        Me.DetailNameBox.ReadOnly = True
        Me.DetailNameBox.Size = New System.Drawing.Size(162, 19)
        Me.DetailNameBox.TabIndex = 82
        '
        'MarkLabel
        '
        Me.MarkLabel.AutoSize = True
        Me.MarkLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MarkLabel.Location = New System.Drawing.Point(385, 12)
        Me.MarkLabel.Name = "Label1"
        Me.MarkLabel.Size = New System.Drawing.Size(29, 12)
        Me.MarkLabel.TabIndex = 83
        Me.MarkLabel.Text = "ﾏｰｸ"
        '
        'SizeLabel
        '
        Me.SizeLabel.AutoSize = True
        Me.SizeLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SizeLabel.Location = New System.Drawing.Point(518, 12)
        Me.SizeLabel.Name = "Label2"
        Me.SizeLabel.Size = New System.Drawing.Size(61, 12)
        Me.SizeLabel.TabIndex = 84
        Me.SizeLabel.Text = "部材ｻｲｽﾞ"
        '
        'MarkBox
        '
        Me.MarkBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MarkBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MarkBox.Location = New System.Drawing.Point(584, 9)
        Me.MarkBox.Name = "TextBox11"
        Me.MarkBox.ReadOnly = True
        Me.MarkBox.Size = New System.Drawing.Size(33, 19)
        Me.MarkBox.TabIndex = 85
        Me.MarkBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OldFormatCheck
        '
        Me.OldFormatCheck.AutoSize = True
        Me.OldFormatCheck.Location = New System.Drawing.Point(384, 297)
        Me.OldFormatCheck.Name = "CheckBox1"
        Me.OldFormatCheck.Size = New System.Drawing.Size(108, 16)
        Me.OldFormatCheck.TabIndex = 87
        Me.OldFormatCheck.Text = "旧一般用明細書"
        Me.OldFormatCheck.UseVisualStyleBackColor = True
        '
        'CompatibleCheck
        '
        Me.CompatibleCheck.AutoSize = True
        Me.CompatibleCheck.Location = New System.Drawing.Point(384, 319)
        Me.CompatibleCheck.Name = "CheckBox2"
        Me.CompatibleCheck.Size = New System.Drawing.Size(95, 16)
        Me.CompatibleCheck.TabIndex = 88
        Me.CompatibleCheck.Text = "ﾏﾙC用明細書"
        Me.CompatibleCheck.UseVisualStyleBackColor = True
        '
        'MasterTableButton
        '
        Me.MasterTableButton.Location = New System.Drawing.Point(554, 385)
        Me.MasterTableButton.Name = "Button1"
        Me.MasterTableButton.Size = New System.Drawing.Size(257, 41)
        Me.MasterTableButton.TabIndex = 89
        Me.MasterTableButton.Text = "仮に 『 部材ﾏｽﾀ 』　の略号ﾃｰﾌﾞﾙを見る"
        Me.MasterTableButton.UseVisualStyleBackColor = True
        '
        'MasterCodeList
        '
        Me.MasterCodeList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MasterCodeList.FormattingEnabled = True
        Me.MasterCodeList.ItemHeight = 12
        Me.MasterCodeList.Location = New System.Drawing.Point(387, 844)
        Me.MasterCodeList.Name = "ListBox1"
        Me.MasterCodeList.Size = New System.Drawing.Size(335, 88)
        Me.MasterCodeList.TabIndex = 90
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(791, 12)
        Me.VersionLabel.Name = "Label6"
        Me.VersionLabel.Size = New System.Drawing.Size(24, 12)
        Me.VersionLabel.TabIndex = 91
        Me.VersionLabel.Text = "F26"
        '
        'MemberConversionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 881)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.MasterCodeList)
        Me.Controls.Add(Me.MasterTableButton)
        Me.Controls.Add(Me.CompatibleCheck)
        Me.Controls.Add(Me.OldFormatCheck)
        Me.Controls.Add(Me.MarkBox)
        Me.Controls.Add(Me.SizeLabel)
        Me.Controls.Add(Me.MarkLabel)
        Me.Controls.Add(Me.DetailNameBox)
        Me.Controls.Add(Me.DetailCodeBox)
        Me.Controls.Add(Me.DetailGrid)
        Me.Controls.Add(Me.UnknownCodeGroup)
        Me.Controls.Add(Me.FinishCodeButton)
        Me.Controls.Add(Me.CodeInfoBox)
        Me.Controls.Add(Me.ContinueHintBox)
        Me.Controls.Add(Me.MatchOrderGroup)
        Me.Controls.Add(Me.PersonalMemberGroup)
        Me.Controls.Add(Me.CancelImportButton)
        Me.Controls.Add(Me.ContinueImportButton)
        Me.Controls.Add(Me.InstructionBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form26"
        Me.Text = "変換屋 → 旧形式の明細書を 『 よろずや2019 』 用に変換"
        Me.UnknownCodeGroup.ResumeLayout(False)
        Me.UnknownCodeGroup.PerformLayout()
        Me.MethodSpecGroup.ResumeLayout(False)
        Me.MethodSpecGroup.PerformLayout()
        Me.MethodChoiceGroup.ResumeLayout(False)
        Me.MethodChoiceGroup.PerformLayout()
        Me.MatchOrderGroup.ResumeLayout(False)
        Me.MatchOrderGroup.PerformLayout()
        Me.PersonalMemberGroup.ResumeLayout(False)
        Me.PersonalMemberGroup.PerformLayout()
        CType(Me.DetailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShortCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents ChangeMethodButton As System.Windows.Forms.Button
    Friend WithEvents MethodTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ExistingChangeButton As System.Windows.Forms.Button
    Friend WithEvents UnknownCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents UnknownCodeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ListIndexBox As System.Windows.Forms.TextBox
    Friend WithEvents MethodSpecGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UnspecifiedMethodRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WeightPerPieceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AreaWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DimensionWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnitLengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NewCodeLabel As System.Windows.Forms.Label
    Friend WithEvents UnknownCodeList As System.Windows.Forms.ListBox
    Friend WithEvents FinishCodeButton As System.Windows.Forms.Button
    Friend WithEvents MasterPriorityRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CodeInfoBox As System.Windows.Forms.TextBox
    Friend WithEvents LengthHintLabel As System.Windows.Forms.Label
    Friend WithEvents ContinueHintBox As System.Windows.Forms.TextBox
    Friend WithEvents NewCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents PrivatePriorityRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteRowButton As System.Windows.Forms.Button
    Friend WithEvents NewCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MethodChoiceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlternateUnspecifiedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AltWeightPerPieceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AltAreaWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AltDimensionWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AltUnitLengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NewRegistrationLabel As System.Windows.Forms.Label
    Friend WithEvents MatchOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents InstructionBox As System.Windows.Forms.TextBox
    Friend WithEvents PersonalMemberGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewRegistrationButton As System.Windows.Forms.Button
    Friend WithEvents RegisteredListLabel As System.Windows.Forms.Label
    Friend WithEvents PersonalCodeList As System.Windows.Forms.ListBox
    Friend WithEvents CancelImportButton As System.Windows.Forms.Button
    Friend WithEvents ContinueImportButton As System.Windows.Forms.Button
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DetailCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailNameBox As System.Windows.Forms.TextBox
    Friend WithEvents MarkLabel As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents NumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LengthColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MaterialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarkBox As System.Windows.Forms.TextBox
    Friend WithEvents OldFormatCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CompatibleCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MasterTableButton As System.Windows.Forms.Button
    Friend WithEvents MasterCodeList As System.Windows.Forms.ListBox
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
End Class
