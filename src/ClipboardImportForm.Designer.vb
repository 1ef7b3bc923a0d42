<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClipboardImportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClipboardImportForm))
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.ColumnCheckList = New System.Windows.Forms.CheckedListBox()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.LoadDataButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.CopyDetailsButton = New System.Windows.Forms.Button()
        Me.ColumnsHeaderLabel = New System.Windows.Forms.Label()
        Me.ContentHeaderLabel = New System.Windows.Forms.Label()
        Me.ReplaceOptionsGroup = New System.Windows.Forms.GroupBox()
        Me.ForceReplaceCheck = New System.Windows.Forms.CheckBox()
        Me.MyMaterialsGroup = New System.Windows.Forms.GroupBox()
        Me.CodeHintLabel = New System.Windows.Forms.Label()
        Me.CodeDisplayBox = New System.Windows.Forms.TextBox()
        Me.ChangeMethodButton = New System.Windows.Forms.Button()
        Me.CalcMethodIndexBox = New System.Windows.Forms.TextBox()
        Me.DeleteRowButton = New System.Windows.Forms.Button()
        Me.NewCodeTextBox = New System.Windows.Forms.TextBox()
        Me.NewCodeLabel = New System.Windows.Forms.Label()
        Me.CalcMethodGroup = New System.Windows.Forms.GroupBox()
        Me.NotSpecifiedRadio = New System.Windows.Forms.RadioButton()
        Me.WeightPerPieceRadio = New System.Windows.Forms.RadioButton()
        Me.AreaRadio = New System.Windows.Forms.RadioButton()
        Me.PlateWeightRadio = New System.Windows.Forms.RadioButton()
        Me.UnitWeightLengthRadio = New System.Windows.Forms.RadioButton()
        Me.NewCodeButton = New System.Windows.Forms.Button()
        Me.RegisteredCodesLabel = New System.Windows.Forms.Label()
        Me.RegisteredCodeList = New System.Windows.Forms.ListBox()
        Me.ExplanationBox = New System.Windows.Forms.TextBox()
        Me.MatchOrderGroup = New System.Windows.Forms.GroupBox()
        Me.MyFirstRadio = New System.Windows.Forms.RadioButton()
        Me.MasterFirstRadio = New System.Windows.Forms.RadioButton()
        Me.FinishCodeCheckButton = New System.Windows.Forms.Button()
        Me.ReadMessageBox = New System.Windows.Forms.TextBox()
        Me.UnknownCodesGroup = New System.Windows.Forms.GroupBox()
        Me.CalcProposalLabel = New System.Windows.Forms.Label()
        Me.ChangeMethodLowerButton = New System.Windows.Forms.Button()
        Me.CalcMethodNameBox = New System.Windows.Forms.TextBox()
        Me.CalcIndexBoxLower = New System.Windows.Forms.TextBox()
        Me.UnknownCalcGroup = New System.Windows.Forms.GroupBox()
        Me.UnknownUnspecifiedRadio = New System.Windows.Forms.RadioButton()
        Me.UnknownWeightPerPieceRadio = New System.Windows.Forms.RadioButton()
        Me.UnknownAreaRadio = New System.Windows.Forms.RadioButton()
        Me.UnknownPlateWeightRadio = New System.Windows.Forms.RadioButton()
        Me.UnknownUnitLengthRadio = New System.Windows.Forms.RadioButton()
        Me.NewCodeInfoLabel = New System.Windows.Forms.Label()
        Me.UnknownCodeList = New System.Windows.Forms.ListBox()
        Me.ReturnNoticeBox = New System.Windows.Forms.TextBox()
        Me.ConnectionNoteBox = New System.Windows.Forms.TextBox()
        Me.UnitGroupLabel = New System.Windows.Forms.Label()
        Me.UnitGroupBox = New System.Windows.Forms.TextBox()
        Me.UnitGroupHelpBox = New System.Windows.Forms.TextBox()
        Me.FunctionKeyLabel = New System.Windows.Forms.Label()
        Me.ConnectorChangeGroup = New System.Windows.Forms.GroupBox()
        Me.ConnectorArrowLabel = New System.Windows.Forms.Label()
        Me.ConnectorCharBox = New System.Windows.Forms.TextBox()
        Me.ChangeConnectorRadio = New System.Windows.Forms.RadioButton()
        Me.KeepConnectorRadio = New System.Windows.Forms.RadioButton()
        Me.ReplaceOptionsGroup.SuspendLayout()
        Me.MyMaterialsGroup.SuspendLayout()
        Me.CalcMethodGroup.SuspendLayout()
        Me.MatchOrderGroup.SuspendLayout()
        Me.UnknownCodesGroup.SuspendLayout()
        Me.UnknownCalcGroup.SuspendLayout()
        Me.ConnectorChangeGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResultList
        '
        Me.ResultList.FormattingEnabled = True
        Me.ResultList.ItemHeight = 12
        Me.ResultList.Location = New System.Drawing.Point(381, 25)
        Me.ResultList.Name = "ListBox1"
        Me.ResultList.Size = New System.Drawing.Size(181, 280)
        Me.ResultList.TabIndex = 0
        '
        'ColumnCheckList
        '
        Me.ColumnCheckList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColumnCheckList.FormattingEnabled = True
        Me.ColumnCheckList.Location = New System.Drawing.Point(577, 27)
        Me.ColumnCheckList.Name = "CheckedListBox1"
        Me.ColumnCheckList.Size = New System.Drawing.Size(151, 116)
        Me.ColumnCheckList.TabIndex = 1
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Location = New System.Drawing.Point(737, 27)
        Me.MoveUpButton.Name = "Button1"
        Me.MoveUpButton.Size = New System.Drawing.Size(74, 41)
        Me.MoveUpButton.TabIndex = 2
        Me.MoveUpButton.Text = "上へ移動"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Location = New System.Drawing.Point(737, 74)
        Me.MoveDownButton.Name = "Button2"
        Me.MoveDownButton.Size = New System.Drawing.Size(74, 41)
        Me.MoveDownButton.TabIndex = 3
        Me.MoveDownButton.Text = "下へ移動"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'LoadDataButton
        '
        Me.LoadDataButton.Location = New System.Drawing.Point(737, 132)
        Me.LoadDataButton.Name = "Button3"
        Me.LoadDataButton.Size = New System.Drawing.Size(74, 83)
        Me.LoadDataButton.TabIndex = 4
        Me.LoadDataButton.Text = "ﾃﾞｰﾀの読込"
        Me.LoadDataButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(737, 221)
        Me.ExitButton.Name = "Button4"
        Me.ExitButton.Size = New System.Drawing.Size(74, 84)
        Me.ExitButton.TabIndex = 5
        Me.ExitButton.Text = "終　了"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'CopyDetailsButton
        '
        Me.CopyDetailsButton.Location = New System.Drawing.Point(577, 246)
        Me.CopyDetailsButton.Name = "Button5"
        Me.CopyDetailsButton.Size = New System.Drawing.Size(151, 59)
        Me.CopyDetailsButton.TabIndex = 6
        Me.CopyDetailsButton.Text = "明細ﾃﾞｰﾀを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ｸﾘｯﾌﾟﾎﾞｰﾄﾞに複写"
        Me.CopyDetailsButton.UseVisualStyleBackColor = True
        '
        'ColumnsHeaderLabel
        '
        Me.ColumnsHeaderLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ColumnsHeaderLabel.Location = New System.Drawing.Point(580, 5)
        Me.ColumnsHeaderLabel.Name = "Label1"
        Me.ColumnsHeaderLabel.Size = New System.Drawing.Size(147, 15)
        Me.ColumnsHeaderLabel.TabIndex = 7
        Me.ColumnsHeaderLabel.Text = "読込み項目と順序"
        Me.ColumnsHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContentHeaderLabel
        '
        Me.ContentHeaderLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ContentHeaderLabel.Location = New System.Drawing.Point(379, 3)
        Me.ContentHeaderLabel.Name = "Label2"
        Me.ContentHeaderLabel.Size = New System.Drawing.Size(161, 16)
        Me.ContentHeaderLabel.TabIndex = 8
        Me.ContentHeaderLabel.Text = "読込み内容"
        Me.ContentHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReplaceOptionsGroup
        '
        Me.ReplaceOptionsGroup.Controls.Add(Me.ForceReplaceCheck)
        Me.ReplaceOptionsGroup.Location = New System.Drawing.Point(580, 194)
        Me.ReplaceOptionsGroup.Name = "GroupBox2"
        Me.ReplaceOptionsGroup.Size = New System.Drawing.Size(146, 41)
        Me.ReplaceOptionsGroup.TabIndex = 25
        Me.ReplaceOptionsGroup.TabStop = False
        Me.ReplaceOptionsGroup.Text = "ﾃﾞｰﾀ読込時のﾃﾞｰﾀ読替え"
        '
        'ForceReplaceCheck
        '
        Me.ForceReplaceCheck.AutoSize = True
        Me.ForceReplaceCheck.Location = New System.Drawing.Point(6, 18)
        Me.ForceReplaceCheck.Name = "CheckBox1"
        Me.ForceReplaceCheck.Size = New System.Drawing.Size(122, 16)
        Me.ForceReplaceCheck.TabIndex = 25
        Me.ForceReplaceCheck.Text = "強制置換 『-』→『 』"
        Me.ForceReplaceCheck.UseVisualStyleBackColor = True
        '
        'MyMaterialsGroup
        '
        Me.MyMaterialsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MyMaterialsGroup.Controls.Add(Me.CodeHintLabel)
        Me.MyMaterialsGroup.Controls.Add(Me.CodeDisplayBox)
        Me.MyMaterialsGroup.Controls.Add(Me.ChangeMethodButton)
        Me.MyMaterialsGroup.Controls.Add(Me.CalcMethodIndexBox)
        Me.MyMaterialsGroup.Controls.Add(Me.DeleteRowButton)
        Me.MyMaterialsGroup.Controls.Add(Me.NewCodeTextBox)
        Me.MyMaterialsGroup.Controls.Add(Me.NewCodeLabel)
        Me.MyMaterialsGroup.Controls.Add(Me.CalcMethodGroup)
        Me.MyMaterialsGroup.Controls.Add(Me.NewCodeButton)
        Me.MyMaterialsGroup.Controls.Add(Me.RegisteredCodesLabel)
        Me.MyMaterialsGroup.Controls.Add(Me.RegisteredCodeList)
        Me.MyMaterialsGroup.Location = New System.Drawing.Point(4, 6)
        Me.MyMaterialsGroup.Name = "GroupBox1"
        Me.MyMaterialsGroup.Size = New System.Drawing.Size(359, 553)
        Me.MyMaterialsGroup.TabIndex = 26
        Me.MyMaterialsGroup.TabStop = False
        Me.MyMaterialsGroup.Text = "私の登録部材"
        '
        'CodeHintLabel
        '
        Me.CodeHintLabel.Location = New System.Drawing.Point(101, 408)
        Me.CodeHintLabel.Name = "Label17"
        Me.CodeHintLabel.Size = New System.Drawing.Size(57, 20)
        Me.CodeHintLabel.TabIndex = 51
        Me.CodeHintLabel.Text = "(5文字迄)"
        Me.CodeHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CodeDisplayBox
        '
        Me.CodeDisplayBox.Location = New System.Drawing.Point(295, 393)
        Me.CodeDisplayBox.Name = "TextBox4"
        Me.CodeDisplayBox.ReadOnly = True
        Me.CodeDisplayBox.Size = New System.Drawing.Size(49, 19)
        Me.CodeDisplayBox.TabIndex = 50
        Me.CodeDisplayBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChangeMethodButton
        '
        Me.ChangeMethodButton.Location = New System.Drawing.Point(262, 491)
        Me.ChangeMethodButton.Name = "Button8"
        Me.ChangeMethodButton.Size = New System.Drawing.Size(82, 54)
        Me.ChangeMethodButton.TabIndex = 49
        Me.ChangeMethodButton.Text = "計算方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更"
        Me.ChangeMethodButton.UseVisualStyleBackColor = True
        '
        'CalcMethodIndexBox
        '
        Me.CalcMethodIndexBox.Location = New System.Drawing.Point(262, 393)
        Me.CalcMethodIndexBox.Name = "TextBox2"
        Me.CalcMethodIndexBox.ReadOnly = True
        Me.CalcMethodIndexBox.Size = New System.Drawing.Size(27, 19)
        Me.CalcMethodIndexBox.TabIndex = 48
        Me.CalcMethodIndexBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DeleteRowButton
        '
        Me.DeleteRowButton.Location = New System.Drawing.Point(262, 420)
        Me.DeleteRowButton.Name = "Button7"
        Me.DeleteRowButton.Size = New System.Drawing.Size(82, 65)
        Me.DeleteRowButton.TabIndex = 47
        Me.DeleteRowButton.Text = "その行" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "削　除"
        Me.DeleteRowButton.UseVisualStyleBackColor = True
        '
        'NewCodeTextBox
        '
        Me.NewCodeTextBox.Location = New System.Drawing.Point(106, 389)
        Me.NewCodeTextBox.Name = "TextBox1"
        Me.NewCodeTextBox.Size = New System.Drawing.Size(46, 19)
        Me.NewCodeTextBox.TabIndex = 46
        '
        'NewCodeLabel
        '
        Me.NewCodeLabel.AutoSize = True
        Me.NewCodeLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewCodeLabel.Location = New System.Drawing.Point(10, 392)
        Me.NewCodeLabel.Name = "Label4"
        Me.NewCodeLabel.Size = New System.Drawing.Size(94, 12)
        Me.NewCodeLabel.TabIndex = 45
        Me.NewCodeLabel.Text = "新規登録の略号"
        Me.NewCodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CalcMethodGroup
        '
        Me.CalcMethodGroup.Controls.Add(Me.NotSpecifiedRadio)
        Me.CalcMethodGroup.Controls.Add(Me.WeightPerPieceRadio)
        Me.CalcMethodGroup.Controls.Add(Me.AreaRadio)
        Me.CalcMethodGroup.Controls.Add(Me.PlateWeightRadio)
        Me.CalcMethodGroup.Controls.Add(Me.UnitWeightLengthRadio)
        Me.CalcMethodGroup.Location = New System.Drawing.Point(12, 434)
        Me.CalcMethodGroup.Name = "GroupBox88"
        Me.CalcMethodGroup.Size = New System.Drawing.Size(236, 111)
        Me.CalcMethodGroup.TabIndex = 44
        Me.CalcMethodGroup.TabStop = False
        Me.CalcMethodGroup.Text = "計算方法の指定（後で変更も可能）"
        '
        'NotSpecifiedRadio
        '
        Me.NotSpecifiedRadio.AutoSize = True
        Me.NotSpecifiedRadio.Location = New System.Drawing.Point(8, 88)
        Me.NotSpecifiedRadio.Name = "RadioButton11"
        Me.NotSpecifiedRadio.Size = New System.Drawing.Size(59, 16)
        Me.NotSpecifiedRadio.TabIndex = 4
        Me.NotSpecifiedRadio.TabStop = True
        Me.NotSpecifiedRadio.Text = "未指定"
        Me.NotSpecifiedRadio.UseVisualStyleBackColor = True
        '
        'WeightPerPieceRadio
        '
        Me.WeightPerPieceRadio.AutoSize = True
        Me.WeightPerPieceRadio.Location = New System.Drawing.Point(8, 70)
        Me.WeightPerPieceRadio.Name = "RadioButton6"
        Me.WeightPerPieceRadio.Size = New System.Drawing.Size(203, 16)
        Me.WeightPerPieceRadio.TabIndex = 3
        Me.WeightPerPieceRadio.TabStop = True
        Me.WeightPerPieceRadio.Text = "本数（数量）に、重量(Kg/本)を掛ける"
        Me.WeightPerPieceRadio.UseVisualStyleBackColor = True
        '
        'AreaRadio
        '
        Me.AreaRadio.AutoSize = True
        Me.AreaRadio.Location = New System.Drawing.Point(8, 52)
        Me.AreaRadio.Name = "RadioButton5"
        Me.AreaRadio.Size = New System.Drawing.Size(211, 16)
        Me.AreaRadio.TabIndex = 2
        Me.AreaRadio.TabStop = True
        Me.AreaRadio.Text = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me.AreaRadio.UseVisualStyleBackColor = True
        '
        'PlateWeightRadio
        '
        Me.PlateWeightRadio.AutoSize = True
        Me.PlateWeightRadio.Location = New System.Drawing.Point(8, 35)
        Me.PlateWeightRadio.Name = "RadioButton4"
        Me.PlateWeightRadio.Size = New System.Drawing.Size(221, 16)
        Me.PlateWeightRadio.TabIndex = 1
        Me.PlateWeightRadio.TabStop = True
        Me.PlateWeightRadio.Text = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me.PlateWeightRadio.UseVisualStyleBackColor = True
        '
        'UnitWeightLengthRadio
        '
        Me.UnitWeightLengthRadio.AutoSize = True
        Me.UnitWeightLengthRadio.Location = New System.Drawing.Point(8, 18)
        Me.UnitWeightLengthRadio.Name = "RadioButton3"
        Me.UnitWeightLengthRadio.Size = New System.Drawing.Size(184, 16)
        Me.UnitWeightLengthRadio.TabIndex = 0
        Me.UnitWeightLengthRadio.TabStop = True
        Me.UnitWeightLengthRadio.Text = "単位重量(Kg/m)に、長さを掛ける"
        Me.UnitWeightLengthRadio.UseVisualStyleBackColor = True
        '
        'NewCodeButton
        '
        Me.NewCodeButton.Location = New System.Drawing.Point(164, 389)
        Me.NewCodeButton.Name = "Button6"
        Me.NewCodeButton.Size = New System.Drawing.Size(80, 34)
        Me.NewCodeButton.TabIndex = 10
        Me.NewCodeButton.Text = "新規登録"
        Me.NewCodeButton.UseVisualStyleBackColor = True
        '
        'RegisteredCodesLabel
        '
        Me.RegisteredCodesLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RegisteredCodesLabel.Location = New System.Drawing.Point(83, 28)
        Me.RegisteredCodesLabel.Name = "Label3"
        Me.RegisteredCodesLabel.Size = New System.Drawing.Size(161, 16)
        Me.RegisteredCodesLabel.TabIndex = 9
        Me.RegisteredCodesLabel.Text = "登　録　済　み　の　略　号"
        Me.RegisteredCodesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegisteredCodeList
        '
        Me.RegisteredCodeList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RegisteredCodeList.FormattingEnabled = True
        Me.RegisteredCodeList.ItemHeight = 12
        Me.RegisteredCodeList.Location = New System.Drawing.Point(9, 50)
        Me.RegisteredCodeList.Name = "ListBox2"
        Me.RegisteredCodeList.Size = New System.Drawing.Size(335, 328)
        Me.RegisteredCodeList.TabIndex = 0
        '
        'ExplanationBox
        '
        Me.ExplanationBox.Location = New System.Drawing.Point(381, 435)
        Me.ExplanationBox.Multiline = True
        Me.ExplanationBox.Name = "TextBox3"
        Me.ExplanationBox.ReadOnly = True
        Me.ExplanationBox.Size = New System.Drawing.Size(429, 124)
        Me.ExplanationBox.TabIndex = 27
        Me.ExplanationBox.Text = "読込みだ部材は、以下の方法で計算方法を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(1).部材マスターで登録された　『略号』　の計算方法と照合する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(2).左の欄　『私の登録部材』　に登録された　『略号』　の計算方法と照合する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(3).いずれにも無かった略号は、読込み後左のリストに出るので計算方法を設定する。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "※重要です　→　項(1) と 項(2) は、照合の優先順位を設定可能"
        '
        'MatchOrderGroup
        '
        Me.MatchOrderGroup.Controls.Add(Me.MyFirstRadio)
        Me.MatchOrderGroup.Controls.Add(Me.MasterFirstRadio)
        Me.MatchOrderGroup.Location = New System.Drawing.Point(381, 363)
        Me.MatchOrderGroup.Name = "GroupBox3"
        Me.MatchOrderGroup.Size = New System.Drawing.Size(133, 66)
        Me.MatchOrderGroup.TabIndex = 28
        Me.MatchOrderGroup.TabStop = False
        Me.MatchOrderGroup.Text = "読込み時の照合順位"
        '
        'MyFirstRadio
        '
        Me.MyFirstRadio.AutoSize = True
        Me.MyFirstRadio.Location = New System.Drawing.Point(10, 41)
        Me.MyFirstRadio.Name = "RadioButton2"
        Me.MyFirstRadio.Size = New System.Drawing.Size(117, 16)
        Me.MyFirstRadio.TabIndex = 1
        Me.MyFirstRadio.TabStop = True
        Me.MyFirstRadio.Text = "私の登録部材優先"
        Me.MyFirstRadio.UseVisualStyleBackColor = True
        '
        'MasterFirstRadio
        '
        Me.MasterFirstRadio.AutoSize = True
        Me.MasterFirstRadio.Location = New System.Drawing.Point(10, 22)
        Me.MasterFirstRadio.Name = "RadioButton1"
        Me.MasterFirstRadio.Size = New System.Drawing.Size(100, 16)
        Me.MasterFirstRadio.TabIndex = 0
        Me.MasterFirstRadio.TabStop = True
        Me.MasterFirstRadio.Text = "部材ﾏｽﾀｰ優先"
        Me.MasterFirstRadio.UseVisualStyleBackColor = True
        '
        'FinishCodeCheckButton
        '
        Me.FinishCodeCheckButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FinishCodeCheckButton.Location = New System.Drawing.Point(381, 597)
        Me.FinishCodeCheckButton.Name = "Button10"
        Me.FinishCodeCheckButton.Size = New System.Drawing.Size(144, 54)
        Me.FinishCodeCheckButton.TabIndex = 53
        Me.FinishCodeCheckButton.Text = "略号確認作業の終了"
        Me.FinishCodeCheckButton.UseVisualStyleBackColor = False
        '
        'ReadMessageBox
        '
        Me.ReadMessageBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReadMessageBox.Location = New System.Drawing.Point(381, 669)
        Me.ReadMessageBox.Multiline = True
        Me.ReadMessageBox.Name = "TextBox7"
        Me.ReadMessageBox.ReadOnly = True
        Me.ReadMessageBox.Size = New System.Drawing.Size(429, 145)
        Me.ReadMessageBox.TabIndex = 54
        Me.ReadMessageBox.Text = "リストに表示された部材の、計算方法を確認して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(1).全ての部材の計算方法の初期値は、以下の方法になっています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "　　　　""単位重量(Kg/m)に、長さを掛ける""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(2).必ず正しく修正して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(3).修正完了後　→　『略号確認作業の終了』　ボタンを押して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "(4).元の画面に戻ったら、再度　『　データの読込　』　ボタンを押して下さい。"
        '
        'UnknownCodesGroup
        '
        Me.UnknownCodesGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UnknownCodesGroup.Controls.Add(Me.CalcProposalLabel)
        Me.UnknownCodesGroup.Controls.Add(Me.ChangeMethodLowerButton)
        Me.UnknownCodesGroup.Controls.Add(Me.CalcMethodNameBox)
        Me.UnknownCodesGroup.Controls.Add(Me.CalcIndexBoxLower)
        Me.UnknownCodesGroup.Controls.Add(Me.UnknownCalcGroup)
        Me.UnknownCodesGroup.Controls.Add(Me.NewCodeInfoLabel)
        Me.UnknownCodesGroup.Controls.Add(Me.UnknownCodeList)
        Me.UnknownCodesGroup.Location = New System.Drawing.Point(4, 597)
        Me.UnknownCodesGroup.Name = "GroupBox4"
        Me.UnknownCodesGroup.Size = New System.Drawing.Size(359, 372)
        Me.UnknownCodesGroup.TabIndex = 55
        Me.UnknownCodesGroup.TabStop = False
        Me.UnknownCodesGroup.Text = "計算方法が不明な略号"
        '
        'CalcProposalLabel
        '
        Me.CalcProposalLabel.AutoSize = True
        Me.CalcProposalLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalcProposalLabel.ForeColor = System.Drawing.Color.Red
        Me.CalcProposalLabel.Location = New System.Drawing.Point(177, 25)
        Me.CalcProposalLabel.Name = "Label5"
        Me.CalcProposalLabel.Size = New System.Drawing.Size(105, 15)
        Me.CalcProposalLabel.TabIndex = 52
        Me.CalcProposalLabel.Text = "計算方法（案）"
        Me.CalcProposalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChangeMethodLowerButton
        '
        Me.ChangeMethodLowerButton.Location = New System.Drawing.Point(262, 287)
        Me.ChangeMethodLowerButton.Name = "Button12"
        Me.ChangeMethodLowerButton.Size = New System.Drawing.Size(82, 54)
        Me.ChangeMethodLowerButton.TabIndex = 51
        Me.ChangeMethodLowerButton.Text = "計算方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更"
        Me.ChangeMethodLowerButton.UseVisualStyleBackColor = True
        '
        'CalcMethodNameBox
        '
        Me.CalcMethodNameBox.Location = New System.Drawing.Point(295, 253)
        Me.CalcMethodNameBox.Name = "TextBox8"
        Me.CalcMethodNameBox.ReadOnly = True
        Me.CalcMethodNameBox.Size = New System.Drawing.Size(49, 19)
        Me.CalcMethodNameBox.TabIndex = 50
        Me.CalcMethodNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CalcIndexBoxLower
        '
        Me.CalcIndexBoxLower.Location = New System.Drawing.Point(262, 253)
        Me.CalcIndexBoxLower.Name = "TextBox9"
        Me.CalcIndexBoxLower.ReadOnly = True
        Me.CalcIndexBoxLower.Size = New System.Drawing.Size(27, 19)
        Me.CalcIndexBoxLower.TabIndex = 48
        Me.CalcIndexBoxLower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UnknownCalcGroup
        '
        Me.UnknownCalcGroup.Controls.Add(Me.UnknownUnspecifiedRadio)
        Me.UnknownCalcGroup.Controls.Add(Me.UnknownWeightPerPieceRadio)
        Me.UnknownCalcGroup.Controls.Add(Me.UnknownAreaRadio)
        Me.UnknownCalcGroup.Controls.Add(Me.UnknownPlateWeightRadio)
        Me.UnknownCalcGroup.Controls.Add(Me.UnknownUnitLengthRadio)
        Me.UnknownCalcGroup.Location = New System.Drawing.Point(12, 252)
        Me.UnknownCalcGroup.Name = "GroupBox5"
        Me.UnknownCalcGroup.Size = New System.Drawing.Size(236, 111)
        Me.UnknownCalcGroup.TabIndex = 44
        Me.UnknownCalcGroup.TabStop = False
        Me.UnknownCalcGroup.Text = "計算方法の指定"
        '
        'UnknownUnspecifiedRadio
        '
        Me.UnknownUnspecifiedRadio.AutoSize = True
        Me.UnknownUnspecifiedRadio.Location = New System.Drawing.Point(8, 88)
        Me.UnknownUnspecifiedRadio.Name = "RadioButton7"
        Me.UnknownUnspecifiedRadio.Size = New System.Drawing.Size(59, 16)
        Me.UnknownUnspecifiedRadio.TabIndex = 4
        Me.UnknownUnspecifiedRadio.TabStop = True
        Me.UnknownUnspecifiedRadio.Text = "未指定"
        Me.UnknownUnspecifiedRadio.UseVisualStyleBackColor = True
        '
        'UnknownWeightPerPieceRadio
        '
        Me.UnknownWeightPerPieceRadio.AutoSize = True
        Me.UnknownWeightPerPieceRadio.Location = New System.Drawing.Point(8, 70)
        Me.UnknownWeightPerPieceRadio.Name = "RadioButton8"
        Me.UnknownWeightPerPieceRadio.Size = New System.Drawing.Size(203, 16)
        Me.UnknownWeightPerPieceRadio.TabIndex = 3
        Me.UnknownWeightPerPieceRadio.TabStop = True
        Me.UnknownWeightPerPieceRadio.Text = "本数（数量）に、重量(Kg/本)を掛ける"
        Me.UnknownWeightPerPieceRadio.UseVisualStyleBackColor = True
        '
        'UnknownAreaRadio
        '
        Me.UnknownAreaRadio.AutoSize = True
        Me.UnknownAreaRadio.Location = New System.Drawing.Point(8, 52)
        Me.UnknownAreaRadio.Name = "RadioButton9"
        Me.UnknownAreaRadio.Size = New System.Drawing.Size(211, 16)
        Me.UnknownAreaRadio.TabIndex = 2
        Me.UnknownAreaRadio.TabStop = True
        Me.UnknownAreaRadio.Text = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me.UnknownAreaRadio.UseVisualStyleBackColor = True
        '
        'UnknownPlateWeightRadio
        '
        Me.UnknownPlateWeightRadio.AutoSize = True
        Me.UnknownPlateWeightRadio.Location = New System.Drawing.Point(8, 35)
        Me.UnknownPlateWeightRadio.Name = "RadioButton10"
        Me.UnknownPlateWeightRadio.Size = New System.Drawing.Size(221, 16)
        Me.UnknownPlateWeightRadio.TabIndex = 1
        Me.UnknownPlateWeightRadio.TabStop = True
        Me.UnknownPlateWeightRadio.Text = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me.UnknownPlateWeightRadio.UseVisualStyleBackColor = True
        '
        'UnknownUnitLengthRadio
        '
        Me.UnknownUnitLengthRadio.AutoSize = True
        Me.UnknownUnitLengthRadio.Location = New System.Drawing.Point(8, 18)
        Me.UnknownUnitLengthRadio.Name = "RadioButton12"
        Me.UnknownUnitLengthRadio.Size = New System.Drawing.Size(184, 16)
        Me.UnknownUnitLengthRadio.TabIndex = 0
        Me.UnknownUnitLengthRadio.TabStop = True
        Me.UnknownUnitLengthRadio.Text = "単位重量(Kg/m)に、長さを掛ける"
        Me.UnknownUnitLengthRadio.UseVisualStyleBackColor = True
        '
        'NewCodeInfoLabel
        '
        Me.NewCodeInfoLabel.AutoSize = True
        Me.NewCodeInfoLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewCodeInfoLabel.Location = New System.Drawing.Point(58, 28)
        Me.NewCodeInfoLabel.Name = "Label7"
        Me.NewCodeInfoLabel.Size = New System.Drawing.Size(119, 12)
        Me.NewCodeInfoLabel.TabIndex = 9
        Me.NewCodeInfoLabel.Text = "新規に出てきた略号と"
        Me.NewCodeInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnknownCodeList
        '
        Me.UnknownCodeList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UnknownCodeList.FormattingEnabled = True
        Me.UnknownCodeList.ItemHeight = 12
        Me.UnknownCodeList.Location = New System.Drawing.Point(9, 50)
        Me.UnknownCodeList.Name = "ListBox4"
        Me.UnknownCodeList.Size = New System.Drawing.Size(335, 196)
        Me.UnknownCodeList.TabIndex = 0
        '
        'ReturnNoticeBox
        '
        Me.ReturnNoticeBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReturnNoticeBox.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ReturnNoticeBox.ForeColor = System.Drawing.Color.Red
        Me.ReturnNoticeBox.Location = New System.Drawing.Point(531, 597)
        Me.ReturnNoticeBox.Multiline = True
        Me.ReturnNoticeBox.Name = "TextBox5"
        Me.ReturnNoticeBox.ReadOnly = True
        Me.ReturnNoticeBox.Size = New System.Drawing.Size(204, 54)
        Me.ReturnNoticeBox.TabIndex = 56
        Me.ReturnNoticeBox.Text = "・元の画面に戻ったら" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　再度　『　データの読込　』　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　ボタンを押して下さい。"
        Me.ReturnNoticeBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConnectionNoteBox
        '
        Me.ConnectionNoteBox.BackColor = System.Drawing.SystemColors.Control
        Me.ConnectionNoteBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConnectionNoteBox.ForeColor = System.Drawing.Color.Red
        Me.ConnectionNoteBox.Location = New System.Drawing.Point(577, 149)
        Me.ConnectionNoteBox.Multiline = True
        Me.ConnectionNoteBox.Name = "TextBox10"
        Me.ConnectionNoteBox.ReadOnly = True
        Me.ConnectionNoteBox.Size = New System.Drawing.Size(151, 32)
        Me.ConnectionNoteBox.TabIndex = 58
        Me.ConnectionNoteBox.Text = "行の上下入替え後" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "選択の有無をﾁｪｯｸ"
        Me.ConnectionNoteBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UnitGroupLabel
        '
        Me.UnitGroupLabel.AutoSize = True
        Me.UnitGroupLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UnitGroupLabel.Location = New System.Drawing.Point(379, 317)
        Me.UnitGroupLabel.Name = "Label6"
        Me.UnitGroupLabel.Size = New System.Drawing.Size(57, 12)
        Me.UnitGroupLabel.TabIndex = 59
        Me.UnitGroupLabel.Text = "単組管理"
        Me.UnitGroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UnitGroupBox
        '
        Me.UnitGroupBox.Location = New System.Drawing.Point(442, 314)
        Me.UnitGroupBox.Name = "TextBox6"
        Me.UnitGroupBox.ReadOnly = True
        Me.UnitGroupBox.Size = New System.Drawing.Size(49, 19)
        Me.UnitGroupBox.TabIndex = 60
        Me.UnitGroupBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UnitGroupHelpBox
        '
        Me.UnitGroupHelpBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UnitGroupHelpBox.Location = New System.Drawing.Point(507, 835)
        Me.UnitGroupHelpBox.Multiline = True
        Me.UnitGroupHelpBox.Name = "TextBox11"
        Me.UnitGroupHelpBox.ReadOnly = True
        Me.UnitGroupHelpBox.Size = New System.Drawing.Size(285, 32)
        Me.UnitGroupHelpBox.TabIndex = 62
        Me.UnitGroupHelpBox.Text = "単組区分要領" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・単独品→全角の 『○』    ・組立品→全角の 『●』"
        '
        'FunctionKeyLabel
        '
        Me.FunctionKeyLabel.AutoSize = True
        Me.FunctionKeyLabel.Location = New System.Drawing.Point(786, 6)
        Me.FunctionKeyLabel.Name = "Label8"
        Me.FunctionKeyLabel.Size = New System.Drawing.Size(24, 12)
        Me.FunctionKeyLabel.TabIndex = 63
        Me.FunctionKeyLabel.Text = "F18"
        '
        'ConnectorChangeGroup
        '
        Me.ConnectorChangeGroup.Controls.Add(Me.ConnectorArrowLabel)
        Me.ConnectorChangeGroup.Controls.Add(Me.ConnectorCharBox)
        Me.ConnectorChangeGroup.Controls.Add(Me.ChangeConnectorRadio)
        Me.ConnectorChangeGroup.Controls.Add(Me.KeepConnectorRadio)
        Me.ConnectorChangeGroup.Location = New System.Drawing.Point(520, 363)
        Me.ConnectorChangeGroup.Name = "GroupBox6"
        Me.ConnectorChangeGroup.Size = New System.Drawing.Size(208, 66)
        Me.ConnectorChangeGroup.TabIndex = 64
        Me.ConnectorChangeGroup.TabStop = False
        Me.ConnectorChangeGroup.Text = "部材接続詞の変更"
        '
        'ConnectorArrowLabel
        '
        Me.ConnectorArrowLabel.AutoSize = True
        Me.ConnectorArrowLabel.Location = New System.Drawing.Point(158, 45)
        Me.ConnectorArrowLabel.Name = "Label9"
        Me.ConnectorArrowLabel.Size = New System.Drawing.Size(43, 12)
        Me.ConnectorArrowLabel.TabIndex = 50
        Me.ConnectorArrowLabel.Text = "→  『x』"
        '
        'ConnectorCharBox
        '
        Me.ConnectorCharBox.Location = New System.Drawing.Point(130, 40)
        Me.ConnectorCharBox.Name = "TextBox12"
        Me.ConnectorCharBox.Size = New System.Drawing.Size(22, 19)
        Me.ConnectorCharBox.TabIndex = 49
        Me.ConnectorCharBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChangeConnectorRadio
        '
        Me.ChangeConnectorRadio.AutoSize = True
        Me.ChangeConnectorRadio.Location = New System.Drawing.Point(10, 41)
        Me.ChangeConnectorRadio.Name = "RadioButton13"
        Me.ChangeConnectorRadio.Size = New System.Drawing.Size(117, 16)
        Me.ChangeConnectorRadio.TabIndex = 1
        Me.ChangeConnectorRadio.TabStop = True
        Me.ChangeConnectorRadio.Text = "変更する ( X or * )"
        Me.ChangeConnectorRadio.UseVisualStyleBackColor = True
        '
        'KeepConnectorRadio
        '
        Me.KeepConnectorRadio.AutoSize = True
        Me.KeepConnectorRadio.Location = New System.Drawing.Point(10, 22)
        Me.KeepConnectorRadio.Name = "RadioButton14"
        Me.KeepConnectorRadio.Size = New System.Drawing.Size(164, 16)
        Me.KeepConnectorRadio.TabIndex = 0
        Me.KeepConnectorRadio.TabStop = True
        Me.KeepConnectorRadio.Text = "変更しない　(基本接続詞=x)"
        Me.KeepConnectorRadio.UseVisualStyleBackColor = True
        '
        'ClipboardImportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(824, 891)
        Me.Controls.Add(Me.ConnectorChangeGroup)
        Me.Controls.Add(Me.FunctionKeyLabel)
        Me.Controls.Add(Me.UnitGroupHelpBox)
        Me.Controls.Add(Me.UnitGroupBox)
        Me.Controls.Add(Me.UnitGroupLabel)
        Me.Controls.Add(Me.ConnectionNoteBox)
        Me.Controls.Add(Me.ReturnNoticeBox)
        Me.Controls.Add(Me.UnknownCodesGroup)
        Me.Controls.Add(Me.ReadMessageBox)
        Me.Controls.Add(Me.FinishCodeCheckButton)
        Me.Controls.Add(Me.MatchOrderGroup)
        Me.Controls.Add(Me.ExplanationBox)
        Me.Controls.Add(Me.MyMaterialsGroup)
        Me.Controls.Add(Me.ReplaceOptionsGroup)
        Me.Controls.Add(Me.ContentHeaderLabel)
        Me.Controls.Add(Me.ColumnsHeaderLabel)
        Me.Controls.Add(Me.CopyDetailsButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.LoadDataButton)
        Me.Controls.Add(Me.MoveDownButton)
        Me.Controls.Add(Me.MoveUpButton)
        Me.Controls.Add(Me.ColumnCheckList)
        Me.Controls.Add(Me.ResultList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form18"
        Me.Text = "データ変換 (よろずや2019 ←→ ｸﾘｯﾌﾟﾎﾞｰﾄﾞ)　"
        Me.ReplaceOptionsGroup.ResumeLayout(False)
        Me.ReplaceOptionsGroup.PerformLayout()
        Me.MyMaterialsGroup.ResumeLayout(False)
        Me.MyMaterialsGroup.PerformLayout()
        Me.CalcMethodGroup.ResumeLayout(False)
        Me.CalcMethodGroup.PerformLayout()
        Me.MatchOrderGroup.ResumeLayout(False)
        Me.MatchOrderGroup.PerformLayout()
        Me.UnknownCodesGroup.ResumeLayout(False)
        Me.UnknownCodesGroup.PerformLayout()
        Me.UnknownCalcGroup.ResumeLayout(False)
        Me.UnknownCalcGroup.PerformLayout()
        Me.ConnectorChangeGroup.ResumeLayout(False)
        Me.ConnectorChangeGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents ColumnCheckList As System.Windows.Forms.CheckedListBox
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents MoveDownButton As System.Windows.Forms.Button
    Friend WithEvents LoadDataButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents CopyDetailsButton As System.Windows.Forms.Button
    Friend WithEvents ColumnsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ContentHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ReplaceOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ForceReplaceCheck As System.Windows.Forms.CheckBox
    Friend WithEvents MyMaterialsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewCodeButton As System.Windows.Forms.Button
    Friend WithEvents RegisteredCodesLabel As System.Windows.Forms.Label
    Friend WithEvents RegisteredCodeList As System.Windows.Forms.ListBox
    Friend WithEvents CalcMethodGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NotSpecifiedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents WeightPerPieceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AreaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PlateWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnitWeightLengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ChangeMethodButton As System.Windows.Forms.Button
    Friend WithEvents CalcMethodIndexBox As System.Windows.Forms.TextBox
    Friend WithEvents DeleteRowButton As System.Windows.Forms.Button
    Friend WithEvents NewCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NewCodeLabel As System.Windows.Forms.Label
    Friend WithEvents ExplanationBox As System.Windows.Forms.TextBox
    Friend WithEvents MatchOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MyFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MasterFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CodeDisplayBox As System.Windows.Forms.TextBox
    Friend WithEvents CodeHintLabel As System.Windows.Forms.Label
    Friend WithEvents FinishCodeCheckButton As System.Windows.Forms.Button
    Friend WithEvents ReadMessageBox As System.Windows.Forms.TextBox
    Friend WithEvents UnknownCodesGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CalcProposalLabel As System.Windows.Forms.Label
    Friend WithEvents ChangeMethodLowerButton As System.Windows.Forms.Button
    Friend WithEvents CalcMethodNameBox As System.Windows.Forms.TextBox
    Friend WithEvents CalcIndexBoxLower As System.Windows.Forms.TextBox
    Friend WithEvents UnknownCalcGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UnknownUnspecifiedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnknownWeightPerPieceRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnknownAreaRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnknownPlateWeightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UnknownUnitLengthRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NewCodeInfoLabel As System.Windows.Forms.Label
    Friend WithEvents UnknownCodeList As System.Windows.Forms.ListBox
    Friend WithEvents ReturnNoticeBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectionNoteBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitGroupLabel As System.Windows.Forms.Label
    Friend WithEvents UnitGroupBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitGroupHelpBox As System.Windows.Forms.TextBox
    Friend WithEvents FunctionKeyLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectorChangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectorArrowLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectorCharBox As System.Windows.Forms.TextBox
    Friend WithEvents ChangeConnectorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents KeepConnectorRadio As System.Windows.Forms.RadioButton
End Class
