<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryTextForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoryTextForm))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.HistoryTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(591, 6)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(24, 12)
        Me.TitleLabel.TabIndex = 5
        Me.TitleLabel.Text = "F28"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(523, 355)
        Me.CloseButton.Name = "Button1"
        Me.CloseButton.Size = New System.Drawing.Size(84, 36)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "終　了"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'HistoryTextBox
        '
        Me.HistoryTextBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HistoryTextBox.Location = New System.Drawing.Point(8, 24)
        Me.HistoryTextBox.Multiline = True
        Me.HistoryTextBox.Name = "TextBox1"
        Me.HistoryTextBox.ReadOnly = True
        Me.HistoryTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HistoryTextBox.Size = New System.Drawing.Size(599, 325)
        Me.HistoryTextBox.TabIndex = 3
        '
        'Form28
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 397)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.HistoryTextBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form28"
        Me.Text = "『 よろずや 』 の歴史"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents HistoryTextBox As System.Windows.Forms.TextBox
End Class
