''' <summary>
''' Shows a text file from the project folder in a text box and, when closed by the button or the
''' window, shows MainForm, MaterialMasterForm and MaterialForm again and disposes itself. The
''' owari25 flag is set to "終了No" on load, so closing the window runs the same return path as the
''' button.
''' </summary>
Public Class ChangeLogForm
  Private owari25 As String

  Private Sub Form25_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If owari25 = "終了No" Then Call Form25to23()
  End Sub

  Private Sub Form25_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    VersionLabel.Text = "F25"

    Me.CenterToScreen()
    owari25 = "終了No"

    Dim hcs As String = AppState.ProjectFolder & "\改善・不具合修正.txt"
    Try
      ' The file is read with the system default ANSI encoding, so it is expected in that code
      ' page rather than UTF-8.
      ChangeLogText.Text = My.Computer.FileSystem.ReadAllText(hcs, System.Text.Encoding.Default)
    Catch ex As Exception
      ' A missing or unreadable file only shows the message, and the form stays open with an empty
      ' box.
      MessageBox.Show(ex.Message, "エラー")
    End Try
    ' Putting the caret at the end of the text leaves the box positioned at its last entries.
    ChangeLogText.SelectionStart = ChangeLogText.Text.Length
  End Sub

  Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
    Call Form25to23()
  End Sub

  Private Sub Form25to23()
    My.Forms.MainForm.Show()
    My.Forms.MaterialMasterForm.Show()
    My.Forms.MaterialForm.Show()
    My.Forms.MainForm.RadioButton1.Focus()
    Me.Dispose()
  End Sub
End Class
