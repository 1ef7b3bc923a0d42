<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemRegistrationForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemRegistrationForm))
        Me.ItemNameLabel = New System.Windows.Forms.Label
        Me.ItemNameBox = New System.Windows.Forms.TextBox
        Me.CategoryNameBox = New System.Windows.Forms.TextBox
        Me.CategoryNameLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.CountValueLabel = New System.Windows.Forms.Label
        Me.ItemList = New System.Windows.Forms.ListBox
        Me.ConfirmButton = New System.Windows.Forms.Button
        Me.ItemNameCaptionLabel = New System.Windows.Forms.Label
        Me.DeleteButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.Location = New System.Drawing.Point(9, 13)
        Me.ItemNameLabel.Name = "Label1"
        Me.ItemNameLabel.Size = New System.Drawing.Size(59, 13)
        Me.ItemNameLabel.TabIndex = 0
        Me.ItemNameLabel.Text = "物件名称"
        '
        'ItemNameBox
        '
        Me.ItemNameBox.Location = New System.Drawing.Point(74, 10)
        Me.ItemNameBox.Name = "TextBox1"
        Me.ItemNameBox.Size = New System.Drawing.Size(247, 19)
        Me.ItemNameBox.TabIndex = 1
        '
        'CategoryNameBox
        '
        Me.CategoryNameBox.Location = New System.Drawing.Point(74, 35)
        Me.CategoryNameBox.Name = "TextBox2"
        Me.CategoryNameBox.Size = New System.Drawing.Size(247, 19)
        Me.CategoryNameBox.TabIndex = 3
        '
        'CategoryNameLabel
        '
        Me.CategoryNameLabel.Location = New System.Drawing.Point(9, 38)
        Me.CategoryNameLabel.Name = "Label2"
        Me.CategoryNameLabel.Size = New System.Drawing.Size(59, 13)
        Me.CategoryNameLabel.TabIndex = 2
        Me.CategoryNameLabel.Text = "区分名称"
        '
        'CountLabel
        '
        Me.CountLabel.Location = New System.Drawing.Point(258, 61)
        Me.CountLabel.Name = "Label3"
        Me.CountLabel.Size = New System.Drawing.Size(59, 13)
        Me.CountLabel.TabIndex = 4
        Me.CountLabel.Text = "登録件数"
        '
        'CountValueLabel
        '
        Me.CountValueLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CountValueLabel.Location = New System.Drawing.Point(254, 79)
        Me.CountValueLabel.Name = "Label4"
        Me.CountValueLabel.Size = New System.Drawing.Size(67, 14)
        Me.CountValueLabel.TabIndex = 5
        Me.CountValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ItemList
        '
        Me.ItemList.FormattingEnabled = True
        Me.ItemList.ItemHeight = 12
        Me.ItemList.Location = New System.Drawing.Point(7, 80)
        Me.ItemList.Name = "ListBox1"
        Me.ItemList.Size = New System.Drawing.Size(239, 148)
        Me.ItemList.TabIndex = 6
        '
        'ConfirmButton
        '
        Me.ConfirmButton.Location = New System.Drawing.Point(254, 111)
        Me.ConfirmButton.Name = "Button1"
        Me.ConfirmButton.Size = New System.Drawing.Size(67, 26)
        Me.ConfirmButton.TabIndex = 7
        Me.ConfirmButton.Text = "入力完了"
        Me.ConfirmButton.UseVisualStyleBackColor = True
        '
        'ItemNameCaptionLabel
        '
        Me.ItemNameCaptionLabel.Location = New System.Drawing.Point(8, 63)
        Me.ItemNameCaptionLabel.Name = "Label5"
        Me.ItemNameCaptionLabel.Size = New System.Drawing.Size(237, 11)
        Me.ItemNameCaptionLabel.TabIndex = 8
        Me.ItemNameCaptionLabel.Text = "物　　件　　名　　称"
        Me.ItemNameCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(254, 152)
        Me.DeleteButton.Name = "Button2"
        Me.DeleteButton.Size = New System.Drawing.Size(67, 26)
        Me.DeleteButton.TabIndex = 9
        Me.DeleteButton.Text = "削　除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'ItemRegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(328, 237)
        Me.ControlBox = False
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.ItemNameCaptionLabel)
        Me.Controls.Add(Me.ConfirmButton)
        Me.Controls.Add(Me.ItemList)
        Me.Controls.Add(Me.CountValueLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.CategoryNameBox)
        Me.Controls.Add(Me.CategoryNameLabel)
        Me.Controls.Add(Me.ItemNameBox)
        Me.Controls.Add(Me.ItemNameLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form04"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "物件名称・区分名称の登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameBox As System.Windows.Forms.TextBox
    Friend WithEvents CategoryNameBox As System.Windows.Forms.TextBox
    Friend WithEvents CategoryNameLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents CountValueLabel As System.Windows.Forms.Label
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents ConfirmButton As System.Windows.Forms.Button
    Friend WithEvents ItemNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
End Class
