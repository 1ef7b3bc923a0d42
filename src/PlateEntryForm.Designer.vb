<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlateEntryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlateEntryForm))
        Me.CurrentMemberLabel = New System.Windows.Forms.Label()
        Me.PartNameLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.WeightUnitLabel = New System.Windows.Forms.Label()
        Me.PlateWidthLabel = New System.Windows.Forms.Label()
        Me.PlateHeightLabel = New System.Windows.Forms.Label()
        Me.PlateWidthBox = New System.Windows.Forms.TextBox()
        Me.PlateHeightBox = New System.Windows.Forms.TextBox()
        Me.WidthUnitLabel = New System.Windows.Forms.Label()
        Me.HeightUnitLabel = New System.Windows.Forms.Label()
        Me.InputSizeLabel = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.PieceWeightUnitLabel = New System.Windows.Forms.Label()
        Me.ConfirmButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.PlateImage = New System.Windows.Forms.PictureBox()
        Me.CalculatedSizeLabel = New System.Windows.Forms.Label()
        Me.PieceWeightLabel = New System.Windows.Forms.Label()
        Me.UnitModeLabel = New System.Windows.Forms.Label()
        CType(Me.PlateImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.CurrentMemberLabel.Location = New System.Drawing.Point(12, 18)
        Me.CurrentMemberLabel.Name = "Label1"
        Me.CurrentMemberLabel.Size = New System.Drawing.Size(108, 11)
        Me.CurrentMemberLabel.TabIndex = 0
        Me.CurrentMemberLabel.Text = "現在選択中の部材"
        '
        'Label2
        '
        Me.PartNameLabel.Location = New System.Drawing.Point(122, 18)
        Me.PartNameLabel.Name = "Label2"
        Me.PartNameLabel.Size = New System.Drawing.Size(44, 11)
        Me.PartNameLabel.TabIndex = 1
        Me.PartNameLabel.Text = "Label2"
        '
        'Label3
        '
        Me.QuantityLabel.Location = New System.Drawing.Point(176, 18)
        Me.QuantityLabel.Name = "Label3"
        Me.QuantityLabel.Size = New System.Drawing.Size(34, 11)
        Me.QuantityLabel.TabIndex = 2
        Me.QuantityLabel.Text = "Label3"
        '
        'Label4
        '
        Me.WeightUnitLabel.Location = New System.Drawing.Point(206, 18)
        Me.WeightUnitLabel.Name = "Label4"
        Me.WeightUnitLabel.Size = New System.Drawing.Size(41, 11)
        Me.WeightUnitLabel.TabIndex = 3
        Me.WeightUnitLabel.Text = "kg/㎡"
        '
        'Label5
        '
        Me.PlateWidthLabel.Location = New System.Drawing.Point(12, 52)
        Me.PlateWidthLabel.Name = "Label5"
        Me.PlateWidthLabel.Size = New System.Drawing.Size(58, 11)
        Me.PlateWidthLabel.TabIndex = 4
        Me.PlateWidthLabel.Text = "ﾌﾟﾚｰﾄ幅"
        '
        'Label6
        '
        Me.PlateHeightLabel.Location = New System.Drawing.Point(12, 80)
        Me.PlateHeightLabel.Name = "Label6"
        Me.PlateHeightLabel.Size = New System.Drawing.Size(58, 11)
        Me.PlateHeightLabel.TabIndex = 5
        Me.PlateHeightLabel.Text = "ﾌﾟﾚｰﾄ高"
        '
        'TextBox1
        '
        Me.PlateWidthBox.Location = New System.Drawing.Point(64, 50)
        Me.PlateWidthBox.Name = "TextBox1"
        Me.PlateWidthBox.Size = New System.Drawing.Size(46, 19)
        Me.PlateWidthBox.TabIndex = 6
        Me.PlateWidthBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.PlateHeightBox.Location = New System.Drawing.Point(64, 77)
        Me.PlateHeightBox.Name = "TextBox2"
        Me.PlateHeightBox.Size = New System.Drawing.Size(46, 19)
        Me.PlateHeightBox.TabIndex = 7
        Me.PlateHeightBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.WidthUnitLabel.Location = New System.Drawing.Point(116, 53)
        Me.WidthUnitLabel.Name = "Label7"
        Me.WidthUnitLabel.Size = New System.Drawing.Size(32, 10)
        Me.WidthUnitLabel.TabIndex = 8
        Me.WidthUnitLabel.Text = "mm"
        '
        'Label8
        '
        Me.HeightUnitLabel.Location = New System.Drawing.Point(116, 81)
        Me.HeightUnitLabel.Name = "Label8"
        Me.HeightUnitLabel.Size = New System.Drawing.Size(32, 10)
        Me.HeightUnitLabel.TabIndex = 9
        Me.HeightUnitLabel.Text = "mm"
        '
        'Label9
        '
        Me.InputSizeLabel.Location = New System.Drawing.Point(12, 113)
        Me.InputSizeLabel.Name = "Label9"
        Me.InputSizeLabel.Size = New System.Drawing.Size(58, 13)
        Me.InputSizeLabel.TabIndex = 10
        Me.InputSizeLabel.Text = "入力ｻｲｽﾞ"
        '
        'Label10
        '
        Me.ResultLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ResultLabel.Location = New System.Drawing.Point(76, 136)
        Me.ResultLabel.Name = "Label10"
        Me.ResultLabel.Size = New System.Drawing.Size(44, 13)
        Me.ResultLabel.TabIndex = 11
        Me.ResultLabel.Text = "label10"
        Me.ResultLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.PieceWeightUnitLabel.Location = New System.Drawing.Point(126, 136)
        Me.PieceWeightUnitLabel.Name = "Label11"
        Me.PieceWeightUnitLabel.Size = New System.Drawing.Size(41, 11)
        Me.PieceWeightUnitLabel.TabIndex = 12
        Me.PieceWeightUnitLabel.Text = "kg/枚"
        '
        'Button1
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(159, 161)
        Me.ConfirmButton.Name = "Button1"
        Me.ConfirmButton.Size = New System.Drawing.Size(77, 22)
        Me.ConfirmButton.TabIndex = 13
        Me.ConfirmButton.Text = "入力完了"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.CancelButton.Location = New System.Drawing.Point(71, 161)
        Me.CancelButton.Name = "Button2"
        Me.CancelButton.Size = New System.Drawing.Size(77, 22)
        Me.CancelButton.TabIndex = 14
        Me.CancelButton.Text = "ｷｬﾝｾﾙ"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PlateImage.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PlateImage.Location = New System.Drawing.Point(171, 38)
        Me.PlateImage.Name = "PictureBox1"
        Me.PlateImage.Size = New System.Drawing.Size(64, 64)
        Me.PlateImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PlateImage.TabIndex = 15
        Me.PlateImage.TabStop = False
        '
        'Label12
        '
        Me.CalculatedSizeLabel.Location = New System.Drawing.Point(76, 113)
        Me.CalculatedSizeLabel.Name = "Label12"
        Me.CalculatedSizeLabel.Size = New System.Drawing.Size(159, 13)
        Me.CalculatedSizeLabel.TabIndex = 16
        Me.CalculatedSizeLabel.Text = "Label12"
        '
        'Label13
        '
        Me.PieceWeightLabel.Location = New System.Drawing.Point(12, 136)
        Me.PieceWeightLabel.Name = "Label13"
        Me.PieceWeightLabel.Size = New System.Drawing.Size(58, 13)
        Me.PieceWeightLabel.TabIndex = 17
        Me.PieceWeightLabel.Text = "１枚の重さ"
        '
        'Label14
        '
        Me.UnitModeLabel.Location = New System.Drawing.Point(7, 166)
        Me.UnitModeLabel.Name = "Label14"
        Me.UnitModeLabel.Size = New System.Drawing.Size(58, 11)
        Me.UnitModeLabel.TabIndex = 18
        Me.UnitModeLabel.Text = "label14"
        '
        'Form05
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(248, 195)
        Me.ControlBox = False
        Me.Controls.Add(Me.UnitModeLabel)
        Me.Controls.Add(Me.PieceWeightLabel)
        Me.Controls.Add(Me.CalculatedSizeLabel)
        Me.Controls.Add(Me.PlateImage)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.PieceWeightUnitLabel)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.InputSizeLabel)
        Me.Controls.Add(Me.HeightUnitLabel)
        Me.Controls.Add(Me.WidthUnitLabel)
        Me.Controls.Add(Me.PlateHeightBox)
        Me.Controls.Add(Me.PlateWidthBox)
        Me.Controls.Add(Me.PlateHeightLabel)
        Me.Controls.Add(Me.PlateWidthLabel)
        Me.Controls.Add(Me.WeightUnitLabel)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.PartNameLabel)
        Me.Controls.Add(Me.CurrentMemberLabel)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form05"
        Me.Text = "ﾌﾟﾚｰﾄ入力"
        CType(Me.PlateImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CurrentMemberLabel As System.Windows.Forms.Label
    Friend WithEvents PartNameLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents WeightUnitLabel As System.Windows.Forms.Label
    Friend WithEvents PlateWidthLabel As System.Windows.Forms.Label
    Friend WithEvents PlateHeightLabel As System.Windows.Forms.Label
    Friend WithEvents PlateWidthBox As System.Windows.Forms.TextBox
    Friend WithEvents PlateHeightBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthUnitLabel As System.Windows.Forms.Label
    Friend WithEvents HeightUnitLabel As System.Windows.Forms.Label
    Friend WithEvents InputSizeLabel As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents PieceWeightUnitLabel As System.Windows.Forms.Label
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PlateImage As System.Windows.Forms.PictureBox
    Friend WithEvents PieceWeightLabel As System.Windows.Forms.Label
    Friend WithEvents UnitModeLabel As System.Windows.Forms.Label
    Public WithEvents CalculatedSizeLabel As System.Windows.Forms.Label
End Class
