' Prints one page of a ruled form and, for unregistered copies, overlays trial-mode text on it.
' DrawFormPage works out which item numbers fall on the current page, stores the grid's position
' and size in AppState, draws the horizontal rules, hands each row to DrawReportLine or
' DrawTableRow according to Name03, and finishes with a legend. DrawTrialWatermark places all its
' text relative to AppState.Measure11, which DrawFormPage sets to the grid's top, so the two line
' up only when the watermark is drawn after the page. Each ResetTransform returns the transform to
' identity, but the watermark ends by leaving it shifted by minus Measure01 and minus Measure02.
Partial Module RowPrinter
    ''' <summary>
    ''' Draws only when TitleText equals "未登録ﾕｰｻﾞｰ"; the "登録ﾕｰｻﾞｰ" branch and any other value draw
    ''' nothing.
    ''' </summary>
    Public Sub DrawTrialWatermark(ByVal ｸﾞﾗﾌｨｯｸｽ As Object)
        '試用期間中の透かし
        If AppState.TitleText = "登録ﾕｰｻﾞｰ" Then
        ElseIf AppState.TitleText = "未登録ﾕｰｻﾞｰ" Then
            Dim usex As Single
            Dim usey As Single
            Dim 十回 As Integer
            Dim 文字列 As String
            Dim pei As Single = 25

            For 十回 = 1 To 6
                文字列 = "試用期間中"
                usex = ｸﾞﾗﾌｨｯｸｽ.MeasureString(文字列, AppState.TinyFont).Width

                ' Each pass moves 20 right and 35 down, so with Measure11 = 100 the six copies
                ' start at (25,120), (45,155) and so on up to (125,295), and ScaleTransform then
                ' doubles their height.
                usex = pei + (十回 * 20) - 20
                usey = AppState.Measure11 + (十回 * 35) - 15
                ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(usex, usey)
                ｸﾞﾗﾌｨｯｸｽ.ScaleTransform(1.0, 2.0)
                ｸﾞﾗﾌｨｯｸｽ.DrawString(文字列, AppState.TitleFont, Brushes.Black, 0, 0)
                ｸﾞﾗﾌｨｯｸｽ.ResetTransform()
            Next

            文字列 = "試用期間中"
            usex = ｸﾞﾗﾌｨｯｸｽ.MeasureString(文字列, AppState.TinyFont).Width
            ' A seventh stretched copy goes at x 30, 170 below Measure11, under the diagonal run.
            usex = pei + 5
            usey = AppState.Measure11 + 170

            ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(usex, usey)

            ｸﾞﾗﾌｨｯｸｽ.ScaleTransform(1.0, 2.0)
            ｸﾞﾗﾌｨｯｸｽ.DrawString(文字列, AppState.TitleFont, Brushes.Black, 0, 0)
            ｸﾞﾗﾌｨｯｸｽ.ResetTransform()

            Dim saidaimawasu As Integer
            usex = pei + 40
            usey = AppState.Measure11 + 220

            ' Rotates about one origin in 30-degree steps; the range includes both 0 and 360, so
            ' 13 copies are drawn and the first and last overlap.
            For saidaimawasu = 0 To 360 Step 30
                ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(usex, usey)
                ｸﾞﾗﾌｨｯｸｽ.ScaleTransform(1.0, 1.0)
                ｸﾞﾗﾌｨｯｸｽ.RotateTransform(saidaimawasu)
                ｸﾞﾗﾌｨｯｸｽ.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                ｸﾞﾗﾌｨｯｸｽ.ResetTransform()
            Next

            ' The second and third fans repeat the same pattern around (145, Measure11+20) and
            ' (175, Measure11+80).
            usex = pei + 120
            usey = AppState.Measure11 + 20
            For saidaimawasu = 0 To 360 Step 30
                ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(usex, usey)
                ｸﾞﾗﾌｨｯｸｽ.ScaleTransform(1.0, 1.0)
                ｸﾞﾗﾌｨｯｸｽ.RotateTransform(saidaimawasu)
                ｸﾞﾗﾌｨｯｸｽ.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                ｸﾞﾗﾌｨｯｸｽ.ResetTransform()
            Next

            usex = pei + 150
            usey = AppState.Measure11 + 80
            For saidaimawasu = 0 To 360 Step 30
                ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(usex, usey)
                ｸﾞﾗﾌｨｯｸｽ.ScaleTransform(1.0, 1.0)
                ｸﾞﾗﾌｨｯｸｽ.RotateTransform(saidaimawasu)
                ｸﾞﾗﾌｨｯｸｽ.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                ｸﾞﾗﾌｨｯｸｽ.ResetTransform()
            Next

            ｸﾞﾗﾌｨｯｸｽ.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If


        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    '-----------------------------------------------
    '横罫線開始点
    Public Sub DrawFormPage(ByVal ｸﾞﾗﾌｨｯｸｽ As Object, ByVal 区分 As Object)

        AppState.InitialIndex = AppState.InitialIndex
        Dim x軸開始点 As Single
        Dim x軸終点 As Single
        Dim y軸値 As Single
        Dim y軸位置1 As Single
        Dim 位置Y01 As Single
        Dim 概算枚数 As Single
        Dim 罫線終了行 As Integer
        Dim ここまで As Integer
        Dim 罫線開始行 As Integer
        Dim 罫線間隔 As Single
        Dim 行数 As Integer
        Dim 印刷Y軸開始 As Integer
        Dim 文字列 As String
        Dim 線幅1 As Single
        Dim 線幅2 As Single
        Dim iXX As Integer
        罫線開始行 = 1
        罫線終了行 = 1
        罫線間隔 = AppState.DefaultScale
        行数 = AppState.Counter03 + 罫線開始行 + 罫線終了行


        ' Setting08 is the first item on this page: 1 on the first page, otherwise the
        ' previous call's Setting10, which is one past that page's last item.
        If AppState.Setting02 = 0 Then
            AppState.Setting08 = 1
            AppState.Setting09 = AppState.Counter03
            AppState.Setting10 = AppState.Setting09 + 1
        Else
            AppState.Setting08 = AppState.Setting10
            ' With Counter03 = 20, the first page holds items 1 to 20 and sets Setting10 = 21, and
            ' the next page holds 21 to 40 and sets Setting10 = 41.
            AppState.Setting09 = AppState.Setting08 + AppState.Counter03 - 1
            AppState.Setting10 = AppState.Setting09 + 1
        End If

        ここまで = ここまで

        ' 概算枚数 is the grid's top. "明細に続く" starts one DefaultScale below Measure21, "ﾍﾟｰｼﾞﾄｯﾌﾟから書く"
        ' starts at Measure19, and any other value leaves it at 0.
        Select Case 区分
            Case "明細に続く"
                概算枚数 = AppState.Measure21 + 罫線間隔
            Case "ﾍﾟｰｼﾞﾄｯﾌﾟから書く"
                概算枚数 = AppState.Measure19
        End Select

        ' Measure10 to Measure13 receive the grid's left edge, top, width and height before
        ' DrawCornerMarks is called; the height is DefaultScale times 行数.
        AppState.Measure10 = AppState.Measure15
        AppState.Measure11 = 概算枚数
        AppState.Measure12 = AppState.Measure17
        AppState.Measure13 = AppState.DefaultScale * 行数
        AppState.Measure14 = 1.5
        DrawCornerMarks(ｸﾞﾗﾌｨｯｸｽ)
        x軸開始点 = AppState.Measure15
        x軸終点 = AppState.Measure15 + AppState.Measure17
        文字列 = ""
        線幅1 = 0.5
        線幅2 = 1
        印刷Y軸開始 = AppState.Setting08
        ' These are cleared on every page before any row routine runs.
        AppState.Title03 = ""
        AppState.Flag04 = 0
        AppState.Flag05 = 0
        AppState.Flag06 = 0
        AppState.Flag07 = 0
        AppState.Flag08 = 0
        AppState.Flag09 = 0
        AppState.Flag10 = 0
        AppState.Flag11 = 0

        Dim 罫線内容 As String


        ' 行数 is Counter03 plus two. iXX 1 draws only the top rule, 2 through 行数−1 are the
        ' Counter03 body rows, and 行数 is the closing row. With Counter03 = 0, 行数 is 2 and the
        ' empty 2 To 1 range falls through to Case 行数.
        For iXX = 罫線開始行 To 行数

            y軸位置1 = 概算枚数 + (iXX * AppState.DefaultScale)
            位置Y01 = y軸位置1
            Select Case iXX
                Case 1
                    ｸﾞﾗﾌｨｯｸｽ.drawline(AppState.HairlinePen, x軸開始点, y軸位置1, x軸終点, 位置Y01)

                Case 2 To 行数 - 1
                    ｸﾞﾗﾌｨｯｸｽ.drawline(AppState.HairlinePen, x軸開始点, y軸位置1, x軸終点, 位置Y01)
                    罫線内容 = "中間の行"
                    Select Case AppState.SelectedValue
                        Case "本番印刷"
                            ' The text sits just below the previous rule: with DefaultScale 5 and
                            ' a top of 100, row 2's rule is at 110 and its text at 105.9.
                            y軸値 = y軸位置1 - AppState.DefaultScale + 0.9
                            Select Case AppState.Name03
                                Case "一般様式"
                                    DrawReportLine(ｸﾞﾗﾌｨｯｸｽ, 印刷Y軸開始, y軸値, 罫線内容)
                                Case "ＱＦ様式"
                                    DrawTableRow(ｸﾞﾗﾌｨｯｸｽ, 印刷Y軸開始, y軸値, 罫線内容)
                            End Select
                        ' Draws the row number iXX−1 at x 87 and the item text at the grid's left
                        ' edge, so ListItems02 must hold indexes Setting08 through Setting09.
                        Case "試験印刷"
                            ｸﾞﾗﾌｨｯｸｽ.DrawString((iXX - 1).ToString(), AppState.SmallBodyFont, Brushes.Black, 87, y軸位置1 - AppState.DefaultScale)
                            ｸﾞﾗﾌｨｯｸｽ.DrawString(AppState.ListItems02(印刷Y軸開始), AppState.SmallBodyFont, Brushes.Black, x軸開始点, y軸位置1 - AppState.DefaultScale)
                    End Select
                    印刷Y軸開始 = 印刷Y軸開始 + 1
                ' The closing row gets no rule of its own and is passed to the form routine
                ' whatever SelectedValue is, with 印刷Y軸開始 by then equal to Setting10.
                Case 行数

                    y軸値 = y軸位置1 - AppState.DefaultScale + 0.9
                    罫線内容 = "最後の行"

                    Select Case AppState.Name03
                        Case "一般様式"
                            DrawReportLine(ｸﾞﾗﾌｨｯｸｽ, 印刷Y軸開始, y軸値, 罫線内容)
                        Case "ＱＦ様式"
                            DrawTableRow(ｸﾞﾗﾌｨｯｸｽ, 印刷Y軸開始, y軸値, 罫線内容)
                    End Select
            End Select

        Next iXX


        ' A Name03 matching neither form draws no row content and no legend.
        Select Case AppState.Name03
            Case "一般様式"
                DrawLegend(ｸﾞﾗﾌｨｯｸｽ, 概算枚数, 行数)
            Case "ＱＦ様式"
                DrawLegendWithDashes(ｸﾞﾗﾌｨｯｸｽ, 概算枚数, 行数)
        End Select
    End Sub
End Module
