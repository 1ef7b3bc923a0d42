''' <summary>
''' Converts an old-format cutting detail file into detail rows, in either the general legacy layout
''' or the MaruC layout. Each row's member-size code is looked up in a merged table of master codes
''' and the user's own registered codes. Load reads the personal code file, the part master and the
''' merged table in that order, because the detail loaders match codes against MergedCodes and the
''' merge uses both counts. Codes with no match are collected as unknown codes; while any exist, the
''' form switches to a layout that keeps only the unknown-code controls usable until
''' FinishCodeButton appends them to the personal codes. ContinueImportButton then copies the old
''' files aside, merges again in the chosen priority order, gives every row its calculation method
''' and rewrites the detail file.
''' </summary>
Public Class MemberConversionForm

    ''' <summary>
    ''' Number of entries in CuttingData.PersonalCodes, which this form fills from index 1.
    ''' </summary>
    Dim personalCount As Short
    ''' <summary>
    ''' Last filled index of MergedCodes, which equals masterCount plus personalCount after either
    ''' merge.
    ''' </summary>
    Dim mergedCount As Short
    ''' <summary>
    ''' Written by the two priority radio handlers and read by ContinueImportButton_Click to choose
    ''' the merge order.
    ''' </summary>
    Dim priorityMode As String
    ''' <summary>
    ''' Number of distinct member codes that the detail loaders found with no merged match;
    ''' UnknownCodes holds them at 1..unknownCount.
    ''' </summary>
    Dim unknownCount As Short
    ''' <summary>
    ''' Every method radio handler sets this together with methodText. The register and change
    ''' buttons refuse a methodText of "未指定".
    ''' </summary>
    Dim methodCode As String
    Dim methodText As String
    ''' <summary>
    ''' 1-based index into PersonalCodes taken from the list selection; it is 0 when nothing is
    ''' selected.
    ''' </summary>
    Dim selectedPersonal As Short
    Dim selectedUnknown As Short
    ''' <summary>
    ''' Switches between "表示していない" and "表示中" so that MasterTableButton acts as a show/hide toggle.
    ''' </summary>
    Dim masterViewState As String
    ''' <summary>
    ''' Holds "終了No" until the form hands control back, so FormClosing knows whether ReturnToCaller
    ''' still has to run.
    ''' </summary>
    Dim closeState As String
    Dim masterCount As Short

    Private Sub MemberConversionForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window directly still shows the caller forms again. Once ReturnToCaller or
        ' ContinueImportButton has set "終了OK", this branch is skipped and the hand-back is not
        ' repeated.
        If closeState = "終了No" Then
            ReturnToCaller()
        End If
    End Sub

    Private Sub MemberConversionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        closeState = "終了No"
        VersionLabel.Text = "F26"

        Me.Width = 833
        Me.Height = 604

        Me.CenterToScreen()

        ' Personal codes must be read before MergeMasterFirst, which copies PersonalCodes up to
        ' personalCount.
        LoadPersonalCodes()

        Dim masterTotal As Short
        ' masterTotal is read back after this call as the master entry count.
        RegistrationModule.LoadPartMaster(masterTotal)

        masterCount = masterTotal
        ReDim CuttingData.MergedCodes(300)
        ' This first merge is master-first; ContinueImportButton_Click merges again using the
        ' priority the user picks.
        MergeMasterFirst()

        mergedCount = masterCount + personalCount
        ReDim Preserve CuttingData.MergedCodes(mergedCount)

        ' When a radio changes state here, its CheckedChanged handler runs and gives priorityMode
        ' or the method fields a starting value.
        MasterPriorityRadio.Checked = True
        AlternateUnspecifiedRadio.Checked = True
        UnspecifiedMethodRadio.Checked = True

        ' NoteText03 names the old format of the file in AppState.Option06. Each loader fills
        ' DetailRows, Mode03 and the unknown-code list.
        Select Case AppState.NoteText03
            Case "一般用ﾌｧｲﾙ"
                OldFormatCheck.Checked = True
                LoadLegacyDetails()
            Case "ﾏﾙC専用ﾌｧｲﾙ"
                CompatibleCheck.Checked = True
                LoadCompatibleDetails()
            Case Else
                Stop
        End Select

        ' ShowDetailGrid depends on Mode03, which the loader just above has set.
        ShowDetailGrid()
        masterViewState = "表示していない"
        ' With no unknown codes, the normal layout shows the personal list. Otherwise the
        ' unknown-code layout takes over, and the personal list stays empty until
        ' FinishCodeButton_Click fills it.
        Select Case unknownCount
            Case 0
                ShowPersonalCodes()
            Case Is >= 1
                ShowUnknownCodes()
                ShowUnknownLayout()
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Fills DetailGrid with one row per detail row: number, mark, size, length, quantity, material
    ''' and unit weight in columns 0 to 6.
    ''' </summary>
    Private Sub ShowDetailGrid()

        Dim i, j As Integer

        Dim rowHeight, gridHeight As Integer
        ' The margins count whole 19-pixel rows that fit below the 30-pixel header. For example, a
        ' 410-pixel grid gives Int(380 / 19) = 20 for MarginTop, 10 for MarginBottom and 19 for
        ' MarginLeft.
        rowHeight = 19
        gridHeight = DetailGrid.Height
        AppState.MarginTop = Int((gridHeight - 30) / rowHeight)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        ' The grid stays hidden while its rows are filled, so it is not drawn half filled.
        DetailGrid.Visible = False

        DetailGrid.RowCount = AppState.Mode03
        DetailGrid.ColumnHeadersHeight = 30

        Dim rowIndex, col As Integer
        ' Grid rows are 0-based while DetailRows is 1-based, hence i - 1.
        For i = 1 To DetailGrid.RowCount
            rowIndex = i - 1
            DetailGrid.Rows(rowIndex).Height = rowHeight
            For col = 0 To 5
                DetailGrid.Item(col, rowIndex).Value = ""
            Next
        Next

        Dim mark, memberSize, material As String
        Dim length As Single
        Dim quantity As Integer
        Dim weight As Single
        j = 0

        mark = ""
        memberSize = ""
        material = ""
        length = 0.0

        quantity = 0
        weight = 0.0

        For i = 1 To AppState.Mode03

            mark = Trim(CuttingData.DetailRows(i).Mark)
            memberSize = Trim(CuttingData.DetailRows(i).MemberSize)
            length = CuttingData.DetailRows(i).Length
            quantity = CuttingData.DetailRows(i).Quantity
            material = Trim(CuttingData.DetailRows(i).Material)
            weight = CuttingData.DetailRows(i).UnitWeight

            j = i - 1
            ' Column 0 shows the 1-based row number; DetailGrid_CellClick maps back by adding 1 to
            ' the row index.
            DetailGrid.Item(0, j).Value = i
            DetailGrid.Item(1, j).Value = mark
            DetailGrid.Item(2, j).Value = memberSize
            DetailGrid.Item(3, j).Value = length
            DetailGrid.Item(4, j).Value = quantity
            DetailGrid.Item(5, j).Value = material
            DetailGrid.Item(6, j).Value = weight
        Next

        DetailGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        DetailGrid.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the personal code file into PersonalCodes from index 1. Each line holds a code, a
    ''' method text and a method code separated by commas.
    ''' </summary>
    Private Sub LoadPersonalCodes()

        Dim fileName As String
        Dim code, textPart, codePart, lineText As String
        Dim fileNo As Integer

        fileName = AppState.MemoFolder & "\F26_計算方法_新略号.DAT"
        lineText = ""
        fileNo = FreeFile()
        ' Input mode needs the file to exist; FileOpen throws when it is missing.
        FileOpen(fileNo, fileName, OpenMode.Input)

        personalCount = 0

        ' The array starts with room for 100 entries and grows by 100 whenever the count passes
        ' its upper bound. After the loop it is trimmed to the count.
        ReDim CuttingData.PersonalCodes(100)

        Dim source As String
        source = "ｸﾘｯﾌﾟﾌｧｲﾙ"

        Do Until EOF(fileNo)
            personalCount = personalCount + 1
            If personalCount > UBound(CuttingData.PersonalCodes) Then
                ReDim Preserve CuttingData.PersonalCodes(personalCount + 100)
            End If

            lineText = LineInput(fileNo)
            Dim parts(2) As String
            ' Each line must hold at least three comma-separated fields for parts(2) to exist; any
            ' further fields are ignored. Trim removes the fixed-width padding that
            ' SavePersonalCodes writes.
            parts = Split(lineText, ",")

            code = Trim(parts(0))
            textPart = Trim(parts(1))
            codePart = Trim(parts(2))

            CuttingData.PersonalCodes(personalCount).Code = code
            CuttingData.PersonalCodes(personalCount).MethodText = textPart
            CuttingData.PersonalCodes(personalCount).MethodCode = codePart
            ' Every entry loaded here gets the same fixed Source text.
            CuttingData.PersonalCodes(personalCount).Source = source

        Loop

        FileClose(fileNo)

        ReDim Preserve CuttingData.PersonalCodes(personalCount)

    End Sub

    ''' <summary>
    ''' Lists MergedCodes in PersonalCodeList. Each line holds a right-aligned 3-wide number, three
    ''' spaces, the code and its method text.
    ''' </summary>
    Private Sub ShowMergedCodes()

        PersonalCodeList.Items.Clear()
        Dim code, textPart, work As String
        Dim byteCount As Short
        Dim entryText As String = ""
        Dim i As Integer

        For i = 1 To mergedCount
            code = Trim(CuttingData.MergedCodes(i).Code)
            work = code
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            textPart = Trim(CuttingData.MergedCodes(i).MethodText)
            entryText = ""
            Dim numberText As String
            numberText = (i.ToString.PadLeft(3, " "c))
            ' Pads the code to 6 Shift_JIS bytes so the method text lines up in the fixed-pitch
            ' list font. For example, "L" is 1 byte and gets 5 spaces, while a full-width
            ' character is 2 bytes and gets 4. A code over 6 bytes gets no padding.
            entryText = entryText & numberText & "   " & code & New String(" "c, Math.Max(0, 6 - byteCount)) & textPart

            PersonalCodeList.Items.Add(entryText)
        Next

    End Sub

    ''' <summary>
    ''' Fills PersonalCodeList from PersonalCodes in the same layout. The list index plus 1 is the
    ''' PersonalCodes index that the selection handler uses.
    ''' </summary>
    Private Sub ShowPersonalCodes()

        PersonalCodeList.Items.Clear()
        Dim code, textPart, work As String
        Dim byteCount As Short
        Dim entryText As String = ""
        Dim i As Integer

        For i = 1 To personalCount
            code = Trim(CuttingData.PersonalCodes(i).Code)
            work = code
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            textPart = Trim(CuttingData.PersonalCodes(i).MethodText)
            entryText = ""
            Dim numberText As String
            numberText = (i.ToString.PadLeft(3, " "c))
            entryText = entryText & numberText & "   " & code & New String(" "c, Math.Max(0, 6 - byteCount)) & textPart

            PersonalCodeList.Items.Add(entryText)
        Next

    End Sub

    ''' <summary>
    ''' Rewrites the personal code file in full from PersonalCodes(1..personalCount). Output mode
    ''' empties the file first, so entries dropped from the array also disappear from the file.
    ''' </summary>
    Private Sub SavePersonalCodes()

        Dim fileName As String
        Dim codeField, textField, codeField2 As String
        Dim code, textPart, codePart, work, lineText As String
        Dim byteCount As Short
        Dim fileNo As Integer

        fileName = AppState.MemoFolder & "\F26_計算方法_新略号.DAT"
        work = ""
        lineText = ""
        textPart = ""
        fileNo = FreeFile()
        FileOpen(fileNo, fileName, OpenMode.Output)

        Dim i As Integer
        For i = 1 To personalCount

            code = CuttingData.PersonalCodes(i).Code
            textPart = CuttingData.PersonalCodes(i).MethodText
            codePart = CuttingData.PersonalCodes(i).MethodCode

            work = code
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            ' Fields are padded to fixed widths counted in Shift_JIS bytes: code 8, method text
            ' 40, method code 14. A code over 8 bytes gets no padding; a longer method field makes
            ' the pad count negative, which New String rejects.
            codeField = code & New String(" "c, Math.Max(0, 8 - byteCount))

            work = textPart
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            textField = textPart & New String(" "c, 40 - byteCount)

            work = codePart
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            codeField2 = codePart & New String(" "c, 14 - byteCount)

            ' For example, code "L" is written as "L" plus 7 spaces, then a comma and the text
            ' padded to 40 bytes. Then comes a comma and "本数x(Kg/本)" (12 bytes) plus 2 spaces.
            ' LoadPersonalCodes trims these pads away again.
            lineText = codeField & "," & textField & "," & codeField2

            PrintLine(fileNo, lineText)
        Next

        FileClose(fileNo)

    End Sub

    ''' <summary>
    ''' Builds MergedCodes with master codes at 1..masterCount and personal codes after them. For
    ''' example, 3 master and 2 personal codes fill slots 1-3 and 4-5 and set mergedCount to 5.
    ''' ApplyCalcMethods takes the first match, so in this order a master code wins over a
    ''' same-named personal code.
    ''' </summary>
    Private Sub MergeMasterFirst()

        ' The 100 spare slots are trimmed off at the end, leaving the upper bound equal to
        ' mergedCount.
        ReDim CuttingData.MergedCodes(masterCount + personalCount + 100)
        Dim i As Integer
        For i = 1 To masterCount
            CuttingData.MergedCodes(i) = CuttingData.MasterCodes(i)
        Next

        Dim position As Short = masterCount
        For i = 1 To personalCount
            position = position + 1
            CuttingData.MergedCodes(position) = CuttingData.PersonalCodes(i)
        Next

        mergedCount = position
        ReDim Preserve CuttingData.MergedCodes(mergedCount)

    End Sub

    ''' <summary>
    ''' Same as MergeMasterFirst but with personal codes first, so in ApplyCalcMethods a personal
    ''' code hides a master code with the same name.
    ''' </summary>
    Private Sub MergePersonalFirst()

        ReDim CuttingData.MergedCodes(masterCount + personalCount + 100)
        Dim i As Integer
        For i = 1 To personalCount
            CuttingData.MergedCodes(i) = CuttingData.PersonalCodes(i)
        Next

        Dim position As Short = personalCount
        For i = 1 To masterCount
            position = position + 1
            CuttingData.MergedCodes(position) = CuttingData.MasterCodes(i)
        Next

        mergedCount = position
        ReDim Preserve CuttingData.MergedCodes(mergedCount)

    End Sub

    ''' <summary>
    ''' Reads the general-format file into LegacyRecords and copies each record into DetailRows. It
    ''' then looks up each row's code in MergedCodes and collects each unmatched code once into
    ''' UnknownCodes.
    ''' </summary>
    Private Sub LoadLegacyDetails()

        Dim fileNo As Integer
        Dim recPos, recLen As Integer

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.LegacyRecord))

        Dim endPos As Integer
        ' Integer division drops a trailing partial record; for example, 1000 bytes of 100-byte
        ' records give 10 records.
        endPos = CInt(LOF(fileNo) \ Len(CuttingData.LegacyRecord))

        Dim bytes As Integer
        bytes = CInt(LOF(fileNo))

        recLen = Len(CuttingData.LegacyRecord)
        ReDim CuttingData.LegacyRecords(endPos)
        For recPos = 1 To endPos
            FileGet(fileNo, CuttingData.LegacyRecord, recPos)
            CuttingData.LegacyRecords(recPos) = CuttingData.LegacyRecord
        Next
        FileClose(fileNo)

        ' Mode03 becomes the row count that every later loop over DetailRows uses.
        AppState.PageCount = endPos
        AppState.Mode03 = CShort(endPos)

        Dim sizeText, shortCode, result, code, textPart, codePart As String
        Dim matchIndex As Short
        Dim found, listed As String

        sizeText = ""
        shortCode = ""
        code = ""
        textPart = ""
        codePart = ""
        result = ""
        matchIndex = 0
        found = ""
        listed = ""

        ReDim CuttingData.DetailRows(AppState.Mode03)

        Dim parts(5) As String
        unknownCount = 0

        ReDim CuttingData.UnknownCodes(100)
        Dim i, k As Integer

        For i = 1 To AppState.Mode03

            CuttingData.DetailRows(i).Mark = CuttingData.LegacyRecords(i).Mark
            CuttingData.DetailRows(i).MemberSize = CuttingData.LegacyRecords(i).MemberSize
            CuttingData.DetailRows(i).Length = CuttingData.LegacyRecords(i).Length
            CuttingData.DetailRows(i).Quantity = CuttingData.LegacyRecords(i).Quantity
            CuttingData.DetailRows(i).SubItem1 = CuttingData.LegacyRecords(i).SubItem1
            CuttingData.DetailRows(i).SubItem2 = CuttingData.LegacyRecords(i).SubItem2
            CuttingData.DetailRows(i).Material = CuttingData.LegacyRecords(i).Material
            CuttingData.DetailRows(i).Note = CuttingData.LegacyRecords(i).Note
            CuttingData.DetailRows(i).UnitWeight = CuttingData.LegacyRecords(i).UnitWeight

            ' The general format carries no work mark, so every row gets "No".
            CuttingData.DetailRows(i).WorkFlag = "No"

            sizeText = Trim(CuttingData.DetailRows(i).MemberSize)
            parts = Split(sizeText, " ")
            ' The lookup key is the size text up to the first space; for example, "L 50x50x6"
            ' gives "L".
            shortCode = parts(0)

            result = "不一致"
            ' This loop does not stop at a match, so the last matching entry sets matchIndex.
            ' Under the master-first merge done in Load, that is the personal code when both lists
            ' hold it. ApplyCalcMethods later sets the final method with a first-match search.
            For k = 1 To mergedCount
                code = Trim(CuttingData.MergedCodes(k).Code)
                textPart = Trim(CuttingData.MergedCodes(k).MethodText)
                codePart = Trim(CuttingData.MergedCodes(k).MethodCode)

                If shortCode = code Then
                    matchIndex = k
                    result = "一致"
                End If
            Next

            Select Case result

                Case "一致"
                    CuttingData.CalcMethod = Trim(CuttingData.MergedCodes(matchIndex).MethodCode)

                Case "不一致"
                    CuttingData.CalcMethod = ""
                    ' The unknown list holds no duplicates: the first code goes in directly, and
                    ' later ones only when no listed entry equals them.
                    Select Case unknownCount
                        Case 0
                            unknownCount = unknownCount + 1
                            CuttingData.UnknownCodes(unknownCount).Code = shortCode
                        Case Is >= 1
                            found = "不一致"
                            Dim n As Integer
                            For n = 1 To unknownCount
                                listed = CuttingData.UnknownCodes(n).Code
                                If shortCode = listed Then
                                    found = "一致"
                                    Exit For
                                End If
                            Next

                            Select Case found
                                Case "一致"
                                    ' A repeated unknown code jumps straight to NextRow and keeps
                                    ' the empty CalcMethod set above.
                                    GoTo NextRow
                                Case "不一致"
                                    unknownCount = unknownCount + 1
                                    CuttingData.UnknownCodes(unknownCount).Code = shortCode
                            End Select

                    End Select

            End Select

