Module RowPrinter
    Public Sub DrawTableRow(ByVal canvas As Object, ByVal rowKey As Object, ByVal top As Object, ByVal rowType As Object)
        Dim pad As Single = 0.5

        Dim w, w2, w5 As Single
        Dim text As String

        Select Case rowType
            Case "中間の行"
                Dim itemName As String

                Dim key As String
                Dim method As String
                Dim code As String
                Dim unit As String

                Dim count As Integer
                Dim weight As Single
                Dim suffix As String

                key = rowKey.ToString
                code = Trim(CuttingData.gr_tasho_col(key).Code)
                itemName = Trim(CuttingData.gr_tasho_col(key).Name)

                Select Case AppState.PathPart06
                    Case "空白"
                        itemName = itemName
                    Case "----"
                        Dim source As String = itemName : Dim result As String = ""
                        RegistrationModule.FormatFirstSpacedWord(source, result)
                        itemName = result
                End Select
                count = CuttingData.gr_tasho_col(key).Quantity
                weight = CuttingData.gr_tasho_col(key).Weight
                unit = Trim(CuttingData.gr_tasho_col(key).Unit)
                method = Trim(CuttingData.gr_tasho_col(key).CalcMethod)
                suffix = ""
                Select Case method
                    Case "(Kg/m)x長さ"
                    Case "縦x横x(Kg/㎡)"
                        suffix = "枚"
                    Case "(㎡)x(Kg/㎡)"
                        suffix = "㎡"
                    Case "本数x(Kg/本)"
                        suffix = "本"
                    Case Else
                        Debugger.Break()

                End Select


                text = key
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(1).SplitX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = itemName
                w2 = AppState.Measure15 + CuttingData.Columns(1).SplitX + pad
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = CuttingData.gr_tasho_col(key).Value1.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(3).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = CuttingData.gr_tasho_col(key).Value2.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(4).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = CuttingData.gr_tasho_col(key).Value3.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(5).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = CuttingData.gr_tasho_col(key).Value4.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(6).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = count.ToString
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(7).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = weight.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(8).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                If unit <> "Non" Then
                    If unit = AppState.Title03 Then
                        text = "〃"
                        Dim c1 As Single = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                        Dim c2 As Single = canvas.MeasureString(unit, AppState.SmallBodyFont).Width
                        Dim ca As Single = (c2 - c1) / 2
                        w2 = AppState.Measure15 + CuttingData.Columns(8).RightX + pad + ca
                    Else
                        text = unit
                        w2 = AppState.Measure15 + CuttingData.Columns(8).RightX + pad
                    End If
                    canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)
                End If

                text = suffix
                w2 = AppState.Measure15 + CuttingData.Columns(9).RightX + pad
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                AppState.Title03 = unit
                AppState.Flag04 += count
                AppState.Flag05 += weight
                AppState.Flag06 += CuttingData.gr_tasho_col(key).Value1
                AppState.Flag07 += CuttingData.gr_tasho_col(key).Value2
                AppState.Flag08 += CuttingData.gr_tasho_col(key).Value3
                AppState.Flag09 += CuttingData.gr_tasho_col(key).Value4
                AppState.Flag10 += CuttingData.gr_tasho_col(key).Value5
                AppState.Flag11 += CuttingData.gr_tasho_col(key).Value6


            Case "最後の行"

                text = "区分毎合計"
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width

                w5 = AppState.Measure15 + CuttingData.Columns(2).RightX - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w5, top)

                text = AppState.Flag06.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(3).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = AppState.Flag07.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(4).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = AppState.Flag08.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(5).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = AppState.Flag09.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(6).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = AppState.Flag04.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(7).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

                text = AppState.Flag05.ToString("#,###")
                w = canvas.MeasureString(text, AppState.SmallBodyFont).Width
                w2 = AppState.Measure15 + CuttingData.Columns(8).RightX - pad - w
                canvas.DrawString(text, AppState.SmallBodyFont, Brushes.Black, w2, top)

        End Select

    End Sub
End Module
