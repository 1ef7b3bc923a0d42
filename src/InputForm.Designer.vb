<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InputForm))
        Me.TypeQuestionLabel = New System.Windows.Forms.Label()
        Me.TypeInputBox = New System.Windows.Forms.TextBox()
        Me.InputFormatLabel = New System.Windows.Forms.Label()
        Me.WebHeightLabel = New System.Windows.Forms.Label()
        Me.WebHeightBox = New System.Windows.Forms.TextBox()
        Me.FlangeWidthBox = New System.Windows.Forms.TextBox()
        Me.FlangeWidthLabel = New System.Windows.Forms.Label()
        Me.WebThicknessBox = New System.Windows.Forms.TextBox()
        Me.WebThicknessLabel = New System.Windows.Forms.Label()
        Me.FlangeThicknessBox = New System.Windows.Forms.TextBox()
        Me.FlangeThicknessLabel = New System.Windows.Forms.Label()
        Me.SizeKeyLabel = New System.Windows.Forms.Label()
        Me.SizeInputModeGroup = New System.Windows.Forms.GroupBox()
        Me.StarModeRadio = New System.Windows.Forms.RadioButton()
        Me.DigitsModeRadio = New System.Windows.Forms.RadioButton()
        Me.ResultWeightLabel = New System.Windows.Forms.Label()
        Me.WeightUnitLabel = New System.Windows.Forms.Label()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.WebPreviewPicture = New System.Windows.Forms.PictureBox()
        Me.FlangePreviewPicture = New System.Windows.Forms.PictureBox()
        Me.StarSizeBox = New System.Windows.Forms.TextBox()
        Me.DimensionInputLabel = New System.Windows.Forms.Label()
        Me.DuplicateCheckLabel = New System.Windows.Forms.Label()
        Me.DuplicateStatusLabel = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.BulkDeleteGroup = New System.Windows.Forms.GroupBox()
        Me.DeleteBtButton = New System.Windows.Forms.Button()
        Me.DeleteBhButton = New System.Windows.Forms.Button()
        Me.FoundStatusRadio = New System.Windows.Forms.RadioButton()
        Me.LookupResultLabel = New System.Windows.Forms.Label()
        Me.FormCodeLabel = New System.Windows.Forms.Label()
        Me.SizeInputModeGroup.SuspendLayout()
        CType(Me.WebPreviewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlangePreviewPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BulkDeleteGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TypeQuestionLabel
        '
        Me.TypeQuestionLabel.Location = New System.Drawing.Point(6, 9)
        Me.TypeQuestionLabel.Name = "Label1"
        Me.TypeQuestionLabel.Size = New System.Drawing.Size(241, 20)
        Me.TypeQuestionLabel.TabIndex = 0
        Me.TypeQuestionLabel.Text = "　『H』　ＢＨ入力ですか、　『T』　ＢＴ入力ですか？"
        Me.TypeQuestionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TypeInputBox
        '
        Me.TypeInputBox.Location = New System.Drawing.Point(18, 32)
        Me.TypeInputBox.Name = "TextBox1"
        Me.TypeInputBox.Size = New System.Drawing.Size(32, 19)
        Me.TypeInputBox.TabIndex = 1
        Me.TypeInputBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InputFormatLabel
        '
        Me.InputFormatLabel.Location = New System.Drawing.Point(16, 58)
        Me.InputFormatLabel.Name = "Label2"
        Me.InputFormatLabel.Size = New System.Drawing.Size(261, 17)
        Me.InputFormatLabel.TabIndex = 2
        Me.InputFormatLabel.Text = "入力形式　→　　500*350*12*25"
        Me.InputFormatLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebHeightLabel
        '
        Me.WebHeightLabel.Location = New System.Drawing.Point(16, 86)
        Me.WebHeightLabel.Name = "Label3"
        Me.WebHeightLabel.Size = New System.Drawing.Size(55, 17)
        Me.WebHeightLabel.TabIndex = 3
        Me.WebHeightLabel.Text = "ウエッブ高"
        Me.WebHeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebHeightBox
        '
        Me.WebHeightBox.Location = New System.Drawing.Point(76, 84)
        Me.WebHeightBox.Name = "TextBox2"
        Me.WebHeightBox.Size = New System.Drawing.Size(66, 19)
        Me.WebHeightBox.TabIndex = 4
        '
        'FlangeWidthBox
        '
        Me.FlangeWidthBox.Location = New System.Drawing.Point(76, 109)
        Me.FlangeWidthBox.Name = "TextBox3"
        Me.FlangeWidthBox.Size = New System.Drawing.Size(66, 19)
        Me.FlangeWidthBox.TabIndex = 6
        '
        'FlangeWidthLabel
        '
        Me.FlangeWidthLabel.Location = New System.Drawing.Point(16, 111)
        Me.FlangeWidthLabel.Name = "Label4"
        Me.FlangeWidthLabel.Size = New System.Drawing.Size(55, 17)
        Me.FlangeWidthLabel.TabIndex = 5
        Me.FlangeWidthLabel.Text = "フランジ幅"
        Me.FlangeWidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebThicknessBox
        '
        Me.WebThicknessBox.Location = New System.Drawing.Point(76, 134)
        Me.WebThicknessBox.Name = "TextBox4"
        Me.WebThicknessBox.Size = New System.Drawing.Size(66, 19)
        Me.WebThicknessBox.TabIndex = 8
        '
        'WebThicknessLabel
        '
        Me.WebThicknessLabel.Location = New System.Drawing.Point(16, 136)
        Me.WebThicknessLabel.Name = "Label5"
        Me.WebThicknessLabel.Size = New System.Drawing.Size(55, 17)
        Me.WebThicknessLabel.TabIndex = 7
        Me.WebThicknessLabel.Text = "ウエッブ厚"
        Me.WebThicknessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlangeThicknessBox
        '
        Me.FlangeThicknessBox.Location = New System.Drawing.Point(76, 159)
        Me.FlangeThicknessBox.Name = "TextBox5"
        Me.FlangeThicknessBox.Size = New System.Drawing.Size(66, 19)
        Me.FlangeThicknessBox.TabIndex = 10
        '
        'FlangeThicknessLabel
        '
        Me.FlangeThicknessLabel.Location = New System.Drawing.Point(16, 161)
        Me.FlangeThicknessLabel.Name = "Label6"
        Me.FlangeThicknessLabel.Size = New System.Drawing.Size(55, 17)
        Me.FlangeThicknessLabel.TabIndex = 9
        Me.FlangeThicknessLabel.Text = "フランジ厚"
        Me.FlangeThicknessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SizeKeyLabel
        '
        Me.SizeKeyLabel.Location = New System.Drawing.Point(57, 188)
        Me.SizeKeyLabel.Name = "Label7"
        Me.SizeKeyLabel.Size = New System.Drawing.Size(109, 16)
        Me.SizeKeyLabel.TabIndex = 11
        Me.SizeKeyLabel.Text = "Label7"
        Me.SizeKeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SizeInputModeGroup
        '
        Me.SizeInputModeGroup.Controls.Add(Me.StarModeRadio)
        Me.SizeInputModeGroup.Controls.Add(Me.DigitsModeRadio)
        Me.SizeInputModeGroup.Location = New System.Drawing.Point(155, 111)
        Me.SizeInputModeGroup.Name = "GroupBox1"
        Me.SizeInputModeGroup.Size = New System.Drawing.Size(103, 66)
        Me.SizeInputModeGroup.TabIndex = 12
        Me.SizeInputModeGroup.TabStop = False
        Me.SizeInputModeGroup.Text = "ｻｲｽﾞの入力方法"
        '
        'StarModeRadio
        '
        Me.StarModeRadio.AutoSize = True
        Me.StarModeRadio.Location = New System.Drawing.Point(6, 44)
        Me.StarModeRadio.Name = "RadioButton2"
        Me.StarModeRadio.Size = New System.Drawing.Size(78, 16)
        Me.StarModeRadio.TabIndex = 1
        Me.StarModeRadio.TabStop = True
        Me.StarModeRadio.Text = "『*』 を使用"
        Me.StarModeRadio.UseVisualStyleBackColor = True
        '
        'DigitsModeRadio
        '
        Me.DigitsModeRadio.AutoSize = True
        Me.DigitsModeRadio.Location = New System.Drawing.Point(6, 22)
        Me.DigitsModeRadio.Name = "RadioButton1"
        Me.DigitsModeRadio.Size = New System.Drawing.Size(92, 16)
        Me.DigitsModeRadio.TabIndex = 0
        Me.DigitsModeRadio.TabStop = True
        Me.DigitsModeRadio.Text = "数字のみ連続"
        Me.DigitsModeRadio.UseVisualStyleBackColor = True
        '
        'ResultWeightLabel
        '
        Me.ResultWeightLabel.Location = New System.Drawing.Point(178, 188)
        Me.ResultWeightLabel.Name = "Label8"
        Me.ResultWeightLabel.Size = New System.Drawing.Size(33, 16)
        Me.ResultWeightLabel.TabIndex = 13
        Me.ResultWeightLabel.Text = "Label8"
        Me.ResultWeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WeightUnitLabel
        '
        Me.WeightUnitLabel.Location = New System.Drawing.Point(217, 188)
        Me.WeightUnitLabel.Name = "Label9"
        Me.WeightUnitLabel.Size = New System.Drawing.Size(36, 16)
        Me.WeightUnitLabel.TabIndex = 14
        Me.WeightUnitLabel.Text = "kg/m"
        Me.WeightUnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(179, 211)
        Me.ConfirmButton.Name = "Button1"
        Me.ConfirmButton.Size = New System.Drawing.Size(79, 27)
        Me.ConfirmButton.TabIndex = 15
        Me.ConfirmButton.Text = "入力完了"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(94, 211)
        Me.CancelButton.Name = "Button2"
        Me.CancelButton.Size = New System.Drawing.Size(79, 27)
        Me.CancelButton.TabIndex = 16
        Me.CancelButton.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'WebPreviewPicture
        '
        Me.WebPreviewPicture.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.WebPreviewPicture.InitialImage = Nothing
        Me.WebPreviewPicture.Location = New System.Drawing.Point(179, 32)
        Me.WebPreviewPicture.Name = "PictureBox1"
        Me.WebPreviewPicture.Size = New System.Drawing.Size(45, 45)
        Me.WebPreviewPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.WebPreviewPicture.TabIndex = 17
        Me.WebPreviewPicture.TabStop = False
        '
        'FlangePreviewPicture
        '
        Me.FlangePreviewPicture.ErrorImage = Nothing
        Me.FlangePreviewPicture.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.FlangePreviewPicture.InitialImage = Nothing
        Me.FlangePreviewPicture.Location = New System.Drawing.Point(208, 43)
        Me.FlangePreviewPicture.Name = "PictureBox2"
        Me.FlangePreviewPicture.Size = New System.Drawing.Size(45, 45)
        Me.FlangePreviewPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FlangePreviewPicture.TabIndex = 18
        Me.FlangePreviewPicture.TabStop = False
        '
        'StarSizeBox
        '
        Me.StarSizeBox.Location = New System.Drawing.Point(57, 207)
        Me.StarSizeBox.Name = "TextBox6"
        Me.StarSizeBox.Size = New System.Drawing.Size(116, 19)
        Me.StarSizeBox.TabIndex = 23
        '
        'DimensionInputLabel
        '
        Me.DimensionInputLabel.Location = New System.Drawing.Point(16, 216)
        Me.DimensionInputLabel.Name = "Label11"
        Me.DimensionInputLabel.Size = New System.Drawing.Size(55, 17)
        Me.DimensionInputLabel.TabIndex = 24
        Me.DimensionInputLabel.Text = "寸法入力"
        Me.DimensionInputLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DuplicateCheckLabel
        '
        Me.DuplicateCheckLabel.Location = New System.Drawing.Point(16, 242)
        Me.DuplicateCheckLabel.Name = "Label12"
        Me.DuplicateCheckLabel.Size = New System.Drawing.Size(165, 23)
        Me.DuplicateCheckLabel.TabIndex = 25
        Me.DuplicateCheckLabel.Text = "ﾘｽﾄの中に同一ｻｲｽﾞが存在？"
        Me.DuplicateCheckLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DuplicateStatusLabel
        '
        Me.DuplicateStatusLabel.Location = New System.Drawing.Point(177, 242)
        Me.DuplicateStatusLabel.Name = "Label13"
        Me.DuplicateStatusLabel.Size = New System.Drawing.Size(81, 23)
        Me.DuplicateStatusLabel.TabIndex = 26
        Me.DuplicateStatusLabel.Text = "不明"
        Me.DuplicateStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SizeLabel
        '
        Me.SizeLabel.Location = New System.Drawing.Point(16, 188)
        Me.SizeLabel.Name = "Label14"
        Me.SizeLabel.Size = New System.Drawing.Size(35, 16)
        Me.SizeLabel.TabIndex = 27
        Me.SizeLabel.Text = "サイズ"
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BulkDeleteGroup
        '
        Me.BulkDeleteGroup.Controls.Add(Me.DeleteBtButton)
        Me.BulkDeleteGroup.Controls.Add(Me.DeleteBhButton)
        Me.BulkDeleteGroup.Location = New System.Drawing.Point(14, 271)
        Me.BulkDeleteGroup.Name = "GroupBox2"
        Me.BulkDeleteGroup.Size = New System.Drawing.Size(244, 57)
        Me.BulkDeleteGroup.TabIndex = 28
        Me.BulkDeleteGroup.TabStop = False
        Me.BulkDeleteGroup.Text = "登録済みﾃﾞｰﾀの一括削除"
        '
        'DeleteBtButton
        '
        Me.DeleteBtButton.Location = New System.Drawing.Point(122, 20)
        Me.DeleteBtButton.Name = "Button3"
        Me.DeleteBtButton.Size = New System.Drawing.Size(110, 25)
        Me.DeleteBtButton.TabIndex = 23
        Me.DeleteBtButton.Text = "『ＢT』 データ"
        Me.DeleteBtButton.UseVisualStyleBackColor = True
        '
        'DeleteBhButton
        '
        Me.DeleteBhButton.Location = New System.Drawing.Point(6, 20)
        Me.DeleteBhButton.Name = "Button4"
        Me.DeleteBhButton.Size = New System.Drawing.Size(110, 25)
        Me.DeleteBhButton.TabIndex = 22
        Me.DeleteBhButton.Text = "『ＢＨ』 データ"
        Me.DeleteBhButton.UseVisualStyleBackColor = True
        '
        'FoundStatusRadio
        '
        Me.FoundStatusRadio.AutoSize = True
        Me.FoundStatusRadio.Location = New System.Drawing.Point(241, 93)
        Me.FoundStatusRadio.Name = "RadioButton3"
        Me.FoundStatusRadio.Size = New System.Drawing.Size(58, 16)
        Me.FoundStatusRadio.TabIndex = 29
        Me.FoundStatusRadio.TabStop = True
        Me.FoundStatusRadio.Text = "Radio3"
        Me.FoundStatusRadio.UseVisualStyleBackColor = True
        '
        'LookupResultLabel
        '
        Me.LookupResultLabel.Location = New System.Drawing.Point(215, 92)
        Me.LookupResultLabel.Name = "Label10"
        Me.LookupResultLabel.Size = New System.Drawing.Size(20, 17)
        Me.LookupResultLabel.TabIndex = 30
        Me.LookupResultLabel.Text = "label10"
        Me.LookupResultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormCodeLabel
        '
        Me.FormCodeLabel.AutoSize = True
        Me.FormCodeLabel.Location = New System.Drawing.Point(248, 13)
        Me.FormCodeLabel.Name = "Label15"
        Me.FormCodeLabel.Size = New System.Drawing.Size(24, 12)
        Me.FormCodeLabel.TabIndex = 31
        Me.FormCodeLabel.Text = "F06"
        '
        'Form06
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.FormCodeLabel)
        Me.Controls.Add(Me.LookupResultLabel)
        Me.Controls.Add(Me.FoundStatusRadio)
        Me.Controls.Add(Me.BulkDeleteGroup)
        Me.Controls.Add(Me.SizeLabel)
        Me.Controls.Add(Me.DuplicateStatusLabel)
        Me.Controls.Add(Me.DuplicateCheckLabel)
        Me.Controls.Add(Me.DimensionInputLabel)
        Me.Controls.Add(Me.StarSizeBox)
        Me.Controls.Add(Me.FlangePreviewPicture)
        Me.Controls.Add(Me.WebPreviewPicture)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.WeightUnitLabel)
        Me.Controls.Add(Me.ResultWeightLabel)
        Me.Controls.Add(Me.SizeInputModeGroup)
        Me.Controls.Add(Me.SizeKeyLabel)
        Me.Controls.Add(Me.FlangeThicknessBox)
        Me.Controls.Add(Me.FlangeThicknessLabel)
        Me.Controls.Add(Me.WebThicknessBox)
        Me.Controls.Add(Me.WebThicknessLabel)
        Me.Controls.Add(Me.FlangeWidthBox)
        Me.Controls.Add(Me.FlangeWidthLabel)
        Me.Controls.Add(Me.WebHeightBox)
        Me.Controls.Add(Me.WebHeightLabel)
        Me.Controls.Add(Me.InputFormatLabel)
        Me.Controls.Add(Me.TypeInputBox)
        Me.Controls.Add(Me.TypeQuestionLabel)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form06"
        Me.Text = "BH・BTの入力ﾌｫｰﾑ"
        Me.SizeInputModeGroup.ResumeLayout(False)
        Me.SizeInputModeGroup.PerformLayout()
        CType(Me.WebPreviewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlangePreviewPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BulkDeleteGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TypeQuestionLabel As System.Windows.Forms.Label
    Friend WithEvents TypeInputBox As System.Windows.Forms.TextBox
    Friend WithEvents InputFormatLabel As System.Windows.Forms.Label
    Friend WithEvents WebHeightLabel As System.Windows.Forms.Label
    Friend WithEvents WebHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents FlangeWidthBox As System.Windows.Forms.TextBox
    Friend WithEvents FlangeWidthLabel As System.Windows.Forms.Label
    Friend WithEvents WebThicknessBox As System.Windows.Forms.TextBox
    Friend WithEvents WebThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents FlangeThicknessBox As System.Windows.Forms.TextBox
    Friend WithEvents FlangeThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents SizeKeyLabel As System.Windows.Forms.Label
    Friend WithEvents SizeInputModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StarModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DigitsModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ResultWeightLabel As System.Windows.Forms.Label
    Friend WithEvents WeightUnitLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents WebPreviewPicture As System.Windows.Forms.PictureBox
    Friend WithEvents FlangePreviewPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StarSizeBox As System.Windows.Forms.TextBox
    Friend WithEvents DimensionInputLabel As System.Windows.Forms.Label
    Friend WithEvents DuplicateCheckLabel As System.Windows.Forms.Label
    Friend WithEvents DuplicateStatusLabel As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents BulkDeleteGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DeleteBtButton As System.Windows.Forms.Button
    Friend WithEvents DeleteBhButton As System.Windows.Forms.Button
    Friend WithEvents FoundStatusRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LookupResultLabel As System.Windows.Forms.Label
    Friend WithEvents FormCodeLabel As System.Windows.Forms.Label
End Class