NextRow:
            CuttingData.DetailRows(i).CalcMethod = CuttingData.CalcMethod
            ' The general format lacks these fields, so they get fixed defaults.
            CuttingData.DetailRows(i).Extra1 = 0
            CuttingData.DetailRows(i).Extra2 = 0
            CuttingData.DetailRows(i).UnitCode = "M"
            CuttingData.DetailRows(i).Status = "Mitei"
        Next

        ' Shrinking LegacyRecords releases the raw records once their data is in DetailRows.
        ReDim CuttingData.LegacyRecords(1)
        ReDim Preserve CuttingData.UnknownCodes(unknownCount)
        ' Every unknown code starts with the unit-length method, so FinishCodeButton_Click can
        ' register them even if the user changes none.
        For i = 1 To unknownCount
            CuttingData.UnknownCodes(i).MethodText = "単位重量(Kg/m)に、長さを掛ける"
            CuttingData.UnknownCodes(i).MethodCode = "(Kg/m)x長さ"
        Next

    End Sub

    ''' <summary>
    ''' Lists UnknownCodes in UnknownCodeList with the same numbered layout, padding codes to 6
    ''' bytes.
    ''' </summary>
    Private Sub ShowUnknownCodes()

        UnknownCodeList.Items.Clear()
        Dim code, textPart, work As String
        Dim byteCount As Short
        Dim entryText As String
        Dim i As Integer

        For i = 1 To unknownCount
            code = Trim(CuttingData.UnknownCodes(i).Code)
            work = code
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            textPart = Trim(CuttingData.UnknownCodes(i).MethodText)
            entryText = ""
            Dim numberText As String
            numberText = (i.ToString.PadLeft(3, " "c))
            entryText = entryText & numberText & "   " & code & New String(" "c, Math.Max(0, 6 - byteCount)) & textPart

            UnknownCodeList.Items.Add(entryText)
        Next

    End Sub

    ''' <summary>
    ''' Rearranges the form so the unknown-code group fills the left side. The personal and priority
    ''' groups move to y 597, at the bottom edge of the 604-pixel-high form set in Load;
    ''' RestoreLayout puts them back.
    ''' </summary>
    Private Sub ShowUnknownLayout()

        PersonalMemberGroup.Location = New Point(4, 597)
        MatchOrderGroup.Location = New Point(381, 597)
        InstructionBox.Location = New Point(381, 669)

        MasterTableButton.Top = 844

        UnknownCodeGroup.Location = New System.Drawing.Point(4, 6)
        UnknownCodeGroup.Size = New System.Drawing.Size(359, 553)
        UnknownCodeList.Size = New System.Drawing.Size(335, 328)

        Dim listBottom As Single
        ' The method group and the index and code boxes sit 10 pixels below the enlarged list, and
        ' the change button sits 10 pixels below the index box.
        listBottom = UnknownCodeList.Top + UnknownCodeList.Height + 10
        MethodSpecGroup.Top = listBottom
        ListIndexBox.Top = listBottom
        UnknownCodeBox.Top = listBottom

        Dim indexBottom As Single
        indexBottom = ListIndexBox.Top + ListIndexBox.Height + 10
        ChangeMethodButton.Top = indexBottom

        Dim offset As Short
        offset = 20
        FinishCodeButton.Top = 368 - offset
        ContinueHintBox.Top = 368 - offset

        CodeInfoBox.Top = 435 - offset

        DetailGrid.Location = New System.Drawing.Point(384, 34)

        ' Passing False disables every top-level control except those SetControlsEnabled switches
        ' back on, so the user must deal with the unknown codes first.
        Dim enableAll As Boolean = False

        SetControlsEnabled(enableAll)

    End Sub

    ''' <summary>
    ''' Sets Enabled on each control directly in Me.Controls. Controls inside a group are not
    ''' visited and follow their container. The Object argument is converted to Boolean on
    ''' assignment.
    ''' </summary>
    Private Sub SetControlsEnabled(ByVal enabled As Object)

        Dim ctl As System.Windows.Forms.Control

        For Each ctl In Me.Controls
            ctl.Enabled = enabled
        Next

        ' These controls stay usable whatever was passed, so the unknown-code work and the detail
        ' grid remain reachable in the restricted layout.
        UnknownCodeGroup.Enabled = True
        FinishCodeButton.Enabled = True
        CodeInfoBox.Enabled = True
        ContinueHintBox.Enabled = True
        DetailGrid.Enabled = True
        DetailCodeBox.Enabled = True
        DetailNameBox.Enabled = True
        MarkBox.Enabled = True
        MarkLabel.Enabled = True
        SizeLabel.Enabled = True

    End Sub

    ''' <summary>
    ''' The Alt radios and the main method radios write the same two fields, so the radio changed
    ''' most recently decides the method the buttons use. None of these handlers tests Checked, so
    ''' they also run when a radio is unchecked.
    ''' </summary>
    Private Sub AltUnitLengthRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltUnitLengthRadio.CheckedChanged
        methodCode = "(Kg/m)x長さ"
        methodText = "単位重量(Kg/m)に、長さを掛ける"
    End Sub
    Private Sub AltDimensionWeightRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltDimensionWeightRadio.CheckedChanged
        methodCode = "縦x横x(Kg/㎡)"
        methodText = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
    End Sub
    Private Sub AltAreaWeightRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltAreaWeightRadio.CheckedChanged
        methodCode = "(㎡)x(Kg/㎡)"
        methodText = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
    End Sub

    Private Sub AltWeightPerPieceRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltWeightPerPieceRadio.CheckedChanged
        methodCode = "本数x(Kg/本)"
        methodText = "本数（数量）に、重量(Kg/本)を掛ける"
    End Sub

    ''' <summary>
    ''' "未指定" is the value that NewRegistrationButton_Click and the change buttons reject, so
    ''' resetting to this radio forces a fresh choice.
    ''' </summary>
    Private Sub AlternateUnspecifiedRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlternateUnspecifiedRadio.CheckedChanged
        methodCode = "未指定"
        methodText = "未指定"
    End Sub

    Private Sub UnitLengthRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitLengthRadio.CheckedChanged
        methodCode = "(Kg/m)x長さ"
        methodText = "単位重量(Kg/m)に、長さを掛ける"
    End Sub

    Private Sub DimensionWeightRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DimensionWeightRadio.CheckedChanged
        methodCode = "縦x横x(Kg/㎡)"
        methodText = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
    End Sub

    Private Sub AreaWeightRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaWeightRadio.CheckedChanged
        methodCode = "(㎡)x(Kg/㎡)"
        methodText = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
    End Sub

    Private Sub WeightPerPieceRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeightPerPieceRadio.CheckedChanged
        methodCode = "本数x(Kg/本)"
        methodText = "本数（数量）に、重量(Kg/本)を掛ける"
    End Sub

    Private Sub UnspecifiedMethodRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnspecifiedMethodRadio.CheckedChanged
        methodCode = "未指定"
        methodText = "未指定"
    End Sub

    Private Sub PersonalCodeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalCodeList.SelectedIndexChanged
        ' SelectedIndex is 0-based and PersonalCodes is 1-based, hence the +1. With no selection
        ' SelectedIndex is -1, and index 0 is read.
        selectedPersonal = CShort(PersonalCodeList.SelectedIndex + 1)
        NewCodeTextBox.Text = ""
        NewCodeBox.Text = CStr(selectedPersonal)
        ShortCodeBox.Text = CuttingData.PersonalCodes(selectedPersonal).Code
        ' Resetting the method to "未指定" makes the user pick a method again before changing or
        ' registering.
        AlternateUnspecifiedRadio.Checked = True
    End Sub

    ''' <summary>
    ''' Adds the code typed in NewCodeTextBox as a new personal entry with the chosen method. It
    ''' first checks for an empty code, the "未指定" method, the code length and duplicates, in that
    ''' order.
    ''' </summary>
    Private Sub NewRegistrationButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewRegistrationButton.Click

        Dim message As String
        message = ""

        If NewCodeTextBox.Text = "" Then
            message = ""
            message = message & "左のﾃｷｽﾄﾎﾞｯｸｽに　『新規登録する略号』　を入力し" & vbCrLf & vbCrLf
            message = message & "   再度　『新規登録』　ﾎﾞﾀﾝを押して下さい。" & vbCrLf & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "7456_登録部材が未記入")
            Exit Sub
        End If
        If methodText = "未指定" Then
            message = ""
            message = message & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
            message = message & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
            message = message & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf

            MsgBox(message, MsgBoxStyle.OkOnly, "7596_計算方法が不適当")
            Exit Sub
        End If

        Dim newCode As String
        Dim work As String
        Dim byteCount As Short
        newCode = NewCodeTextBox.Text

        work = newCode

        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)

        ' A code may use at most 5 Shift_JIS bytes: "ABCDE" passes, while three full-width
        ' characters (6 bytes) are refused. This leaves at least one space before the method text
        ' in the 6-byte list column.
        If byteCount >= 6 Then
            message = ""
            message = message & "『新規登録する略号』 は、半角5文字以内です。" & vbCrLf & vbCrLf
            message = message & "現在入力中の略号　→　" & newCode & "　は" & vbCrLf & vbCrLf
            message = message & "半角換算　『　" & byteCount.ToString & "　』　文字です。" & vbCrLf & vbCrLf
            message = message & "5文字以内になるように対処して下さい。" & vbCrLf & vbCrLf

            MsgBox(message, MsgBoxStyle.OkOnly, "4159_略号が不適切")
            Exit Sub

        End If

        Dim result As String
        result = "不一致"

        Dim existing As String
        Dim i As Integer
        ' Only personal codes are checked, after trimming both sides, so a code that also exists
        ' in the master can still be registered.
        For i = 1 To personalCount
            existing = Trim(CuttingData.PersonalCodes(i).Code)
            If existing = Trim(newCode) Then
                result = "一致"
                Exit For
            End If
        Next

        Select Case result
            Case "不一致"
                'そのまま

            Case "一致"

                message = ""
                message = message & "『新規登録する略号』 は、既に登録済みです。" & vbCrLf & vbCrLf
                message = message & "重複登録は出来ません。" & vbCrLf & vbCrLf

                MsgBox(message, MsgBoxStyle.OkOnly, "466R_略号が不適切")
                Exit Sub
        End Select

        personalCount = personalCount + 1

        ' ReDim Preserve grows the array by exactly one slot for the new entry.
        ReDim Preserve CuttingData.PersonalCodes(personalCount)

        CuttingData.PersonalCodes(personalCount).Code = newCode
        CuttingData.PersonalCodes(personalCount).MethodText = methodText
        CuttingData.PersonalCodes(personalCount).MethodCode = methodCode

        ' Saving and then reloading makes the in-memory list match the file, including the Source
        ' text that only LoadPersonalCodes sets.
        SavePersonalCodes()
        LoadPersonalCodes()

        ShowPersonalCodes()

        Call ShowPersonalCodes()

        AlternateUnspecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        NewCodeBox.Text = ""
        ShortCodeBox.Text = ""

    End Sub

    ''' <summary>
    ''' Removes the entry at selectedPersonal by copying all entries to TempCodes and copying back
    ''' every other one. For example, with 5 entries and selection 2, entries 1, 3, 4 and 5 become
    ''' 1-4 and personalCount becomes 4. With selectedPersonal at 0, no entry is removed.
    ''' </summary>
    Private Sub DeleteRowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowButton.Click
        ReDim CuttingData.TempCodes(personalCount)
        Dim i As Integer
        For i = 1 To personalCount
            CuttingData.TempCodes(i) = CuttingData.PersonalCodes(i)
        Next
        ReDim CuttingData.PersonalCodes(personalCount)

        Dim position As Short = 0
        Dim k As Integer
        For k = 1 To personalCount
            If k <> selectedPersonal Then
                position = position + 1
                CuttingData.PersonalCodes(position) = CuttingData.TempCodes(k)
            End If
        Next
        ' TempCodes only serves as scratch space for this copy and is released here.
        Erase CuttingData.TempCodes
        personalCount = position
        ReDim Preserve CuttingData.PersonalCodes(personalCount)

        SavePersonalCodes()
        LoadPersonalCodes()

        ShowPersonalCodes()
        AlternateUnspecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        NewCodeBox.Text = ""
        ShortCodeBox.Text = ""

    End Sub

    ''' <summary>
    ''' Replaces the method of the selected personal entry; its code stays the same.
    ''' </summary>
    Private Sub ExistingChangeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExistingChangeButton.Click

        Dim message As String
        message = ""

        If methodText = "未指定" Then
            message = ""
            message = message & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
            message = message & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
            message = message & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf

            MsgBox(message, MsgBoxStyle.OkOnly, "7996_計算方法が不適当")
            Exit Sub
        End If

        CuttingData.PersonalCodes(selectedPersonal).MethodText = methodText
        CuttingData.PersonalCodes(selectedPersonal).MethodCode = methodCode

        SavePersonalCodes()
        LoadPersonalCodes()

        ShowPersonalCodes()

        AlternateUnspecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        NewCodeBox.Text = ""
        ShortCodeBox.Text = ""

    End Sub

    Private Sub UnknownCodeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownCodeList.SelectedIndexChanged
        ' Uses the same 0-based to 1-based mapping as the personal list. It resets the main method
        ' radios, not the Alt set.
        selectedUnknown = CShort(UnknownCodeList.SelectedIndex + 1)
        NewCodeTextBox.Text = ""
        ListIndexBox.Text = CStr(selectedUnknown)
        UnknownCodeBox.Text = CuttingData.UnknownCodes(selectedUnknown).Code
        UnspecifiedMethodRadio.Checked = True
    End Sub

    ''' <summary>
    ''' Stores the chosen method on the selected unknown code, then rebuilds UnknownCodeList the way
    ''' ShowUnknownCodes does so the new method appears.
    ''' </summary>
    Private Sub ChangeMethodButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeMethodButton.Click
        Dim code, textPart As String

        Dim message As String
        message = ""

        If methodText = "未指定" Then
            message = ""
            message = message & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
            message = message & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
            message = message & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf

            MsgBox(message, MsgBoxStyle.OkOnly, "7996_計算方法が不適当")
            Exit Sub

        End If

        CuttingData.UnknownCodes(selectedUnknown).MethodText = methodText
        CuttingData.UnknownCodes(selectedUnknown).MethodCode = methodCode
        UnknownCodeList.Items.Clear()
        Dim i As Integer
        For i = 1 To unknownCount
            code = Trim(CuttingData.UnknownCodes(i).Code)
            Dim work As String = code
            Dim byteCount As Short
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            textPart = Trim(CuttingData.UnknownCodes(i).MethodText)
            Dim entryText As String
            entryText = ""
            Dim numberText As String
            numberText = (i.ToString.PadLeft(3, " "c))
            Dim padding As String
            padding = New String(" "c, Math.Max(0, 6 - byteCount))

            entryText = entryText & numberText & "   " & code & padding & textPart

            UnknownCodeList.Items.Add(entryText)
        Next
        UnspecifiedMethodRadio.Checked = True
    End Sub

    ''' <summary>
    ''' Reloads personal codes from the file and appends every unknown code with its current method.
    ''' It then saves and reloads and restores the normal layout. The unknown codes reach
    ''' MergedCodes only when ContinueImportButton_Click merges again.
    ''' </summary>
    Private Sub FinishCodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinishCodeButton.Click

        UnknownCodeList.Items.Clear()
        LoadPersonalCodes()

        Dim position As Short
        position = personalCount
        ' For example, 4 personal and 3 unknown codes give personalCount 7, with the unknown codes
        ' at 5-7.
        personalCount = personalCount + unknownCount
        ReDim Preserve CuttingData.PersonalCodes(personalCount)
        Dim i As Integer
        For i = 1 To unknownCount
            position = position + 1
            CuttingData.PersonalCodes(position) = CuttingData.UnknownCodes(i)
        Next

        SavePersonalCodes()
        LoadPersonalCodes()

        ShowPersonalCodes()

        AlternateUnspecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        NewCodeBox.Text = ""
        ShortCodeBox.Text = ""

        RestoreLayout()

    End Sub

    ''' <summary>
    ''' Puts back the positions ShowUnknownLayout changed and re-enables every top-level control.
    ''' </summary>
    Private Sub RestoreLayout()

        UnknownCodeGroup.Location = New Point(4, 597)
        UnknownCodeGroup.Size = New System.Drawing.Size(359, 372)
        UnknownCodeList.Size = New System.Drawing.Size(335, 196)

        MethodSpecGroup.Top = 252
        ListIndexBox.Top = 253
        UnknownCodeBox.Top = 253

        ChangeMethodButton.Top = 287

        FinishCodeButton.Top = 597
        ContinueHintBox.Top = 597
        CodeInfoBox.Top = 669

        PersonalMemberGroup.Location = New Point(4, 6)

        MatchOrderGroup.Location = New Point(381, 363)
        InstructionBox.Location = New Point(381, 435)

        MasterTableButton.Location = New Point(554, 385)

        Dim enableAll As Boolean = True

        SetControlsEnabled(enableAll)

    End Sub

    Private Sub CancelImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelImportButton.Click
        ' Leaves without converting; the loaded detail rows are not written to any file here.
        ReturnToCaller()
    End Sub

    ''' <summary>
    ''' Shows the caller forms again, focuses the main form's button and disposes this form.
    ''' closeState is set first so that FormClosing does not call this again.
    ''' </summary>
    Private Sub ReturnToCaller()
        closeState = "終了OK"

        MainForm.Show()
        MaterialMasterForm.Show()
        MaterialForm.Show()

        MainForm.Button8.Focus()

        Me.Hide()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the clicked row's mark, size and lookup key. Header clicks give RowIndex -1 and are
    ''' ignored.
    ''' </summary>
    Private Sub DetailGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DetailGrid.CellClick

        Dim parts() As String
        Dim rowIndex As Integer
        Dim sizeText As String
        Dim markText As String = ""

        sizeText = ""
        If e.RowIndex < 0 Then Exit Sub
        rowIndex = e.RowIndex
        Dim rowNo As Short
        ' Grid row 0 is DetailRows(1), matching the numbering in ShowDetailGrid.
        rowNo = rowIndex + 1
        markText = Trim(CuttingData.DetailRows(rowNo).Mark)
        sizeText = Trim(CuttingData.DetailRows(rowNo).MemberSize)
        DetailCodeBox.Text = markText
        DetailNameBox.Text = sizeText

        ReDim parts(2)
        ' The key taken here is the same first-space token the loaders used for the lookup.
        parts = Split(sizeText, " ")
        MarkBox.Text = parts(0)

    End Sub

    ''' <summary>
    ''' Toggles the master code view. The first click shows it through ShowMasterTable; the second
    ''' re-enables all top-level controls and puts the list and button back.
    ''' </summary>
    Private Sub MasterTableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterTableButton.Click

        Select Case masterViewState
            Case "表示していない"
                ShowMasterTable()
            Case "表示中"
                Dim ctl As System.Windows.Forms.Control
                For Each ctl In Me.Controls
                    ctl.Enabled = True
                Next
                MasterCodeList.Items.Clear()
                MasterCodeList.Height = 88
                MasterCodeList.Location = New Point(387, 844)
                MasterTableButton.Location = New System.Drawing.Point(554, 385)
                MasterTableButton.Text = "仮に 『 部材ﾏｽﾀ 』　の略号ﾃｰﾌﾞﾙを見る"
                MasterTableButton.BackColor = SystemColors.Control
                masterViewState = "表示していない"
        End Select

    End Sub

    ''' <summary>
    ''' Disables all top-level controls except MasterTableButton and MasterCodeList and enlarges the
    ''' list. It then fills the list from MasterCodes in the same numbered, padded layout as the
    ''' other lists.
    ''' </summary>
    Private Sub ShowMasterTable()

        Dim entryText As String
        Dim code As String
        Dim ctl As System.Windows.Forms.Control
        For Each ctl In Me.Controls
            ctl.Enabled = False
        Next

        MasterTableButton.Enabled = True
        MasterCodeList.Enabled = True
        MasterCodeList.Location = New Point(375, 56)
        MasterCodeList.Height = 300

        MasterTableButton.Text = "仮表示の 『 部材ﾏｽﾀ 』の略号ﾃｰﾌﾞﾙ を元に戻す"
        MasterTableButton.BackColor = Color.Yellow

        entryText = ""

        MasterCodeList.Items.Clear()
        Dim i As Integer
        For i = 1 To masterCount
            code = Trim(CuttingData.MasterCodes(i).Code)
            Dim work As String = code
            Dim byteCount As Short
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            Dim textPart As String = Trim(CuttingData.MasterCodes(i).MethodText)
            entryText = ""
            Dim numberText As String
            numberText = (i.ToString.PadLeft(3, " "c))

            Dim padding As String
            padding = New String(" "c, Math.Max(0, 6 - byteCount))

            entryText = entryText & numberText & "   " & code & padding & textPart

            MasterCodeList.Items.Add(entryText)
        Next

        masterViewState = "表示中"

    End Sub

    ''' <summary>
    ''' Finishes the conversion. It first copies the .MEI and .IND files from the report folder to
    ''' the import folder, overwriting any copies there. Because this happens before
    ''' ApplyCalcMethods rewrites the .MEI in the report folder, the import folder keeps the
    ''' old-format files.
    ''' </summary>
    Private Sub ContinueImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueImportButton.Click

        Dim extension As String
        extension = ".MEI"

        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & extension
        Dim destination As String
        destination = AppState.ImportFolder & "\" & AppState.Option07 & extension

        ' After these copies Option06 holds the .IND path; ApplyCalcMethods sets it back to the
        ' .MEI path before writing.
        Call My.Computer.FileSystem.CopyFile(AppState.Option06, destination, True)
        extension = ".IND"

        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & extension
        destination = AppState.ImportFolder & "\" & AppState.Option07 & extension

        Call My.Computer.FileSystem.CopyFile(AppState.Option06, destination, True)

        UpdateHeaderFile()

        ' Merging again picks up codes that FinishCodeButton_Click added and applies the order
        ' chosen with the priority radios. Any other priorityMode value leaves the merge from Load
        ' in place.
        Select Case priorityMode
            Case "部材ﾏｽﾀｰ優先"
                MergeMasterFirst()
            Case "私の登録部材優先"
                MergePersonalFirst()
        End Select

        Call ApplyCalcMethods()

        AppState.SaveNotRequired = "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりの読込みを実施"

        ' PageCount follows Mode03 so the main form's grid and count label reflect the converted
        ' rows.
        AppState.PageCount = AppState.Mode03
        MainForm.RefreshRowGrid()
        MainForm.Label10.Text = CStr(AppState.PageCount)

        closeState = "終了OK"

        MainForm.Show()
        MaterialMasterForm.Show()
        MaterialForm.Show()

        MainForm.Button8.Focus()

        Me.Hide()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Gives each detail row the method code of the first MergedCodes entry whose code equals the
    ''' row's key, so the merge order decides which of two same-named codes applies. It then writes
    ''' all rows as fixed-length DetailRowBuffer records to the .MEI file in the report folder.
    ''' Finally it tells the user where the old files were kept.
    ''' </summary>
    Private Sub ApplyCalcMethods()

        Dim fileNo As Short

        Dim sizeText, code, shortCode, result As String
        Dim message As String
        Dim i, k As Integer
        Dim textPart, codePart As String
        sizeText = ""
        shortCode = ""
        code = ""

        Dim folderText As String
        textPart = ""
        codePart = ""
        result = ""

        Dim parts(5) As Object

        For i = 1 To AppState.Mode03
            sizeText = Trim(CuttingData.DetailRows(i).MemberSize)
            parts = Split(sizeText, " ")
            shortCode = parts(0)
            result = "不一致"
            For k = 1 To mergedCount
                code = Trim(CuttingData.MergedCodes(k).Code)
                textPart = Trim(CuttingData.MergedCodes(k).MethodText)
                codePart = Trim(CuttingData.MergedCodes(k).MethodCode)

                If code = shortCode Then
                    CuttingData.CalcMethod = codePart
                    result = "一致"
                    Exit For
                End If
            Next

            ' A row whose key is still unmatched brings up an error message.
            If result = "不一致" Then

                message = ""

                message = message & "内部矛盾です、正しく変換できませんでした。"

                MsgBox(message, MsgBoxStyle.OkOnly, "8756_新旧データ形式変換ミス")

                Stop

            End If
            CuttingData.DetailRows(i).CalcMethod = CuttingData.CalcMethod
        Next

        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"

        fileNo = FreeFile()

        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.DetailRowBuffer))
        Dim recPos As Integer
        ' Records go to positions 1..Mode03, one per detail row, in DetailRows order.
        For recPos = 1 To AppState.Mode03
            CuttingData.DetailRowBuffer = CuttingData.DetailRows(recPos)
            FilePut(fileNo, CuttingData.DetailRowBuffer, recPos)
        Next
        FileClose(fileNo)

        Select Case AppState.NoteText03
            Case "一般用ﾌｧｲﾙ"

            Case "ﾏﾙC専用ﾌｧｲﾙ"

            Case Else
                Stop
        End Select

        ' folderText names the import-folder copy made in ContinueImportButton_Click, and the
        ' message shows it to the user.
        folderText = AppState.ImportFolder & "\" & AppState.Option07

        message = ""
        message = message & "読み込まれたﾌｧｲﾙ 『 " & AppState.Option07 & "  』 は旧 " & AppState.NoteText03 & " 形式です。" & vbCrLf & vbCrLf
        message = message & "旧形式のﾌｧｲﾙは、以下の場所に、いままでと同じ名前で保存しました。" & vbCrLf & vbCrLf
        message = message & "　　　　　　　↓ " & vbCrLf & vbCrLf
        message = message & folderText & vbCrLf & vbCrLf
        message = message & "表示中のﾃﾞｰﾀは、新形式に変換し読み込んでいます。" & vbCrLf & vbCrLf
        message = message & "旧ﾌｧｲﾙの内容 → " & AppState.NoteText03 & " でした。" & vbCrLf & vbCrLf

        MsgBox(message, MsgBoxStyle.OkOnly, "Old88_新旧データ形式変換済み")

    End Sub

    ''' <summary>
    ''' Rereads the header file at AppState.DrawingTitle and takes the designer and checker values
    ''' from its first two non-comment lines. It shows them on the main form and writes the file
    ''' back with every line quoted.
    ''' </summary>
    Private Sub UpdateHeaderFile()

        Dim i, fileNo As Integer
        Dim head As String
        Dim lineLength, eqPos As Integer
        Dim valueText, lineText As String
        Dim cleaned As String = ""
        Dim outText, keyText As String
        Dim lineCount As Integer
        ' Up to 50 lines fit, at indices 1 to 50.
        Dim lines(50) As String
        fileNo = FreeFile()
        FileOpen(fileNo, AppState.DrawingTitle, OpenMode.Input)

        i = 0
        Do Until EOF(fileNo)
            lineCount = lineCount + 1
            lineText = LineInput(fileNo)

            ' The result read back from cleaned is what gets parsed. Quotes are added again when
            ' the lines are written back.
            RegistrationModule.StripEnclosingQuotes(lineText, cleaned)

            head = Mid(cleaned, 1, 1)

            ' Lines starting with ";" are kept unchanged and are not counted as settings.
            If head = ";" Then
                lines(lineCount) = cleaned
            Else
                lineLength = Len(cleaned)
                eqPos = InStr(cleaned, "=")
                ' The value is everything after the first "=". For example, "A=xyz" has eqPos 2
                ' and gives Mid(..., 3, 4) = "xyz", since Mid stops at the end of the string.
                ' Without "=", eqPos is 0 and the whole line is taken.
                valueText = Mid(cleaned, eqPos + 1, lineLength - eqPos + 1)
                i = i + 1
                Select Case i
                    Case 1
                        AppState.Designer = valueText
                        ' keyText keeps the text up to and including the "=", so the line can be
                        ' rebuilt with the value appended.
                        keyText = Mid(cleaned, 1, eqPos)
                    Case 2
                        AppState.Checker = valueText
                        keyText = Mid(cleaned, 1, eqPos)
                    Case Else
                        keyText = cleaned

                End Select
                lines(lineCount) = keyText
            End If
        Loop

        FileClose(fileNo)

        MainForm.Label2.Text = AppState.Designer
        MainForm.Label3.Text = AppState.Checker

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.DrawingTitle, OpenMode.Output)

        Dim k As Integer
        For k = 1 To lineCount
            Select Case k
                Case 1
                    outText = lines(k) & AppState.Designer
                Case 2
                    outText = "区分名称 2010_1201=" & AppState.Checker
                Case Else
                    outText = lines(k)
            End Select
            PrintLine(fileNo, """" & outText & """")
        Next

        FileClose(fileNo)

    End Sub

    ''' <summary>
    ''' These radios decide which list wins when both hold a code; ContinueImportButton_Click reads
    ''' the value.
    ''' </summary>
    Private Sub MasterPriorityRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterPriorityRadio.CheckedChanged
        priorityMode = "部材ﾏｽﾀｰ優先"
    End Sub
    Private Sub PrivatePriorityRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivatePriorityRadio.CheckedChanged
        priorityMode = "私の登録部材優先"
    End Sub
    ''' <summary>
    ''' Works like LoadLegacyDetails for the MaruC layout, reading through SourceRecord into
    ''' MaruCRecords. The mark, the work flag and the extra fields come from the record instead of
    ''' defaults.
    ''' </summary>
    Private Sub LoadCompatibleDetails()

        Dim fileNo As Integer
        Dim recPos, recLen As Integer

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, , , Len(CuttingData.SourceRecord))

        Dim endPos As Integer
        endPos = CInt(LOF(fileNo) \ Len(CuttingData.SourceRecord))

        Dim bytes As Integer
        bytes = CInt(LOF(fileNo))

        recLen = Len(CuttingData.SourceRecord)
        ReDim CuttingData.MaruCRecords(endPos)
        For recPos = 1 To endPos
            FileGet(fileNo, CuttingData.SourceRecord, recPos)
            CuttingData.MaruCRecords(recPos) = CuttingData.SourceRecord
        Next
        FileClose(fileNo)

        AppState.PageCount = endPos
        AppState.Mode03 = CShort(endPos)

        Dim sizeText, shortCode, result, code, textPart, codePart As String
        Dim matchIndex As Short
        Dim found, listed, flag, markCode As String

        sizeText = ""
        shortCode = ""
        code = ""
        textPart = ""
        codePart = ""
        result = ""
        matchIndex = 0
        found = ""
        listed = ""

        Dim parts(5) As Object

        ReDim CuttingData.DetailRows(AppState.Mode03)

        unknownCount = 0
        ReDim CuttingData.UnknownCodes(100)

        Dim i, k As Integer

        For i = 1 To AppState.Mode03

            ' The mark joins the two parts with a hyphen; for example, prefix "B" and number "12"
            ' give "B-12".
            markCode = Trim(CuttingData.MaruCRecords(i).MarkPrefix) & "-" & Trim(CuttingData.MaruCRecords(i).MarkNumber)

            CuttingData.DetailRows(i).Mark = markCode

            CuttingData.DetailRows(i).MemberSize = CuttingData.MaruCRecords(i).MemberSize
            CuttingData.DetailRows(i).Length = CuttingData.MaruCRecords(i).Length
            CuttingData.DetailRows(i).Quantity = CuttingData.MaruCRecords(i).Quantity
            CuttingData.DetailRows(i).SubItem1 = CuttingData.MaruCRecords(i).SubItem1
            CuttingData.DetailRows(i).SubItem2 = CuttingData.MaruCRecords(i).SubItem2
            CuttingData.DetailRows(i).Material = CuttingData.MaruCRecords(i).Material
            CuttingData.DetailRows(i).Note = CuttingData.MaruCRecords(i).Note
            CuttingData.DetailRows(i).UnitWeight = CuttingData.MaruCRecords(i).UnitWeight

            flag = Trim(CuttingData.MaruCRecords(i).WorkMark)

            ' The work mark ○ becomes "TN", ● becomes "KM", and "No" stays "No".
            Select Case flag
                Case "○"
                    CuttingData.DetailRows(i).WorkFlag = "TN"
                Case "●"
                    CuttingData.DetailRows(i).WorkFlag = "KM"
                Case "No"
                    CuttingData.DetailRows(i).WorkFlag = "No"
                Case Else
                    Stop
            End Select

            sizeText = Trim(CuttingData.DetailRows(i).MemberSize)
            parts = Split(sizeText, " ")
            shortCode = parts(0)
            result = "不一致"
            For k = 1 To mergedCount
                code = Trim(CuttingData.MergedCodes(k).Code)
                textPart = Trim(CuttingData.MergedCodes(k).MethodText)
                codePart = Trim(CuttingData.MergedCodes(k).MethodCode)

                ' As in LoadLegacyDetails, the loop keeps the last match.
                If shortCode = code Then
                    matchIndex = k
                    result = "一致"
                End If
            Next

            Select Case result

                Case "一致"
                    CuttingData.CalcMethod = Trim(CuttingData.MergedCodes(matchIndex).MethodCode)

                Case "不一致"
                    CuttingData.CalcMethod = ""

                    Select Case unknownCount
                        Case 0
                            unknownCount = unknownCount + 1
                            CuttingData.UnknownCodes(unknownCount).Code = shortCode
                        Case Is >= 1
                            found = "不一致"
                            Dim n As Integer
                            For n = 1 To unknownCount
                                listed = CuttingData.UnknownCodes(n).Code
                                If shortCode = listed Then
                                    found = "一致"
                                    Exit For
                                End If
                            Next

                            Select Case found
                                Case "一致"
                                    GoTo NextRow
                                Case "不一致"
                                    unknownCount = unknownCount + 1
                                    CuttingData.UnknownCodes(unknownCount).Code = shortCode
                            End Select

                    End Select

            End Select

NextRow:
            CuttingData.DetailRows(i).CalcMethod = CuttingData.CalcMethod
            ' Unlike the general format, these fields are copied from the source record.
            CuttingData.DetailRows(i).Extra1 = CuttingData.MaruCRecords(i).Extra1
            CuttingData.DetailRows(i).Extra2 = CuttingData.MaruCRecords(i).Extra2
            CuttingData.DetailRows(i).UnitCode = CuttingData.MaruCRecords(i).UnitCode
            CuttingData.DetailRows(i).Status = CuttingData.MaruCRecords(i).Status
        Next

        ' Shrinking MaruCRecords releases the raw records once DetailRows holds their data.
        ReDim CuttingData.MaruCRecords(1)
        ReDim Preserve CuttingData.UnknownCodes(unknownCount)
        For i = 1 To unknownCount
            CuttingData.UnknownCodes(i).MethodText = "単位重量(Kg/m)に、長さを掛ける"
            CuttingData.UnknownCodes(i).MethodCode = "(Kg/m)x長さ"
        Next

    End Sub

    Private Sub DetailGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DetailGrid.CellContentClick

    End Sub

End Class
