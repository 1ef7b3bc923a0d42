''' <summary>
''' Shows the F28 history text file centered on screen and returns the user to the main forms when
''' it closes. Load reads the file from AppState.MemoFolder into HistoryTextBox. Closing through
''' either the close button or the window's own close routes through ReturnToMain.
''' </summary>
Public Class HistoryTextForm

    Private closeMode As String

    ''' <summary>
    ''' F28_歴史へ
    ''' </summary>
    Private Sub Form28_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Load sets closeMode to "終了No" and no shown code changes it, so a window close also
        ' restores the main forms.
        If closeMode = "終了No" Then ReturnToMain()
    End Sub

    ''' <summary>
    ''' F28_歴史より
    ''' </summary>
    Private Sub Form28_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TitleLabel.Text = "F28"

        '画面中央に
        CenterToScreen()

        closeMode = "終了No"

        ' The file is read with the system default encoding, not an explicitly chosen one.
        Dim historyPath As String = AppState.MemoFolder & "\F28_歴史.txt"
        Try
            HistoryTextBox.Text = My.Computer.FileSystem.ReadAllText(historyPath, System.Text.Encoding.Default)
        Catch ex As Exception
            ' On a missing or unreadable file only the message is shown, and the form still opens.
            MessageBox.Show(ex.Message, "エラー")
        End Try
        ' Puts the caret after the last character of the loaded text.
        HistoryTextBox.SelectionStart = HistoryTextBox.Text.Length

    End Sub

    ''' <summary>
    ''' F28_歴史より
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        'F19_手順へ
        ReturnToMain()
    End Sub

    ''' <summary>
    ''' F28_歴史を終了し… F19_手順へ
    ''' </summary>
    Private Sub ReturnToMain()

        ' The form is disposed before MainForm, MaterialMasterForm and MaterialForm are shown
        ' again.
        Me.Dispose()

        MainForm.Show()
        MaterialMasterForm.Show()
        MaterialForm.Show()
        MainForm.TextBox1.Focus()

    End Sub

End Class
