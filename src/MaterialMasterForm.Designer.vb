<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialMasterForm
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

    ''' <summary>
    ''' デザイナー サポートに必要なメソッドです。このメソッドの内容を
    ''' コード エディターで変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaterialMasterForm))
        Me.RegisteredMaterialLabel = New System.Windows.Forms.Label
        Me.GroupLabel = New System.Windows.Forms.Label
        Me.GroupListBox = New System.Windows.Forms.ListBox
        Me.MaterialListBox = New System.Windows.Forms.ListBox
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSpecialGroupMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalcMethodLabel = New System.Windows.Forms.Label
        Me.CountLabel = New System.Windows.Forms.Label
        Me.SearchLabel = New System.Windows.Forms.Label
        Me.KeyBufferLabel = New System.Windows.Forms.Label
        Me.SelectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ItemContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'RegisteredMaterialLabel
        '
        Me.RegisteredMaterialLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RegisteredMaterialLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RegisteredMaterialLabel.Location = New System.Drawing.Point(8, 9)
        Me.RegisteredMaterialLabel.Name = "Label1"
        Me.RegisteredMaterialLabel.Size = New System.Drawing.Size(206, 18)
        Me.RegisteredMaterialLabel.TabIndex = 0
        Me.RegisteredMaterialLabel.Text = "登    録    部    材"
        Me.RegisteredMaterialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupLabel
        '
        Me.GroupLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(224, 9)
        Me.GroupLabel.Name = "Label2"
        Me.GroupLabel.Size = New System.Drawing.Size(61, 18)
        Me.GroupLabel.TabIndex = 1
        Me.GroupLabel.Text = "ｸﾞﾙｰﾌﾟ"
        Me.GroupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupListBox
        '
        Me.GroupListBox.FormattingEnabled = True
        Me.GroupListBox.ItemHeight = 12
        Me.GroupListBox.Location = New System.Drawing.Point(222, 30)
        Me.GroupListBox.Name = "ListBox1"
        Me.GroupListBox.Size = New System.Drawing.Size(63, 256)
        Me.GroupListBox.TabIndex = 2
        '
        'MaterialListBox
        '
        Me.MaterialListBox.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.MaterialListBox.ContextMenuStrip = Me.ItemContextMenu
        Me.MaterialListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaterialListBox.FormattingEnabled = True
        Me.MaterialListBox.ItemHeight = 12
        Me.MaterialListBox.Location = New System.Drawing.Point(8, 30)
        Me.MaterialListBox.Name = "ListBox2"
        Me.MaterialListBox.Size = New System.Drawing.Size(206, 256)
        Me.MaterialListBox.TabIndex = 3
        '
        'ItemContextMenu
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSpecialGroupMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(257, 48)
        '
        'AddSpecialGroupMenuItem
        '
        Me.AddSpecialGroupMenuItem.Name = "今の部材をﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに追加ToolStripMenuItem"
        Me.AddSpecialGroupMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.AddSpecialGroupMenuItem.Text = "今の部材をﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに追加"
        '
        'CalcMethodLabel
        '
        Me.CalcMethodLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalcMethodLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CalcMethodLabel.Location = New System.Drawing.Point(8, 298)
        Me.CalcMethodLabel.Name = "Label3"
        Me.CalcMethodLabel.Size = New System.Drawing.Size(277, 20)
        Me.CalcMethodLabel.TabIndex = 4
        Me.CalcMethodLabel.Text = "Label3"
        Me.CalcMethodLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CountLabel
        '
        Me.CountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CountLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CountLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CountLabel.Location = New System.Drawing.Point(8, 327)
        Me.CountLabel.Name = "Label5"
        Me.CountLabel.Size = New System.Drawing.Size(93, 20)
        Me.CountLabel.TabIndex = 6
        Me.CountLabel.Text = "Label5"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchLabel
        '
        Me.SearchLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchLabel.Location = New System.Drawing.Point(107, 329)
        Me.SearchLabel.Name = "Label6"
        Me.SearchLabel.Size = New System.Drawing.Size(61, 18)
        Me.SearchLabel.TabIndex = 7
        Me.SearchLabel.Text = "検索文字"
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyBufferLabel
        '
        Me.KeyBufferLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyBufferLabel.Location = New System.Drawing.Point(175, 329)
        Me.KeyBufferLabel.Name = "Label7"
        Me.KeyBufferLabel.Size = New System.Drawing.Size(99, 18)
        Me.KeyBufferLabel.TabIndex = 8
        Me.KeyBufferLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SelectTimer
        '
        '
        'MaterialMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 372)
        Me.ControlBox = False
        Me.Controls.Add(Me.KeyBufferLabel)
        Me.Controls.Add(Me.SearchLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.CalcMethodLabel)
        Me.Controls.Add(Me.MaterialListBox)
        Me.Controls.Add(Me.GroupListBox)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.RegisteredMaterialLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(305, 870)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(305, 380)
        Me.Name = "Form02"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "部材マスター"
        Me.ItemContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RegisteredMaterialLabel As System.Windows.Forms.Label
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents GroupListBox As System.Windows.Forms.ListBox
    Friend WithEvents MaterialListBox As System.Windows.Forms.ListBox
    Friend WithEvents CalcMethodLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents KeyBufferLabel As System.Windows.Forms.Label
    Friend WithEvents SelectTimer As System.Windows.Forms.Timer
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddSpecialGroupMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
