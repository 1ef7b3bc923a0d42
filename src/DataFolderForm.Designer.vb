<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataFolderForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataFolderForm))
        Me.ChangeFolderButton = New System.Windows.Forms.Button()
        Me.FolderPathLabel = New System.Windows.Forms.Label()
        Me.SortOrderGroup = New System.Windows.Forms.GroupBox()
        Me.FileNameOrderRadio = New System.Windows.Forms.RadioButton()
        Me.NewestFirstRadio = New System.Windows.Forms.RadioButton()
        Me.OldestFirstRadio = New System.Windows.Forms.RadioButton()
        Me.DeleteModeGroup = New System.Windows.Forms.GroupBox()
        Me.AutoDeleteRadio = New System.Windows.Forms.RadioButton()
        Me.ManualDeleteRadio = New System.Windows.Forms.RadioButton()
        Me.ExitEditButton = New System.Windows.Forms.Button()
        Me.FileGrid = New System.Windows.Forms.DataGridView()
        Me.NumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreatedDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DivisionNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.CurrentFolderCaption = New System.Windows.Forms.Label()
        Me.FileCountLabel = New System.Windows.Forms.Label()
        Me.SpecialFileCountLabel = New System.Windows.Forms.Label()
        Me.DeleteSelectedButton = New System.Windows.Forms.Button()
        Me.RestoreFolderButton = New System.Windows.Forms.Button()
        Me.OpenRowButton = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.SortOrderGroup.SuspendLayout()
        Me.DeleteModeGroup.SuspendLayout()
        CType(Me.FileGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChangeFolderButton
        '
        Me.ChangeFolderButton.Location = New System.Drawing.Point(349, 54)
        Me.ChangeFolderButton.Name = "Button1"
        Me.ChangeFolderButton.Size = New System.Drawing.Size(133, 33)
        Me.ChangeFolderButton.TabIndex = 0
        Me.ChangeFolderButton.Text = "ﾃﾞｰﾀﾌｫﾙﾀﾞｰの変更"
        Me.ChangeFolderButton.UseVisualStyleBackColor = True
        '
        'FolderPathLabel
        '
        Me.FolderPathLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FolderPathLabel.Location = New System.Drawing.Point(108, 10)
        Me.FolderPathLabel.Name = "Label1"
        Me.FolderPathLabel.Size = New System.Drawing.Size(563, 21)
        Me.FolderPathLabel.TabIndex = 1
        Me.FolderPathLabel.Text = "Label1"
        Me.FolderPathLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SortOrderGroup
        '
        Me.SortOrderGroup.Controls.Add(Me.FileNameOrderRadio)
        Me.SortOrderGroup.Controls.Add(Me.NewestFirstRadio)
        Me.SortOrderGroup.Controls.Add(Me.OldestFirstRadio)
        Me.SortOrderGroup.Location = New System.Drawing.Point(7, 46)
        Me.SortOrderGroup.Name = "GroupBox1"
        Me.SortOrderGroup.Size = New System.Drawing.Size(101, 73)
        Me.SortOrderGroup.TabIndex = 2
        Me.SortOrderGroup.TabStop = False
        Me.SortOrderGroup.Text = "ﾃﾞｰﾀの並び順"
        '
        'FileNameOrderRadio
        '
        Me.FileNameOrderRadio.AutoSize = True
        Me.FileNameOrderRadio.Location = New System.Drawing.Point(13, 18)
        Me.FileNameOrderRadio.Name = "RadioButton5"
        Me.FileNameOrderRadio.Size = New System.Drawing.Size(75, 16)
        Me.FileNameOrderRadio.TabIndex = 2
        Me.FileNameOrderRadio.TabStop = True
        Me.FileNameOrderRadio.Text = "ﾌｧｲﾙ名順"
        Me.FileNameOrderRadio.UseVisualStyleBackColor = True
        '
        'NewestFirstRadio
        '
        Me.NewestFirstRadio.AutoSize = True
        Me.NewestFirstRadio.Location = New System.Drawing.Point(13, 52)
        Me.NewestFirstRadio.Name = "RadioButton2"
        Me.NewestFirstRadio.Size = New System.Drawing.Size(67, 16)
        Me.NewestFirstRadio.TabIndex = 1
        Me.NewestFirstRadio.TabStop = True
        Me.NewestFirstRadio.Text = "新 → 古"
        Me.NewestFirstRadio.UseVisualStyleBackColor = True
        '
        'OldestFirstRadio
        '
        Me.OldestFirstRadio.AutoSize = True
        Me.OldestFirstRadio.Location = New System.Drawing.Point(13, 35)
        Me.OldestFirstRadio.Name = "RadioButton1"
        Me.OldestFirstRadio.Size = New System.Drawing.Size(67, 16)
        Me.OldestFirstRadio.TabIndex = 0
        Me.OldestFirstRadio.TabStop = True
        Me.OldestFirstRadio.Text = "古 → 新"
        Me.OldestFirstRadio.UseVisualStyleBackColor = True
        '
        'DeleteModeGroup
        '
        Me.DeleteModeGroup.Controls.Add(Me.AutoDeleteRadio)
        Me.DeleteModeGroup.Controls.Add(Me.ManualDeleteRadio)
        Me.DeleteModeGroup.Location = New System.Drawing.Point(114, 46)
        Me.DeleteModeGroup.Name = "GroupBox2"
        Me.DeleteModeGroup.Size = New System.Drawing.Size(102, 73)
        Me.DeleteModeGroup.TabIndex = 3
        Me.DeleteModeGroup.TabStop = False
        Me.DeleteModeGroup.Text = "ﾃﾞｰﾀの削除方法"
        '
        'AutoDeleteRadio
        '
        Me.AutoDeleteRadio.AutoSize = True
        Me.AutoDeleteRadio.Location = New System.Drawing.Point(13, 35)
        Me.AutoDeleteRadio.Name = "RadioButton3"
        Me.AutoDeleteRadio.Size = New System.Drawing.Size(71, 16)
        Me.AutoDeleteRadio.TabIndex = 1
        Me.AutoDeleteRadio.TabStop = True
        Me.AutoDeleteRadio.Text = "自動削除"
        Me.AutoDeleteRadio.UseVisualStyleBackColor = True
        '
        'ManualDeleteRadio
        '
        Me.ManualDeleteRadio.AutoSize = True
        Me.ManualDeleteRadio.Location = New System.Drawing.Point(13, 18)
        Me.ManualDeleteRadio.Name = "RadioButton4"
        Me.ManualDeleteRadio.Size = New System.Drawing.Size(71, 16)
        Me.ManualDeleteRadio.TabIndex = 0
        Me.ManualDeleteRadio.TabStop = True
        Me.ManualDeleteRadio.Text = "手動削除"
        Me.ManualDeleteRadio.UseVisualStyleBackColor = True
        '
        'ExitEditButton
        '
        Me.ExitEditButton.Location = New System.Drawing.Point(593, 54)
        Me.ExitEditButton.Name = "Button2"
        Me.ExitEditButton.Size = New System.Drawing.Size(89, 33)
        Me.ExitEditButton.TabIndex = 4
        Me.ExitEditButton.Text = "編集終了"
        Me.ExitEditButton.UseVisualStyleBackColor = True
        '
        'FileGrid
        '
        Me.FileGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FileGrid.ColumnHeadersHeight = 30
        Me.FileGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumberColumn, Me.FileNameColumn, Me.CreatedDateColumn, Me.ObjectNameColumn, Me.DivisionNameColumn, Me.CountColumn})
        Me.FileGrid.Location = New System.Drawing.Point(7, 125)
        Me.FileGrid.Name = "DataGridView1"
        Me.FileGrid.RowTemplate.Height = 21
        Me.FileGrid.Size = New System.Drawing.Size(689, 450)
        Me.FileGrid.TabIndex = 5
        '
        'NumberColumn
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NumberColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.NumberColumn.HeaderText = "No"
        Me.NumberColumn.Name = "Column1"
        Me.NumberColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NumberColumn.Width = 35
        '
        'FileNameColumn
        '
        Me.FileNameColumn.HeaderText = "ﾌｧｲﾙ名称"
        Me.FileNameColumn.Name = "Column2"
        Me.FileNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FileNameColumn.Width = 90
        '
        'CreatedDateColumn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CreatedDateColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.CreatedDateColumn.HeaderText = "作成日"
        Me.CreatedDateColumn.Name = "Column3"
        Me.CreatedDateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CreatedDateColumn.Width = 70
        '
        'ObjectNameColumn
        '
        Me.ObjectNameColumn.HeaderText = "物件名称"
        Me.ObjectNameColumn.Name = "Column4"
        Me.ObjectNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ObjectNameColumn.Width = 200
        '
        'DivisionNameColumn
        '
        Me.DivisionNameColumn.HeaderText = "区分名称"
        Me.DivisionNameColumn.Name = "Column5"
        Me.DivisionNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DivisionNameColumn.Width = 200
        '
        'CountColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CountColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.CountColumn.HeaderText = "数"
        Me.CountColumn.Name = "Column6"
        Me.CountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CountColumn.Width = 25
        '
        'CurrentFolderCaption
        '
        Me.CurrentFolderCaption.Location = New System.Drawing.Point(8, 10)
        Me.CurrentFolderCaption.Name = "Label2"
        Me.CurrentFolderCaption.Size = New System.Drawing.Size(100, 20)
        Me.CurrentFolderCaption.TabIndex = 6
        Me.CurrentFolderCaption.Text = "現在のﾃﾞｰﾀﾌｫﾙﾀﾞ"
        Me.CurrentFolderCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileCountLabel
        '
        Me.FileCountLabel.Location = New System.Drawing.Point(228, 56)
        Me.FileCountLabel.Name = "Label3"
        Me.FileCountLabel.Size = New System.Drawing.Size(105, 18)
        Me.FileCountLabel.TabIndex = 7
        Me.FileCountLabel.Text = "Label3"
        '
        'SpecialFileCountLabel
        '
        Me.SpecialFileCountLabel.Location = New System.Drawing.Point(228, 71)
        Me.SpecialFileCountLabel.Name = "Label4"
        Me.SpecialFileCountLabel.Size = New System.Drawing.Size(105, 18)
        Me.SpecialFileCountLabel.TabIndex = 8
        Me.SpecialFileCountLabel.Text = "Label4"
        Me.SpecialFileCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeleteSelectedButton
        '
        Me.DeleteSelectedButton.Location = New System.Drawing.Point(488, 54)
        Me.DeleteSelectedButton.Name = "Button3"
        Me.DeleteSelectedButton.Size = New System.Drawing.Size(99, 33)
        Me.DeleteSelectedButton.TabIndex = 9
        Me.DeleteSelectedButton.Text = "選択行の削除"
        Me.DeleteSelectedButton.UseVisualStyleBackColor = True
        '
        'RestoreFolderButton
        '
        Me.RestoreFolderButton.Location = New System.Drawing.Point(349, 90)
        Me.RestoreFolderButton.Name = "Button4"
        Me.RestoreFolderButton.Size = New System.Drawing.Size(133, 29)
        Me.RestoreFolderButton.TabIndex = 10
        Me.RestoreFolderButton.Text = "ﾃﾞｰﾀﾌｫﾙﾀﾞｰを元に戻す"
        Me.RestoreFolderButton.UseVisualStyleBackColor = True
        '
        'OpenRowButton
        '
        Me.OpenRowButton.Location = New System.Drawing.Point(488, 90)
        Me.OpenRowButton.Name = "Button5"
        Me.OpenRowButton.Size = New System.Drawing.Size(98, 29)
        Me.OpenRowButton.TabIndex = 11
        Me.OpenRowButton.Text = "その行を開く"
        Me.OpenRowButton.UseVisualStyleBackColor = True
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Location = New System.Drawing.Point(674, 14)
        Me.HintLabel.Name = "Label5"
        Me.HintLabel.Size = New System.Drawing.Size(24, 12)
        Me.HintLabel.TabIndex = 12
        Me.HintLabel.Text = "F09"
        '
        'DataFolderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(706, 593)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.OpenRowButton)
        Me.Controls.Add(Me.RestoreFolderButton)
        Me.Controls.Add(Me.DeleteSelectedButton)
        Me.Controls.Add(Me.SpecialFileCountLabel)
        Me.Controls.Add(Me.FileCountLabel)
        Me.Controls.Add(Me.CurrentFolderCaption)
        Me.Controls.Add(Me.FileGrid)
        Me.Controls.Add(Me.ExitEditButton)
        Me.Controls.Add(Me.DeleteModeGroup)
        Me.Controls.Add(Me.SortOrderGroup)
        Me.Controls.Add(Me.FolderPathLabel)
        Me.Controls.Add(Me.ChangeFolderButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(712, 970)
        Me.MinimumSize = New System.Drawing.Size(712, 595)
        Me.Name = "Form09"
        Me.Text = "データの編集"
        Me.SortOrderGroup.ResumeLayout(False)
        Me.SortOrderGroup.PerformLayout()
        Me.DeleteModeGroup.ResumeLayout(False)
        Me.DeleteModeGroup.PerformLayout()
        CType(Me.FileGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChangeFolderButton As System.Windows.Forms.Button
    Friend WithEvents FolderPathLabel As System.Windows.Forms.Label
    Friend WithEvents SortOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NewestFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OldestFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AutoDeleteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ManualDeleteRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ExitEditButton As System.Windows.Forms.Button
    Friend WithEvents FileGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CurrentFolderCaption As System.Windows.Forms.Label
    Friend WithEvents FileCountLabel As System.Windows.Forms.Label
    Friend WithEvents SpecialFileCountLabel As System.Windows.Forms.Label
    Friend WithEvents FileNameOrderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DeleteSelectedButton As System.Windows.Forms.Button
    Friend WithEvents RestoreFolderButton As System.Windows.Forms.Button
    Friend WithEvents NumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreatedDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObjectNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DivisionNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpenRowButton As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
End Class
