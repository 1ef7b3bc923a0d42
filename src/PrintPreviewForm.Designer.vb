<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PreviewControl = New System.Windows.Forms.PrintPreviewControl()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PreviewControl
        '
        Me.PreviewControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewControl.Location = New System.Drawing.Point(0, 40)
        Me.PreviewControl.Name = "PreviewControl"
        Me.PreviewControl.Size = New System.Drawing.Size(800, 660)
        Me.PreviewControl.TabIndex = 1
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(8, 6)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(120, 28)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'PrintPreviewForm
        '
        Me.ClientSize = New System.Drawing.Size(800, 700)
        Me.Controls.Add(Me.PreviewControl)
        Me.Controls.Add(Me.CloseButton)
        Me.Name = "PrintPreviewForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷ﾌﾟﾚﾋﾞｭｰ"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PreviewControl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
