
' Lets the user pick a material group and add or delete the parts in that group, keeping each
' group in a fixed-length random-access file. LoadMaterialMaster reads the master records into
' CuttingData.Masters and lists their group names. Choosing a group runs ShowSelectedMaterial,
' which reads that group's part file into CuttingData.Parts, builds matching formatted names in
' _displayNames and fills ResultsGrid; grid selection then shows one part through AppState.Mode01.
' AddMaterial and DeleteMaterial change Parts and _displayNames together, then SaveMaterialFile
' rewrites the whole group file and reselects a row by its display name. Part and master arrays
' are 1-based with index 0 unused, so grid row = part number - 1, and an empty remark is stored on
' disk as "Non99".
Partial Public Class GroupEditorForm
    Inherits Form

    Private Sub LoadRemarksIntoList(ByVal target As Object)

        Dim count, fileNo, index As Integer
        Dim firstChar As String = ""
        Dim lineText As String
        Dim cleanText As String = ""
        ' Index 0 is unused; room for 80 remark lines, grown if more are read.
        _categoryNames = New String(80) {}
        fileNo = FreeFile()
        Dim filePath As String = AppState.MemoFolder & "\F16_部材管理_備考.DAT"
        FileOpen(fileNo, filePath, OpenMode.Input)
        count = 0
        While Not EOF(fileNo)
            lineText = LineInput(fileNo)
            ' The quote-stripped text, not the raw line, is what gets tested for the ";" marker
            ' and stored.
            RegistrationModule.StripEnclosingQuotes(lineText, cleanText)
            firstChar = Mid(cleanText, 1, 1)
            If firstChar = ";" Then
            Else
                count += 1
                If count > UBound(_categoryNames) Then
                    ReDim Preserve _categoryNames(count)
                End If
                _categoryNames(count) = cleanText
            End If
        End While
        FileClose(fileNo)
        ' The count is narrowed to Short here, then used to trim the array so its upper bound
        ' equals the number of stored remarks.
        _remarkCount = CShort(count)
        ReDim Preserve _categoryNames(_remarkCount)
        For index = 1 To _remarkCount
            target.Items.Add(_categoryNames(index))
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Fills Masters from the master file and lists one group name per record; setting
    ''' SelectedIndex at the end raises SelectedIndexChanged, so the first group's parts are loaded
    ''' at once.
    ''' </summary>
    Private Sub LoadMaterialMaster()
        ItemsList.Items.Clear()
        CuttingData.MasterFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        Dim fileNo As Short
        Dim listIndex, index As Integer
        Dim groupName As String
        fileNo = CShort(FreeFile())
        ReDim CuttingData.Masters(1000)
        fileNo = CShort(FreeFile())
        ' Record length is the size of MasterBuffer, so the structure layout must match the file's
        ' records exactly.
        FileOpen(fileNo, CuttingData.MasterFilePath, OpenMode.Random, , , Len(CuttingData.MasterBuffer))
        ' Integer division drops any partial trailing record, e.g. a 250-byte file with 100-byte
        ' records gives 2 records.
        CuttingData.MasterCount = CShort((LOF(fileNo) \ Len(CuttingData.MasterBuffer)))
        For index = 1 To CuttingData.MasterCount
            FileGet(fileNo, CuttingData.MasterBuffer, index)
            CuttingData.Masters(index) = CuttingData.MasterBuffer
        Next
        FileClose(fileNo)
        ' Trimming leaves the upper bound at MasterCount, which later code uses as the number of
        ' groups.
        ReDim Preserve CuttingData.Masters(CuttingData.MasterCount)
        For listIndex = 1 To CuttingData.MasterCount
            groupName = CuttingData.Masters(listIndex).GroupName
            ItemsList.Items.Add(groupName)
        Next
        ItemsList.SelectedIndex = 0
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Writes Masters(1..MasterCount) back over the same record numbers of the master file, one
    ''' MasterBuffer-sized record each.
    ''' </summary>
    Private Sub SaveMaterialMaster()
        ItemsList.Items.Clear()
        CuttingData.MasterFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        Dim fileNo As Short = CShort(FreeFile())
        FileOpen(fileNo, CuttingData.MasterFilePath, OpenMode.Random, , , Len(CuttingData.MasterBuffer))
        Dim index As Integer
        For index = 1 To CuttingData.MasterCount
            CuttingData.MasterBuffer = CuttingData.Masters(index)
            FilePut(fileNo, CuttingData.MasterBuffer, index)
        Next
        FileClose(fileNo)
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Loads the chosen group: its settings from the master record, then every part from the
    ''' group's own file, then refreshes the grid and details.
    ''' </summary>
    Private Sub ShowSelectedMaterial(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemsList.SelectedIndexChanged
        Dim index As Integer
        Dim selectedNo As Short
        Dim fileNo As Short
        Dim countText, scaleMode As String
        Dim recordNo As Integer
        ' SelectedIndex is -1 while the list is cleared or has no selection, and there is no
        ' master record to show then.
        If ItemsList.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' The list is 0-based and Masters is 1-based, so the third item (index 2) is master record
        ' 3.
        selectedNo = CShort(ItemsList.SelectedIndex + 1)
        PageWidth = selectedNo
        AppState.Count11 = selectedNo
        ' Pads to width 2, so record 3 of 12 shows as "( 3/12)".
        countText = selectedNo.ToString.PadLeft(2, " "c)

        FirstBox.Text = "(" & countText & "/" & CuttingData.MasterCount.ToString & ")"

        AppState.CurrentProjectName = AppState.CurrentProjectName
        CuttingData.CalcMethod = Trim(CuttingData.Masters(selectedNo).CalcMethod)
        CuttingData.CalcUnit = Trim(CuttingData.Masters(selectedNo).CalcUnit)
        _selectedCode = Trim(CuttingData.Masters(selectedNo).GroupName)

        scaleMode = Trim(CuttingData.Masters(selectedNo).ScaleMode)
        ScaleBox.Text = scaleMode
        ' Only the two known scale codes get their own colour; any other value shows on white.
        Select Case scaleMode
            Case "MySpGr"
                ScaleBox.BackColor = System.Drawing.Color.Yellow
            Case "Non99"
                ScaleBox.BackColor = System.Drawing.SystemColors.Control
            Case Else
                ScaleBox.BackColor = System.Drawing.Color.White
        End Select

        ' Kept in a field because SaveMaterialFile checks it again to decide whether to sort
        ' before writing.
        _sortMode = Trim(CuttingData.Masters(selectedNo).SortMode)
        Select Case _sortMode
            Case "AutSort"
                PaperNameBox.Text = "自動並替え"
                PaperNameBox.BackColor = System.Drawing.SystemColors.Control
            Case "SortNon"
                PaperNameBox.Text = "並替しない"
                PaperNameBox.BackColor = System.Drawing.Color.GreenYellow
            Case Else
                PaperNameBox.BackColor = System.Drawing.Color.Red
        End Select

        Dim methodText As String = CuttingData.CalcMethod
        ApplyCalcMethodColor(methodText)

        PrintTitleBox.Text = Trim(CuttingData.Masters(selectedNo).GroupName)
        Dim fileName As String
        ' The master's FileName gives the part file name; the file is looked up in the template
        ' folder with ".DAT" added.
        fileName = "\" & Trim(CuttingData.Masters(selectedNo).FileName) & ".DAT"
        CuttingData.GroupFilePath = AppState.TemplateFolder & fileName

        fileNo = CShort(FreeFile())
        ' Holds 1000 parts, or PartCount when the file holds more, while reading, then is trimmed
        ' to PartCount after the file is closed.
        ReDim CuttingData.Parts(1000)
        fileNo = CShort(FreeFile())
        FileOpen(fileNo, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.PartBuffer))
        ' Same whole-record rule as the master file: a trailing partial record is not counted.
        CuttingData.PartCount = CShort((LOF(fileNo) \ Len(CuttingData.PartBuffer)))
        If CuttingData.PartCount > 1000 Then
            ReDim CuttingData.Parts(CuttingData.PartCount)
        End If
        Erase _displayNames
        ' Sized to PartCount so each part n gets its display name at index n.
        ReDim _displayNames(CuttingData.PartCount)
        Dim displayName, remark As String
        displayName = ""
        remark = ""
        For index = 1 To CuttingData.PartCount
            FileGet(fileNo, CuttingData.PartBuffer, index)
            CuttingData.Parts(index) = CuttingData.PartBuffer
            remark = Trim(CuttingData.Parts(index).Remark)
            ' "Non99" is the on-disk marker SaveMaterialFile writes for an empty remark; turning
            ' it back into "" here keeps it out of display names.
            If remark = "Non99" Then
                CuttingData.Parts(index).Remark = ""
            End If
            recordNo = index
            ' BuildDisplayName reads Parts(index), so the record must be stored and its remark
            ' cleaned before this call.
            BuildDisplayName(recordNo, displayName)
            _displayNames(index) = displayName
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName
        FileClose(fileNo)
        ReDim Preserve CuttingData.Parts(CuttingData.PartCount)

        ' SortEntries runs only for "AutSort"; with "SortNon" or any other code the parts stay in
        ' file order.
        Select Case _sortMode
            Case "AutSort"
                SortEntries()
            Case "SortNon"
        End Select

        SecondBox.Text = CStr(CuttingData.PartCount)

        ResultsGrid.Visible = False
        ' Resetting to a single row before RefreshGrid sets the real row count from PartCount.
        ResultsGrid.RowCount = 1
        RefreshGrid()
        AppState.Mode01 = 1
        ' Starts the details panel on part 1 and records it as the current part in Mode01.
        ShowMaterialDetails(AppState.Mode01)
        ResultsGrid.Visible = True

        TotalLabel.Text = CStr(selectedNo)

        ' The length button is enabled only for the method that multiplies unit weight by length;
        ' AddMaterial applies its dimension rule under the same method text.
        If CuttingData.CalcMethod = "単位重量(Kg/m)に、長さを掛ける" Then
            CalcLengthButton.Enabled = True
        Else
            CalcLengthButton.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Builds "symbol size(remark)" from the part's fields, e.g. Symbol "L", Size "50x50x6", Remark
    ''' "" gives "L 50x50x6", then passes it through MainForm.FormatDimensionKey, whose output
    ''' becomes the result.
    ''' </summary>
    Private Sub BuildDisplayName(ByVal recordIndex As Object, ByRef result As Object)

        Dim remark As String
        Dim formatted As String = ""
        Dim symbolText As String
        symbolText = Trim(CuttingData.Parts(recordIndex).Symbol) & " "
        Dim sizeText As String
        sizeText = Trim(CuttingData.Parts(recordIndex).Size)
        remark = Trim(CuttingData.Parts(recordIndex).Remark)
        Dim combined As String
        combined = symbolText & sizeText
        ' The bracketed remark is added only when it is not blank after trimming.
        If remark = "" Then
        Else
            combined += "(" & remark & ")"
        End If
        Dim rawKey As String
        rawKey = combined
        My.Forms.MainForm.FormatDimensionKey(rawKey, formatted)
        result = formatted

    End Sub

    ''' <summary>
    ''' Writes one grid row per part: number, plain name (not the formatted _displayNames text) and
    ''' unit weight, with the grid hidden and disabled while rows are filled.
    ''' </summary>
    Private Sub RefreshGrid()

        Dim index As Integer
        Dim remark As String
        Dim unitWeight As Single
        Dim rowHeight As Integer = 16

        ResultsGrid.Enabled = False
        ResultsGrid.Visible = False
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ResultsGrid.RowCount = CuttingData.PartCount
        For index = 1 To CuttingData.PartCount
            Dim rowIndex As Integer = index - 1
            Dim symbolText As String
            Dim dimensionText As String
            Dim displayName As String
            ' The trailing space after the symbol separates it from the size; the outer Trim below
            ' drops the size's padding.
            symbolText = Trim(CuttingData.Parts(index).Symbol) & " "
            dimensionText = CuttingData.Parts(index).Size
            displayName = Trim(symbolText & dimensionText)
            remark = Trim(CuttingData.Parts(index).Remark)
            If remark = "" Then
            Else
                displayName += "(" & Trim(CuttingData.Parts(index).Remark) & ")"
            End If
            unitWeight = CuttingData.Parts(index).UnitWeight
            ' Part n goes to row n - 1, and the first column shows the 1-based part number.
            ResultsGrid(0, rowIndex).Value = index.ToString
            ResultsGrid(1, rowIndex).Value = displayName
            ResultsGrid(2, rowIndex).Value = unitWeight.ToString
            ResultsGrid.Rows(rowIndex).Height = rowHeight
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' Putting the current cell on row 0's name column raises SelectionChanged, which shows
        ' part 1.
        ResultsGrid.CurrentCell = ResultsGrid(1, 0)
        ResultsGrid.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightGoldenrodYellow
        ResultsGrid.Visible = True
        ResultsGrid.Enabled = True

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Maps the clicked row back to a 1-based part number in Mode01 and shows that part.
    ''' </summary>
    Private Sub GridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
        AppState.Mode01 = CShort(ResultsGrid.CurrentRow.Index + 1)
        ' A row past PartCount holds no part, so nothing is shown for it.
        If AppState.Mode01 > CuttingData.PartCount Then
        Else
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ShowMaterialDetails(AppState.Mode01)
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Copies one part's fields into the edit boxes and shows its formatted name from
    ''' _displayNames.
    ''' </summary>
    Private Sub ShowMaterialDetails(ByVal recordIndex As Object)
        ' Kept with its trailing space so AddMaterial can put it back into the symbol box when a
        ' new symbol is rejected.
        _originalCode = Trim(CuttingData.Parts(recordIndex).Symbol) & " "
        Dim displayName, remark As String
        Dim dimensionText As String = CuttingData.Parts(recordIndex).Size
        Dim unitWeight As Single
        unitWeight = CuttingData.Parts(recordIndex).UnitWeight
        remark = Trim(CuttingData.Parts(recordIndex).Remark)
        displayName = Trim(_displayNames(recordIndex))
        PrintHeightBox.Text = _originalCode
        TitleBox.Text = dimensionText
        AuthorBox.Text = CStr(unitWeight)
        SourceBox.Text = remark
        ThirdBox.Text = displayName
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Same mapping as GridCellClick, but for keyboard and programmatic selection changes.
    ''' </summary>
    Private Sub GridRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsGrid.SelectionChanged
        ' SelectionChanged also fires while the grid is being rebuilt, when CurrentRow can be
        ' Nothing; any exception is swallowed so the rebuild goes on.
        Try

            AppState.Mode01 = CShort(ResultsGrid.CurrentRow.Index + 1)
            If AppState.Mode01 > CuttingData.PartCount Then
            Else
                AppState.CurrentProjectName = AppState.CurrentProjectName
                ShowMaterialDetails(AppState.Mode01)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends a new part from the edit boxes after checking its symbol and, for the length-based
    ''' method, its size; nothing happens unless both size and unit weight are filled.
    ''' </summary>
    Private Sub AddMaterial(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseButton.Click

        If TitleBox.Text = "" Or AuthorBox.Text = "" Then
        Else
            Dim message As String = ""
            Dim unitWeight As Single

            If Trim(PrintHeightBox.Text) = "" Then
                Beep()
                message = "略号欄を記入して下さい。（半角5文字以内）" & vbCrLf & " " & vbCrLf
                MsgBox(message, , "略号未記入")
                Exit Sub
            End If

            Dim symbol, convertedSize, checkText, sizeText As String
            symbol = Trim(PrintHeightBox.Text)
            checkText = symbol
            Dim byteCount As Short
            ' Shift_JIS counts half-width characters as 1 byte and full-width as 2, so the 5-byte
            ' limit allows 5 half-width or 2 full-width characters.
            byteCount = CShort((System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(checkText)))

            Select Case byteCount

                Case 0

                Case 1, 2, 3, 4, 5
                    Select Case symbol
                        ' Only these exact spellings are refused; mixed case such as "Bh" passes.
                        Case "BH", "bh", "BT", "bt", "PL", "pl"
                            Beep()
                            message = ""
                            message &= "入力された略号　→　" & symbol & vbCrLf & vbCrLf
                            message &= "『BH』・『bh』・『BT』・『bt』" & vbCrLf & vbCrLf
                            message &= "『PL』・『pl』は、使用不可能です。" & vbCrLf & vbCrLf
                            Dim reservedAnswer As Short
                            reservedAnswer = CShort(MsgBox(message, , "予約語確認"))
                            ' Restores the symbol of the part on display so the rejected text is
                            ' not kept.
                            PrintHeightBox.Text = _originalCode
                            Exit Sub
                    End Select

                Case Else
                    Beep()
                    message = ""
                    message &= "入力された略号　→　" & symbol & vbCrLf & vbCrLf
                    message &= "文字数は、" & byteCount.ToString & "　文字です．" & vbCrLf & vbCrLf
                    message &= "略号は、半角文字　（　5　文字）以内です．" & vbCrLf & vbCrLf
                    Dim lengthAnswer As Short

                    lengthAnswer = CShort(MsgBox(message, , "一般注意"))

                    PrintHeightBox.Text = _originalCode

                    Exit Sub
            End Select

            ' Under this method the size must pass ValidateDimension; other methods accept any
            ' size text.
            If CuttingData.CalcMethod = "単位重量(Kg/m)に、長さを掛ける" Then
                ' Must start as the failing value, because ValidateDimension writes verdict only
                ' when the text passes.
                Dim verdict As String = "不適当"
                checkText = Trim(TitleBox.Text)
                ValidateDimension(checkText, verdict)
                Select Case verdict
                    Case "適切"
                    Case "不適当"
                        Exit Sub
                End Select
            End If

            Dim displayName As String = ""

            ' The new part always goes at the end; any sorting is done by SaveMaterialFile.
            CuttingData.PartCount += 1
            ReDim Preserve CuttingData.Parts(CuttingData.PartCount)
            ReDim Preserve _displayNames(CuttingData.PartCount)
            CuttingData.Parts(CuttingData.PartCount).Symbol = symbol
            sizeText = Trim(TitleBox.Text)
            convertedSize = ""
            ' Stores "*" as "x", e.g. "150*75" becomes "150x75", so sizes keep one separator.
            convertedSize = sizeText.Replace("*", "x")
            CuttingData.Parts(CuttingData.PartCount).Size = convertedSize
            CuttingData.Parts(CuttingData.PartCount).Remark = Trim(SourceBox.Text)
            ' Val reads the leading number only, so "12.5kg" gives 12.5 and text with no leading
            ' number gives 0.
            unitWeight = Val(AuthorBox.Text)
            CuttingData.Parts(CuttingData.PartCount).UnitWeight = unitWeight
            Dim newIndex As Short
            newIndex = CuttingData.PartCount
            BuildDisplayName(newIndex, displayName)
            _displayNames(CuttingData.PartCount) = displayName

            AppState.CurrentProjectName = AppState.CurrentProjectName


            ' The display name lets SaveMaterialFile find the new part again after a sort moves
            ' it.
            SaveMaterialFile(displayName)

        End If

    End Sub

    ''' <summary>
    ''' Accepts only digits, ".", "*" and "x", and rejects a text whose first character is ".", "*",
    ''' "x" or "0"; e.g. "150x75x5x7" and "4.5x25" pass, "0.5" and "x100" fail.
    ''' </summary>
    Private Sub ValidateDimension(ByVal inputText As Object, ByRef verdict As Object)

        Dim byteCount As Short
        Dim result As String
        Dim position As Integer
        Dim character As String
        ' The loop bound is this Shift_JIS byte count while Mid steps by characters; a full-width
        ' character fails the character test anyway, so the loop stops there.
        byteCount = CShort(System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText))
        result = "適切"
        For position = 1 To byteCount
            character = Mid(CStr(inputText), position, 1)
            If character = "." Or character = "*" Or character = "x" Then
                If position = 1 Then
                    result = "不適当"
                    Exit For
                End If
            ElseIf "0" <= character And character <= "9" Then
                If position = 1 And character = "0" Then
                    result = "不適当"
                    Exit For
                End If
            Else
                result = "不適当"
                Exit For
            End If
        Next
        Select Case result
            Case "適切"
                ' Only the passing case writes verdict; a failure shows the rules message and
                ' leaves verdict as the caller set it.
                verdict = "適切"
            Case "不適当"
                Beep()
                Dim message As String = ""
                message &= "0～9 の半角数字、【.】【*】【x】のみ使用可能です。" & vbCrLf & vbCrLf
                message &= "最初の半角文字は 1～9 のみ使用可能です。" & vbCrLf & vbCrLf
                message &= "記入例）150x75x5x7 や 4.5x25 等" & vbCrLf & vbCrLf
                message &= "計算方法が【単位重量(Kg/m)に、長さを掛ける】時の制限" & vbCrLf & vbCrLf
                Dim answer As Short
                answer = CShort(MsgBox(message, , "文字の制限"))
        End Select


    End Sub

    ''' <summary>
    ''' Sorts if the group is set to sort, rewrites every part to the group file, then rebuilds the
    ''' grid and selects the row whose display name matches.
    ''' </summary>
    Private Sub SaveMaterialFile(ByVal displayName As Object)

        Dim fileNo, foundIndex, topRow As Short
        Dim index As Integer

        Select Case _sortMode
            Case "AutSort"
                SortEntries()
            Case "SortNon"
        End Select

        ' Deleting first means the rewritten file has exactly PartCount records; writing over the
        ' old file would leave old records past the new end after a delete.
        My.Computer.FileSystem.DeleteFile(CuttingData.GroupFilePath)
        fileNo = CShort(FreeFile())
        FileOpen(fileNo, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.PartBuffer))
        For index = 1 To CuttingData.PartCount
            CuttingData.PartBuffer = CuttingData.Parts(index)
            _additionalMark = Trim(CuttingData.Parts(index).Remark)
            ' The blank remark is written as "Non99" only in the buffer; the part in memory keeps
            ' "".
            If _additionalMark = "" Then
                _additionalMark = "Non99"
            End If
            CuttingData.PartBuffer.Remark = _additionalMark
            FilePut(fileNo, CuttingData.PartBuffer, index)
        Next
        FileClose(fileNo)
        SecondBox.Text = CStr(CuttingData.PartCount)
        ResultsGrid.Visible = False
        ResultsGrid.RowCount = 1
        RefreshGrid()
        ' foundIndex starts at 0 and keeps that value if no name matches.
        FindMaterialIndex(displayName, foundIndex)
        ' Scrolls so the found row sits about seven rows below the top, e.g. part 20 puts row 13
        ' at the top; parts 1 to 8 give 1 or less and scroll to the top.
        topRow = CShort(foundIndex - 7)
        If topRow <= 1 Then
            topRow = 0
        End If
        ResultsGrid.FirstDisplayedScrollingRowIndex = topRow
        ' Part number n is grid row n - 1.
        ResultsGrid.CurrentCell = ResultsGrid(1, foundIndex - 1)
        AppState.Mode01 = foundIndex
        ShowMaterialDetails(AppState.Mode01)
        ResultsGrid.Visible = True
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Returns the position of the first entry in _displayNames equal to the given name, so with
    ''' duplicate names the earliest wins.
    ''' </summary>
    Private Sub FindMaterialIndex(ByVal displayName As Object, ByRef foundIndex As Object)
        Dim index As Integer
        For index = 1 To CuttingData.PartCount
            If displayName = _displayNames(index) Then
                foundIndex = index
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the part in Mode01 (the part on display), moves the later parts up one place and
    ''' saves the group.
    ''' </summary>
    Private Sub DeleteMaterial(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenButton.Click

        If TitleBox.Text = "" Or AuthorBox.Text = "" Then
        Else
            Dim keptCount As Short
            Dim nextIndex As Short
            ' At least one part must remain, so a group with a single part cannot lose it.
            If CuttingData.PartCount = 1 Then
                Beep()
                Dim message As String = ""
                message &= "部材が1種類しかなく削除不可能です。" & vbCrLf & " " & vbCrLf
                message &= "  (1).ｸﾞﾙｰﾌﾟを削除する。" & vbCrLf & " " & vbCrLf
                message &= "  (2).仮の部材を追加した後削除する。" & vbCrLf & " " & vbCrLf
                message &= "などの方法で対処して下さい。" & vbCrLf & " " & vbCrLf
                MsgBox(message, , "削除不可能")
                Exit Sub
            End If
            Dim displayName As String = ""
            ' Full copies of the parts and their names are taken because both live arrays are
            ' re-created empty below.
            ReDim CuttingData.PartsBackup(CuttingData.PartCount)
            ReDim _pagePaths(CuttingData.PartCount)
            Dim index As Integer
            For index = 1 To CuttingData.PartCount
                CuttingData.PartsBackup(index) = CuttingData.Parts(index)
                _pagePaths(index) = _displayNames(index)
            Next
            keptCount = 0
            ReDim CuttingData.Parts(CuttingData.PartCount - 1)
            ReDim _displayNames(CuttingData.PartCount - 1)
            For index = 1 To CuttingData.PartCount
                ' Copies every part except the current one; e.g. deleting part 2 of 5 keeps old
                ' parts 1, 3, 4, 5 as 1 to 4.
                If index <> AppState.Mode01 Then
                    keptCount += 1
                    CuttingData.Parts(keptCount) = CuttingData.PartsBackup(index)
                    _displayNames(keptCount) = _pagePaths(index)
                End If
            Next
            ' The new count is simply how many were copied, one less than before.
            CuttingData.PartCount = keptCount
            Erase CuttingData.PartsBackup
            Erase _pagePaths
            nextIndex = AppState.Mode01
            ' Keeps the same position after a delete but clamps it to the new last part, e.g.
            ' deleting part 5 of 5 selects part 4.
            If nextIndex >= CuttingData.PartCount Then
                nextIndex = CuttingData.PartCount
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Rebuilt from Parts so the name matches the part now at nextIndex, which
            ' SaveMaterialFile then finds and selects.
            BuildDisplayName(nextIndex, displayName)
            AppState.CurrentProjectName = AppState.CurrentProjectName

            SaveMaterialFile(displayName)

        End If

    End Sub

End Class
