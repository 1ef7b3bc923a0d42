' Draws the estimate and order request sheet onto the late-bound object g: a two-row header box, a
' main table of items marked 手配, a selection table of items marked 選択 with a grand total, and the
' customer, due date, delivery, company and title text above the frames. DrawSheet does it all in
' one pass, reading rows from CuttingData and free text from the form's text boxes. Every block is
' placed from the same left, top and width figures plus LineHeight and RowCount. Option Strict is
' off because every drawing call on g is resolved at run time.
Option Strict Off
Option Explicit On

Imports System.Globalization

Partial Public Class OrderSheetForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared scratch coordinates: 11 to 13 hold the frame's left, width and top, 15 to 18 the main
    ''' and selection block boxes, 19 to 22 line endpoints, 23 the header's divider x and 24 the
    ''' last measured text width; as fields they keep their values after DrawSheet returns.
    ''' </summary>
    Private _measure11, _measure12, _measure13, _measure14, _measure15, _measure16, _measure17, _measure18, _measure19, _measure20, _measure21, _measure22, _measure23, _measure24 As Single
    ''' <summary>
    ''' Scratch text reused for every string drawn or measured.
    ''' </summary>
    Private _stringValue2 As String

    ''' <summary>
    ''' Draws in a fixed order: header box, selection table (placed at the bottom), main table, then
    ''' text that sits above the frame top (negative offsets from _measure13) and a rotated caption
    ''' at the left edge.
    ''' </summary>
    Private Sub DrawSheet(ByVal g As Object)
        Dim ckighs As Short
        Dim ofx, ofy As Single
        Dim bukken, kubun As String
        Dim ymd_format As String
        Dim ymd_split() As String
        Dim ymd_time As String
        Dim timeX As Single
        Dim selRows, mainRows As Short
        Dim i, j As Integer
        Dim k0, k3, k9 As Single
        Dim tcs, tcs2 As Integer
        Dim n1, n2, m As Integer
        Dim selNo, tehaiNo As Short
        Dim size0, zaishitsu, sentaku, moji As String
        Dim suryo, juryo, suryoTotal, juryoTotal As Integer
        Dim fmtIn, fmtOut, fmtIn2, fmtOut2 As String
        Dim kk0, kk3, kk9 As Single
        Dim size2, zaishitsu2, tehai, moji2 As String
        Dim nagasa, kgw As Single
        Dim kijun, yoyu, honsu, juryo2 As Integer
        Dim prevSize, prevMat As String
        Dim prevSizeW, prevMatW, dittoW, dittoOfs, honsuX, strikeY As Single
        Dim styleW, styleX As Single
        Dim jpCal As JapaneseCalendar
        Dim jpCulture As CultureInfo
        Dim nowDate As Date
        Dim customer, person As String
        Dim lineY As Single
        Dim nameW, nameEnd, nameW2, nameEnd2 As Single
        Dim dateW As Single
        Dim compCenter As Single

        ' Every later position is an offset from these three: left edge, frame width and frame
        ' top.
        _measure11 = AdjustedWidth '物件情報の左上座標
        _measure12 = ContentWidth '物件情報のサイズ
        _measure13 = AdjustedHeight
        _measure14 = 0
        ckighs = 2 '項目行の高さ
        ' Measure10 to Measure14 are loaded with this block's left, top, width, height and 1.5
        ' just before each DrawCornerMarks call, which itself receives only g; the same pattern
        ' repeats for the other two blocks.
        Measure10 = _measure11
        Measure12 = _measure12
        Measure11 = _measure13
        Measure13 = ckighs * LineHeight
        Measure14 = 1.5

        RowPrinter.DrawCornerMarks(g)

        _measure19 = _measure11
        _measure20 = _measure13 + LineHeight
        _measure21 = _measure11 + _measure12
        _measure22 = _measure20
        g.drawline(HairlinePen, _measure19, _measure20, _measure21, _measure22)
        ' Divider 110 units in from the left splits the header into a left cell (name and
        ' category) and a right cell (file name and creation time), each two rows tall.
        _measure23 = _measure11 + 110
        _measure19 = _measure23
        _measure20 = _measure13
        _measure21 = _measure23
        _measure22 = _measure13 + (LineHeight * 2)
        g.drawline(HairlinePen, _measure19, _measure20, _measure21, _measure22)

        ofx = 0.5
        ofy = 1
        bukken = ""
        kubun = ""
        ' Only these two option strings are recognised; any other value leaves both names blank,
        ' as the second case does.
        Select Case ItemInfoOption
            Case "物件情報を書く"
                bukken = Trim(SeventhTextBox.Text)
                kubun = Trim(EighthTextBox.Text)
            Case "物件情報は書かない"
                bukken = ""
                kubun = ""
        End Select

        _stringValue2 = "物件名称：" & bukken
        _measure19 = _measure11 + ofx
        _measure20 = _measure13 + ofy
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, _measure20)

        _stringValue2 = "区分名称：" & kubun
        _measure19 = _measure11 + ofx
        _measure20 = _measure13 + LineHeight + ofy
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, _measure20)

        _stringValue2 = "ﾌｧｲﾙ名称：" & Option07
        _measure19 = _measure23 + ofx
        _measure20 = _measure13 + ofy
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, _measure20)

        _stringValue2 = "作成日時：" & DateTime.Now.ToString()
        _measure19 = _measure23 + ofx
        _measure20 = _measure13 + LineHeight + ofy
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, _measure20)

        ' Takes the part after the first space of the default date-time text and draws it again
        ' right-aligned to the frame's right edge, 10 units above the creation-time text.
        ymd_format = DateTime.Now.ToString()
        ymd_split = Split(ymd_format, " ")
        ymd_time = ymd_split(1)
        _stringValue2 = ymd_time
        _measure24 = g.MeasureString(_stringValue2, FineFont).Width
        timeX = Measure10 + Measure12 - _measure24
        g.DrawString(_stringValue2, FineFont, Brushes.Black, timeX, _measure20 - 10)

        ' The selection block has Mode + 2 rows (heading, Mode item rows, total row) and ends at
        ' the last of RowCount rows; e.g. Mode 3 and RowCount 32 give 5 rows starting at row 27
        ' below the frame top.
        selRows = Mode + 2
        _measure17 = _measure13 + (RowCount - selRows) * LineHeight
        _measure18 = LineHeight * selRows
        Measure10 = _measure11
        Measure11 = _measure17
        Measure12 = _measure12
        Measure13 = _measure18
        Measure14 = 1.5

        RowPrinter.DrawCornerMarks(g)

        _measure19 = _measure11
        _measure21 = _measure11 + _measure12
        ' Interior row lines only; the outer box comes from DrawCornerMarks.
        For i = 1 To selRows - 1
            _measure20 = _measure17 + (LineHeight * i)
            _measure22 = _measure20
            g.drawline(HairlinePen, _measure19, _measure20, _measure21, _measure22)
        Next

        Dim k(10) As Single '枠線の縦線を引く
        Dim k00(10) As String

        ' k(1) is an absolute x, k(2) to k(8) are column widths, so column edges are running sums:
        ' left+8, +63, +85, +96, +116, +126 and +156.
        k(1) = _measure11 '縦線①
        k00(1) = "No" '項目名
        k(2) = 8 '縦線②
        k00(2) = "部　材 サ イ ズ"
        k(3) = 55 '縦線③
        k00(3) = "材　質"
        k(4) = 22 '縦線④
        k00(4) = "本数"
        k(5) = 11 '縦線⑤
        k00(5) = "重　量"
        k(6) = 20 '縦線⑥
        k00(6) = "単価"
        k(7) = 10 '縦線⑦
        k00(7) = "金　額"
        k(8) = 30 '縦線⑧
        k00(8) = "備　考"

        '以下、項目名を記入する。
        k0 = k(1)
        k3 = k(1)
        k9 = _measure17 + ofy
        ' At step tcs the edge after column tcs is drawn and k3 moves to that edge, so each label
        ' is centred in the column just closed: its centre is k3 minus half the width k(tcs+1).
        For tcs = 1 To 9
            If tcs < 9 Then 'ほとんど全ての枠線を引く
                k0 += k(tcs + 1)
                g.drawline(HairlinePen, k0, _measure17, k0, (_measure17 + _measure18))
            End If

            Select Case tcs

                Case 1, 2, 3, 4, 5, 6, 7

                    k3 += k(tcs + 1)

                    _stringValue2 = k00(tcs)
                    _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                    _measure19 = k3 - (k(tcs + 1) / 2) - (_measure24 / 2)
                    g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, k9)

                ' The last column has no set width; its label is centred between k3 (left+156) and
                ' the right edge, i.e. midpoint minus half the text width.
                Case 8 '備考の所だけ、センターに書く

                    _stringValue2 = k00(tcs)
                    _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                    _measure19 = (_measure11 + _measure12) - ((_measure11 + _measure12) - k3) / 2 - (_measure24 / 2)
                    g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, k9)

            End Select

        Next tcs

        size0 = ""
        zaishitsu = ""
        sentaku = ""
        suryo = 0
        juryo = 0
        moji = ""
        selNo = 0
        suryoTotal = 0
        juryoTotal = 0
        k0 = 0
        For n1 = 1 To Count15
            size0 = CuttingData.SelectionItems(n1).SelSize
            ' "----" replaces the size with whatever FormatFirstSpacedWord leaves in fmtOut; "空白"
            ' and any other value keep the size as read.
            Select Case PathPart06
                Case "空白"
                    'そのまま
                Case "----"
                    fmtIn = size0
                    fmtOut = ""
                    RegistrationModule.FormatFirstSpacedWord(fmtIn, fmtOut)
                    size0 = fmtOut
            End Select
            zaishitsu = CuttingData.SelectionItems(n1).SelMaterial
            sentaku = CuttingData.SelectionItems(n1).SelMark
            suryo = CuttingData.SelectionItems(n1).SelQuantity
            juryo = CuttingData.SelectionItems(n1).SelWeight
            ' Only marked items are drawn and totalled; selNo numbers them 1, 2, 3… with no gaps
            ' for skipped items, and row selNo sits selNo lines under the heading row.
            If sentaku = "選択" Then
                selNo += 1
                k9 = _measure17 + selNo * LineHeight + ofy
                k0 = k(1)
                _stringValue2 = selNo.ToString()
                _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                k3 = k0 + k(2) / 2 - _measure24 / 2
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

                k0 += k(2)
                _stringValue2 = size0
                k3 = k0 + ofx
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

                k0 += k(3)
                _stringValue2 = zaishitsu
                k3 = k0 + ofx
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

                k0 += k(4)
                moji = suryo.ToString()
                ' Padding with spaces pushes short numbers rightwards in the column; e.g. weight
                ' 12345 formats as "12,345" and pads to "   12,345".
                _stringValue2 = moji.PadLeft(4, " "c)
                k3 = k0 + ofx
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

                k0 += k(5)
                moji = Format(juryo, "N0")
                _stringValue2 = moji.PadLeft(9, " "c)
                k3 = k0
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

                k0 = 0
                suryoTotal += suryo
                juryoTotal += juryo
            End If
        Next

        ' The total row goes one line under the last selected item; its label sits in the size
        ' column and the sums line up with the quantity (left+85) and weight (left+96) columns.
        k0 = 0
        selNo += 1
        k9 = _measure17 + selNo * LineHeight + ofy
        k0 = k0 + k(1) + k(2)
        _stringValue2 = "総　合　計"
        k3 = k0 + ofx
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

        k0 = k0 + k(3) + k(4)
        moji = suryoTotal.ToString()
        _stringValue2 = moji.PadLeft(4, " "c)
        k3 = k0 + ofx
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

        k0 += k(5)
        moji = Format(juryoTotal, "N0")
        _stringValue2 = moji.PadLeft(9, " "c)
        k3 = k0
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, k3, k9)

        ' The main block starts one empty row below the two-row header and its height is RowCount
        ' − 2 − selRows − ColumnCount rows, which leaves ColumnCount − 1 empty rows above the
        ' selection block; e.g. 32 − 2 − 5 − 3 gives 22 rows.
        _measure15 = _measure13 + (ckighs + 1) * LineHeight
        _measure16 = (RowCount - ckighs - selRows - ColumnCount) * LineHeight
        Measure10 = _measure11
        Measure11 = _measure15
        Measure12 = _measure12
        Measure13 = _measure16
        Measure14 = 1.5

        RowPrinter.DrawCornerMarks(g)

        _measure19 = _measure11
        _measure21 = _measure11 + _measure12
        mainRows = RowCount - ckighs - selRows - ColumnCount
        For j = 1 To mainRows - 1
            _measure20 = _measure15 + (LineHeight * j)
            _measure22 = _measure20
            g.drawline(HairlinePen, _measure19, _measure20, _measure21, _measure22)
        Next

        Dim kk(10) As Single '枠線の縦線を引く
        Dim kk00(10) As String

        ' Same running-sum layout as k, with a length and a per-piece weight column instead of an
        ' amount column; edges fall at left+8, +63, +85.5, +102.5, +113.5, +131.5, +151.5 and
        ' +161.5, after which the notes column runs to the right edge.
        kk(1) = _measure11
        kk00(1) = "No"
        kk(2) = 8
        kk00(2) = "部　材 サ イ ズ"
        kk(3) = 55
        kk00(3) = "材　質"
        kk(4) = 22.5
        kk00(4) = "長　さ"
        kk(5) = 17
        kk00(5) = "本数"
        kk(6) = 11
        kk00(6) = "Kg/本"
        kk(7) = 18
        kk00(7) = "重　量"
        kk(8) = 20
        kk00(8) = "単価"
        kk(9) = 10
        kk00(9) = "備　考"

        '以下、項目名を記入する。
        kk0 = kk(1)
        kk3 = kk(1)
        kk9 = _measure15 + ofy
        For tcs2 = 1 To 10
            If tcs2 < 10 Then
                kk0 += kk(tcs2 + 1)
                g.drawline(HairlinePen, kk0, _measure15, kk0, (_measure15 + _measure16))
            End If

            Select Case tcs2

                Case 1, 2, 3, 4, 5, 6, 7, 8

                    kk3 += kk(tcs2 + 1)

                    _stringValue2 = kk00(tcs2)
                    _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                    _measure19 = kk3 - (kk(tcs2 + 1) / 2) - (_measure24 / 2)
                    g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, kk9)

                Case 9 '備考の所だけ、センターに書く

                    _stringValue2 = kk00(tcs2)
                    _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                    _measure19 = (_measure11 + _measure12) - ((_measure11 + _measure12) - kk3) / 2 - (_measure24 / 2)
                    g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, _measure19, kk9)

            End Select

        Next tcs2

        size2 = ""
        zaishitsu2 = ""
        nagasa = 0
        kijun = 0
        yoyu = 0
        honsu = 0
        kgw = 0
        juryo2 = 0
        tehai = ""
        moji2 = ""
        tehaiNo = 0
        kk0 = 0
        prevSize = ""
        prevSizeW = 0
        dittoW = g.MeasureString("〃", SmallBodyFont).Width
        dittoOfs = 0
        prevMat = ""
        prevMatW = 0
        honsuX = 0
        For n2 = 1 To Count16
            size2 = CuttingData.OrderItems(n2).ItemSize
            Select Case PathPart06
                Case "空白"
                    'そのまま
                Case "----"
                    fmtIn2 = size2
                    fmtOut2 = ""
                    RegistrationModule.FormatFirstSpacedWord(fmtIn2, fmtOut2)
                    size2 = fmtOut2
            End Select
            zaishitsu2 = CuttingData.OrderItems(n2).ItemMaterial
            nagasa = CuttingData.OrderItems(n2).ItemLength
            kijun = CuttingData.OrderItems(n2).BaseLength
            yoyu = CuttingData.OrderItems(n2).Allowance
            honsu = CuttingData.OrderItems(n2).ItemQuantity
            kgw = CuttingData.OrderItems(n2).KgPerPiece
            juryo2 = CuttingData.OrderItems(n2).ItemWeight
            tehai = CuttingData.OrderItems(n2).OrderMark
            ' Only items marked 手配 are drawn, numbered consecutively like the selection rows.
            If tehai = "手配" Then
                tehaiNo += 1
                kk9 = _measure15 + tehaiNo * LineHeight + ofy
                kk0 = kk(1)
                _stringValue2 = tehaiNo.ToString()
                _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
                kk3 = kk0 + kk(2) / 2 - _measure24 / 2
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                ' A size equal to the last drawn size is shown as 〃, shifted so its centre sits
                ' under the centre of that earlier text; prevSize changes only when a new size is
                ' written, so a run of equal sizes all point back to the first.
                If prevSize = size2 Then
                    prevSizeW = g.MeasureString(prevSize, SmallBodyFont).Width
                    dittoOfs = prevSizeW / 2 - dittoW / 2
                    _stringValue2 = "〃"
                Else
                    dittoOfs = 0
                    _stringValue2 = size2
                    prevSize = size2
                End If
                kk0 += kk(2)
                kk3 = kk0 + ofx + dittoOfs
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                If prevMat = zaishitsu2 Then
                    prevMatW = g.MeasureString(prevMat, SmallBodyFont).Width
                    dittoOfs = prevMatW / 2 - dittoW / 2
                    _stringValue2 = "〃"
                Else
                    dittoOfs = 0
                    _stringValue2 = zaishitsu2
                    prevMat = zaishitsu2
                End If
                kk0 += kk(3)
                kk3 = kk0 + ofx + dittoOfs
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                kk0 += kk(4)
                ' A whole length gets ".0" appended, so 6000 prints as "6000.0" while 5.5 stays
                ' "5.5"; the result is padded to 7 characters.
                moji2 = nagasa.ToString()
                If Not moji2.Contains(".") Then
                    moji2 &= ".0"
                End If
                _stringValue2 = moji2.PadLeft(7, " "c)
                kk3 = kk0 + ofx
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                kk0 += kk(5)
                moji2 = honsu.ToString()
                _stringValue2 = moji2.PadLeft(4, " "c)
                kk3 = kk0 + ofx
                honsuX = kk3
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                kk0 += kk(6)
                ' The "####.0" pattern gives one decimal place and no leading zero: 12.34 prints
                ' as "12.3" and 0.5 as ".5".
                moji2 = Format(kgw, "####.0")
                _stringValue2 = moji2.PadLeft(8, " "c)
                kk3 = kk0
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                kk0 += kk(7)
                moji2 = Format(juryo2, "N0")
                _stringValue2 = moji2.PadLeft(9, " "c)
                kk3 = kk0
                g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

                ' A non-zero allowance writes base length and signed allowance into the notes
                ' column at left+161.5: base 6000 with −50 gives "6000-50", with 30 gives
                ' "6000+30"; zero writes nothing.
                If yoyu <> 0 Then
                    kk0 = kk0 + kk(8) + kk(9)
                    Select Case yoyu
                        Case Is < 0
                            moji2 = kijun.ToString() & "-" & Math.Abs(yoyu).ToString()
                        Case Else
                            moji2 = kijun.ToString() & "+" & yoyu.ToString()
                    End Select
                    _stringValue2 = moji2
                    kk3 = kk0 + ofx
                    g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)
                End If

                If honsu = 0 Then
                    strikeY = kk9 + 0.8
                    g.drawline(HairlinePen, honsuX, strikeY, honsuX + 58, strikeY)
                    strikeY = strikeY + 1.5
                    g.drawline(HairlinePen, honsuX, strikeY, honsuX + 58, strikeY)
                End If
                kk0 = 0
            End If
        Next

        ' This label and the 印刷様式 label share one baseline 2.5 above the main table, one at the
        ' left edge and one right-aligned 1 unit inside the right edge.
        g.DrawString(ValueText05, TinyFont, Brushes.Black, _measure11, _measure15 - 2.5)

        RowPrinter.DrawPrintSideMarks(g, PrintPosition)

        _stringValue2 = "印刷様式：" & FormStyle
        styleW = g.MeasureString(_stringValue2, TinyFont).Width
        styleX = _measure11 + _measure12 - styleW - 1
        g.DrawString(_stringValue2, TinyFont, Brushes.Black, styleX, _measure15 - 2.5)

        ' The JapaneseCalendar makes "gg" the era name and "yy" the year within that era; the date
        ' is right-aligned 8 units inside the right edge, 80 above the frame top.
        jpCal = New JapaneseCalendar()
        jpCulture = New CultureInfo("ja-JP")
        jpCulture.DateTimeFormat.Calendar = jpCal
        nowDate = DateTime.Now
        _stringValue2 = nowDate.ToString("ggyy年MM月dd日", jpCulture)
        _measure24 = g.MeasureString(_stringValue2, BodyFont).Width
        kk3 = _measure11 + _measure12 - _measure24 - 8
        kk9 = _measure13 - 80
        g.DrawString(_stringValue2, BodyFont, Brushes.Black, kk3, kk9)

        customer = Trim(FirstTextBox.Text)
        person = Trim(SecondTextBox.Text)
        lineY = _measure13 - 65
        ' With no customer a 65-unit blank underline is left for handwriting; otherwise the
        ' underline is exactly as long as the drawn name.
        If customer = "" Then
            g.drawline(HairlinePen, _measure11, lineY, _measure11 + 65, lineY)
        Else
            _stringValue2 = customer
            _measure24 = g.MeasureString(_stringValue2, LargeFont).Width
            ' Names up to 75 units wide in LargeFont are drawn in LargeFont; wider ones fall back
            ' to BodyFont with slightly smaller offsets from the line.
            If _measure24 <= 75.0 Then
                kk3 = _measure11 + ofx
                kk9 = lineY - 6
                g.DrawString(_stringValue2, LargeFont, Brushes.Black, kk3, kk9)
                _measure24 = g.MeasureString(_stringValue2, LargeFont).Width
                nameW = _measure24
                nameEnd = kk3 + _measure24
                If person <> "" Then
                    ' The contact name plus 様 is drawn just under the line, right-aligned to the
                    ' end of the customer name.
                    _stringValue2 = person & "様"
                    _measure24 = g.MeasureString(_stringValue2, LargeFont).Width
                    kk3 = nameEnd - _measure24
                    kk9 = lineY + 1.5
                    g.DrawString(_stringValue2, LargeFont, Brushes.Black, kk3, kk9)
                End If
                g.drawline(HairlinePen, _measure11, lineY, _measure11 + nameW, lineY)
            Else
                kk3 = _measure11 + ofx
                kk9 = lineY - 5.0
                g.DrawString(_stringValue2, BodyFont, Brushes.Black, kk3, kk9)
                _measure24 = g.MeasureString(_stringValue2, BodyFont).Width
                nameW2 = _measure24
                nameEnd2 = kk3 + _measure24
                If person <> "" Then
                    _stringValue2 = person & "様"
                    _measure24 = g.MeasureString(_stringValue2, BodyFont).Width
                    kk3 = nameEnd2 - _measure24
                    kk9 = lineY + 1.0
                    g.DrawString(_stringValue2, BodyFont, Brushes.Black, kk3, kk9)
                End If
                g.drawline(HairlinePen, _measure11, lineY, _measure11 + nameW2, lineY)
            End If
        End If

        lineY = _measure13 - 10.5
        ' With no due date a placeholder with blank month and day is drawn; either way the
        ' underline below is as wide as the text actually drawn.
        If DueDateInput.Text = "" Then
            _stringValue2 = "希望納期：　　月　　日"
            kk3 = _measure11
            kk9 = lineY - 4.5
            g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)
        Else
            _stringValue2 = "希望納期：" & Trim(DueDateInput.Text)
            kk3 = _measure11
            kk9 = lineY - 4.5
            g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)
        End If
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        dateW = _measure24
        g.drawline(HairlinePen, _measure11, lineY, _measure11 + dateW, lineY)

        kk3 = _measure11
        kk9 = lineY + 1.0
        ' With a destination, the third and fourth boxes share the first line, separated by five
        ' spaces, and the fifth and sixth go on a second line in CaptionFont, indented by the
        ' width of the 持込み先： label so they start under the value; with none, only the label is
        ' drawn and boxes four to six are ignored.
        If ThirdTextBox.Text = "" Then
            _stringValue2 = "持込み先："
            g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)
        Else
            _stringValue2 = "持込み先："
            _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
            _stringValue2 = _stringValue2 & Trim(ThirdTextBox.Text) & "     " & Trim(FourthTextBox.Text)
            g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)
            kk3 = _measure11 + _measure24
            kk9 = lineY + 6.0
            _stringValue2 = Trim(FifthTextBox.Text) & "     " & Trim(SixthTextBox.Text)
            g.DrawString(_stringValue2, CaptionFont, Brushes.Black, kk3, kk9)
        End If

        Dim compX(4) As Single
        _stringValue2 = CompanyAddress
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        ' Each compX(m) is the centre at which that line would end exactly at the right edge; the
        ' smallest one, capped at 300 and moved 2 left, becomes a shared centre, so the widest
        ' line ends 2 units inside the edge and the others centre under it. E.g. right edge 190
        ' and widest width 80 give compX 150 and a centre of 148.
        compX(1) = _measure11 + _measure12 - _measure24 / 2
        _stringValue2 = CompanyName
        _measure24 = g.MeasureString(_stringValue2, SubtitleFont).Width
        compX(2) = _measure11 + _measure12 - _measure24 / 2
        _stringValue2 = CompanyPhone
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        compX(3) = _measure11 + _measure12 - _measure24 / 2
        _stringValue2 = CompanyEmail
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        compX(4) = _measure11 + _measure12 - _measure24 / 2
        compCenter = 300
        For m = 1 To 4
            If compCenter > compX(m) Then
                compCenter = compX(m)
            End If
        Next
        compCenter = compCenter - 2.0

        kk9 = _measure13 - 59
        _stringValue2 = CompanyAddress
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        kk3 = compCenter - _measure24 / 2
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

        kk9 = _measure13 - 53
        _stringValue2 = CompanyName
        _measure24 = g.MeasureString(_stringValue2, SubtitleFont).Width
        kk3 = compCenter - _measure24 / 2
        g.DrawString(_stringValue2, SubtitleFont, Brushes.Black, kk3, kk9)

        kk9 = _measure13 - 46
        _stringValue2 = CompanyPhone
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        kk3 = compCenter - _measure24 / 2
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

        kk9 = _measure13 - 41
        _stringValue2 = CompanyEmail
        _measure24 = g.MeasureString(_stringValue2, SmallBodyFont).Width
        kk3 = compCenter - _measure24 / 2
        g.DrawString(_stringValue2, SmallBodyFont, Brushes.Black, kk3, kk9)

        kk9 = _measure13 - 31
        ' The title is centred on the full frame width, 31 above the frame top.
        _stringValue2 = "見積り・注文 依頼書"
        _measure24 = g.MeasureString(_stringValue2, HeadingFont).Width
        kk3 = _measure11 + _measure12 / 2 - _measure24 / 2
        g.DrawString(_stringValue2, HeadingFont, Brushes.Black, kk3, kk9)

        ' The caption is anchored 3 left of the frame, 0.3 below the header's bottom edge. With
        ' the default prepend order of Graphics transforms the rotation acts on the text first, so
        ' it runs upward and the 2.0 x-scale thickens the glyphs across the line rather than
        ' lengthening it.
        _measure19 = _measure11 - 3
        _measure20 = _measure13 + LineHeight * 2 + 0.3
        g.TranslateTransform(_measure19, _measure20)
        g.ScaleTransform(2.0, 1.0)
        g.RotateTransform(270)
        g.DrawString(" よろずや 2019", MicroFont, Brushes.Black, 0, 0)
        ' ResetTransform clears every transform on g, so the offset (−Measure01, −Measure02) is
        ' applied again afterwards; anything drawn on g after this method is shifted by it.
        g.ResetTransform()
        g.TranslateTransform(Measure01 * -1, Measure02 * -1)
    End Sub

    ''' <summary>
    ''' The KM様式 page. It carries the same header, item table, selection block and totals as
    ''' the 基本様式 page; UpdateLayout has already given KM its own geometry (the frame starts
    ''' StyleExtraHeight, three rows, lower and holds RowCount 32 rows), so the page is drawn with
    ''' those figures.
    ''' </summary>
    Private Sub DrawEstimateSheet(ByVal g As Object)
        ' All drawing is delegated, so any change to DrawSheet changes this page too.
        DrawSheet(g)
    End Sub

End Class
