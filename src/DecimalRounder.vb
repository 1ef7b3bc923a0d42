''' <summary>
''' Rounds the shared InputValue at the place of its fourth significant digit, using the mode named
''' in AppState.LabelText04. RoundByDigits scans the value's text to build Scale, whose reciprocal
''' is that place, and collects the digits after that place into fractionText. It also shows
''' fractionText in the main form's FractionTextBox. The "四捨五入" branch then rounds half up into
''' RoundedValue. The "Jis準拠" branch looks at the first dropped digit, sends an exact 5 to the even
''' neighbour, and writes JisRoundedValue and TruncatedValue. Callers set InputValue before the call
''' and read these module fields afterwards.
''' </summary>
Module DecimalRounder
    Public InputValue As Decimal
    Public RoundedValue As Decimal, WorkingValue As Decimal, TruncatedValue As Decimal, JisRoundedValue As Decimal, Scale As Decimal
    Sub RoundByDigits()
        WorkingValue = InputValue
        JisRoundedValue = 0

        Dim fractionText As String
        Dim significantCount As Short
        Dim character As String
        Dim tailLength As Short '=取扱う数値の小数点以下の個数。
        Dim foundNonZero As String, significantDigits As String

        ' Str reserves a leading space for the sign of non-negative values, and Trim removes it so
        ' that the scan starts on a digit or the point.
        Dim valueText As String = Trim(Str(WorkingValue))
        Dim textLength As Short = Len(valueText)
        '      枝桁単位で四捨五入
        foundNonZero = "no"
        significantDigits = ""
        significantCount = 0
        Scale = 10

        Dim position As Integer
        Dim roundingNote As String
        Dim fractionLength As Short
        Dim tailText, state, digitText, firstDigit As String
        Dim epsilon As Decimal

        ' Scale grows tenfold per digit character, skipping the point. At the fourth
        ' significant digit it is divided back once and the scan stops, so position is left on
        ' that digit.
        For position = 1 To textLength '取扱う数値の小数点の２桁目以降の小数点以下の個数。
            ' Leading zeros also multiply Scale, because the factor is applied before the non-zero
            ' test. Only digits from the first non-zero one onward count toward the four.
            character = Mid(valueText, position, 1)
            Select Case character
                Case "."

                Case Else
                    Scale = Scale * 10
                    Select Case character
                        Case "0"
                        Case "1" To "9"
                            foundNonZero = "yes"
                    End Select
                    If foundNonZero = "yes" Then
                        significantCount = significantCount + 1
                        significantDigits = significantDigits & character
                        Select Case significantCount
                            Case 1 To 3

                            Case 4
                                Scale = Scale / 10
                                Exit For
                        End Select
                    End If
            End Select
        Next

        ' For values of 1 or more, the integer digits are taken back out of Scale.
        Select Case InputValue
            Case Is < 1

            Case 1 To 9.9999999999999999999D

                Scale = Scale / 10
            ' For 12.3456 the scan leaves Scale at 10000 and position on the "4". Dividing by 100
            ' here gives Scale 100, so rounding happens at hundredths and keeps four significant
            ' digits.
            Case 10 To 99.99999999999999999D

                Scale = Scale / 100
            Case 100 To 999.99999999999999999D

                Scale = Scale / 1000
            Case Is >= 1000
                ' Above 1000 the divisor is 10 to the count of integer digits. For example,
                ' 12345.6 leaves Scale 10000, and dividing by 10^5 gives 0.1, so rounding is to
                ' tens: Int(1234.56 + 0.5) / 0.1 = 12350.
                Scale = Scale / CDec(10 ^ Len(Trim(Str(Int(InputValue)))))
        End Select
        ' "9999" remains when no digits follow the fourth significant digit. That happens, for
        ' example, when the scan runs off the end and position is textLength + 1.
        fractionText = "9999"

        ' tailLength is the number of digits left after the scan, not counting the decimal
        ' point.
        Dim tailDigits As String = Replace(Mid(valueText, position + 1), ".", "")
        tailLength = Len(tailDigits)
        If tailLength >= 1 Then
            fractionText = tailDigits
            ' The text box changes only when there is a tail, so otherwise it keeps its earlier
            ' contents.
            My.Forms.MainForm.FractionTextBox.Text = fractionText
        End If

        Select Case AppState.LabelText04
            Case "四捨五入"
                '　　1本も枝の合計も同条件だす-------------------------------------------------
                '　　　　(民間規格に合わせる)
                '        "四捨五入"  '規程無し時→
                '        (債券出来高用)
                RoundedValue = 0

                Select Case InputValue
                    Case 0.0000001D To 0.000000999999999999D
                        RoundedValue = Int(InputValue * 10000000000 + 0.5) / 10000000000
                    Case 0.000001D To 0.00000999999999999D
                        RoundedValue = Int(InputValue * 1000000000 + 0.5) / 1000000000
                    Case 0.00001D To 0.0000999999999999D

                        RoundedValue = Int(InputValue * 100000000 + 0.5) / 100000000
                    Case 0.0001D To 0.000999999999999D
                        RoundedValue = Int(InputValue * 10000000 + 0.5) / 10000000
                    Case 0.001D To 0.00999999999999D
                        RoundedValue = Int(InputValue * 1000000 + 0.5) / 1000000
                    Case 0.01D To 0.099999999999D
                        RoundedValue = Int(InputValue * 100000 + 0.5) / 100000
                    Case 0.1D To 0.999999999999D
                        RoundedValue = Int(InputValue * 10000 + 0.5) / 10000
                    Case 1 To 9.999999999999D
                        RoundedValue = Int(InputValue * 1000 + 0.5) / 1000
                    Case 10 To 99.999999999D

                        RoundedValue = Int(InputValue * 100 + 0.5) / 100
                    Case 100 To 999.999999999D

                        RoundedValue = Int(InputValue * 10 + 0.5) / 10
                    Case Is >= 1000

                        RoundedValue = Int(InputValue + 0.5)
                End Select

                ' Adding 0.5 before Int rounds half up at 1/Scale. With 12.3456 and Scale 100 this
                ' gives Int(1235.06) / 100 = 12.35.
                RoundedValue = Int(InputValue * Scale + 0.5) / Scale
            Case "Jis準拠"
                '        (民間規格に合わせる)
                '      3桁で繰り上げ
                '　　1本も枝の合計も同条件だす-------------------------------------------------

                roundingNote = ""
                state = "継続"

                fractionLength = Len(fractionText)
                ' With no digits past the kept place the value is taken unchanged into
                ' TruncatedValue, and JisRoundedValue stays at the 0 set at the start.
                If tailLength = 0 Then
                    TruncatedValue = WorkingValue
                    roundingNote = "下の桁なし"
                    state = "終了"
                End If

                If state = "継続" Then
                    firstDigit = Mid(fractionText, 1, 1)
                    Select Case firstDigit
                        Case "0" To "4" '一桁目

                            ' The tiny epsilon lets a product that falls just short of a whole
                            ' number still truncate at the kept place when the first dropped digit
                            ' is 0 to 4.
                            epsilon = 0.00000000005D
                            JisRoundedValue = Int(WorkingValue * Scale + epsilon) / Scale

                            roundingNote = "0 to 4 で切捨て"
                        Case "6" To "9"

                            ' Adding 1 before Int raises the last kept digit by one. For example,
                            ' 12.3467 with Scale 100 gives Int(1234.67 + 1) / 100 = 12.35.
                            JisRoundedValue = Int(WorkingValue * Scale + 1) / Scale
                            roundingNote = "6 to 9 で切上げ"
                        Case "5"
                            ' A single 5 is an exact half. tailText starts at the last kept digit,
                            ' and that digit's parity decides the direction. For 12.345 the kept
                            ' digit 4 is even, so the result is 12.34. For 12.335 the kept digit 3
                            ' is odd, so Int(1233.5 + 1) / 100 gives 12.34.
                            If fractionLength = 1 Then
                                tailText = Mid(valueText, position)
                                digitText = Val(Mid(tailText, 1, 1))
                                If digitText Mod 2 = 0 Then
                                    epsilon = 0.00000000005D
                                    JisRoundedValue = Int(WorkingValue * Scale + epsilon) / Scale

                                    roundingNote = "Just 5 偶数で切捨て"
                                Else
                                    JisRoundedValue = Int(WorkingValue * Scale + 1) / Scale
                                    roundingNote = "Just 5 奇数で切上げ"
                                End If

                            Else
                                ' A 5 followed by more digits lies beyond the half, so the value
                                ' always rounds up.
                                JisRoundedValue = Int(WorkingValue * Scale + 1) / Scale
                                roundingNote = "5?? で切上げ"
                            End If
                    End Select
                    TruncatedValue = JisRoundedValue

                End If

            Case Else
                ' Any other mode label reaches Stop with no result written.
                Stop
        End Select

    End Sub

End Module
