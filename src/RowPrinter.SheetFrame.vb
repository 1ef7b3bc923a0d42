' Draws a ruled table on the drawing surface passed in and fills its rows. It first sets the
' table's box measures in AppState and draws corner marks. It then draws one horizontal rule per
' row: body rows are filled through DrawRow when the mode is "本番印刷", or with a row number and list
' text when it is "試験印刷", and the last row holds the totals. Column rules and centred headings
' come from CuttingData.KMM, and the trial watermark is drawn last. Setting04–06 carry the
' starting list index from one call to the next.
Partial Module RowPrinter

    '枠の設定（旧印刷処理）
    Public Sub DrawTable(ByVal [as] As Object)
        '枠線の縦方向太線位置の描写（旧printb）
        Dim SyokiY As Single                    '罫線縦軸初期値
        Dim TateIti As Integer                  '縦罫線の位置
        Dim GGX As Single
        Dim GGY As Single
        Dim GGE As Single
        Dim GGI As Single
        Dim KSX As Single
        Dim KSY As Single
        Dim bai As Single
        Dim copenm As Integer
        Dim CTsheimozi As Integer
        Dim i, S As Integer

        S = 1
        i = 1
        Dim Ty As Integer

        Select Case AppState.InitialIndex
            Case 1
                '枠の描画（新／縦）
                Ty = 4
                copenm = AppState.Counter02
                ' Starts three row heights below Measure19, because Ty - 1 is 3.
                SyokiY = AppState.Measure19 + AppState.DefaultScale * (Ty - 1)

                AppState.Setting04 = 1
                ' S and i are both 1, so Setting05 = Setting04 + Counter02 - 2; with Counter02 =
                ' 10 and Setting04 = 1 it is 9.
                AppState.Setting05 = AppState.Setting04 + AppState.Counter02 - S - i
                AppState.Setting06 = AppState.Setting05
            Case Else
                '枠の描画（新／横）
                Ty = 1
                copenm = AppState.Counter02
                SyokiY = AppState.Measure19

                ' Starts at the index stored in Setting06 by the previous call instead of
                ' resetting to 1.
                AppState.Setting04 = AppState.Setting06
                AppState.Setting05 = AppState.Setting04 + AppState.Counter02 - S - i
                AppState.Setting06 = AppState.Setting05
        End Select
        ' Sets the table box (left, top, width and a height of copenm rows) immediately before
        ' DrawCornerMarks is called.
        AppState.Measure10 = AppState.Measure15
        AppState.Measure11 = SyokiY
        AppState.Measure12 = AppState.Measure17
        AppState.Measure13 = AppState.DefaultScale * copenm
        AppState.Measure14 = 1.5
        Call DrawCornerMarks([as])
        ' Bottom edge of the table.
        AppState.Measure21 = AppState.Measure11 + AppState.Measure13
        Dim axeb As Single
        Dim BAKS As String                      '合計等
        BAKS = ""

        Dim Linex As Single
        Dim Linex2 As Single
        Linex = 0.5
        Linex2 = 1

        ' X position for the row number in trial mode, at column 2's boundary.
        axeb = AppState.Measure15 + CuttingData.KMM(2).Ksjs

        GGX = AppState.Measure15
        GGY = AppState.Measure15 + AppState.Measure17
        CTsheimozi = AppState.Setting04

        For TateIti = 1 To copenm
            '縦軸印刷項目の枠Print（新）
            '縦方向の罫線印刷（上から下に）
            GGE = SyokiY + TateIti * AppState.DefaultScale
            GGI = GGE
            Select Case TateIti
                Case 1
                    [as].drawline(AppState.HairlinePen, GGX, GGE, GGY, GGI)
                Case 2 To copenm - 1
                    [as].drawline(AppState.HairlinePen, GGX, GGE, GGY, GGI)
                    Select Case AppState.SelectedValue
                        Case "本番印刷"
                            ' KSY is kept after the loop, and the totals row uses KSY +
                            ' DefaultScale; if no body row is drawn, KSY stays 0.
                            KSY = GGE - AppState.DefaultScale + 0.9
                            Call DrawRow([as], CTsheimozi, KSY)
                        Case "試験印刷"
                            [as].DrawString((TateIti - 1).ToString, AppState.SmallBodyFont, Brushes.Black, axeb, GGE - AppState.DefaultScale)
                            [as].DrawString(AppState.ListItems01(CTsheimozi), AppState.SmallBodyFont, Brushes.Black, GGX, GGE - AppState.DefaultScale)
                    End Select
                    ' The list index advances once per body row in either mode.
                    CTsheimozi += 1
                Case copenm
                    BAKS = "合　　計"
                    [as].DrawString(BAKS, AppState.SmallBodyFont, Brushes.Black, GGX + 55, GGE - AppState.DefaultScale + Linex2)
                    Select Case AppState.SelectedValue
                        Case "本番印刷"
                            BAKS = AppState.Flag02.ToString
                            bai = [as].MeasureString(BAKS, AppState.SmallBodyFont).Width
                            ' Right-aligns against column 5's boundary: with Measure15 = 10, Ksjs
                            ' = 100 and a width of 20, x = 89.5.
                            GGX = AppState.Measure15 + CuttingData.KMM(5).Ksjs - Linex - bai
                            [as].DrawString(BAKS, AppState.SmallBodyFont, Brushes.Black, GGX, KSY + AppState.DefaultScale)

                            ' With "#,###", a value of 0 formats as an empty string.
                            BAKS = AppState.Flag03.ToString("#,###")
                            bai = [as].MeasureString(BAKS, AppState.SmallBodyFont).Width
                            GGX = AppState.Measure15 + CuttingData.KMM(7).Ksjs - Linex - bai
                            [as].DrawString(BAKS, AppState.SmallBodyFont, Brushes.Black, GGX, KSY + AppState.DefaultScale)
                        Case "試験印刷"

                    End Select
            End Select
        Next

        '横軸印刷項目の枠print
        For Koumoku As Integer = 1 To CuttingData.KMG - 1
            ' Rules are drawn only for columns 1 to KMG-1; the last column ends at the table
            ' frame.
            GGX = AppState.Measure15 + CuttingData.KMM(Koumoku).Ksjs
            GGY = GGX

            '縦方向の罫線印刷（左から右に）
            GGE = SyokiY
            GGI = SyokiY + AppState.DefaultScale * copenm
            [as].drawline(AppState.HairlinePen, GGX, GGE, GGY, GGI)
        Next

        ' Headings sit in the first row, 1 unit below the top rule.
        GGE = SyokiY + Linex2
        For Koumoku As Integer = 1 To CuttingData.KMG

            BAKS = Trim(CuttingData.KMM(Koumoku).Ksnm)

            bai = [as].MeasureString(BAKS, AppState.SmallBodyFont).Width
            '中央ぞろえ
            Select Case Koumoku
                Case 1
                    ' Centres within the column width Ksknm: with Ksknm = 40 and a width of 20, x
                    ' = Measure15 + 10.
                    GGX = AppState.Measure15 + CuttingData.KMM(Koumoku).Ksknm / 2 - bai / 2
                Case CuttingData.KMG
                    '最後の項目の中央値
                    KSX = (AppState.Measure17 - CuttingData.KMM(Koumoku - 1).Ksjs) / 2
                    GGX = AppState.Measure15 + CuttingData.KMM(Koumoku - 1).Ksjs + KSX - bai / 2
                Case Else
                    GGX = AppState.Measure15 + CuttingData.KMM(Koumoku - 1).Ksjs + CuttingData.KMM(Koumoku).Ksknm / 2 - bai / 2
            End Select

            [as].DrawString(BAKS, AppState.SmallBodyFont, Brushes.Black, GGX, GGE)
        Next

        ' Drawn last, so it lies over the table.
        Call DrawTrialWatermark([as])

    End Sub
End Module
