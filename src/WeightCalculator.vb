''' <summary>
''' Computes the weight of one piece and of a line of pieces from a unit weight, a length and a
''' count. Each weight is rounded according to the mode in AppState.LabelText04. CalculateWeight
''' stores the inputs in CuttingData, ApplyRoundingMode turns them into CuttingData.PieceWeight, and
''' ComputeTotal combines that with CuttingData.PieceCount into CuttingData.LineWeight, which goes
''' back through the ByRef argument. In "四捨五入" mode both steps round half up directly. In "Jis準拠"
''' mode both go through ComputeByMode, which reads digits from the number's text and sends an exact
''' 5 to the even neighbour. Module fields carry results between steps, and non-zero override fields
''' replace computed weights before rounding.
''' </summary>
Module WeightCalculator
    Public RoundedWeight As Double
    Public TotalWeight As Double, ManualWeightOverride As Double, TotalOverride As Double, LastRoundedWeight As Double
    Public CalcModeLabel As String

    Sub CalculateWeight(ByVal unitWeight As Object, ByVal length As Object, ByVal count As Object, ByRef result As Object)
        '第４章
        '1本当たりの重量の算出
        CuttingData.UnitWeight = unitWeight   '単位重量
        ' The length is rounded half up to one decimal before any weight is derived, so 123.46
        ' becomes Int(1234.6 + 0.5) / 10 = 123.5.
        CuttingData.PieceLength = Int(length * 10 + 0.5) / 10 '長さ
        ' ApplyRoundingMode reads the UnitWeight and PieceLength just stored, so they must be
        ' assigned before this call.
        Call ApplyRoundingMode()
        Dim pieceWeight As Single = CuttingData.PieceWeight
        CuttingData.PieceCount = count '本数
        ' ComputeTotal reads PieceWeight from the previous step and the PieceCount set just above,
        ' so both must be in place first.
        Call ComputeTotal()
        result = CuttingData.LineWeight

    End Sub


    Sub ApplyRoundingMode()
        Dim result As Integer
        Dim weight As Double
        Dim answer As Short
        Dim message As String
        '総重量の算出
        Dim length, unitWeight As Double
        length = CuttingData.PieceLength '1本当たりの長さ
        unitWeight = CuttingData.UnitWeight '単位重量
        '       有効桁数の設定----------------------------------------------
        Select Case AppState.LabelText04
            Case "四捨五入"
                Select Case CuttingData.ConversionMethod '換算格率
                    Case "単位重量(Kg/m)に、長さを掛ける"
                        ' The unit weight is scaled by length / 1000; for example, 2.5 and 1200
                        ' give about 3.
                        weight = unitWeight / 1000 * length
                        ' Zero means no override. Any non-zero ManualWeightOverride replaces the
                        ' computed weight.
                        If ManualWeightOverride = 0 Then
                        Else
                            weight = ManualWeightOverride
                        End If
                    Case "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                        weight = AppState.ZoomRatio
                    ' This method and the next leave weight at 0. A weight of 0 matches no band
                    ' below, so RoundedWeight stays 0.
                    Case "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                    Case "本数（数量）に、重量(Kg/本)を掛ける"
                    ' An unrecognised conversion method beeps, shows a message box and halts at
                    ' Stop.
                    Case Else
                        Beep()
                        message = ""
                        message = message & "予想外の処理です、停止します。" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
                        message = message & "『Module3』 場所→重量計算をする1本" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
                        answer = MsgBox(message, 0, " 『予想外の処理』→停止")
                        Stop
                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName
                RoundedWeight = 0
                '         (民間規格に合わせる)
                '        "四捨五入"  '規程無し時→
                '        (債券出来高用)

                Select Case weight
                    ' Each band scales the weight before adding 0.5, so three significant digits
                    ' are kept. For example, 2.3456 falls in the 1 to 10 band and becomes
                    ' Int(234.56 + 0.5) / 100 = 2.35. Weights below 0.001 match no band and leave
                    ' 0.
                    Case 0.001 To 0.00999999999999
                        RoundedWeight = Int(weight * 100000 + 0.5) / 100000
                    Case 0.01 To 0.099999999999
                        RoundedWeight = Int(weight * 10000 + 0.5) / 10000
                    Case 0.1 To 0.999999999999
                        RoundedWeight = Int(weight * 1000 + 0.5) / 1000
                    Case 1 To 9.999999999999
                        RoundedWeight = Int(weight * 100 + 0.5) / 100
                    Case 10 To 99.999999999
                        RoundedWeight = Int(weight * 10 + 0.5) / 10
                    Case Is >= 100
                        RoundedWeight = Int(weight + 0.5)
                End Select
                CuttingData.PieceWeight = RoundedWeight
                ' LastRoundedWeight keeps a copy of the piece weight in this module as well as in
                ' CuttingData.
                LastRoundedWeight = RoundedWeight
            Case "Jis準拠"
                Select Case CuttingData.ConversionMethod '換算格率
                    Case "単位重量(Kg/m)に、長さを掛ける"
                    Case "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                    Case "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                    Case "本数（数量）に、重量(Kg/本)を掛ける"
                    Case Else
                        Beep()
                        message = ""
                        message = message & "予想外の処理です、停止します。" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
                        message = message & "『Module3』 場所→重量計算をする1本" & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10)
                        answer = MsgBox(message, 0, " 『予想外の処理』→停止")
                        Stop
                End Select

                CalcModeLabel = "１本の重量算出"
                ' In this mode the check above only validates the method. ComputeByMode then
                ' writes RoundedWeight and CuttingData.PieceWeight itself.
                Call ComputeByMode(CalcModeLabel)

                RoundedWeight = RoundedWeight
                If CuttingData.ConversionMethod = "縦・横寸法に、単位重量(Kg/㎡)を掛ける" Then
                End If
            Case Else
                Stop
        End Select

        result = result
    End Sub

    Sub ComputeTotal()
        '總重量の算出
        Dim count As Short
        Dim weight As Single
        Dim pieceWeight As Single
        pieceWeight = CuttingData.PieceWeight
        count = CuttingData.PieceCount '本数
        '有効桁数の設定----------------------------------------------
        Select Case AppState.LabelText04
            Case "四捨五入"
                '        (民間規格に合わせる)
                '        "四捨五入"  '規程無し時→
                '        (債券出来高用)
                '　　鉄筋は整数単位でだす
                weight = pieceWeight * count
                ' Zero means no override. A non-zero TotalOverride replaces the product of piece
                ' weight and count.
                If TotalOverride = 0 Then
                Else
                    weight = TotalOverride
                End If
                ' TextBox8 shows the line weight before rounding.
                My.Forms.MainForm.TextBox8.Text = weight
                Select Case weight
                    ' Totals below 1, including 0, are raised to 1. Other totals round half up to
                    ' whole units, so 2.35 * 7 = 16.45 becomes Int(16.95) = 16.
                    Case Is < 1
                        weight = 1
                    Case Else
                        weight = Int(weight + 0.5)
                End Select
                TotalWeight = weight
                CuttingData.LineWeight = TotalWeight

            Case "Jis準拠"
                CalcModeLabel = "１行の重量算出"
                ' ComputeByMode multiplies the module's RoundedWeight by the count, so in this
                ' mode the piece step must already have run and set that field.
                Call ComputeByMode(CalcModeLabel)

                TotalWeight = TotalWeight
            Case Else
                Stop
        End Select
    End Sub

    ''' <summary>
    ''' mode picks the piece or the line computation by its exact label text; any other value stops.
    ''' Results go to RoundedWeight or TotalWeight and to the matching CuttingData field.
    ''' </summary>
    Sub ComputeByMode(ByVal mode As Object)
        '1行の重量算出

        Dim loopIndex, digit As Short
        Dim digitText, restText, roundingNote As String
        Dim nextDigit As Short
        Dim nextText As String
        Dim lengthValue, roundedLength As Double
        Dim multiplier As Short
        Dim lengthInMeters, lengthRange, countValue, pieceWeight, roundedUnit As Double
        Dim pieceLength As Double = CuttingData.PieceLength
        Dim offset, prevDigit As Short
        Dim prevText As String
        Dim pointIndex, textLength, digitPos As Short
        Dim scaleFactor, lineResult, lineWeight As Double
        Dim pieceCount As Short
        Dim unitWeight As Double = CuttingData.UnitWeight
        pieceCount = CuttingData.PieceCount '本数
        Dim epsilon As Double
        Dim lineText, weightText As String
        Dim pieceResult As Double
        Dim unitText, exitFlag As String

        Select Case mode
            Case "１本の重量算出"
                lengthValue = pieceLength '1本当たりの長さ
                Select Case lengthRange
                    Case 0 To 9.99999999999999
                        ' The length is rounded half up to two decimals and then divided by 1000
                        ' before it multiplies the unit weight.
                        roundedLength = Int(lengthValue * 100 + 0.5) / 100
                    Case 10 To 99.9999999999999
                        roundedLength = Int(lengthValue * 10 + 0.5) / 10
                End Select
                lengthInMeters = roundedLength / 1000

                ' The unit weight is rounded to the number of decimals its text shows. For
                ' example, "7.25" has offset 2 and multiplier 100, so it stays 7.25. Three or more
                ' decimals round to four places, so 2.123456 becomes 2.1235.
                unitText = Trim(Str(unitWeight))
                textLength = Len(unitText)
                pointIndex = InStr(1, unitText, ".")

                Select Case pointIndex
                    Case 0
                        ' A unit weight with no point is already whole, so this rounding leaves it
                        ' unchanged.
                        roundedUnit = Int(unitWeight + 0.5)
                    Case Else
                        offset = textLength - pointIndex
                        Select Case offset
                            Case 1
                                multiplier = 10
                            Case 2
                                multiplier = 100
                            Case Else
                                multiplier = 10000
                        End Select
                        roundedUnit = Int(unitWeight * multiplier + 0.5) / multiplier
                End Select

                pieceWeight = roundedUnit * lengthInMeters
                If ManualWeightOverride = 0 Then
                Else
                    pieceWeight = ManualWeightOverride
                End If

                weightText = Trim(Str(pieceWeight))
                ' scaleFactor is the power of ten for the kept places, and digitPos is where the
                ' first dropped digit sits in weightText. For example, 2.3456 keeps hundredths,
                ' and position 5 holds its "5". Select takes the first matching case, so the band
                ' from 0 only catches values the two narrower bands above it left.
                Select Case pieceWeight
                    Case 0.001 To 0.00999999999
                        scaleFactor = 100000
                        digitPos = 7
                    Case 0.01 To 0.0999999999
                        scaleFactor = 10000
                        digitPos = 6
                    Case 0 To 0.999999999
                        scaleFactor = 1000
                        digitPos = 5
                    Case 1 To 9.999999999
                        scaleFactor = 100
                        digitPos = 5
                    Case 10 To 99.99999999
                        scaleFactor = 10
                        digitPos = 5
                    Case 100 To 99999.999999999
                        scaleFactor = 1
                        ' Appending "." makes the search succeed for whole numbers. In that case
                        ' digitPos lands past the end, Mid returns "", Val gives 0, and the
                        ' truncating branch returns the integer unchanged.
                        digitPos = InStr(weightText & ".", ".") + 1
                    Case Else
                        ' Negative weights and weights above the top band halt here.
                        Stop
                End Select

                digitText = Mid(weightText, digitPos, 1)
                restText = Mid(weightText, digitPos + 1, 5)
                digit = Val(digitText)
                roundingNote = ""
                epsilon = 0.00000000005

                Select Case digit
                    Case 0 To 4
                        ' The small epsilon lets a product just short of a whole number truncate
                        ' correctly when the dropped digit is 0 to 4.
                        pieceResult = Int(pieceWeight * scaleFactor + epsilon) / scaleFactor
                        roundingNote = "0 to 4 で切捨て"
                    Case 6 To 9
                        ' Adding 1 to the truncated product raises the last kept digit. For
                        ' example, 2.3467 gives (234 + 1) / 100 = 2.35.
                        pieceResult = (Int(pieceWeight * scaleFactor) + 1) / scaleFactor
                        roundingNote = "6 to 9 で切上げ"
                    Case 5
                        exitFlag = "抜けない"
                        ' Up to five digits after the 5 are checked. Any non-zero digit puts the
                        ' value past the half, so it rounds up. The loop does not stop early, but
                        ' every hit sets the same value.
                        For loopIndex = 1 To 5
                            nextText = Mid(restText, loopIndex, 1)
                            nextDigit = Val(nextText)
                            If nextDigit > 0 Then
                                pieceResult = (Int(pieceWeight * scaleFactor) + 1) / scaleFactor
                                roundingNote = "5 up で切上げ"
                                exitFlag = "抜ける"
                            End If
                        Next
                        Select Case exitFlag
                            Case "抜ける"
                            Case "抜けない"
                                ' The digit before digitPos, the point skipped, is the last
                                ' kept digit, and its parity decides the exact-5 case.
                                prevText = Mid(Replace(weightText, ".", ""), digitPos - 2, 1)
                                prevDigit = Val(prevText)
                                ' For example, 2.345 has kept digit 4, which is even, so
                                ' Int(234.5) / 100 = 2.34. For 2.355 the kept digit 5 is odd, so
                                ' the result is 2.36.
                                If prevDigit Mod 2 = 0 Then
                                    pieceResult = Int(pieceWeight * scaleFactor) / scaleFactor
                                    roundingNote = "Just 5 偶数で切捨て"
                                Else
                                    pieceResult = (Int(pieceWeight * scaleFactor) + 1) / scaleFactor
                                    roundingNote = "Just 5 奇数で切上げ"
                                End If
                        End Select

                End Select

                RoundedWeight = pieceResult
                CuttingData.PieceWeight = RoundedWeight
            Case "１行の重量算出"
                countValue = pieceCount '本数
                ' The line weight uses RoundedWeight left by the piece step, unless a non-zero
                ' TotalOverride replaces it.
                lineWeight = RoundedWeight * countValue
                If TotalOverride = 0 Then
                Else
                    lineWeight = TotalOverride
                End If

                roundingNote = ""
                Select Case lineWeight
                    ' Any line weight up to 0.999999999, including 0, is forced to 1.
                    Case Is <= 0.999999999
                        lineResult = 1
                        roundingNote = "無条件で 1 kg"
                    Case Is >= 1
                        restText = ""
                        lineText = Trim(Str(lineWeight))
                        ' With no point the weight is already whole and is kept as it is.
                        offset = InStr(lineText, ".")
                        Select Case offset
                            Case 0
                                lineResult = lineWeight
                            Case Is > 0
                                ' The first decimal digit decides the rounding, and up to four
                                ' later digits settle a 5. For example, 16.45 has first decimal 4,
                                ' so Int(16.45 + 0.0000001) = 16. For 16.75 the result is 17.
                                digitText = Mid(lineText, offset + 1, 1)
                                restText = Mid(lineText, offset + 2, 4)
                                digit = Val(Mid(digitText, 1, 1))
                                roundingNote = ""
                                Select Case digit
                                    Case Is <= 4
                                        lineResult = Int(lineWeight + 0.0000001)
                                        roundingNote = "0 to 4 で切捨て"
                                    Case Is >= 6
                                        lineResult = Int(lineWeight) + 1
                                        roundingNote = "6 to 9 で切上げ"
                                    Case 5
                                        exitFlag = "抜けない"
                                        For loopIndex = 1 To 4
                                            nextText = Mid(restText, loopIndex, 1)
                                            nextDigit = Val(nextText)
                                            If nextDigit > 0 Then
                                                lineResult = Int(lineWeight) + 1
                                                roundingNote = "5 up で切上げ"
                                                exitFlag = "抜ける"
                                            End If
                                        Next

                                        Select Case exitFlag
                                            Case "抜ける"
                                            Case "抜けない"
                                                ' For an exact half, the units digit just before the
                                                ' point decides. 16.5 has an even 6 and stays 16,
                                                ' while 17.5 goes to 18.
                                                digitText = Mid(lineText, offset - 1, 1)
                                                digit = Val(digitText)
                                                If digit Mod 2 = 0 Then
                                                    lineResult = Int(lineWeight)
                                                    roundingNote = "Just 5 偶数で切捨て"
                                                Else
                                                    lineResult = Int(lineWeight) + 1
                                                    roundingNote = "Just 5 奇数で切上げ"
                                                End If
                                        End Select

                                End Select

                            Case Else
                                Stop
                        End Select

                End Select

                ' CalculateWeight returns this value through CuttingData.LineWeight.
                TotalWeight = lineResult
                CuttingData.LineWeight = TotalWeight
            Case Else
                Stop
        End Select
    End Sub


End Module
