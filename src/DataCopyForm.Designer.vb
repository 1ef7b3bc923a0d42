<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataCopyForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataCopyForm))
        Me.SelectFolderButton = New System.Windows.Forms.Button()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.PathHintLabel = New System.Windows.Forms.Label()
        Me.CopyPartsButton = New System.Windows.Forms.Button()
        Me.CopyOrderButton = New System.Windows.Forms.Button()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.CopyOrderSheetButton = New System.Windows.Forms.Button()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SelectFolderButton
        '
        Me.SelectFolderButton.Location = New System.Drawing.Point(13, 277)
        Me.SelectFolderButton.Name = "Button1"
        Me.SelectFolderButton.Size = New System.Drawing.Size(193, 43)
        Me.SelectFolderButton.TabIndex = 0
        Me.SelectFolderButton.Text = "古い『よろずや2013』のフォルダを選択"
        Me.SelectFolderButton.UseVisualStyleBackColor = True
        '
        'PathTextBox
        '
        Me.PathTextBox.Location = New System.Drawing.Point(14, 252)
        Me.PathTextBox.Name = "TextBox1"
        Me.PathTextBox.Size = New System.Drawing.Size(447, 19)
        Me.PathTextBox.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(372, 365)
        Me.CloseButton.Name = "Button2"
        Me.CloseButton.Size = New System.Drawing.Size(89, 118)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "作業の終了"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'PathHintLabel
        '
        Me.PathHintLabel.Location = New System.Drawing.Point(12, 228)
        Me.PathHintLabel.Name = "Label1"
        Me.PathHintLabel.Size = New System.Drawing.Size(352, 21)
        Me.PathHintLabel.TabIndex = 3
        Me.PathHintLabel.Text = "選択例 → C:\Program Files\『よろずや2013』 Project\『よろずや2013』"
        Me.PathHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyPartsButton
        '
        Me.CopyPartsButton.Location = New System.Drawing.Point(12, 363)
        Me.CopyPartsButton.Name = "Button3"
        Me.CopyPartsButton.Size = New System.Drawing.Size(184, 36)
        Me.CopyPartsButton.TabIndex = 4
        Me.CopyPartsButton.Text = "（１）．部材ﾏｽﾀ・材質ﾏｽﾀの複写"
        Me.CopyPartsButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopyPartsButton.UseVisualStyleBackColor = True
        '
        'CopyOrderButton
        '
        Me.CopyOrderButton.Location = New System.Drawing.Point(12, 405)
        Me.CopyOrderButton.Name = "Button4"
        Me.CopyOrderButton.Size = New System.Drawing.Size(184, 36)
        Me.CopyOrderButton.TabIndex = 5
        Me.CopyOrderButton.Text = "（２）．手配書関係ﾃﾞｰﾀの複写"
        Me.CopyOrderButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopyOrderButton.UseVisualStyleBackColor = True
        '
        'WarningLabel
        '
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(12, 339)
        Me.WarningLabel.Name = "Label2"
        Me.WarningLabel.Size = New System.Drawing.Size(203, 21)
        Me.WarningLabel.TabIndex = 6
        Me.WarningLabel.Text = "複写は出来ますが戻すことは出来ません。"
        Me.WarningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.InitialImage = Nothing
        Me.LogoPictureBox.Location = New System.Drawing.Point(12, 9)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(449, 216)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 7
        Me.LogoPictureBox.TabStop = False
        '
        'CopyOrderSheetButton
        '
        Me.CopyOrderSheetButton.Location = New System.Drawing.Point(13, 447)
        Me.CopyOrderSheetButton.Name = "Button5"
        Me.CopyOrderSheetButton.Size = New System.Drawing.Size(184, 36)
        Me.CopyOrderSheetButton.TabIndex = 8
        Me.CopyOrderSheetButton.Text = "（３）．手配書(2)関係ﾃﾞｰﾀの複写"
        Me.CopyOrderSheetButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CopyOrderSheetButton.UseVisualStyleBackColor = True
        '
        'DataCopyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 494)
        Me.Controls.Add(Me.CopyOrderSheetButton)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.CopyOrderButton)
        Me.Controls.Add(Me.CopyPartsButton)
        Me.Controls.Add(Me.PathHintLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.SelectFolderButton)
        Me.Name = "Form30"
        Me.Text = "過去のｼｽﾃﾑﾃﾞｰﾀ類の複写    2013_1207 新規作成"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SelectFolderButton As System.Windows.Forms.Button
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents PathHintLabel As System.Windows.Forms.Label
    Friend WithEvents CopyPartsButton As System.Windows.Forms.Button
    Friend WithEvents CopyOrderButton As System.Windows.Forms.Button
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CopyOrderSheetButton As System.Windows.Forms.Button
End Class
