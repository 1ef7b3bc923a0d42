' Adds a trial-watermark painter to the report form, along with handlers for the value text box
' and the enable check box and three record structures. DrawTrialAnimation treats its argument as
' a Graphics-like object and stamps stretched and rotated trial text at fixed offsets, using fonts
' and metrics from AppState. Clicking the text box turns it yellow. Pressing Enter restores
' AppState's background color and copies the text into FirstNote. The check box writes its state
' into UsePrintFlag as one of two text values.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sender is late bound, so each call is resolved at run time and needs an object offering
    ''' MeasureString, the transform methods and DrawString, as a Graphics does.
    ''' </summary>
    Private Sub DrawTrialAnimation(sender As Object)
        Dim s As String
        Dim x, x1, y1 As Single
        Dim dx As Single = 25
        Select Case AppState.TitleText
            ' The first title matches but draws nothing, and so does any title not listed.
            Case "登録ﾕｰｻﾞｰ"
            Case "未登録ﾕｰｻﾞｰ"

                ' Each pass moves right 20 and down 35: i=1 starts at (25, Measure11+20) and i=6
                ' at (125, Measure11+195). The 1,2 scale doubles the text height, and
                ' ResetTransform keeps passes from compounding.
                For i = 1 To 6
                    s = "試用期間中"
                    x1 = sender.MeasureString(s, AppState.TinyFont).Width
                    x = dx + i * 20 - 20
                    y1 = AppState.Measure11 + i * 35 - 15
                    sender.TranslateTransform(x, y1)
                    sender.ScaleTransform(1, 2)
                    sender.DrawString(s, AppState.TitleFont, Brushes.Black, 0, 0)
                    sender.ResetTransform()
                Next

                s = "試用期間中"
                x1 = sender.MeasureString(s, AppState.TinyFont).Width
                x = dx + 5
                y1 = AppState.Measure11 + 170
                sender.TranslateTransform(x, y1)
                sender.ScaleTransform(1, 2)
                sender.DrawString(s, AppState.TitleFont, Brushes.Black, 0, 0)
                sender.ResetTransform()

                x = dx + 220
                y1 = 60
                ' Going from 0 to 360 in steps of 30 gives 13 passes, and since 360 equals 0 the
                ' first angle is drawn twice, making a fan of text around (245, 60).
                For i = 0 To 360 Step 30
                    sender.TranslateTransform(x, y1)

                    sender.ScaleTransform(1, 1)
                    sender.RotateTransform(i)
                    sender.DrawString(" 試用期間中xxxxxx", AppState.SubtitleFont, Brushes.Black, 0, 0)
                    sender.ResetTransform()
                Next

                ' Same fan, centred at (55, 150).
                x = dx + 30
                y1 = 150
                For i = 0 To 360 Step 30
                    sender.TranslateTransform(x, y1)

                    sender.ScaleTransform(1, 1)
                    sender.RotateTransform(i)
                    sender.DrawString(" 試用期間中yyyyyy", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    sender.ResetTransform()
                Next

                ' Same fan, centred at (215, 170).
                x = dx + 190
                y1 = 170
                For i = 0 To 360 Step 30
                    sender.TranslateTransform(x, y1)

                    sender.ScaleTransform(1, 1)
                    sender.RotateTransform(i)
                    sender.DrawString(" 試用期間中z", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    sender.ResetTransform()
                Next

                ' This translation stays in place on return, so anything drawn afterwards on the
                ' same object is shifted by -Measure01, -Measure02.
                sender.TranslateTransform(-AppState.Measure01, -AppState.Measure02)
                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Private Sub HandleKeyPress(sender As Object, e As KeyPressEventArgs) Handles ValueTextBox.KeyPress
        Dim key_c As String
        key_c = e.KeyChar

        Select Case e.KeyChar
            ' Chr(13) is Enter. Replacing KeyChar keeps it out of the box, and restoring the
            ' colour ends the yellow highlight set on click.
            Case Chr(13)
                e.KeyChar = ""
                ValueTextBox.BackColor = AppState.BackgroundColor
                FirstNote = ValueTextBox.Text
        End Select
    End Sub

    ''' <summary>
    ''' Runs on a mouse click, not on mouse entry, and marks the box as being edited until Enter is
    ''' pressed.
    ''' </summary>
    Private Sub HandleMouseEnter(sender As Object, e As MouseEventArgs) Handles ValueTextBox.MouseClick
        ValueTextBox.BackColor = Color.Yellow
    End Sub


    Private Sub HandleCheckedChanged(sender As Object, e As EventArgs) Handles EnableCheckBox.CheckedChanged
        Const ON_ As Boolean = True 'チェック入り

        ' Case Not ON_ is False, so the two cases cover every state.
        Select Case EnableCheckBox.Checked

            Case ON_
                UsePrintFlag = "使用する"

            Case Not ON_
                UsePrintFlag = "使用しない"

        End Select
    End Sub

    Public Structure LineRecord
        Public ItemCode As Short
        Public ItemSubCode As Short
        Public OffsetX As Single
        Public OffsetY As Single
        Public Width As Integer
        Public Height As Integer
        Public Priority As Integer
        Public Label As String
        Public Tooltip As String
    End Structure

    Public Structure Allocation
        Public Scale As Single
        Public Index As Integer
        Public Caption As String
    End Structure

    Public Structure DemandRow
        ''' <summary>
        ''' VBFixedString(16) makes Code take exactly 16 characters when the structure goes through
        ''' VB file functions such as FilePut and FileGet.
        ''' </summary>
        <VBFixedString(16)> Public Code As String
        Public Weight As Single
        Public Rank As Integer
        Public Size As Integer
    End Structure

End Class
