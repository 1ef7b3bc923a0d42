' Draws the empty frame of a parts table split into left and right halves. It sizes the box from
' the page number, stores the box bounds in AppState before drawing the corner marks, then rules
' the rows and column dividers and writes the same five header labels in both halves. Columns sit
' at fixed offsets of 10, 23, 61 and 76 from each half's left edge, and each header is centred
' between its dividers. The fields _gapWidth, _indentWidth, _lineStartY and _lineEndY are reused
' as line endpoints, so afterwards they hold the last line's values.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class GroupEditorForm
    Inherits Form

#Region "重ね合わせ詳細図"
    ''' <summary>
    ''' Because g is declared Object, drawline, MeasureString and DrawString are late-bound calls
    ''' resolved at run time.
    ''' </summary>
    Private Sub DrawPartTable(ByVal g As Object)
        Dim x1 As Single '座標計算用
        Dim i As Integer
        Dim joto As Single '上図の長さ

        _linesPerColumn = 0
        ' On page 1 the table has three fewer rows and starts three row heights lower; e.g.
        ' _copies = 40 gives 37 rows starting at _contentTop + 3 * _columnWidth. Other pages use
        ' all _copies rows starting at _contentTop.
        Select Case _lastPage
            Case 1
                _linesPerColumn = _copies - 3
                _boxTop = _contentTop + _columnWidth * 3
            Case Else
                _linesPerColumn = _copies
                _boxTop = _contentTop
        End Select

        ' The box position and size, plus the value 1.5, are written to AppState before
        ' DrawCornerMarks is called; the height is the row count times _columnWidth.
        AppState.Measure10 = _boxLeft
        AppState.Measure12 = _boxWidth
        AppState.Measure11 = _boxTop
        AppState.Measure13 = _linesPerColumn * _columnWidth
        AppState.Measure14 = 1.5

        RowPrinter.DrawCornerMarks(g)


        x1 = _boxLeft + 120
        ' Only the interior row separators are drawn here: 37 rows give 36 lines, with i from 1 to
        ' 36.
        For i = 1 To _linesPerColumn - 1
            _gapWidth = _boxLeft
            _indentWidth = _boxLeft + _boxWidth
            _lineStartY = _boxTop + i * _columnWidth
            _lineEndY = _lineStartY
            g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        Next i

        ' joto is the x of the centre line that splits the box into two halves, each _boxWidth / 2
        ' wide.
        joto = _boxLeft + _boxWidth / 2
        _gapWidth = joto
        _indentWidth = _gapWidth
        _lineStartY = _boxTop
        _lineEndY = _boxTop + _linesPerColumn * _columnWidth
        g.drawline(AppState.ThinPen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)
        ' Each divider is drawn twice, once from _boxLeft and once from joto at the same offset,
        ' so both halves get identical columns.
        _gapWidth = _boxLeft + 10
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)
        _gapWidth = joto + 10
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        _gapWidth = _boxLeft + 23
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)
        _gapWidth = joto + 23
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        _gapWidth = _boxLeft + 61
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)
        _gapWidth = joto + 61
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        _gapWidth = _boxLeft + 76
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)
        _gapWidth = joto + 76
        _indentWidth = _gapWidth
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        ' A header is centred by subtracting half its measured width from its column midpoint;
        ' "No" is centred at offset 5, halfway to the divider at 10.
        _currentText = "No"
        _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
        _baseX = _boxLeft + 5
        _drawX = _baseX - _measuredWidth / 2
        _drawY = _boxTop + _lineOffset

        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

        ' Adding _boxWidth / 2 repeats the label in the right half, because joto - _boxLeft equals
        ' _boxWidth / 2.
        _drawX += _boxWidth / 2
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)


        _currentText = "略号"
        _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
        ' 10 + 6.5 is the midpoint of the column between 10 and 23.
        _baseY = _boxLeft + 10 + 6.5
        _drawX = _baseY - _measuredWidth / 2
        _drawY = _boxTop + _lineOffset

        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

        _drawX += _boxWidth / 2
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)


        _currentText = "部材サイズ"
        _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
        ' 23 + 19 = 42, the midpoint of the column between 23 and 61.
        _stepX = _boxLeft + 23 + 19
        _drawX = _stepX - _measuredWidth / 2
        _drawY = _boxTop + _lineOffset
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

        _drawX += _boxWidth / 2
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)


        _currentText = "単重"
        _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
        ' 61 + 7.5 = 68.5, the midpoint of the column between 61 and 76.
        _stepY = _boxLeft + 61 + 7.5
        _drawX = _stepY - _measuredWidth / 2
        _drawY = _boxTop + _lineOffset
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

        _drawX += _boxWidth / 2
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)


        _currentText = "備考"
        _measuredWidth = g.MeasureString(_currentText, AppState.SmallBodyFont).Width
        ' This is the midpoint of the last column, from 76 to the half's right edge; e.g.
        ' _boxWidth = 400 gives 76 + 62 = 138.
        _scaleFactor = _boxLeft + 76 + (_boxWidth / 2 - 76) / 2
        _drawX = _scaleFactor - _measuredWidth / 2
        _drawY = _boxTop + _lineOffset

        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)

        _drawX += _boxWidth / 2
        g.DrawString(_currentText, AppState.SmallBodyFont, Brushes.Black, _drawX, _drawY)


        ' The side marks are drawn last, after the frame and headers.
        RowPrinter.DrawPrintSideMarks(g, _keyword)
    End Sub
#End Region
End Class
