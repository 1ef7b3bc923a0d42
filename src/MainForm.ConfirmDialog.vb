''' <summary>
''' The two-button question of the main window's row entry. The caller fills AppState first: Text31
''' the caption, Text32 the message, Text33 / Text34 the two buttons, Count12 (1 or 2) the default
''' button. Either button closes it with DialogResult.OK and leaves in Text35 which one was pressed
''' ("ﾎﾞﾀﾝ1が押された" / "ﾎﾞﾀﾝ2が押された"); closing it otherwise leaves Text35 as it was.
''' </summary>
Public Class ConfirmDialog
    Inherits System.Windows.Forms.Form

    Private ReadOnly MessageText As New Label
    Private WithEvents FirstButton As New Button
    Private WithEvents SecondButton As New Button

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(300, 110)
        Me.Text = AppState.Text31
        MessageText.SetBounds(12, 12, 276, 50)
        MessageText.Text = AppState.Text32
        FirstButton.SetBounds(55, 72, 90, 26)
        FirstButton.Text = AppState.Text33
        SecondButton.SetBounds(155, 72, 90, 26)
        SecondButton.Text = AppState.Text34
        Me.Controls.AddRange(New Control() {MessageText, FirstButton, SecondButton})
        If AppState.Count12 = 2 Then
            Me.AcceptButton = SecondButton
            Me.ActiveControl = SecondButton
        Else
            Me.AcceptButton = FirstButton
            Me.ActiveControl = FirstButton
        End If
    End Sub

    Private Sub FirstButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FirstButton.Click
        AppState.Text35 = "ﾎﾞﾀﾝ1が押された"
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub SecondButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SecondButton.Click
        AppState.Text35 = "ﾎﾞﾀﾝ2が押された"
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
