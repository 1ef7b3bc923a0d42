' Sorts the shared cut-item list by Length from longest to shortest, and rewrites text so that its
' first space becomes a hyphen. The sort works in place on CuttingData.CutItems from index 1 to
' CutItemCount and uses slot 1 of SwapBuffer as its only temporary storage.
Partial Module RegistrationModule
    Public Sub SortRecordsByFrm()

        ''/桁検出法
        Dim i As Single
        ReDim CuttingData.SwapBuffer(1)

        Dim g, j, k, son As Single
        g = 1
        son = CuttingData.CutItemCount
        k = son
        ' The gap i starts at half the item count and halves after each stage until it reaches 0.
        ' Each sweep swaps item g with item g+i whenever the earlier item is shorter. son records
        ' the last swap position, so the next sweep stops at son - i, and a sweep with no swaps
        ' ends the stage. For 5 items the gaps are 2 and then 1.
        i = k \ 2
        Do While i > 0
            j = k - i
            Do
                son = 0
                For g = 1 To j
                    If CuttingData.CutItems(g).Length < CuttingData.CutItems(g + i).Length Then

                        CuttingData.SwapBuffer(1) = CuttingData.CutItems(g)
                        CuttingData.CutItems(g) = CuttingData.CutItems(g + i)
                        CuttingData.CutItems(g + i) = CuttingData.SwapBuffer(1)
                        son = g
                    End If

                Next g
                j = son - i
            Loop Until son = 0
            i = i \ 2
        Loop

    End Sub
    Public Sub FormatFirstSpacedWord(ByVal as1 As Object, ByRef by As Object)

        ''/英字の場合
        Dim k, i As Integer
        Dim moji, hyoji As String

        k = Len(as1)
        moji = ""
        hyoji = ""
        by = ""
        ' Characters are copied until the first space. At that point "-" and the rest of the text
        ' are appended, so "AB CD E" becomes "AB-CD E". Text without a space is copied unchanged,
        ' and empty input gives "".
        For i = 1 To k
            moji = Mid(as1, i, 1)

            Select Case moji

                Case " "
                    ''２バイト文字が入っている時は、以下の処理
                    hyoji = as1.substring(i)

                    by = by & "-" & hyoji
                    Exit For

                Case Else
                    by = by & moji
            End Select
        Next i

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Module
