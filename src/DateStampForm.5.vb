Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports VS = Microsoft.VisualBasic.PowerPacks.Vs
Partial Public Class DateStampForm
    Inherits Form

    '  レポート出力に使う変数

    Private Sub DrawWatermark(ByVal g, ByVal startX, ByVal labelX)

        Dim posX As Single = 0
        Dim posY As Single = 120.6

        Dim baseX As Single = 0
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"
            Case "未登録ﾕｰｻﾞｰ"
                posX = startX
                ' For example, Measure11=100, Measure13=40 and RowHeight=10 give 100+20-10=110.
                posY = AppState.Measure11 + AppState.Measure13 / 2 - RowHeight
                ' Thirteen copies are drawn (0 to 360 inclusive), so the 0° and 360° copies
                ' overlap.
                For angleA As Integer = 0 To 360 Step 30
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleA)
                    g.DrawString(" 試用期間中Ａ", AppState.SmallBodyFont, Brushes.Black, 0, 0)

                    ' The transform is reset after each draw because translations and rotations
                    ' accumulate. Without this, the next translate would be rotated by the
                    ' previous angle.
                    g.ResetTransform()
                Next
                posX = baseX + 195
                posY = AppState.Measure11 + 20
                For angleB As Integer = 0 To 360 Step 30
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleB)
                    g.DrawString(" 試用期間中Ｂ", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next
                posX = baseX + 245
                posY = AppState.Measure11 + 60
                For angleC As Integer = 0 To 360 Step 30
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleC)
                    g.DrawString(" 試用期間中Ｃ", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next
                posX = baseX + 175
                posY = AppState.Measure11 + 145
                For angleD As Integer = 0 To 360 Step 30
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleD)
                    g.DrawString(" 試用期間中Ｄ", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next
                posX = 250
                posY = 150
                For angleDD As Integer = 0 To 360 Step 30
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleDD)
                    g.DrawString(" 試用期間中DD", AppState.SubtitleFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next

                g.TranslateTransform(labelX + 5, AppState.Measure11 - RowHeight - 5)
                g.ScaleTransform(1.0, 1.0)
                g.RotateTransform(75)
                g.DrawString("試用期間中", AppState.TitleFont, Brushes.Black, 0, 0)
                g.ResetTransform()

                ' This offset stays on g for whatever is drawn after this call, and it is applied
                ' only in the unregistered case.
                g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        End Select

    End Sub

    Private Sub TruncateToWidth(ByVal g, ByVal maxWidth, ByRef result)

        result = ""

        ' This returns the longest prefix whose CaptionFont width fits maxWidth. For example, if
        ' "ABCD" overflows at four characters, the result is "ABC". If the whole text fits, the
        ' full text is returned.
        For charCount As Integer = 0 To CellText.Length

            result = CellText.Substring(0, charCount)
            TextWidth = g.MeasureString(result, AppState.CaptionFont).Width

            If TextWidth > maxWidth Then

                result = CellText.Substring(0, charCount - 1)
                Exit For

            End If

        Next

    End Sub

    Private Sub LoadConditions()

        Dim key As String
        Dim lineCount As Integer
        Dim value As String
        Dim pos As Integer
        Dim fileNo As Integer
        Dim firstChar As String
        Dim entry7Text As String
        Dim lineText As String
        Dim resultText As String
        Dim rawLine As String
        Dim filePath As String

        resultText = ""
        entry7Text = ""
        firstChar = ""
        lineText = ""

        fileNo = FreeFile()
        filePath = AppState.MemoFolder & "\F10_BM条件.DAT"
        FileOpen(fileNo, filePath, OpenMode.Input)
        lineCount = 0

        Do Until EOF(fileNo)
            rawLine = LineInput(fileNo)
            ' Quotes are stripped before the first character is tested, so a quoted line starting
            ' with ";" is still treated as a comment.
            RegistrationModule.StripEnclosingQuotes(rawLine, lineText)
            firstChar = Mid(lineText, 1, 1)

            '   文頭が「;」の場合はコメントと判定
            If firstChar = ";" Then
                '   文頭が「;」の場合はコメントと判定
            Else
                ' Every non-comment line, blank ones included, must contain "=", because the key
                ' is cut at that position.
                pos = lineText.IndexOf("=")
                key = lineText.Substring(0, pos)
                value = lineText.Substring(pos + 1)

                ' Comment lines do not advance this count, so they can sit anywhere without
                ' shifting positions.
                lineCount = lineCount + 1

                ' Values are assigned by their position among the non-comment lines, not by key.
                ' The key text is never checked, so reordering the file shifts every setting, and
                ' lines after the 13th are ignored.
                Select Case lineCount
                    Case 1
                        ' Val reads only the leading numeric part, and text with no number gives
                        ' 0.
                        AppState.Padding17 = VB.Val(value)
                    Case 2
                        AppState.Count01 = VB.Val(value)
                    Case 3
                        AppState.Count02 = VB.Val(value)
                    Case 4
                        AppState.Padding18 = VB.Val(value)
                    Case 5
                        AppState.Padding19 = VB.Val(value)
                    Case 6
                        AppState.Count03 = VB.Val(value)
                    Case 7
                        entry7Text = VB.Val(value)
                    Case 8
                        AppState.Padding12 = VB.Val(value)
                    Case 9
                        AppState.Padding13 = VB.Val(value)
                    Case 10
                        AppState.Padding14 = VB.Val(value)
                    Case 11
                        AppState.Padding15 = VB.Val(value)
                    Case 12
                        AppState.Padding16 = VB.Val(value)
                    Case 13

                        AppState.Path07 = value
                End Select

            End If

        Loop

        FileClose(fileNo)

        AppState.Text09 = resultText

        Select Case AppState.Path07
            Case "最初の行を表示"
            Case "最後の行を表示"
        End Select

    End Sub


End Class
