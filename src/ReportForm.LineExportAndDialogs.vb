' Partial form code that exports the report's cutting lines to a comma-separated backup file,
' reorders detail rows, and handles the print, page-setup and notice buttons. ExportReportLines
' matches each model in CuttingData against its pattern lines, writes one line per match, and
' calls WrapLineToWidth when a label is too wide for its column. WrapLineToWidth fills the shared
' _choiceNames and _choiceCount fields, which the caller must reset before each call and then
' turns into extra output lines. Every line written is counted in Cursor, and the file is then
' read back into CachedRows using that count.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    Private _endOffset As Single
    Private _choiceNames() As String
    Private _choiceCount As Int16

    ''' <summary>
    ''' Runs on every list selection change, and asks PrintSetup to choose a printer only while
    ''' AppState.Text15 holds the completed status text.
    ''' </summary>
    Private Sub OnStatusChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemListBox.SelectedIndexChanged
        '選択した時の変更
        If AppState.Text15 = "完了" Then
            PrintSetup.SelectPrinter()
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Writes one CSV line per model row, or one per matching pattern line plus one per extra
    ''' wrapped label piece, then reloads the finished file into CachedRows. Numeric fields go
    ''' through FormatPageNumber by setting CurrentValue and reading FormattedValue, so each
    ''' formatted field is copied out before the next call overwrites it.
    ''' </summary>
    Private Sub ExportReportLines(ByVal surface As Object)
        Dim matchCount, fileNumber As Int16
        Dim occupancyRate As Single
        Dim lineText As String
        Dim transferValue, lastOpening As Single
        '常に中間停止を行わないで計画する
        _rowCount = 5
        Dim totalHeight As Single = TopMargin + _rowCount * LineHeight + BottomMargin2
        Dim spareText As String = ""
        lastOpening = 0
        lineText = ""
        Cursor = 0
        fileNumber = FreeFile()
        Dim labelText As String
        Dim filePath As String = AppState.BackupFolder & "\HK19500209.IO1"
        Dim outputLine As String
        Dim patternValue, gripDistance As Single
        Dim chamferValue As Int16
        Dim chamferText As String
        Dim opening, gripLength As Single
        Dim pitchCount, stageCount As Int32
        Dim modelValue As Single
        Dim readText As String
        Dim insertY, insertX As Int16
        If My.Computer.FileSystem.FileExists(filePath) Then
            My.Computer.FileSystem.DeleteFile(filePath)
        End If
        ' Output mode rewrites the file from empty, so the file holds only this run's lines.
        FileOpen(fileNumber, filePath, OpenMode.Output)
        Dim prefixText, suffixText As String
        Try
        ' Cursor rises by one for each line printed, so it ends equal to the file's line count,
        ' which the read-back loop depends on.
        For rowIndex As Integer = 1 To AppState.Count05
            Cursor = Cursor + 1
            outputLine = ""
            modelValue = CuttingData.fhu(rowIndex).fri 'モデル
            stageCount = CuttingData.fhu(rowIndex).frj '爪の段数
            _currentText = rowIndex.ToString
            outputLine = _currentText
            CurrentValue = modelValue
            Call FormatPageNumber()
            _currentText = FormattedValue
            outputLine = outputLine & "," & _currentText
            _currentText = stageCount.ToString
            outputLine = outputLine & "," & _currentText
            matchCount = 0
            For lineIndex As Integer = 1 To CuttingData.fhf
                patternValue = CuttingData.fhh(lineIndex).fqz
                If modelValue = patternValue Then '同じパターンがある
                    ' The piece list is cleared for each match and holds pieces at indices 1 to
                    ' 50, with index 0 unused.
                    ReDim _choiceNames(50)
                    _choiceCount = 0
                    matchCount = matchCount + 1
                    ' After the first match, the row number, model and stage columns are left
                    ' blank so the line reads as a continuation of the same model.
                    If matchCount <> 1 Then
                        Cursor = Cursor + 1
                        outputLine = " , , "
                    End If
                    insertX = CuttingData.fhh(lineIndex).fra '挿入点X
                    insertY = CuttingData.fhh(lineIndex).frb '挿入点Y
                    BuildLineList(insertX, insertY, lineText)
                    chamferText = CuttingData.fhh(lineIndex).fqw.ToString 'バッチ面取R
                    labelText = lineText & "x" & chamferText
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    _currentText = labelText
                    _measuredWidth = surface.MeasureString(_currentText, AppState.SmallBodyFont).Width
                    ' The space a label may use is the column width less 5 and less the number
                    ' typed in WeightTextBox; for example, 120 less 5 less 10 gives 105.
                    _endOffset = _columnWidth - 5 - Val(WeightTextBox.Text)
                    If _measuredWidth > _endOffset Then
                        WrapLineToWidth(surface, labelText)
                    End If
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    ' An unwrapped label is written whole, and a wrapped label puts only its first
                    ' piece on this line.
                    Select Case _choiceCount
                        Case 0
                            _currentText = labelText
                        Case Is >= 1
                            _currentText = _choiceNames(1)
                    End Select

                    outputLine = outputLine & "," & _currentText
                    '型の名前
                    _currentText = Trim(CStr(CuttingData.fhh(lineIndex).fre))
                    outputLine = outputLine & "," & _currentText
                    _currentText = Trim(CuttingData.fhh(lineIndex).frf)
                    outputLine = outputLine & "," & _currentText
                    '開き
                    opening = CuttingData.fhh(lineIndex).fqv
                    CurrentValue = opening
                    Call FormatPageNumber()
                    _currentText = FormattedValue
                    outputLine = outputLine & "," & _currentText
                    lastOpening = opening
                    chamferValue = CuttingData.fhh(lineIndex).fqw
                    _currentText = CStr(chamferValue)
                    outputLine = outputLine & "," & _currentText
                    '掴み部移送距離
                    gripDistance = CuttingData.fhh(lineIndex).fqv - CuttingData.fhh(lineIndex).fqx
                    ' Rounds to one decimal place: an opening of 120.0 less a grip of 35.27 gives
                    ' 84.73, and Int(847.3 + 0.5) / 10 gives 84.7.
                    gripDistance = Int(gripDistance * 10 + 0.5) / 10
                    CurrentValue = gripDistance
                    Call FormatPageNumber()
                    _currentText = FormattedValue
                    outputLine = outputLine & "," & _currentText
                    pitchCount = CuttingData.fhh(lineIndex).fqy
                    ' The pitch count times HeaderX, rounded to one decimal in the same way.
                    transferValue = Int(pitchCount * HeaderX * 10 + 0.5) / 10
                    CurrentValue = CSng(transferValue)
                    Call FormatPageNumber()
                    _currentText = FormattedValue
                    outputLine = outputLine & "," & _currentText
                    '掴み部占有率
                    gripLength = CuttingData.fhh(lineIndex).fqx
                    ' The grip length as a percentage of the opening, to one decimal: 35.27 / 120
                    ' * 100 = 29.39..., and Int(293.9... + 0.5) / 10 gives 29.4.
                    occupancyRate = Int(gripLength / opening * 100 * 10 + 0.5) / 10
                    CurrentValue = CSng(occupancyRate)
                    Call FormatPageNumber()
                    _currentText = FormattedValue
                    outputLine = outputLine & "," & _currentText
                    PrintLine(fileNumber, outputLine)
                    Select Case _choiceCount
                        Case 0
                            'スルー
                        Case Is >= 1
                            ' Each remaining label piece gets its own line with the other columns
                            ' blank, so the file keeps the same number of fields on every line.
                            For extraIndex As Integer = 2 To _choiceCount
                                Cursor = Cursor + 1
                                prefixText = " , , ,"
                                suffixText = ", , , , , , , "
                                outputLine = prefixText & _choiceNames(extraIndex) & suffixText
                                PrintLine(fileNumber, outputLine)
                            Next
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                    End Select
                End If
            Next
            ' A model with no matching pattern line still gets one line, marked with the completed
            ' text and blank fields.
            If matchCount = 0 Then
                '該当パターンが無かった時の処理
                _currentText = "完了, , , , , , , "
                outputLine = outputLine & "," & _currentText
                lastOpening = 0
                PrintLine(fileNumber, outputLine)
            End If
        Next
        Finally
            FileClose(fileNumber)
        End Try
        Cursor = Cursor
        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' The file is read back with exactly Cursor lines into CachedRows(1 To Cursor), leaving
        ' index 0 unused.
        ReDim CachedRows(Cursor)
        fileNumber = FreeFile()
        FileOpen(fileNumber, filePath, OpenMode.Input)
        For readIndex As Integer = 1 To Cursor
            readText = LineInput(fileNumber)                          ' Read line.
            CachedRows(readIndex) = readText
        Next
        FileClose(fileNumber)
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Splits a label only at "+" characters. The inner loop shortens the prefix one character at a
    ''' time until it ends in "+" and fits within _endOffset. The piece before the "+" is stored in
    ''' _choiceNames, and the remainder keeps the "+" at its start. For example, if "AB+CD+" fits
    ''' but "AB+CD+EF" does not, the pieces are "AB+CD" and "+EF". Without a fitting "+", the rest
    ''' is kept whole as the last piece.
    ''' </summary>
    Private Sub WrapLineToWidth(ByVal surface As Object, ByVal source As Object)
        Dim cutLength, fullLength As Int16
        Dim lastChar, piece As String
        '長さをチェックする
        Dim original As String = CStr(source)
        Dim head As String = ""
        Dim rest As String = CStr(source)
        _currentText = CStr(source)
        _measuredWidth = surface.MeasureString(_currentText, AppState.SmallBodyFont).Width
        Dim tailStart As Int16
        fullLength = Len(source) 'キーワード長
        cutLength = fullLength
        ' The count starts at zero here, so pieces are always written from index 1 of the array
        ' the caller allocated.
        _choiceCount = 0
        Do
            Do
                ' With no usable "+" left, the remainder is kept whole as the last piece.
                If cutLength < 2 Then
                    _choiceCount = _choiceCount + 1
                    _choiceNames(_choiceCount) = rest
                    Exit Sub
                End If
                ' source is typed as Object, so Substring is resolved at run time on the string it
                ' holds.
                piece = CStr(source.Substring(0, cutLength))
                _measuredWidth = surface.MeasureString(piece, AppState.SmallBodyFont).Width
                lastChar = piece.Substring(cutLength - 1, 1)
                If lastChar = "+" Then
                    If _measuredWidth <= _endOffset Then
                        head = CStr(source.Substring(0, cutLength - 1))
                        _choiceCount = _choiceCount + 1
                        _choiceNames(_choiceCount) = head
                        tailStart = piece.Length
                        ' Starting one character before the end of the piece keeps the "+" at the
                        ' front of the remainder.
                        rest = CStr(source.Substring(tailStart - 1))
                        Exit Do
                    End If
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If
                cutLength = cutLength - 1
                ' DoEvents keeps the form responsive while each shorter prefix is measured.
                Application.DoEvents()
            Loop
            ' If the remainder fits, it becomes the last piece. If not, the outer loop scans the
            ' remainder again from its full length.
            _measuredWidth = surface.MeasureString(rest, AppState.SmallBodyFont).Width
            If _measuredWidth <= _endOffset Then
                _choiceCount = _choiceCount + 1
                _choiceNames(_choiceCount) = rest
                Exit Do
            End If
            ' Because the new source begins with "+", the length-below-2 check stops a split that
            ' would leave an empty head.
            source = rest
            rest = CStr(source)
            fullLength = Len(source)
            cutLength = fullLength
            Application.DoEvents()
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Loop
        source = original
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Shell-style sort of CuttingData.fie(1 To DetailCount) by frm, using fii(1) as the swap slot.
    ''' Swapping whenever the earlier frm is smaller moves larger values forward, so the list ends
    ''' ordered from largest to smallest frm.
    ''' </summary>
    Private Sub SortByValueAscending()
        ReDim CuttingData.fii(1)
        Dim n, m, i, k As Single
        i = 1
        n = DetailCount
        Dim gap, total As Single
        total = n
        ' Integer division sets the gaps; for DetailCount 7 they are 3 and then 1, and a count of
        ' 0 or 1 skips sorting.
        gap = total \ 2
        Do While gap > 0
            k = total - gap
            Do
                m = 0
                For i = 1 To k
                    If CuttingData.fie(i).frm < CuttingData.fie(i + gap).frm Then
                        CuttingData.fii(1) = CuttingData.fie(i)
                        CuttingData.fie(i) = CuttingData.fie(i + gap)
                        CuttingData.fie(i + gap) = CuttingData.fii(1)
                        m = i
                    End If
                Next
                ' The next pass stops at the last swap position less the gap, because the items
                ' beyond it are already in order for this gap; a pass with no swaps ends the gap.
                k = m - gap
            Loop Until m = 0
            gap = gap \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Same shell sort, but it swaps when the earlier frm is greater or equal, which leaves fie
    ''' ordered from smallest to largest frm.
    ''' </summary>
    Private Sub SortByValueDescending()
        ReDim CuttingData.fii(1)
        Dim n, m, i, k As Single
        i = 1
        n = DetailCount
        Dim gap, total As Single
        total = n
        gap = total \ 2
        Do While gap > 0
            k = total - gap
            Do
                m = 0
                For i = 1 To k
                    ' Equal values are swapped too, but each pass ends sooner because its limit
                    ' shrinks below the last swap, so the loop still stops.
                    If CuttingData.fie(i).frm >= CuttingData.fie(i + gap).frm Then
                        CuttingData.fii(1) = CuttingData.fie(i)
                        CuttingData.fie(i) = CuttingData.fie(i + gap)
                        CuttingData.fie(i + gap) = CuttingData.fii(1)
                        m = i
                    End If
                Next
                k = m - gap
            Loop Until m = 0
            gap = gap \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Shows page setup with paper, orientation and printer choices turned off and margins entered
    ''' in metric units.
    ''' </summary>
    Private Sub ShowPageSetup(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegisterButton.Click
        PageLayoutDialog.AllowPaper = False
        PageLayoutDialog.AllowOrientation = False
        PageLayoutDialog.AllowPrinter = False
        PageLayoutDialog.EnableMetric = True
        PageLayoutDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lets the user pick a page range, and prints only when the dialog returns OK.
    ''' </summary>
    Private Sub PrintWithDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        'プリントボタン
        PrintSetupDialog.AllowSomePages = True

        Select Case PrintSetupDialog.ShowDialog
            Case DialogResult.OK
                ' Wrapping the standard controller shows a progress window while ReportDocument
                ' prints.
                ReportDocument.PrintController = New PrintControllerWithStatusDialog(New System.Drawing.Printing.StandardPrintController())
                ReportDocument.Print()
        End Select
    End Sub

    ''' <summary>
    ''' Sets the first note to the material plan title and shows it in ValueTextBox.
    ''' </summary>
    Private Sub SetMaterialPlanTitle(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        FirstNote = "材料計画書"
        ValueTextBox.Text = FirstNote
    End Sub

    ''' <summary>
    ''' Only shows a notice that the intermediate-stop option has no choices, kept for compatibility
    ''' and always set to not stop; it changes no settings.
    ''' </summary>
    Private Sub ShowCompatibilityNotice(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaterialGroupBox.Click
        Dim message As String
        message = ""
        message = message & "       この機能に選択肢はありません。         " & vbNewLine & vbNewLine
        message = message & "過去との互換性のために、表現のみ残しています。" & vbNewLine & vbNewLine
        message = message & "   常に中間停止は 『 停止しない 』 です。" & vbNewLine & vbNewLine
        MsgBox(message, MsgBoxStyle.OkOnly, "1352_中間停止はしない")
    End Sub

End Class
