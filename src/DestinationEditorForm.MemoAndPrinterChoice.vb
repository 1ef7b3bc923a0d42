' Handles input on the destination editor. An Enter key in the scale box validates and stores a
' number, and combo or radio changes copy the user's choice into shared settings once
' CompletionStatus reads 完了. The close button writes the memo box to a file that LoadMemo reads
' back. SaveMemo and LoadMemo share one path built from AppState.MemoFolder, so that folder must
' be set before either runs. File errors are shown in a message box and the method returns.
Imports System.IO.Directory
Imports Microsoft
Imports System.Math
Imports System.Text
Imports VB = Microsoft.VisualBasic

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

#Region "コンボ系"

    ''' <summary>
    ''' Only Enter (carriage return) triggers validation; other keys pass through untouched. Marking
    ''' Enter handled stops the text box from processing it. For example, " 1.5 " trims and parses
    ''' to 1.5, which is stored in BasicValue15. "4" is out of range, so a message is shown and the
    ''' box is reset to the previous BasicValue15. "abc" makes CSng throw, which gives two beeps and
    ''' the same reset.
    ''' </summary>
    Private Sub OnScaleKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
  Handles OutputPathBox.KeyPress
        Dim key As String = e.KeyChar
        ''数字は半角で！
        Select Case e.KeyChar
            Case Chr(&HD)
                e.Handled = True

                Try
                    Dim value As Single = CSng(Trim(OutputPathBox.Text))
                    '縮小率　入れていい値という意味
                    If 0.2F <= value And value <= 3.5F Then
                        BasicValue15 = value
                        OutputPathBox.BackColor = Color.White
                    Else
                        Dim message As String = "入力された数値 → " & Trim(OutputPathBox.Text) & vbCrLf & vbCrLf
                        message = message & "上記数字は許容範囲外です。"
                        MsgBox(message, , "5896_許容範囲外")
                        OutputPathBox.Text = BasicValue15
                        OutputPathBox.BackColor = Color.White
                    End If

                Catch ex As Exception
                    Beep()
                    Beep()
                    OutputPathBox.Text = BasicValue15
                    OutputPathBox.BackColor = Color.White
                End Try
        End Select
    End Sub

#End Region

    Private Sub OnPrimaryChoiceChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles PrinterComboBox.SelectedIndexChanged
        ' The selection is copied only while CompletionStatus equals "完了". SelectedIndexChanged
        ' events raised while the status holds any other value leave BasicCondition16 unchanged.
        If CompletionStatus = "完了" Then
            BasicCondition16 = PrinterComboBox.SelectedItem
            CurrentProjectName = CurrentProjectName
        End If
    End Sub
    Private Sub OnSecondaryChoiceChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles MediaComboBox.SelectedIndexChanged
        If CompletionStatus = "完了" Then
            BasicCondition18 = MediaComboBox.SelectedItem
            CurrentProjectName = CurrentProjectName
        End If
    End Sub

    Private Sub OnDrawingYesChecked(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles CollateOffRadio.CheckedChanged
        ' Uses the same 完了 gate as the combo handlers, so radio changes made before that status is
        ' set are not recorded.
        If CompletionStatus = "完了" Then
            ''2.作図する場合
            BasicCondition17 = "作図する"
        End If
    End Sub

    Private Sub OnDrawingNoChecked(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles CollateOnRadio.CheckedChanged
        If CompletionStatus = "完了" Then
            BasicCondition17 = "作図なし"
        End If
    End Sub

    Private Sub OnUsageYesChecked(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles FitToPageRadio.CheckedChanged
        If CompletionStatus = "完了" Then
            BasicCondition19 = "使用する"
        End If
    End Sub

    Private Sub OnUsageNoChecked(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles ActualSizeRadio.CheckedChanged
        If CompletionStatus = "完了" Then
            BasicCondition19 = "使用なし"
        End If
    End Sub

    Private Sub OnSaveButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles CloseButton2.Click
        '処理時間を短縮するため、最小回数しか実行されない所に書き込み

        Call SaveMemo()

    End Sub
    Private Sub SaveMemo()

        '((書込)
        Dim filePath As String = MemoFolder & "\F31_手配書のﾒﾓ.DAT"
        '出力ファイルオープン

        Try
            ' Passing False overwrites the whole file instead of appending. Encoding.Default must
            ' match the encoding LoadMemo reads with, or Japanese text in the memo would not
            ' round-trip.
            My.Computer.FileSystem.WriteAllText(filePath, SearchBox.Text, False, Encoding.Default)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "4152_書込ｴﾗｰ")
            Exit Sub
        End Try
    End Sub
    Private Sub LoadMemo()

        '((読込)
        Dim filePath As String = MemoFolder & "\F31_手配書のﾒﾓ.DAT"
        Try
            ' A missing or unreadable file raises an exception, which is caught and shown with its
            ' own title. SearchBox then keeps the text it already had.
            SearchBox.Text = My.Computer.FileSystem.ReadAllText(filePath, Encoding.Default)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "4153_読込ｴﾗｰ")
            Exit Sub
        End Try

    End Sub

    Private Sub OnPreviewRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputPathBox.TextChanged

    End Sub
    Private Sub OnPageSetupRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileNameBox.TextChanged

    End Sub
    Private Sub OnPrintRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageRangeBox.TextChanged

    End Sub

End Class
