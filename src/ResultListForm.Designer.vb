<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ResultListForm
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
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ResultList = New System.Windows.Forms.ListBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(188, 6)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(24, 12)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "F29"
        '
        'ResultList
        '
        Me.ResultList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ResultList.FormattingEnabled = True
        Me.ResultList.ItemHeight = 12
        Me.ResultList.Location = New System.Drawing.Point(8, 22)
        Me.ResultList.Name = "ListBox1"
        Me.ResultList.Size = New System.Drawing.Size(207, 244)
        Me.ResultList.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(8, 272)
        Me.CloseButton.Name = "Button1"
        Me.CloseButton.Size = New System.Drawing.Size(207, 30)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "おまかせ取合結果を閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Form29
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 338)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ResultList)
        Me.Controls.Add(Me.TitleLabel)
        Me.MaximumSize = New System.Drawing.Size(235, 970)
        Me.MinimumSize = New System.Drawing.Size(235, 346)
        Me.Name = "Form29"
        Me.Text = "おまかせ取合結果"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ResultList As System.Windows.Forms.ListBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
