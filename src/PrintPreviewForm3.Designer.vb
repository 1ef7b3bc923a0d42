<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm3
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
        Me.PrintPreviewControl = New System.Windows.Forms.PrintPreviewControl()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.NextPageButton = New System.Windows.Forms.Button()
        Me.PreviousPageButton = New System.Windows.Forms.Button()
        Me.ShowAllButton = New System.Windows.Forms.Button()
        Me.ZoomScrollBar = New System.Windows.Forms.HScrollBar()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.ZoomTextBox = New System.Windows.Forms.TextBox()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.FormIdLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'PrintPreviewControl
        '
        Me.PrintPreviewControl.Location = New System.Drawing.Point(21, 16)
        Me.PrintPreviewControl.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl.Size = New System.Drawing.Size(680, 491)
        Me.PrintPreviewControl.TabIndex = 0
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(624, 516)
        Me.PrintButton.Name = "Button1"
        Me.PrintButton.Size = New System.Drawing.Size(77, 51)
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "印　刷"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(541, 516)
        Me.ExitButton.Name = "Button2"
        Me.ExitButton.Size = New System.Drawing.Size(77, 51)
        Me.ExitButton.TabIndex = 2
        Me.ExitButton.Text = "終　了"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'NextPageButton
        '
        Me.NextPageButton.Location = New System.Drawing.Point(464, 544)
        Me.NextPageButton.Name = "Button3"
        Me.NextPageButton.Size = New System.Drawing.Size(71, 23)
        Me.NextPageButton.TabIndex = 3
        Me.NextPageButton.Text = "次ﾍﾟｰｼﾞ"
        Me.NextPageButton.UseVisualStyleBackColor = True
        '
        'PreviousPageButton
        '
        Me.PreviousPageButton.Location = New System.Drawing.Point(387, 543)
        Me.PreviousPageButton.Name = "Button4"
        Me.PreviousPageButton.Size = New System.Drawing.Size(71, 24)
        Me.PreviousPageButton.TabIndex = 4
        Me.PreviousPageButton.Text = "前ﾍﾟｰｼﾞ"
        Me.PreviousPageButton.UseVisualStyleBackColor = True
        '
        'ShowAllButton
        '
        Me.ShowAllButton.Location = New System.Drawing.Point(464, 516)
        Me.ShowAllButton.Name = "Button5"
        Me.ShowAllButton.Size = New System.Drawing.Size(71, 24)
        Me.ShowAllButton.TabIndex = 5
        Me.ShowAllButton.Text = "全表示"
        Me.ShowAllButton.UseVisualStyleBackColor = True
        '
        'ZoomScrollBar
        '
        Me.ZoomScrollBar.Location = New System.Drawing.Point(12, 548)
        Me.ZoomScrollBar.Name = "HScrollBar1"
        Me.ZoomScrollBar.Size = New System.Drawing.Size(307, 19)
        Me.ZoomScrollBar.TabIndex = 6
        '
        'PercentLabel
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PercentLabel.Location = New System.Drawing.Point(368, 551)
        Me.PercentLabel.Name = "Label1"
        Me.PercentLabel.Size = New System.Drawing.Size(14, 13)
        Me.PercentLabel.TabIndex = 7
        Me.PercentLabel.Text = "%"
        '
        'ZoomTextBox
        '
        Me.ZoomTextBox.Location = New System.Drawing.Point(322, 548)
        Me.ZoomTextBox.Name = "TextBox1"
        Me.ZoomTextBox.Size = New System.Drawing.Size(40, 19)
        Me.ZoomTextBox.TabIndex = 8
        '
        'PrintDocument
        '
        '
        'FormIdLabel
        '
        Me.FormIdLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FormIdLabel.AutoSize = True
        Me.FormIdLabel.Location = New System.Drawing.Point(700, 3)
        Me.FormIdLabel.Name = "Label2"
        Me.FormIdLabel.Size = New System.Drawing.Size(24, 12)
        Me.FormIdLabel.TabIndex = 9
        Me.FormIdLabel.Text = "F14"
        '
        'Form14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(724, 579)
        Me.ControlBox = False
        Me.Controls.Add(Me.FormIdLabel)
        Me.Controls.Add(Me.ZoomTextBox)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.ZoomScrollBar)
        Me.Controls.Add(Me.ShowAllButton)
        Me.Controls.Add(Me.PreviousPageButton)
        Me.Controls.Add(Me.NextPageButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PrintPreviewControl)
        Me.MaximumSize = New System.Drawing.Size(732, 613)
        Me.MinimumSize = New System.Drawing.Size(732, 613)
        Me.Name = "Form14"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "材料計画　印刷ﾌﾟﾚﾋﾞｭｰ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintPreviewControl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents NextPageButton As System.Windows.Forms.Button
    Friend WithEvents PreviousPageButton As System.Windows.Forms.Button
    Friend WithEvents ShowAllButton As System.Windows.Forms.Button
    Friend WithEvents ZoomScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents ZoomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents FormIdLabel As System.Windows.Forms.Label
End Class
