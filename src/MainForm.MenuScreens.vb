' Switches which form is visible in response to menu clicks, and the toolbar click handler does
' nothing. One menu item hides this form and the two material forms, then shows the data-copy
' form. A second item does the same for the destination editor, but only when PageCount is at
' least one.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '印刷する所__________________
    Private Sub HandleToolStripItemClick(ByVal as1 As Object,
                   ByVal by1 As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub


    Private Sub GoToMainPanel(ByVal as1 As Object,
                   ByVal by1 As System.EventArgs) _
                                Handles ToolMenuItemThirteen.Click

        Me.Hide()
        My.Forms.MaterialMasterForm.Hide()
        My.Forms.MaterialForm.Hide()

        My.Forms.DataCopyForm.Show()

    End Sub


    Private Sub OpenPrintPanel(ByVal as1 As Object,
                   ByVal by1 As System.EventArgs) Handles ToolMenuItemFourteen.Click

        ' A PageCount of zero or below means no file is loaded, so the user gets a message box and
        ' every form stays as it was.
        If AppState.PageCount >= 1 Then
            Me.Hide()
            My.Forms.MaterialMasterForm.Hide()
            My.Forms.MaterialForm.Hide()
            My.Forms.DestinationEditorForm.Show()


        Else
            Dim msg As String

            msg = "ﾌｧｲﾙが読み込まれている時のみ" + vbCrLf + " " + vbCrLf

            msg = msg + "手配書の印刷が出来ます。"

            MsgBox(msg, MsgBoxStyle.OkOnly,
                      "4141_今は手配書の印刷、不可能")


        End If


    End Sub


End Class
