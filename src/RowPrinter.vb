' Lays out and draws a printed page header. CalculateLayout turns page and margin measures into a
' usable width, a count of whole rows of height DefaultScale, and a top position that splits
' leftover height evenly above and below the rows. DrawLabel then draws the header box, title,
' labelled fields and a rotated caption from those module-level results, so CalculateLayout must
' run first.
Partial Module RowPrinter
    Public Sub CalculateLayout()
        '**セルの幅
        Measure15 = 21 '印刷項目の縦と帯の長さ
        Measure16 = 7
        ' The right margin is 7 unless Measure05 is larger, in which case Measure05 rounded to one
        ' decimal is used.
        If Measure16 < Measure05 Then
            Measure16 = Int(Measure05 * 10 + 0.5) / 10
        End If
        ' Usable width is what remains after the fixed left 21 and the right margin.
        Measure17 = Measure07 - Measure15 - Measure16
        CurrentProjectName = CurrentProjectName
        ':印刷値
        Dim y2 As Single
        Dim p_r As Single
        Dim x2 As Single
        Dim w2 As Single
        Dim y0 As Single
        Dim ym As Single
        y0 = 23
        ym = 7
        If ym < Measure06 Then
            ym = Int((Measure06 + 0.5) * 10) / 10
        End If
        Measure18 = Measure08 - y0 - ym

        ' Whole rows that fit; the fraction is dropped, e.g. 267 / 8 gives 33.
        Counter01 = CInt(Int(Measure18 / DefaultScale))
        x2 = Measure08 - Counter01 * DefaultScale - ym '残り部分　用紙サイズがわかり値が規定されている時のサイズつまり下が残る
        w2 = Int(x2 * 10 + 0.5) / 10 '小数点第一位に丸める
        y2 = w2 - y0
        p_r = Int(y2 / 2 * 10 + 0.5) / 10 '小数点第一位に丸める
        ' Half the leftover goes above the rows: with Measure08 297, DefaultScale 8 and ym 7, 33
        ' rows leave x2 26, y2 3, p_r 1.5, so Measure20 is 8.5.
        Measure20 = ym + p_r

        ' Continuing the example, 297 - 264 - 8.5 gives 24.5, the top margin 23 plus the other
        ' half 1.5.
        Measure19 = Measure08 - (DefaultScale * Counter01) - Measure20  '最終データの開始位置
        CurrentProjectName = CurrentProjectName

    End Sub
    Public Sub DrawLabel(gr)

        '◆項目と値の設定
        Measure10 = Measure15
        Measure11 = Measure19
        Measure12 = Measure17
        Measure13 = DefaultScale * 2
        Measure14 = 1.5
        DrawCornerMarks(gr)
        Dim p1 As Single
        Dim p2 As Single
        Dim xr As Single
        Dim p_r As String
        Dim xw As Single
        Dim xh As Single
        p1 = Measure15
        p2 = Measure19 + DefaultScale
        xw = Measure15 + Measure17
        xh = p2
        ' Divider between the two header rows, spanning the usable width one row below Measure19.
        gr.DrawLine(HairlinePen, p1, p2, xw, xh)
        '左上　　表示項目
        Dim xc As Single
        xc = 133
        p1 = Measure15 + xc
        p2 = Measure19
        xw = p1
        xh = Measure19 + (DefaultScale * 2)
        ' Vertical divider 133 right of the left edge splits the box into two columns.
        gr.DrawLine(HairlinePen, p1, p2, xw, xh)
        Dim x As Single
        Dim w As Single
        Dim y As Single
        Dim h As Single
        Dim r1 As Single
        Dim xm As Single
        xm = 0.5 '項目の開始位置
        r1 = 0.8 '２行目以降の開始位置
        xr = Measure07 / 2 'ターゲット部の中
        Dim dt As DateTime
        Dim dtw As DateTime
        Dim dts As DateTime
        Dim st() As String
        p_r = ValueText07
        dt = Now
        ReDim st(2)
        ' The current date-time is converted to text and split on spaces; the first part gives the
        ' date, the second the time.
        st = Split(dt, " ")
        dtw = st(0)
        dts = st(1)
        w = gr.MeasureString(p_r, TitleFont).Width
        h = gr.MeasureString(p_r, TitleFont).Height
        x = xr - (w / 2)
        ' Title is centred on half of Measure07, with its bottom 7 above Measure19.
        y = Measure19 - 7 - h
        gr.DrawString(p_r, TitleFont, Brushes.Black, x, y)
        p_r = "物件名称：" & Designer
        x = Measure15 + xm
        y = Measure19 + r1
        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)
        p_r = "区分名称：" & Checker
        x = Measure15 + xm
        y = Measure19 + DefaultScale + r1
        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)

        p_r = "印刷区分：" & ValueText02
        x = Measure15 + xm
        y = Measure19 - DefaultScale + r1
        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)
        p_r = "作 成 日：" & dtw


        x = Measure15 + xc + xm
        y = Measure19 + r1
        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)
        p_r = "作成時間：" & dts
        x = Measure15 + xc + xm
        y = Measure19 + DefaultScale + r1

        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)
        p_r = "ﾌｧｲﾙ名称：" & Option07
        w = gr.MeasureString(p_r, BodyFont).Width
        ' A file name narrower than 67 starts at a fixed 98; a wider one is right-aligned to end 5
        ' before 170.
        If w < 67 Then
            x = Measure15 + 98
        Else
            x = Measure15 + 170 - 5 - w


        End If
        y = Measure19 - DefaultScale + r1
        gr.DrawString(p_r, BodyFont, Brushes.Black, x, y)

        '印刷項目１～
        y = Measure19 + (DefaultScale * 2) + 3
        p_r = "印刷用紙の様式 = " & Name03
        w = gr.MeasureString(p_r, TinyFont).Width
        ' Right-aligned to the usable width's right edge, 3 below the box, on the same line as
        ' ValueText05.
        x = Measure15 + Measure17 - w
        gr.DrawString(p_r, TinyFont, Brushes.Black, x, y)


        gr.DrawString(ValueText05, TinyFont, Brushes.Black, Measure15, y)

        Dim wm As Single
        Dim hgh As Single
        wm = 17.9
        hgh = 37.0
        gr.TranslateTransform(wm, hgh)
        gr.ScaleTransform(2.0, 1.0)
        gr.RotateTransform(270)


        gr.DrawString(" よろずや 2019", MicroFont, Brushes.Black, 0, 0)

        gr.ResetTransform()
        ' ResetTransform clears every transform, so the negative Measure01/Measure02 offset is
        ' applied again for later drawing.
        gr.TranslateTransform(Measure01 * -1, Measure02 * -1)

    End Sub
End Module
