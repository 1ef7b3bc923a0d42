Imports Microsoft.VisualBasic.CompilerServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialForm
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
        Me.components = New System.ComponentModel.Container()
        Me.MaterialList = New System.Windows.Forms.ListBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.NoMaterialButton = New System.Windows.Forms.Button()
        Me.ButtonToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'MaterialList
        '
        Me.MaterialList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaterialList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaterialList.FormattingEnabled = True
        Me.MaterialList.ItemHeight = 12
        Me.MaterialList.Location = New System.Drawing.Point(6, 8)
        Me.MaterialList.Name = "MaterialList"
        Me.MaterialList.Size = New System.Drawing.Size(126, 148)
        Me.MaterialList.TabIndex = 0
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(137, 8)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(150, 19)
        Me.NameTextBox.TabIndex = 1
        '
        'HintLabel
        '
        Me.HintLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HintLabel.Location = New System.Drawing.Point(138, 30)
        Me.HintLabel.Name = "HintLabel"
        Me.HintLabel.Size = New System.Drawing.Size(148, 53)
        Me.HintLabel.TabIndex = 2
        Me.HintLabel.Text = "(1).上欄に記入し" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　『追加』を押すと追加。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2).左欄をｸﾘｸ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "　　　『削除』を押すと削除。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.HintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UpButton
        '
        Me.UpButton.Location = New System.Drawing.Point(137, 88)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(40, 31)
        Me.UpButton.TabIndex = 3
        Me.UpButton.Text = "上"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Location = New System.Drawing.Point(137, 123)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(40, 31)
        Me.DownButton.TabIndex = 4
        Me.DownButton.Text = "下"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(183, 88)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(49, 31)
        Me.AddButton.TabIndex = 5
        Me.AddButton.Text = "追加"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(237, 88)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(49, 31)
        Me.DeleteButton.TabIndex = 6
        Me.DeleteButton.Text = "削除"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'NoMaterialButton
        '
        Me.NoMaterialButton.Location = New System.Drawing.Point(183, 123)
        Me.NoMaterialButton.Name = "NoMaterialButton"
        Me.NoMaterialButton.Size = New System.Drawing.Size(103, 31)
        Me.NoMaterialButton.TabIndex = 7
        Me.NoMaterialButton.Text = "材質指定無し"
        Me.NoMaterialButton.UseVisualStyleBackColor = True
        '
        'Form03
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.NoMaterialButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.MaterialList)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(305, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(305, 198)
        Me.Name = "Form03"
        Me.Text = "材質マスター"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MaterialList As System.Windows.Forms.ListBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents NoMaterialButton As System.Windows.Forms.Button
    Friend WithEvents ButtonToolTip As System.Windows.Forms.ToolTip
End Class
