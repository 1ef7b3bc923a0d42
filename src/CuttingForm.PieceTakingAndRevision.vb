Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing

Partial Public Class CuttingForm
    Inherits Form

    ''' <summary>
    ''' Cuts one piece of the product whose length is in the current PrimaryGrid row. It only
    ''' proceeds when that product still has stock and the piece, with padding, fits in what is left
    ''' of the material.
    ''' </summary>
    Private Sub CutProduct()

        ' A zero material length means no material has been chosen yet, so nothing can be cut from
        ' it.
        If _materialLength = 0 Then
            Dim message As String
            message = "対象の素材を先に選択して下さい。" & vbCrLf & vbCrLf

            MsgBox(message, , "素材が未選択")
            Exit Sub
        End If

        ' Count05 is the number of products that FindMatchingLength searches; with none, the click
        ' does nothing.
        If AppState.Count05 >= 1 Then
            Dim clickedRow As Integer
            Dim remaining As Integer
            Dim productIndex As Integer
            Dim warning As String

            Dim rowIndex As Integer
            Dim rowNumber As Integer

            Dim previousRemaining As Single = 0.0!
            warning = ""

            ' The grid row is 0-based, while FindMatchingLength expects a 1-based row number.
            rowIndex = PrimaryGrid.CurrentRow.Index

            rowNumber = rowIndex + 1

            clickedRow = rowNumber

            ' productIndex starts at 0, and FindMatchingLength changes it only on a match.
            FindMatchingLength(clickedRow, productIndex)

            _currentIndex = productIndex
            _currentLength = CuttingData.Products(_currentIndex).Length
            ' Each piece takes its own length plus the padding from the material, so _rowHeight is
            ' the amount actually consumed.
            _rowHeight = _currentLength + AppState.Padding17

            remaining = CuttingData.Products(_currentIndex).Remaining
            ' For example, with 6000 left, a 1450 length and 5 padding, _rowHeight is 1455, which
            ' fits; afterwards 4545 remains. With zero stock the Else branch runs instead.
            If remaining >= 1 And _rowHeight <= _remainingLength Then
                CuttingData.Products(_currentIndex).Remaining -= 1

                _pieceCount += 1
                ' _pieces is indexed from 1, so the array grows to exactly _pieceCount and slot 0
                ' is never filled.
                ReDim Preserve _pieces(_pieceCount)

                _pieces(_pieceCount).Position = _pieceCount
                _pieces(_pieceCount).Length = _currentLength

                RefreshPieceList()
                RefreshDetailRows()
                PrimaryGrid.ClearSelection()

                ' The subtraction comes after the list refreshes, and the ratio and product labels
                ' are then updated from the new remaining length.
                previousRemaining = _remainingLength
                _remainingLength = _remainingLength - _rowHeight

                AppState.CurrentProjectName = AppState.CurrentProjectName

                UpdateRatioLabels()
                UpdateProductDisplay()
                UpdateCutButton()

                ' When logging is on, each entry gets the next Mode02 number padded to four digits
                ' (12 becomes "0012") plus the cut length.
                Select Case AppState.Text40

                    Case "記録しない"

                    Case "記録する"

                        AppState.Mode02 = AppState.Mode02 + 1
                        AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                        AppState.Text41 = AppState.Text41 & "  製品欄・ｸﾘｯｸ  " & _currentLength.ToString & vbCrLf
                End Select

            Else
                ' This branch is reached when there is no stock left or the padded piece would
                ' exceed the remaining length.
                Media.SystemSounds.Beep.Play()
                warning = "適当な製品（素材）を戻して下さい。" & vbCrLf & vbCrLf
                MsgBox(warning, , "8576_製品の残本数が無い")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the first product whose length equals the value in column 1 of the given 1-based grid
    ''' row, and returns its index through productIndex.
    ''' </summary>
    Private Sub FindMatchingLength(ByVal rowNumber As Object, ByRef productIndex As Object)

        Dim gridLength As Single
        Dim matchState As String

        Dim firstIndex As Integer
        Dim index As Integer

        Dim productLength As Single
        Dim message As String

        firstIndex = 1

        ' The grid row is 0-based, so one is subtracted. The cell value is converted to Single for
        ' an exact comparison.
        gridLength = PrimaryGrid.Item(1, CInt(rowNumber - 1)).Value
        matchState = "不一致"

        ' Products are searched from index 1 up to Count05, and the loop stops at the first equal
        ' length. If two products have the same length, the lower index wins.
        For index = firstIndex To AppState.Count05
            productLength = CuttingData.Products(index).Length
            If gridLength = productLength Then
                productIndex = index
                matchState = "一致"
                Exit For
            End If
        Next

        Select Case matchState
            Case "一致"

            ' On no match the caller still continues, using whatever productIndex held before the
            ' call.
            Case "不一致"
                message = ""
                message = "一致する製品長さが見つかりませんでした。" & vbCrLf & vbCrLf

                MsgBox(message, , "7752_一致する製品長が無い")

        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Fills HostBox with the current product's length and PortBox with how many more pieces of it
    ''' can be cut, enabling TestButton only while stock remains.
    ''' </summary>
    Private Sub UpdateProductDisplay()

        Dim remaining As Integer

        remaining = CuttingData.Products(_currentIndex).Remaining

        If remaining >= 1 Then
            TestButton.Enabled = True
            _currentLength = CuttingData.Products(_currentIndex).Length
            HostBox.Text = _currentLength
            ' This is the largest count that fits the remaining length, each piece taking its
            ' length plus AppState.Padding17, capped by the product's remaining stock. For
            ' example, 6000 left and a 1450 length with no padding give Int(4.13) = 4, and
            ' with only 3 in stock the result is 3.
            _flags = Int(_remainingLength / (_currentLength + AppState.Padding17))

            ' The limit is the smaller of what fits and what is in stock, so ApplyPieceCount can
            ' trust _flags as the maximum it can take.
            If _flags > remaining Then
                _flags = remaining
            Else
                _flags = _flags
            End If
            PortBox.Text = _flags
        Else
            ' With no stock the boxes show zero and TestButton is disabled, so ApplyPieceCount
            ' cannot be started.
            HostBox.Text = 0
            PortBox.Text = 0
            TestButton.Enabled = False
        End If

        ' UserBox shows how many pieces are already in ChoicesList, which RefreshPieceList keeps
        ' equal to _pieceCount.
        UserBox.Text = ChoicesList.Items.Count

    End Sub

    Private Sub OnApplyCountClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestButton.Click

        ApplyPieceCount()

    End Sub

    ''' <summary>
    ''' Cuts the number of pieces typed in PortBox from the current product, all in one step. The
    ''' number must lie between 1 and _flags, the limit set by UpdateProductDisplay.
    ''' </summary>
    Private Sub ApplyPieceCount()

        Dim requested As Short
        Dim count As Integer

        ' Val returns 0 for text that is not a number, so such input fails the range check. A
        ' rejected entry resets PortBox to the allowed maximum.
        requested = Val(PortBox.Text)
        If 1 <= requested And requested <= _flags Then
        Else
            Media.SystemSounds.Exclamation.Play()
            PortBox.Text = _flags
            Exit Sub
        End If

        ' Each pass removes one piece from stock and appends one entry to _pieces, the same as a
        ' single cut. For example, with _flags 3 and "2" entered, two entries are added and stock
        ' drops by 2.
        For count = 1 To requested
            CuttingData.Products(_currentIndex).Remaining -= 1

            _pieceCount += 1
            ReDim Preserve _pieces(_pieceCount)

            _pieces(_pieceCount).Position = _pieceCount
            _pieces(_pieceCount).Length = _currentLength

            ' Each piece here takes off its length plus the padding, as a single cut does. The
            ' loop repeats once per requested piece.
            _remainingLength = _remainingLength - (_currentLength + AppState.Padding17)
            UpdateRatioLabels()
        Next

        ' One log entry covers the whole batch and records the length and the count.
        Select Case AppState.Text40

            Case "記録しない"

            Case "記録する"

                AppState.Mode02 = AppState.Mode02 + 1
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                AppState.Text41 = AppState.Text41 & "  候補ｲﾝ・ｸﾘｯｸ  " & _currentLength.ToString & "mm x"
                AppState.Text41 = AppState.Text41 & requested.ToString & "本" & vbCrLf
        End Select

        RefreshDetailRows()
        RefreshPieceList()

        UserBox.Text = ChoicesList.Items.Count

        UpdateCutButton()

        ' The boxes are cleared and TestButton is disabled, so another batch needs
        ' UpdateProductDisplay to recompute the limit first.
        HostBox.Text = 0
        PortBox.Text = 0
        TestButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds ChoicesList from _pieces, entries 1 through _pieceCount, one line per piece.
    ''' </summary>
    Private Sub RefreshPieceList()

        Dim index As Integer
        Dim pieceLength As Single
        Dim lineText As String

        ChoicesList.Items.Clear()

        For index = 1 To _pieceCount
            pieceLength = _pieces(index).Length
            ' "N1" gives one decimal place with the culture's group separator. Padding to width 10
            ' right-aligns the lengths, so 1450 shows as "   1,450.0" under an English culture.
            lineText = pieceLength.ToString("N1")
            lineText = lineText.PadLeft(10)
            ChoicesList.Items.Add(lineText)
        Next

    End Sub

    Private Sub OnLayoutCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles HistoryGrid.CellClick

        LoadLayout()

    End Sub

    Private Sub LoadLayout()

        Dim fileNumber As Integer
        Dim nameParts As String() = New String(2) {}

        NoteTextBox.BackColor = SystemColors.Control
        NoteTextBox.Text = ""

        TitleTextBox.BackColor = SystemColors.Control
        TitleTextBox.Text = ""

        ' The note and title boxes are cleared first, so they stay empty even when there are no
        ' layouts to load.
        If CuttingData.SummaryCount = 0 Then
            Exit Sub
        End If

        Dim rowIndex As Integer
        Dim rowNumber As Integer
        Dim suffix As String
        Dim baseName As String

        Dim layoutFileName As String

        Dim lineIndex As Integer
        Dim linkIndex As Integer

        ' _selectedIndex is the 1-based summary number that OnBeginRevisionClick later copies. It
        ' stays 0 until a row is clicked.
        rowIndex = HistoryGrid.CurrentRow.Index
        rowNumber = rowIndex + 1

        _selectedIndex = rowNumber

        layoutFileName = CuttingData.Summaries(_selectedIndex).FileName

        ' The stored name must contain a dot and at least three characters after it. For
        ' "0005.J03" the base is "0005" and the suffix is "03".
        nameParts = Split(layoutFileName, ".")

        baseName = nameParts(0)
        suffix = Mid(nameParts(1), 2, 2)

        _jFileName = baseName & ".J" & suffix
        AppState.Option06 = AppState.Text01 & "\" & _jFileName
        AppState.Text14 = AppState.Option06

        AppState.CurrentProjectName = AppState.CurrentProjectName

        _iFileName = baseName & ".I" & suffix
        AppState.Option06 = AppState.Text01 & "\" & _iFileName
        fileNumber = FreeFile()
        ' The file is opened for random access with a record length equal to the buffer
        ' structure's size, so each FileGet reads one whole record.
        FileOpen(fileNumber, AppState.Option06, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(CuttingData.LineBuffer))
        ' Integer division gives the number of complete records and ignores any trailing partial
        ' record. An empty file gives 0 and the read loop is skipped.
        CuttingData.LastLineIndex = LOF(fileNumber) \ Len(CuttingData.LineBuffer)
        ReDim CuttingData.Lines(CuttingData.LastLineIndex)

        ' Random-file record numbers start at 1, which matches the 1-based Lines array.
        For lineIndex = 1 To CuttingData.LastLineIndex
            FileGet(fileNumber, CuttingData.LineBuffer, lineIndex)
            CuttingData.Lines(lineIndex) = CuttingData.LineBuffer
        Next

        FileClose(fileNumber)

        _codeText = baseName & ".M" & suffix
        AppState.Option06 = AppState.Text01 & "\" & _codeText
        fileNumber = FreeFile()
        ' The M file is read the same way, into LinkRecords. LastRowIndex counts its records.
        FileOpen(fileNumber, AppState.Option06, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(CuttingData.LinkRecordBuffer))
        CuttingData.LastRowIndex = LOF(fileNumber) \ Len(CuttingData.LinkRecordBuffer)
        ReDim CuttingData.LinkRecords(CuttingData.LastRowIndex)

        For linkIndex = 1 To CuttingData.LastRowIndex
            FileGet(fileNumber, CuttingData.LinkRecordBuffer, linkIndex)
            CuttingData.LinkRecords(linkIndex) = CuttingData.LinkRecordBuffer
        Next

        FileClose(fileNumber)

        ' The result grid is refreshed only after both arrays are filled, so it never shows lines
        ' without their link records.
        RefreshResultGrid()

        ItemsGrid.ClearSelection()
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Starts editing a copy of the selected layout. The I, M and J files are duplicated under the
    ''' next layout number, a summary entry is added, the summary file is rewritten, and the form
    ''' enters the editing state.
    ''' </summary>
    Private Sub OnBeginRevisionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click

        Dim message As String
        ' _selectedIndex is 0 until LoadLayout has run for a clicked row.
        If _selectedIndex = 0 Then
            message = "編集対象の" & vbCrLf & vbCrLf
            message = message & "取り合いを選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(message, , "編集対象の取合いが未選択")

            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If

        ' Only one revision can be open at a time, and _editState records whether one is already
        ' in progress.
        Select Case _editState
            Case "編集中ではない"

            Case "複写ﾌｧｲﾙを利用し編集中"
                message = "既に編集作業中です。" & vbCrLf & vbCrLf
                message = message & "編集中に、新たな編集は開始できません。" & vbCrLf & vbCrLf
                MsgBox(message, , "二つの編集は不可能")
                AppState.CurrentProjectName = AppState.CurrentProjectName
                Exit Sub
        End Select

        AppState.Path11 = "取合いの再編集"
        ' The new layout number is one past the current count, padded to four digits; with 7
        ' layouts it is "0008".
        AppState.Text02 = CuttingData.SummaryCount + 1
        AppState.Text02 = AppState.Text02.ToString.PadLeft(4, "0"c)

        Dim jFileName As String
        Dim sourcePath As String
        Dim iFileName As String
        Dim workText As String
        Dim sourceJFileName As String
        Dim index As Integer
        Dim rowIndex As Integer
        Dim summaryPath As String
        Dim restoreIndex As Integer
        Dim itemNumber As Integer
        Dim productIndex As Integer

        NoteTextBox.BackColor = SystemColors.Control
        NoteTextBox.Text = ""

        TitleTextBox.BackColor = SystemColors.Control
        TitleTextBox.Text = ""

        ' The new names use the Mode01 suffix, padded to two digits. The sources are the names
        ' LoadLayout recorded for the selected layout.
        iFileName = AppState.Text02 + ".I" + AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 + "\" + iFileName
        sourcePath = AppState.Text01 + "\" + _iFileName
        ' My.Computer.FileSystem.CopyFile does not overwrite by default, so an existing target
        ' throws here. The copies run I, M, J; if a later one fails, the earlier copies stay
        ' on disk and SummaryCount is not raised.
        My.Computer.FileSystem.CopyFile(sourcePath, AppState.Option06)

        workText = AppState.Text02 + ".M" + AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 + "\" + workText
        sourcePath = AppState.Text01 + "\" + _codeText
        My.Computer.FileSystem.CopyFile(sourcePath, AppState.Option06)

        jFileName = AppState.Text02 + ".J" + AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 + "\" + jFileName
        AppState.Text11 = jFileName
        sourcePath = AppState.Text01 + "\" + _jFileName
        sourceJFileName = _jFileName
        My.Computer.FileSystem.CopyFile(sourcePath, AppState.Option06)
        ' The count is raised only after all three copies succeed.
        CuttingData.SummaryCount = CuttingData.SummaryCount + 1

        ReDim Preserve CuttingData.Summaries(CuttingData.SummaryCount)
        ' The new summary starts as a copy of the selected one, then gets the new J file name and
        ' the "X" check mark.
        CuttingData.Summaries(CuttingData.SummaryCount) = CuttingData.Summaries(_selectedIndex)

        CuttingData.Summaries(CuttingData.SummaryCount).FileName = jFileName
        CuttingData.Summaries(CuttingData.SummaryCount).CheckMark = "X"
        ' Every star mark is cleared first so that only the new entry carries the star.
        For index = 1 To CuttingData.SummaryCount
            CuttingData.Summaries(index).StarMark = "  "
        Next

        CuttingData.Summaries(CuttingData.SummaryCount).StarMark = "☆"

        ' Count08 passes the new summary count on to the Results entry below.
        AppState.Count08 = CuttingData.SummaryCount

        LoadProductRows()

        ' Scrolls to the new entry, whose 0-based row is SummaryCount - 1.
        HistoryGrid.FirstDisplayedScrollingRowIndex = CuttingData.SummaryCount - 1

        Dim savedValues() As String
        ' Column 5 of the plan grid is saved before the summary file is written and the grid
        ' reloaded. Afterwards the saved values are written back over whatever the reload put
        ' there.
        ReDim savedValues(CuttingData.GridRowCount)

        For rowIndex = 1 To CuttingData.GridRowCount
            savedValues(rowIndex) = CuttingPlanForm.MainGrid.Item(5, rowIndex - 1).Value
        Next
        ' The results entry for the current Mode01 counts one more file and takes the new summary
        ' count before the summary file is written.
        CuttingData.Results(AppState.Mode01).FileCount += 1
        CuttingData.Results(AppState.Mode01).SummaryCount = AppState.Count08
        summaryPath = AppState.ExportFolder + "\" + CuttingData.Results(AppState.Mode01).FolderName

        CuttingPlanForm.WriteSummaryFile(summaryPath)
        CuttingPlanForm.LoadRecordGrid()

        For restoreIndex = 1 To CuttingData.GridRowCount
            CuttingPlanForm.MainGrid.Item(5, restoreIndex - 1).Value = savedValues(restoreIndex)
        Next

        savedValues = Nothing

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' The combo is refilled with the numbers 1 to SummaryCount so it includes the new layout.
        CategoryCombo.Items.Clear()
        For itemNumber = 1 To CuttingData.SummaryCount
            CategoryCombo.Items.Add(itemNumber.ToString)
        Next

        ' Items run from 1 to SummaryCount, so this selects the newest layout.
        CategoryCombo.SelectedIndex = CuttingData.SummaryCount - 1

        message = "編集対象の仮ﾌｧｲﾙ → " & sourceJFileName & " を" & vbCrLf & vbCrLf
        message = message & "新しい仮ﾌｧｲﾙ       → " & AppState.Text11 & " として" & vbCrLf & vbCrLf
        message = message & "複写しました。" & vbCrLf & vbCrLf
        message = message & "編集対象の仮ﾌｧｲﾙは " & AppState.Text11 & " を使って下さい。" & vbCrLf & vbCrLf
        MsgBox(message, , "編集対象の仮ﾌｧｲﾙを複写")

        ' The yellow NoteBox shows which copied J file is being edited for as long as the revision
        ' lasts.
        NoteBox.Text = AppState.Text11 & " 編集中"

        NoteBox.BackColor = Color.Yellow
        _editState = "複写ﾌｧｲﾙを利用し編集中"
        SetControlsEnabled(True)

        _currentRowIndex = 0

        ReasonLabel.Text = ""
        DetailLabel.Text = ""
        NoteTitleLabel.Text = ""

        SelectedList.Items.Clear()

        ' All stock is set to zero, so products become available only as they are returned from
        ' the layout through ConfirmButton.
        For productIndex = 1 To AppState.Count05
            CuttingData.Products(productIndex).Remaining = 0
        Next

        ' These buttons stay disabled during the revision; RemoveButton being off also blocks
        ' starting a second edit.
        RemoveButton.Enabled = False
        PrintButton.Enabled = False
        CancelButton.Enabled = False
        SaveButton.Enabled = False
        LoginButton.Enabled = False
        ApplyButton2.Enabled = False

        BrowseButton.Visible = True
        CategoryCombo.Enabled = False
        PathGroup.Visible = True

        workText = DateTime.Now.ToString()


        ' When logging is on, the log text is replaced rather than appended. Numbering restarts at
        ' 1 with a header line holding the current time and AppState.Option07.
        Select Case AppState.Text40

            Case "記録しない"

            Case "記録する"
                AppState.Text39 = "通常記録"
                AppState.Mode02 = 1
                AppState.Text41 = AppState.Mode02.ToString.PadLeft(4, "0"c)
                AppState.Text41 = AppState.Text41 & "  取合の編集から再開　"

                AppState.Text41 = AppState.Text41 & workText & "  ------------------  "

                AppState.Text41 = AppState.Text41 & AppState.Option07 & vbCrLf

        End Select

    End Sub

    ''' <summary>
    ''' Shows the clicked ItemsGrid line, but only while a revision is open and lines have been
    ''' loaded.
    ''' </summary>
    Private Sub OnProductCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellClick

        If _editState = "編集中ではない" Then
            Exit Sub
        End If

        Dim rowIndex As Integer
        Dim rowNumber As Integer

        If CuttingData.LastLineIndex >= 1 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName

            ' A negative row index is the header row, which has no line to show.
            If e.RowIndex < 0 Then Exit Sub
            rowIndex = e.RowIndex

            rowNumber = rowIndex + 1

            _currentRowIndex = rowNumber
            ShowSelectedProduct()
            _clickSource = "ｸﾘｯｸした"

            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Shows the line at _currentRowIndex in the three labels, including its yield, and lists its
    ''' link records in SelectedList.
    ''' </summary>
    Private Sub ShowSelectedProduct()
        Dim itemNumber As Integer
        Dim lineText As String
        Dim rate As Single
        Dim digits As Integer

        Dim formatted As String = ""

        lineText = _currentRowIndex.ToString.PadLeft(2, " "c) + "本目 "
        lineText = lineText + CuttingData.Lines(_currentRowIndex).MaterialLength.ToString + " mm"
        lineText = lineText + " " + CuttingData.Lines(_currentRowIndex).MaterialCount.ToString.PadLeft(2, " "c) + " 本"

        ReasonLabel.Text = lineText

        ' The yield is the used length as a percentage of the material length; 5400 used of 6000
        ' gives 90.0. Single division by a zero material length gives a non-finite value instead
        ' of an exception.
        rate = CuttingData.Lines(_currentRowIndex).UsedLength / CuttingData.Lines(_currentRowIndex).MaterialLength * 100.0!

        lineText = "製品 " + CuttingData.Lines(_currentRowIndex).ProductCount.ToString.PadLeft(2, " "c) + " 本"
        DetailLabel.Text = lineText

        ' "##.0" always keeps one decimal, and 100 percent shows as "100.0".
        lineText = " 歩留 " + rate.ToString("##.0") + " %"
        NoteTitleLabel.Text = lineText

        SelectedList.Items.Clear()

        Dim firstRow As Integer
        Dim lastRow As Integer
        Dim pieceLength As Single
        Dim lengthText As String
        Dim pieceCount As Integer
        Dim rowIndex As Integer

        ' A line owns the block of link records from FirstRowIndex to LastRowIndex, inclusive.
        firstRow = CuttingData.Lines(_currentRowIndex).FirstRowIndex
        lastRow = CuttingData.Lines(_currentRowIndex).LastRowIndex

        itemNumber = 0
        For rowIndex = firstRow To lastRow
            itemNumber = itemNumber + 1
            pieceLength = CuttingData.LinkRecords(rowIndex).Length
            digits = 6
            rate = pieceLength
            ' FormatOneDecimal fills formatted, which is passed by reference, with the length to
            ' one decimal at width 6.
            CuttingPlanForm.FormatOneDecimal(rate, digits, formatted)
            lengthText = formatted
            pieceCount = CuttingData.LinkRecords(rowIndex).PieceCount
            ' Each entry is a two-digit running number, the length with "mm", and the piece count
            ' right-aligned to three characters with "P"; for example, "01" + length + "mm  2P".
            lineText = (itemNumber).ToString.PadLeft(2, "0"c) + lengthText + "mm"
            lineText = lineText + (pieceCount).ToString.PadLeft(3, " "c) + "P"
            SelectedList.Items.Add(lineText)
        Next

    End Sub

    ''' <summary>
    ''' Returns the products of the selected ItemsGrid line, or of several lines, to stock through
    ''' ReturnProducts. This is allowed only during a revision.
    ''' </summary>
    Private Sub OnReturnProductClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        Dim message As String

        If _editState = "編集中ではない" Then
            Exit Sub
        End If

        If _currentRowIndex = 0 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If

        ' Products can be returned only while no pieces are pending in ChoicesList.
        If ChoicesList.Items.Count >= 1 Then
            message = "取合候補が無いときのみ、製品戻しが可能です。" & vbCrLf & vbCrLf
            MsgBox(message, , "今は戻せない")
            Exit Sub
        End If

        Dim confirmText As String

        Dim productTotal As Single
        Dim materialTotal As Single

        Dim rowState As String

        ' The row state is taken before any return is made, and PrimaryGrid is enabled at the end
        ' only if Count10 was zero at this point.
        rowState = "行数あり"
        If AppState.Count10 = 0 Then
            rowState = "行数無し"
        End If

        Select Case _selectionMode
            Case "単独行選択中"

                Try
                    ' An exception from ReturnProducts is shown and logged. The grids are still
                    ' refreshed afterwards, so they reflect any change made before the failure.
                    ReturnProducts()

                Catch ex As Exception

                    ' When logging is on, the error gets a numbered entry followed by an indented
                    ' line with its message.
                    Select Case AppState.Text40

                        Case "記録しない"

                        Case "記録する"

                            AppState.Mode02 = AppState.Mode02 + 1
                            AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                            AppState.Text41 = AppState.Text41 & "  サブ『製品戻し (単独行選択中)』 でのｴﾗｰ発生" & vbCrLf
                            AppState.Text41 = AppState.Text41 & "      " + ex.Message + vbCrLf
                    End Select

                    MessageBox.Show(ex.Message, "2564_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    AppState.Text39 = "ｴﾗｰ発生"
                    WriteHistoryLog()


                End Try

                RefreshResultGrid()
                RefreshDetailRows()

            Case "複数行選択中"

                AppState.CurrentProjectName = AppState.CurrentProjectName

                Select Case _dateText
                    Case "行わない"
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                    Case "行う"

                        ' Str puts a leading space before non-negative numbers, which spaces the
                        ' count away from the text.
                        confirmText = "以下の" & Str(AppState.ChangeCount) & " 行の製品を戻します。よろしいですか！！。" & vbCrLf & vbCrLf

                        Dim dataNumber As String
                        Dim lineNumber As Integer
                        Dim lastDataNumber As Integer

                        For lineNumber = 1 To AppState.ChangeCount
                            dataNumber = Str(AppState.PageBreakPositions(lineNumber))
                            ' The + is evaluated before &, so the stored string position is added
                            ' to 1 as a number. A stored 4 is shown as data number 5.
                            confirmText = confirmText & Str(lineNumber) + " 行目" & "     ﾃﾞｰﾀの番号 → " & dataNumber + 1 & vbCrLf
                        Next

                        lastDataNumber = AppState.PageBreakPositions(AppState.ChangeCount) + 1

                        confirmText = confirmText & vbCrLf

                        Select Case MsgBox(confirmText, MsgBoxStyle.YesNo, "複数行の選択")
                            Case MsgBoxResult.Yes
                            ' Answering No clears the selection and the detail labels, returns to
                            ' single-row mode and returns nothing.
                            Case MsgBoxResult.No

                                ItemsGrid.FirstDisplayedScrollingRowIndex = 0
                                ItemsGrid.ClearSelection()

                                ReasonLabel.Text = ""
                                DetailLabel.Text = ""
                                NoteTitleLabel.Text = ""

                                SelectedList.Items.Clear()

                                _currentRowIndex = 0

                                EnableCheck.Checked = False
                                EnableCheck.Enabled = False

                                _selectionMode = "単独行選択中"
                                Exit Sub

                        End Select

                End Select

                Dim position As Integer

                Try

                    ' The stored positions are 0-based, so one is added to each. They are handled
                    ' from last to first. The Try encloses the whole loop, so an exception stops
                    ' the positions not yet handled.
                    For position = AppState.ChangeCount To 1 Step -1
                        _currentRowIndex = AppState.PageBreakPositions(position) + 1
                        ReturnProducts()
                    Next

                Catch ex As Exception
                    Select Case AppState.Text40

                        Case "記録しない"

                        Case "記録する"

                            AppState.Mode02 = AppState.Mode02 + 1
                            AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                            AppState.Text41 = AppState.Text41 & "  サブ『製品戻し (複数行選択中)』 でのｴﾗｰ発生" & vbCrLf
                            AppState.Text41 = AppState.Text41 & "      " + ex.Message + vbCrLf
                    End Select
                    MessageBox.Show(ex.Message, "8541_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    AppState.Text39 = "ｴﾗｰ発生"
                    WriteHistoryLog()
                End Try

                RefreshResultGrid()
                RefreshDetailRows()

        End Select

        ' Both totals are still zero when they are passed to ShowYieldSummary.
        ShowYieldSummary(materialTotal, productTotal)

        productTotal = 0
        materialTotal = 0

        ' The enabling of PrimaryGrid depends on the row count taken before the returns, not
        ' after.
        Select Case rowState
            Case "行数あり"


            Case "行数無し"

                PrimaryGrid.Enabled = True

        End Select


    End Sub

End Class
