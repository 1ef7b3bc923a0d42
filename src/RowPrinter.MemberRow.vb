' Prints one row of the member-quantity table onto the given drawing surface. It reads the row's
' fields from CuttingData.フル部材 and places each value against column edges from CuttingData.ブロック,
' offset by AppState.Measure15. Numbers are right-aligned by subtracting their measured width from
' a column's right edge, and text starts half a unit past a column's left edge. Rows must be drawn
' in order: the mark, size and remark columns print a ditto mark when the value matches what the
' previous call left in AppState.Title01, Title02 and Title03, and the method updates those fields
' before it returns.
Option Strict Off
Option Explicit On

Partial Module RowPrinter

    ' ==========================================================
    '　関数名：Sub DrawRow(ByVal 帳票 As Object, ByVal 行 As Object, ByVal 行位置Y As Object)
    '　機能：部材量欄
    '　戻値：なし
    '　引数：ByVal 帳票 As Object - 印刷対象の帳票オブジェクト
    '　　　：ByVal 行 As Object - 行番号
    '　　　：ByVal 行位置Y As Object - 印字するY座標
    Public Sub DrawRow(ByVal 帳票 As Object, ByVal 行 As Object, ByVal 行位置Y As Object)

        Dim sng_tusu As Single
        Dim str_stxt As String
        Dim int_su As Integer
        Dim sng_len As Single
        Dim str_KGtani As String
        Dim sng_kg As Single
        Dim ADD As String
        Dim S3, S2, S4, S1, S5 As Single
        Dim tekiyou As String
        Dim sngX, sngY As Single
        Dim qf_含塗異種 As String
        Dim int_kg As Integer
        Dim s_1, S6, sngCol As Single
        Dim str_gyo As String = 行.ToString()
        Dim str_Usizai As String
        Dim str_bnmei As String = Trim(CuttingData.フル部材(CInt(行)).Mark)
        str_Usizai = Trim(CuttingData.フル部材(CInt(行)).SizeText)
        Dim str_moto, str_saki As String
        Dim sng_sa1, sng_sa2 As Single

        ' When PathPart06 is "----", the size text is replaced by whatever FormatFirstSpacedWord
        ' writes into its second argument; "空白" keeps the size text as read.
        Select Case AppState.PathPart06
          Case "空白"

            str_Usizai = str_Usizai

          Case "----"

            str_moto = str_Usizai
            str_saki = ""
            Call RegistrationModule.FormatFirstSpacedWord(str_moto, str_saki)
            str_Usizai = str_saki

        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName
        sng_kg = CuttingData.フル部材(CInt(行)).KgPerMeter
        int_su = CuttingData.フル部材(CInt(行)).Quantity
        sng_len = CuttingData.フル部材(CInt(行)).Length
        ' Weight is rounded to a whole number here; with the "#,###" format used below, a weight
        ' of 0 prints nothing and 1234 prints 1,234.
        int_kg = CInt(CuttingData.フル部材(CInt(行)).Weight)
        tekiyou = Trim(CuttingData.フル部材(CInt(行)).Material)
        qf_含塗異種 = Trim(CuttingData.フル部材(CInt(行)).AssemblyType)
        str_KGtani = Trim(CuttingData.フル部材(CInt(行)).CalcTitle)
        str_stxt = ""

        ' The calculation title picks the unit word printed in the last column; the per-metre
        ' title prints no unit, and a title not listed here reaches Stop.
        Select Case str_KGtani
          Case "(Kg/m)x長さ"

          Case "縦x横x(Kg/㎡)"

            str_stxt = "枚"

          Case "(㎡)x(Kg/㎡)"

            str_stxt = "㎡"

          Case "本数x(Kg/本)"

            str_stxt = "本"

          Case Else

            Stop

        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' s_1 is the half-unit gap kept between text and a column line; S1, the width of the ditto
        ' mark, is used later to centre a ditto in the mark column.
        s_1 = 0.5F
        ADD = "〃"
        S1 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width

        ADD = str_gyo
        S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width

        ' The row number is right-aligned against the edge of block 1.
        sngX = AppState.Measure15 + CuttingData.ブロック(1).ブロック幅 - s_1 - S2
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        Call MeasureLabelOffset(帳票, str_bnmei)

        ' Marks "Non-Non" and "non" leave the mark column blank; so do "部材順集計" and any ValueText02
        ' not listed.
        If str_bnmei = "Non-Non" Or str_bnmei = "non" Then

        Else

          Select Case AppState.ValueText02

            Case "部材順集計"

            Case "入力順", "部材順", "部材順VB版互換"

              ' For the same label as the previous row, draw a ditto and redraw Title05 at the x
              ' that the earlier row stored in Padding01.
              If AppState.Title04 = AppState.Title01 Then

                S6 = 帳票.MeasureString(AppState.Title01, AppState.SmallBodyFont).Width

                ' S3 is always the positive half-difference; for example, a label 12 wide and a
                ' ditto 4 wide give S3 = 4.
                If S6 = S1 Then
                  S3 = 0
                ElseIf S6 < S1 Then
                  S3 = (S1 - S6) / 2
                Else
                  S3 = (S6 - S1) / 2
                End If

                ADD = "〃"
                sngY = AppState.Measure15 + CuttingData.ブロック(1).ブロック幅 + S3
                帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngY, 行位置Y)

                ADD = AppState.Title05
                sng_tusu = AppState.Padding01
                帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sng_tusu, 行位置Y)
                AppState.CurrentProjectName = AppState.CurrentProjectName
              Else

                ADD = AppState.Title04
                S5 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
                ' S3 centres a label that is narrower than the ditto mark; wider labels start
                ' right at the gap.
                If S5 < S1 Then
                  S3 = (S1 - S5) / 2
                Else
                  S3 = 0
                End If

                AppState.CurrentProjectName = AppState.CurrentProjectName

                ' When both title parts are empty, the plain mark is printed two gaps in from the
                ' column line.
                If AppState.Title04 = "" And AppState.Title05 = "" Then

                  ADD = str_bnmei

                  sngY = AppState.Measure15 + CuttingData.ブロック(1).ブロック幅 + s_1

                  sngX = sngY + s_1

                  帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)
                  AppState.CurrentProjectName = AppState.CurrentProjectName

                Else

                  ADD = AppState.Title04
                  sngY = AppState.Measure15 + CuttingData.ブロック(1).ブロック幅 + s_1

                  sngX = sngY + S3
                  帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

                  ADD = AppState.Title05
                  ' Title05 starts after the end of Title04: its x is Title04's x plus its width
                  ' plus S3, minus the gap.
                  sng_tusu = sngX + S5 + S3 - s_1
                  帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sng_tusu, 行位置Y)
                  AppState.CurrentProjectName = AppState.CurrentProjectName
                End If

                ' Padding01 remembers where Title05 was drawn, so that a following ditto row can
                ' reprint it in the same place.
                AppState.Padding01 = sng_tusu
                AppState.CurrentProjectName = AppState.CurrentProjectName
              End If

              AppState.CurrentProjectName = AppState.CurrentProjectName

          End Select

        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' A size equal to the previous row's prints a ditto centred under where the size would be;
        ' a 40-wide size and a 10-wide ditto put it 15 further right.
        If str_Usizai = AppState.Title02 Then
          ADD = "〃"
          S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
          S4 = 帳票.MeasureString(str_Usizai, AppState.SmallBodyFont).Width
          sng_sa1 = (S4 - S2) / 2
          sngX = AppState.Measure15 + CuttingData.ブロック(2).ブロック幅 + s_1 + sng_sa1
        Else
          ADD = str_Usizai
          sngX = AppState.Measure15 + CuttingData.ブロック(2).ブロック幅 + s_1
        End If
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        ' A kg/m of zero leaves the cell empty; any other value prints with one decimal,
        ' right-aligned in block 4.
        If sng_kg = 0 Then

        Else
          ADD = sng_kg.ToString("F1")
          S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
          sngX = AppState.Measure15 + CuttingData.ブロック(4).ブロック幅 - s_1 - S2
          帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)
        End If

        '本数
        ADD = int_su.ToString
        S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
        sngX = AppState.Measure15 + CuttingData.ブロック(5).ブロック幅 - s_1 - S2
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        '長さ
        Select Case sng_len
          ' Decimal places shrink as the length grows, so the cell stays narrow: 0.5 gives 0.500,
          ' 5.25 gives 5.25, 12.34 gives 12.3 and 1234.4 gives 1,234 with a group separator;
          ' negative lengths fall in the first case.
          Case Is < 1
            ADD = sng_len.ToString("N3")
          Case Is < 10
            ADD = sng_len.ToString("N2")
          Case Is < 100
            ADD = sng_len.ToString("N1")
          Case Is >= 100
            ADD = sng_len.ToString("N0")
        End Select

        S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
        sngX = AppState.Measure15 + CuttingData.ブロック(6).ブロック幅 - s_1 - S2
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        '重量
        ADD = int_kg.ToString("#,###")
        S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
        sngX = AppState.Measure15 + CuttingData.ブロック(7).ブロック幅 - s_1 - S2
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        '摘要
        sngCol = 0
        ' A remark of "Non" leaves the cell empty; the remark column starts at block 7 in the
        ' general layout and at block 8 in the QF layout.
        If tekiyou = "Non" Then

        Else
          Select Case AppState.Name03
            Case "一般様式"
              sngCol = CuttingData.ブロック(7).ブロック幅
            Case "ＱＦ様式"
              sngCol = CuttingData.ブロック(8).ブロック幅
          End Select

          ' A repeated remark prints a ditto, centred the same way as in the size column.
          If tekiyou = AppState.Title03 Then

            ADD = "〃"

            S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width

            S4 = 帳票.MeasureString(tekiyou, AppState.SmallBodyFont).Width

            sng_sa2 = (S4 - S2) / 2
            sngX = AppState.Measure15 + sngCol + s_1 + sng_sa2

          Else

            ADD = tekiyou
            sngX = AppState.Measure15 + sngCol + s_1

          End If

          帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)
        End If

        ' The unit column is block 9 in the general layout; the QF layout first puts ○ for TN just
        ' past block 7 or ● for KM right-aligned to block 8, then uses block 10 for the unit.
        Select Case AppState.Name03
          Case "一般様式"
            sngCol = CuttingData.ブロック(9).ブロック幅
          Case "ＱＦ様式"
            Select Case qf_含塗異種
              Case "TN"
                ADD = "○"
                sngX = AppState.Measure15 + CuttingData.ブロック(7).ブロック幅 + 0.3
              Case "KM"
                ADD = "●"
                S2 = 帳票.MeasureString(ADD, AppState.SmallBodyFont).Width
                sngX = AppState.Measure15 + CuttingData.ブロック(8).ブロック幅 - S2 + 0.3
              Case "No"
                ADD = ""
              Case Else
                ADD = ""
            End Select
            帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)
            sngCol = CuttingData.ブロック(10).ブロック幅
        End Select
        ADD = str_stxt
        sngX = AppState.Measure15 + sngCol + s_1
        帳票.DrawString(ADD, AppState.SmallBodyFont, System.Drawing.Brushes.Black, sngX, 行位置Y)

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Store this row's size, remark and mark label for the next call's ditto checks.
        AppState.Title02 = str_Usizai
        AppState.Title03 = tekiyou
        AppState.Title01 = AppState.Title04
        ' An empty label is replaced by a fixed string, so an empty Title04 on the next row does
        ' not count as a repeat.
        If AppState.Title01 = "" Then AppState.Title01 = "896745kdydfgexkck"

    End Sub
End Module
