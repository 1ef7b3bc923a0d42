''' <summary>
''' The shared print preview. The caller sets AppState.Text45 or AppState.Path01 to its form
''' name ("Form10", "Form31" …), hands over the document and hides itself; when this window
''' closes, the caller of that name is shown again.
''' </summary>
Public Class PrintPreviewForm

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub PrintPreviewForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Mono's preview leaves its own print controller on the document: give the document back
        ' a plain one, so a print after the preview reaches the printer.
        If PreviewControl.Document IsNot Nothing Then PreviewControl.Document.PrintController = New System.Drawing.Printing.StandardPrintController()
        Dim caller As String = AppState.Text45
        If caller = "" Then caller = AppState.Path01
        AppState.Text45 = ""
        AppState.Path01 = ""
        For Each f As Form In Application.OpenForms
            If f.Name = caller Then f.Show() : Exit For
        Next
    End Sub
End Class
