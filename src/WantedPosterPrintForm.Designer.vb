<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WantedPosterPrintForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PrintButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.ShowAllButton = New System.Windows.Forms.Button
        Me.ZoomScrollBar = New System.Windows.Forms.HScrollBar
        Me.ZoomTextBox = New System.Windows.Forms.TextBox
        Me.PercentLabel = New System.Windows.Forms.Label
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewControl = New System.Windows.Forms.PrintPreviewControl
        Me.PageLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(415, 655)
        Me.PrintButton.Name = "Button1"
        Me.PrintButton.Size = New System.Drawing.Size(60, 49)
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "印　刷"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(347, 655)
        Me.ExitButton.Name = "Button2"
        Me.ExitButton.Size = New System.Drawing.Size(60, 49)
        Me.ExitButton.TabIndex = 2
        Me.ExitButton.Text = "終　了"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'ShowAllButton
        '
        Me.ShowAllButton.Location = New System.Drawing.Point(279, 655)
        Me.ShowAllButton.Name = "Button3"
        Me.ShowAllButton.Size = New System.Drawing.Size(60, 49)
        Me.ShowAllButton.TabIndex = 3
        Me.ShowAllButton.Text = "全表示"
        Me.ShowAllButton.UseVisualStyleBackColor = True
        '
        'ZoomScrollBar
        '
        Me.ZoomScrollBar.Location = New System.Drawing.Point(20, 682)
        Me.ZoomScrollBar.Name = "HScrollBar1"
        Me.ZoomScrollBar.Size = New System.Drawing.Size(211, 19)
        Me.ZoomScrollBar.TabIndex = 4
        '
        'ZoomTextBox
        '
        Me.ZoomTextBox.Location = New System.Drawing.Point(240, 682)
        Me.ZoomTextBox.Name = "TextBox1"
        Me.ZoomTextBox.Size = New System.Drawing.Size(33, 19)
        Me.ZoomTextBox.TabIndex = 5
        Me.ZoomTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PercentLabel
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PercentLabel.Location = New System.Drawing.Point(258, 664)
        Me.PercentLabel.Name = "Label1"
        Me.PercentLabel.Size = New System.Drawing.Size(15, 15)
        Me.PercentLabel.TabIndex = 6
        Me.PercentLabel.Text = "%"
        '
        'PrintDocument
        '
        '
        'PrintPreviewControl
        '
        Me.PrintPreviewControl.AutoZoom = False
        Me.PrintPreviewControl.Location = New System.Drawing.Point(20, 12)
        Me.PrintPreviewControl.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl.Size = New System.Drawing.Size(455, 625)
        Me.PrintPreviewControl.TabIndex = 7
        Me.PrintPreviewControl.Zoom = 0.5
        '
        'PageLabel
        '
        Me.PageLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(472, 1)
        Me.PageLabel.Name = "Label2"
        Me.PageLabel.Size = New System.Drawing.Size(24, 12)
        Me.PageLabel.TabIndex = 8
        Me.PageLabel.Text = "F20"
        '
        'WantedPosterPrintForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.PageLabel)
        Me.Controls.Add(Me.PrintPreviewControl)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.ZoomTextBox)
        Me.Controls.Add(Me.ZoomScrollBar)
        Me.Controls.Add(Me.ShowAllButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.PrintButton)
        Me.MaximumSize = New System.Drawing.Size(668, 980)
        Me.MinimumSize = New System.Drawing.Size(502, 750)
        Me.Name = "Form20"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Show]
        Me.Text = "手配書の印刷"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents ShowAllButton As System.Windows.Forms.Button
    Friend WithEvents ZoomScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents ZoomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewControl As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents PageLabel As System.Windows.Forms.Label
End Class
