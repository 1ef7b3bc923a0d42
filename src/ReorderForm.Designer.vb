<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReorderForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReorderForm))
        Me.ItemListBox = New System.Windows.Forms.ListBox()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ItemListBox
        '
        Me.ItemListBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ItemListBox.FormattingEnabled = True
        Me.ItemListBox.ItemHeight = 12
        Me.ItemListBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemListBox.Name = "ListBox1"
        Me.ItemListBox.Size = New System.Drawing.Size(276, 304)
        Me.ItemListBox.TabIndex = 0
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Location = New System.Drawing.Point(294, 55)
        Me.MoveUpButton.Name = "Button1"
        Me.MoveUpButton.Size = New System.Drawing.Size(63, 36)
        Me.MoveUpButton.TabIndex = 1
        Me.MoveUpButton.Text = "上へ"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Location = New System.Drawing.Point(294, 106)
        Me.MoveDownButton.Name = "Button2"
        Me.MoveDownButton.Size = New System.Drawing.Size(63, 36)
        Me.MoveDownButton.TabIndex = 2
        Me.MoveDownButton.Text = "下へ"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(294, 269)
        Me.ExitButton.Name = "Button3"
        Me.ExitButton.Size = New System.Drawing.Size(62, 46)
        Me.ExitButton.TabIndex = 3
        Me.ExitButton.Text = "終　了"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'KeyLabel
        '
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(332, 12)
        Me.KeyLabel.Name = "Label1"
        Me.KeyLabel.Size = New System.Drawing.Size(24, 12)
        Me.KeyLabel.TabIndex = 4
        Me.KeyLabel.Text = "F24"
        '
        'Form24
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 327)
        Me.Controls.Add(Me.KeyLabel)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.MoveDownButton)
        Me.Controls.Add(Me.MoveUpButton)
        Me.Controls.Add(Me.ItemListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form24"
        Me.Text = "登録部材の手動並替え"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents MoveUpButton As System.Windows.Forms.Button
    Friend WithEvents MoveDownButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
End Class
