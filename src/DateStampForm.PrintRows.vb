' Prints one page of cutting-data rows into a drawn grid, then overlays rotated trial-period text
' when the title marks an unregistered user, and separately loads condition settings from a text
' file into AppState. PrintItems walks the page's row range, writing each cell into the form field
' CellText and calling TruncateToWidth, which reads CellText and overwrites the shared TextWidth,
' so each cell is set just before it is fitted. Repeated numbers, file names and titles are
' blanked by comparing each row with the previous one. LoadConditions assigns settings by the
' position of each non-comment line, not by its key.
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
        ' Only "未登録ﾕｰｻﾞｰ" draws anything; "登録ﾕｰｻﾞｰ" and every other title leave the page unmarked.
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"
            Case "未登録ﾕｰｻﾞｰ"
                posX = startX
                posY = AppState.Measure11 + AppState.Measure13 / 2 - RowHeight
                ' 0 To 360 Step 30 gives 13 passes, so the text at 0 and 360 degrees lands on the
                ' same spot twice.
                For angleA As Integer = 0 To 360 Step 30
                    ' Translating before rotating makes each string spin about (posX, posY) rather
                    ' than the page origin.
                    g.TranslateTransform(posX, posY)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(angleA)
                    g.DrawString(" 試用期間中Ａ", AppState.SmallBodyFont, Brushes.Black, 0, 0)

                    ' Resetting after each string stops translations and rotations from piling up
                    ' across passes and across the five fans.
                    g.ResetTransform()
                Next
                ' baseX is 0, so these fan centres are fixed page offsets from Measure11 rather
                ' than from startX.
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
                ' This fan uses absolute page coordinates and the larger SubtitleFont.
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

                ' This shift stays on g after the sub returns, and only in the unregistered
                ' branch, so any later drawing on g is offset by Measure01 and Measure02.
                g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        End Select

    End Sub

    ''' <summary>
    ''' Grows a prefix of CellText one character at a time, measuring each with CaptionFont, and
    ''' returns the longest prefix that fits. For example, with maxWidth 20 and prefix widths 6, 13,
    ''' 19 and 26, the fourth prefix is too wide, so the first three characters are returned. Text
    ''' that fits whole comes back unchanged because the loop reaches CellText.Length. TextWidth is
    ''' left holding the last width measured.
    ''' </summary>
    Private Sub TruncateToWidth(ByVal g, ByVal maxWidth, ByRef result)

        result = ""

        For charCount As Integer = 0 To CellText.Length

            result = CellText.Substring(0, charCount)
            TextWidth = g.MeasureString(result, AppState.CaptionFont).Width

            If TextWidth > maxWidth Then

                result = CellText.Substring(0, charCount - 1)
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Prints rows PageFirstRow to PageLastRow of PrintRows into the grid DrawTable has drawn, one
    ''' row per line under the heading line. A number, file name or title equal to the row above
    ''' is left blank, as in the clipboard copy. PrintMode gives the name columns, PrintOption the
    ''' 延べ長さ in 備考, and _printSwitchB the running number left of the frame.
    ''' </summary>
    Private Sub PrintItems(ByVal g As Object)

        Dim colLeft(12) As Single
        Dim lineNo As Integer
        Dim textTop As Single
        Dim fitText As String = ""
        ' These starting values only serve as the "previous row" that the first row is compared
        ' with, so the first row's number, file name and title get printed.
        Dim recordOld As Integer = -1
        Dim fileOld As String = "iuhhhygt"
        Dim titleOld As String = "8974jhgf"
        Dim noteOld As String = "esrf874t"
        Dim value As Single

        ' colLeft(i) is the left edge of column i; column 11 runs to the frame's right edge.
        colLeft(1) = ColumnWidths(1)
        ' Running sums of the widths; widths 10 and 20 give colLeft(1)=10 and colLeft(2)=30.
        For i As Integer = 2 To 11
            colLeft(i) = colLeft(i - 1) + ColumnWidths(i)
        Next
        ' The last edge comes from the margin and PrintHeight rather than from ColumnWidths(12),
        ' so the remarks column fills whatever width remains.
        colLeft(12) = MarginLeft + PrintHeight

        lineNo = 0
        For ii As Integer = PageFirstRow To PageLastRow

            lineNo = lineNo + 1
            ' lineNo starts at 1, so the first row sits one RowHeight below TableTop, under the
            ' heading line. For example, TableTop 50 with RowHeight 5 puts the third row at 66.3.
            textTop = TableTop + RowHeight * lineNo + 1.3

            If _printSwitchB = "印刷する" Then
                CellText = ii.ToString
                TextWidth = g.MeasureString(CellText, AppState.TinyFont).Width
                ' The running number is right-aligned against the frame's first edge, so it sits
                ' just outside the frame.
                g.DrawString(CellText, AppState.TinyFont, Brushes.Black, colLeft(1) - TextWidth - 0.5, textTop)
            End If

            ' 1: No
            If CuttingData.PrintRows(ii).RecordNo <> 0 And CuttingData.PrintRows(ii).RecordNo <> recordOld Then
                CellText = CuttingData.PrintRows(ii).RecordNo.ToString
                TextWidth = g.MeasureString(CellText, AppState.CaptionFont).Width
                g.DrawString(CellText, AppState.CaptionFont, Brushes.Black, colLeft(2) - TextWidth - 0.5, textTop)
            End If
            ' recordOld takes zero too, so with numbers 5, 0, 5 both fives print.
            recordOld = CuttingData.PrintRows(ii).RecordNo

            ' 2: ﾌｧｲﾙ名
            CellText = CuttingData.PrintRows(ii).FileName
            ' fileOld changes only when the name differs, so each distinct run of equal names
            ' prints once.
            If CellText <> fileOld Then
                fileOld = CellText
                ' CellText must already hold the file name, because TruncateToWidth reads it; the
                ' 1 unit is kept clear of the column line.
                Call TruncateToWidth(g, ColumnWidths(3) - 1, fitText)
                g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(2) + 0.5, textTop)
            End If

            ' 3, 4: 物件名称 / 区分名称
            Select Case PrintMode
                Case "両方印刷"
                    CellText = CuttingData.PrintRows(ii).Title
                    If CellText <> titleOld Then
                        titleOld = CellText
                        Call TruncateToWidth(g, ColumnWidths(4) - 1, fitText)
                        g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(3) + 0.5, textTop)
                    End If
                    CellText = CuttingData.PrintRows(ii).Note
                    If CellText <> noteOld Then
                        noteOld = CellText
                        Call TruncateToWidth(g, ColumnWidths(5) - 1, fitText)
                        g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(4) + 0.5, textTop)
                    End If
                Case "両方（）", "物件名のみ", "区分名のみ"
                    Select Case PrintMode
                        Case "両方（）"
                            ' Title "A" with an empty Note gives "A（）"; only when both are empty
                            ' is the cell blank.
                            If CuttingData.PrintRows(ii).Title = "" And CuttingData.PrintRows(ii).Note = "" Then
                                CellText = ""
                            Else
                                CellText = CuttingData.PrintRows(ii).Title & "（" & CuttingData.PrintRows(ii).Note & "）"
                            End If
                        Case "物件名のみ"
                            CellText = CuttingData.PrintRows(ii).Title
                        Case "区分名のみ"
                            CellText = CuttingData.PrintRows(ii).Note
                    End Select
                    ' The combined text reuses titleOld, so blanking compares whole combined
                    ' strings.
                    If CellText <> titleOld Then
                        titleOld = CellText
                        Call TruncateToWidth(g, ColumnWidths(4) + ColumnWidths(5) - 1, fitText)
                        g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(3) + 0.5, textTop)
                    End If
            End Select

            ' 5: No
            If CuttingData.PrintRows(ii).ItemNo <> 0 Then
                CellText = CuttingData.PrintRows(ii).ItemNo.ToString
                TextWidth = g.MeasureString(CellText, AppState.CaptionFont).Width
                g.DrawString(CellText, AppState.CaptionFont, Brushes.Black, colLeft(6) - TextWidth - 0.5, textTop)
            End If

            ' 6: 材質
            CellText = CuttingData.PrintRows(ii).Material
            ' Material and item name print on every row, even when they repeat.
            Call TruncateToWidth(g, ColumnWidths(7) - 1, fitText)
            g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(6) + 0.5, textTop)

            ' 7: 部材サイズ (the 小計 and 合計 rows carry their label here)
            CellText = CuttingData.PrintRows(ii).ItemName
            Call TruncateToWidth(g, ColumnWidths(8) - 1, fitText)
            g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(7) + 0.5, textTop)

            ' 8: 製品重量, 9: 歩留, 10: 材料重量, right-aligned; 0 prints blank.
            For col As Integer = 8 To 10
                Select Case col
                    Case 8
                        value = CuttingData.PrintRows(ii).Amount
                        CellText = Format(value, "#,###")
                    Case 9
                        value = CuttingData.PrintRows(ii).Rate
                        CellText = Format(value, "###.0")
                    Case 10
                        value = CuttingData.PrintRows(ii).Total
                        CellText = Format(value, "#,###")
                End Select
                ' Skipping zero keeps "###.0" from printing ".0" on rows that have no rate.
                If value <> 0 Then
                    TextWidth = g.MeasureString(CellText, AppState.CaptionFont).Width
                    g.DrawString(CellText, AppState.CaptionFont, Brushes.Black, colLeft(col + 1) - TextWidth - 0.5, textTop)
                End If
            Next

            ' 11: 備考
            Select Case PrintOption
                Case "印刷する"
                    value = CuttingData.PrintRows(ii).Ratio
                    If value <> 0 Then
                        CellText = Format(value, "#,##0.0")
                        TextWidth = g.MeasureString(CellText, AppState.CaptionFont).Width
                        g.DrawString(CellText, AppState.CaptionFont, Brushes.Black, colLeft(12) - TextWidth - 0.5, textTop)
                    End If
                Case Else
                    CellText = CuttingData.PrintRows(ii).Remark
                    Call TruncateToWidth(g, colLeft(12) - colLeft(11) - 1, fitText)
                    g.DrawString(fitText, AppState.CaptionFont, Brushes.Black, colLeft(11) + 0.5, textTop)
            End Select

        Next

        ' The watermark is drawn after every row so that it overlays the table text.
        Call DrawWatermark(g, MarginLeft + 60, MarginLeft)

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
        ' The Try starts after FileOpen, so a failed open leaves nothing to close, while any read
        ' error still reaches the FileClose below.
        Try
        lineCount = 0

        Do Until EOF(fileNo)
            rawLine = LineInput(fileNo)
            ' Quotes around the line are stripped before the comment test, so a quoted line
            ' starting with ";" is also treated as a comment.
            RegistrationModule.StripEnclosingQuotes(rawLine, lineText)
            firstChar = Mid(lineText, 1, 1)

            '   文頭が「;」の場合はコメントと判定
            If firstChar = ";" Then
                '   文頭が「;」の場合はコメントと判定
            Else
                ' A non-comment line without "=" gives an empty key and the whole line as the value.
                pos = lineText.IndexOf("=")
                key = lineText.Substring(0, Math.Max(pos, 0))
                value = lineText.Substring(pos + 1)

                ' Only non-comment lines are counted, so comments can sit anywhere. A blank line
                ' does count, because its first character is "" rather than ";".
                lineCount = lineCount + 1

                ' Lines after the 13th are read but ignored.
                Select Case lineCount
                    Case 1
                        ' VB.Val reads the leading number, so "12abc" gives 12 and non-numeric
                        ' text gives 0.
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
                        ' The seventh value is converted with Val and then stored back as text.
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

                        ' The thirteenth line is kept as raw text, not parsed as a number.
                        AppState.Path07 = value
                End Select

            End If

        Loop

        Finally
            FileClose(fileNo)
        End Try

        ' resultText is only ever assigned "" in this sub, so Text09 is cleared.
        AppState.Text09 = resultText

        Select Case AppState.Path07
            Case "最初の行を表示"
            Case "最後の行を表示"
        End Select

    End Sub


End Class
