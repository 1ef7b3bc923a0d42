' Computes column positions for a printed report page and draws small labels onto a Graphics
' object, with all methods sharing results through private fields rather than return values.
' LayoutGrid and LayoutColumns each build X positions by adding widths left to right, so each
' field depends on the one set just before it. Both write to the same fields, so whichever ran
' last decides the values later readers see. DrawRightAlignedText and DrawPageLabel measure their
' text first so the right end lands at a fixed edge.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    Dim _leftMargin As Single
    Dim _bottomMargin As Single
    Dim _centerX As Single
    Dim _firstColumnX As Single
    Dim _cellX As Single
    Dim _cellY As Single
    Dim _fifthColumnEdge As Single
    Dim _fifthColumnX As Single
    Dim _boxX As Single
    Dim _boxY As Single
    Dim _boxWidth As Single
    Dim _boxHeight As Single
    Dim _fontSize As Single
    Dim _eleventhColumnX As Single
    Dim _currentX As Single
    Dim _currentText As String
    Dim _labelOffset As Single
    Dim _measuredWidth As Single
    Dim _pitch As Single
    Dim _rowGap As Single
    Dim _cellWidth As Single
    Dim _gridWidth As Single
    Dim _columnWidth As Single
    Dim _firstGap As Single
    Dim _offsetTop As Single
    Dim _offsetBottom As Single
    Dim _fourthWidth As Single
    Dim _fifthWidth As Single
    Dim _sixthWidth As Single
    Dim _seventhWidth As Single
    Dim _baseline As Single
    Dim _gridLines() As Single
    Dim _headerText As String
    Dim _labelText As String

    ''' <summary>
    ''' Draws _headerText at the left and _labelText right-aligned. The label's measured width is
    ''' subtracted so its right end stops 15 units plus _labelOffset short of _bottomMargin.
    ''' </summary>
    Private Sub DrawRightAlignedText(ByVal graphics As Object, ByVal y As Object)

        _currentText = _headerText
        _currentX = _leftMargin + _labelOffset
        graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, y)
        _currentText = _labelText
        _measuredWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
        _currentX = _bottomMargin - 15 - _measuredWidth - _labelOffset
        graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, y)

    End Sub


    ''' <summary>
    ''' Right-aligns "P-" plus the index so it ends _labelOffset short of _bottomMargin, 15 units
    ''' further right than the label in DrawRightAlignedText.
    ''' </summary>
    Private Sub DrawPageLabel(ByVal graphics As Object, ByVal y As Object)

        _currentText = "P-" & AppState.InitialIndex.ToString
        _measuredWidth = graphics.MeasureString(_currentText, AppState.SmallBodyFont).Width
        _currentX = _bottomMargin - _measuredWidth - _labelOffset
        graphics.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _currentX, y)

    End Sub

    ''' <summary>
    ''' Turns CurrentValue into FormattedValue, so that for example 12 becomes "12.0" and is then
    ''' padded to "   12.0". Text that already contains a dot is kept as it is, and PadLeft never
    ''' shortens text longer than 7 characters.
    ''' </summary>
    Private Sub FormatPageNumber()

        Dim valueText As String = CurrentValue.ToString
        Dim dotIndex As Integer = valueText.IndexOf(".")

        '末尾に.0を追加
        If dotIndex = -1 Then
            valueText &= ".0"
        End If

        FormattedValue = valueText.PadLeft(7, " "c)
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub LayoutGrid(ByVal graphics As Object)

        _baseline = 23
        RowsPerPage = 9
        _pitch = FooterMargin
        _rowGap = 8.5
        _cellWidth = 20
        ' With these constants this is 23 × 9 = 207.
        _gridWidth = _baseline * RowsPerPage
        ' Whatever remains of Measure03 after the fixed widths goes to this column.
        _columnWidth = AppState.Measure03 - _rowGap - _cellWidth - _gridWidth
        _centerX = _leftMargin + AppState.Measure03 / 2
        AppState.CurrentProjectName = AppState.CurrentProjectName
        _firstColumnX = FooterMargin + _rowGap
        _cellX = _firstColumnX + _cellWidth
        _cellY = _cellX + _gridWidth
        _fifthColumnEdge = _cellY + _columnWidth
        ' ReDim with RowsPerPage gives indices 0 through 9, which is 10 boundaries for 9 rows.
        ReDim _gridLines(RowsPerPage)
        _gridLines(0) = _cellX

        Dim i As Integer
        For i = 1 To RowsPerPage
            ' Each boundary is one _baseline further on, so i = 3 gives _cellX + 69.
            _gridLines(i) = _cellX + _baseline * i
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    Private Sub LayoutColumns(ByVal graphics As Object)

        _pitch = FooterMargin
        _rowGap = 8.5
        _cellWidth = 17
        _gridWidth = 10
        _firstGap = 5
        _offsetTop = 5
        _offsetBottom = 17
        _fourthWidth = 10
        _fifthWidth = 17
        _sixthWidth = 10
        _seventhWidth = 13
        ' The fixed widths add up to 112.5, so this column gets Measure03 − 112.5.
        _columnWidth = AppState.Measure03 - _rowGap - _cellWidth - _gridWidth - _firstGap - _offsetTop - _offsetBottom - _fourthWidth - _fifthWidth - _sixthWidth - _seventhWidth
        _centerX = _leftMargin + AppState.Measure03 / 2
        AppState.CurrentProjectName = AppState.CurrentProjectName
        _firstColumnX = _leftMargin + _rowGap
        _cellX = _firstColumnX + _cellWidth
        _cellY = _cellX + _gridWidth
        _fifthColumnEdge = _cellY + _columnWidth
        ' Each edge from here adds the next fixed width in turn. The chain therefore ends with
        ' _eleventhColumnX at _leftMargin + Measure03.
        _fifthColumnX = _fifthColumnEdge + _firstGap
        _boxX = _fifthColumnX + _offsetTop
        _boxY = _boxX + _offsetBottom
        _boxWidth = _boxY + _fourthWidth
        _boxHeight = _boxWidth + _fifthWidth
        _fontSize = _boxHeight + _sixthWidth
        _eleventhColumnX = _fontSize + _seventhWidth
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


End Class
