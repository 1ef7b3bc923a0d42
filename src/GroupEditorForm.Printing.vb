' Prints the registered-parts sheet for the form's group through a PrintDocument, either straight
' to the printer or into the preview form, depending on AppState.PreviewLabel. ExecutePrint picks
' an A4 paper size and names the job. When printing starts, OnBeginPrint computes the frame
' geometry through CalculateLayout and resets the page and row counters. Each OnPrintPage call
' then draws the header on page one only, followed by DrawPartTable and DrawPrintPage, and keeps
' requesting pages while _printStatus2 is "印刷継続". The layout values are shared form fields:
' CalculateLayout writes them and the drawing methods read them.
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    Public Sub ExecutePrint()
        PrintDialog.Document = Document
        PrintDialog.AllowPrintToFile = False
        Document.OriginAtMargins = False
        'プリンタの用紙設定

        Dim ps As System.Drawing.Printing.PrinterSettings = Document.PrinterSettings
        ' If the printer reports several A4 entries, the last one in the list is the one kept.
        For Each paper As System.Drawing.Printing.PaperSize In ps.PaperSizes
            If paper.Kind = System.Drawing.Printing.PaperKind.A4 Then
                Document.DefaultPageSettings.PaperSize = paper
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        Next

        Document.DocumentName = "よろずや2019 " & AppState.CustomerName & " ｻﾌﾞﾏｽﾀｰ"

        ' Any PreviewLabel other than these two cases leaves the method without printing or
        ' previewing.
        Select Case AppState.PreviewLabel
            Case "印刷"
                ' Print raises BeginPrint and then PrintPage, so the layout and counters come from
                ' the handlers below, not from anything set here.
                Document.Print()
                '印刷完了時の処理
                Select Case AppState.Text36
                    Case "そのままの画面"
                    Case "直ちに戻る"
                End Select
                Exit Sub

            Case "ﾌﾟﾚﾋﾞｭｰ"
                AppState.Text45 = "Form16"
                ' The preview control renders by raising the same BeginPrint and PrintPage events,
                ' so the layout is recomputed and the counters restart for each render.
                My.Forms.PrintPreviewForm.PreviewControl.Document = Document
                My.Forms.PrintPreviewForm.Show()
                Me.Hide()
                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select
    End Sub

    ''' <summary>
    ''' Places the report frame at its nominal origin, then moves it left or up by any amount it
    ''' would overrun the printable area.
    ''' </summary>
    Private Sub CalculateLayout()

        ' 印刷ページの設定と初期値をセット

        Dim measure06 As Single
        Dim measure01 As Single       '用紙の左端から印刷領域の内側までの間隔（横）
        Dim measure05 As Single       '用紙の上端から印刷領域の内側までの間隔（上）
        Dim measure02 As Single
        Dim frameMarginX As Double
        Dim frameMarginY As Double

        measure01 = AppState.Measure01
        measure05 = AppState.Measure05
        measure02 = AppState.Measure02
        measure06 = AppState.Measure06

        Dim leftMargin As Single
        Dim topMargin As Single
        Dim pageWidth As Single
        Dim pageHeight As Single

        leftMargin = PrintSetup.LeftMargin
        topMargin = PrintSetup.TopMargin
        pageWidth = PrintSetup.PageWidth
        pageHeight = PrintSetup.PageHeight

        ' 印刷領域の設定

        _startX = 25
        _rightMargin = 22
        _bottomMargin = 0
        _headerHeight = 0

        _columnWidth = 5.7 '１行の高さ
        _copies = 47  '最大行数
        _rightMargin = _rightMargin

        '帳票枠のサイズ
        _frameWidth = 180 '帳票枠幅
        frameMarginX = 1.5
        frameMarginY = 1.5
        Dim frameRight As Single
        Dim frameBottom As Single
        Dim printableRight As Single
        Dim printableBottom As Single
        Dim frameHeight As Single

        ' Example: 25 + 180 + 1.5 = 206.5; if Measure01 + LeftMargin is 200, the frame overruns by
        ' 6.5 and _contentLeft becomes 18.5.
        frameRight = _startX + _frameWidth + frameMarginX
        printableRight = AppState.Measure01 + PrintSetup.LeftMargin
        If frameRight > printableRight Then
            _contentLeft = _startX - (frameRight - printableRight)
        Else
            _contentLeft = _startX
        End If

        _columnIndex = 1

        ' Row count times row height, rounded to one decimal: 47 * 5.7 = 267.9, so frameBottom =
        ' 22 + 267.9 + 1.5 = 291.4.
        frameHeight = Int(_copies * _columnWidth * 10 + 0.5) / 10
        frameBottom = _rightMargin + frameHeight + frameMarginY

        ' 最大行数を印刷出来ない場合　帳票枠縦長さを短くする
        printableBottom = AppState.Measure02 + PrintSetup.TopMargin
        If frameBottom > printableBottom Then
            ' Example: with a printable bottom of 285, the overrun is 6.4, so the top moves from
            ' 22 to 15.6. The frame height itself is unchanged.
            _contentTop = Int((_rightMargin - (frameBottom - printableBottom)) * 10 + 0.5) / 10
        Else
            _contentTop = _rightMargin
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Runs once per print job or preview render, so every run starts again from page 1 with the
    ''' current part count.
    ''' </summary>
    Private Sub OnBeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Document.BeginPrint
        ' 印刷処理開始時に行う処理
        CalculateLayout()

        _lastPage = 0       'ページ数カウント
        _endColumn = CuttingData.PartCount
        _endRow = 0          '同一基礎画面印刷　行数
        _itemCounter = 0             '同一基礎画面印刷　計算書行数

    End Sub

    Private Sub OnPrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Document.PrintPage
        ' Incremented before drawing, so the first call sees 1 and draws the header.
        _lastPage = _lastPage + 1       'ページ数　1加算

        ' g is late-bound, so the Graphics-style calls below are resolved at run time on whatever
        ' Wrap returns.
        Dim g As Object = MillimeterGraphics.Wrap(e.Graphics)
        ' 用紙に応じて印刷開始位置を調整
        g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        g.PageUnit = GraphicsUnit.Millimeter
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' 印刷データの設定

        If _lastPage = 1 Then
            DrawHeader(g)
        End If

        DrawPartTable(g)
        DrawPrintPage(g)

        ' 印刷の継続処理

        Select Case _printStatus2
            Case "印刷終了"
                e.HasMorePages = False
            Case "印刷継続"
                e.HasMorePages = True
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Draws the two-row heading box: title, group name, calculation method, sort mode, file time,
    ''' print time and a rotated side label.
    ''' </summary>
    Private Sub DrawHeader(ByVal g As Object)

        'グループ行

        _boxLeft = _contentLeft             'Ｘ始点
        _boxWidth = _frameWidth             '帳票枠幅
        _boxTop = _contentTop               'Ｙ始点
        _headerOffset = 0

        AppState.CurrentProjectName = AppState.CurrentProjectName

        Dim printTime As DateTime
        Dim fileInfo As System.IO.FileInfo
        Dim lineCount As Short

        lineCount = 2

        ' DrawCornerMarks reads the box geometry from these AppState fields, so they must be set
        ' before the call; the height is 2 * 5.7 = 11.4.
        AppState.Measure10 = _boxLeft
        AppState.Measure12 = _boxWidth
        AppState.Measure11 = _boxTop
        AppState.Measure13 = lineCount * _columnWidth
        AppState.Measure14 = 1.5

        RowPrinter.DrawCornerMarks(g)

        ' 基本四角
        Dim rightX As Single = _boxLeft + 120
        _gapWidth = _boxLeft
        _lineStartY = _boxTop + _columnWidth
        _indentWidth = rightX
        _lineEndY = _lineStartY

        ' Horizontal rule one row down, running from the left edge to left + 120; it splits the
        ' left part into two rows.
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        _gapWidth = rightX
        _lineStartY = _boxTop
        _indentWidth = rightX
        _lineEndY = _boxTop + _columnWidth * 2

        ' Vertical divider at left + 120, spanning both rows; the group name is drawn to its
        ' right.
        g.drawline(AppState.HairlinePen, _gapWidth, _lineStartY, _indentWidth, _lineEndY)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' 登録部材明細書
        _indent = 0.5
        _lineOffset = 1
        _drawY = _boxTop - 8

        _currentText = "登録部材明細書"

        _measuredWidth = g.MeasureString(_currentText, AppState.SubtitleFont).Width

        ' Example: a box from 25 with width 180 has its centre at 115, so text 40 wide starts at
        ' 95. The title sits 8 above the box.
        _drawX = _boxLeft + _boxWidth / 2 - _measuredWidth / 2    '中央座標
        g.DrawString(_currentText, AppState.SubtitleFont, Brushes.Black, _drawX, _drawY)

        'グループ名称
        _drawX = rightX + 1.0
        _drawY = _boxTop + 3.0

        _currentText = "グループ名称：" & _selectedCode
        g.DrawString(_currentText, AppState.LargeFont, Brushes.Black, _drawX, _drawY)

        '計算方法
        _currentText = "計算方法：" & CuttingData.CalcMethod
        _drawX = _boxLeft + _indent
        _drawY = _boxTop + _lineOffset

        g.DrawString(_currentText, AppState.BodyFont, Brushes.Black, _drawX, _drawY)

        '並替行

        Dim sortText As String

        sortText = ""
        ' A _sortMode not listed here leaves the sort text empty.
        Select Case _sortMode
            Case "AutSort"
                sortText = "『自動並替え』を行う"
            Case "SortNon"
                sortText = "**** 『自動並替え』を行わない ****"
        End Select

        _currentText = "並替方法：" & sortText

        _drawX = _boxLeft + _indent
        _drawY = _boxTop + _columnWidth + _lineOffset

        g.DrawString(_currentText, AppState.BodyFont, Brushes.Black, _drawX, _drawY)

        '作成日時
        fileInfo = New System.IO.FileInfo(CuttingData.GroupFilePath)
        _lastWriteText = fileInfo.LastWriteTime.ToString
        _currentText = "作成日時：" & _lastWriteText
        _drawX = _boxLeft + _indent
        _drawY = _boxTop + _columnWidth * 2 + _lineOffset

        g.DrawString(_currentText, AppState.BodyFont, Brushes.Black, _drawX, _drawY)

        ' 印刷日時の表示
        printTime = DateTime.Now

        _currentText = "印刷日時：" & printTime.ToString()
        _measuredWidth = g.MeasureString(_currentText, AppState.BodyFont).Width
        ' Right-aligned, so the print time ends exactly at the box's right edge.
        _drawX = _boxLeft + _boxWidth - _measuredWidth
        _drawY = _boxTop + _columnWidth * 2 + _lineOffset
        g.DrawString(_currentText, AppState.BodyFont, Brushes.Black, _drawX, _drawY)

        '--- ラベル ----------------------
        '270度回転 ラベル表示

        _gapWidth = _boxLeft - 3
        _lineStartY = _boxTop + _columnWidth * 2 + 0.3
        g.TranslateTransform(_gapWidth, _lineStartY)

        ' Scale and rotate are both prepended, so the label text is rotated to run upward and then
        ' stretched by 2 along the page's horizontal axis.
        g.ScaleTransform(2.0, 1.0)

        g.RotateTransform(270)
        g.DrawString(" よろずや 2019", AppState.MicroFont, Brushes.Black, 0, 0)

        ' ResetTransform also removes the paper-edge offset, so the next line reapplies it for the
        ' drawing that follows.
        g.ResetTransform()
        g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)

    End Sub

End Class
