' Restores the window position, height and option radio choices from the form's data file when the
' form loads, and writes the same eight values back on exit. HandleFormLoad sets the exit flag
' _searchText to "終了No", restores saved state, fills boxes and grids from AppState and
' CuttingData, disables the main controls and may then apply first-run defaults. Every close
' request goes through ExitForm. ExitForm asks ConfirmAbortEdit whether leaving is allowed,
' possibly deleting the record files being edited. It then saves state, rebuilds CuttingPlanForm's
' grid while keeping column 5 of each row, shows the planning forms and disposes this one.
Partial Public Class CuttingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slots are chosen by position, not by key: each line that does not start with ";" advances
    ''' key10, so the third such line, e.g. "H=730", sets stackValue to 730 and then Height. Lines
    ''' after the eighth are counted but ignored.
    ''' </summary>
    Private Sub LoadSavedState()

        ' Form の開始位置関連情報を復元する

        Dim eofLine As String
        Dim wLine As String
        Dim keyName As String
        Dim dataValue As String
        Dim equalPos As Integer
        Dim key10 As Integer
        Dim stackValue As Integer

        eofLine = ""
        Dim wEOF As String
        wEOF = ""

        ' FreeFile supplies an unused file number for the legacy FileOpen/LineInput calls.
        Dim hFile As Integer = FreeFile()
        Dim wDataFilename As String = AppState.MemoFolder & "\F12_ﾌｫｰﾑ_複合取合.DAT"
        FileOpen(hFile, wDataFilename, OpenMode.Input)

        key10 = 0

        Do Until EOF(hFile)
            Dim preW1 As Object
            Dim preW2 As Object
            wLine = LineInput(hFile)
            preW1 = wLine
            preW2 = wEOF
            ' Only the second argument's result (wEOF) is parsed; wLine is not used after this
            ' call.
            RegistrationModule.StripEnclosingQuotes(preW1, preW2)
            wEOF = preW2
            wLine = preW1
            ' An empty line gives "" here, so it is not skipped and still uses up a slot with an
            ' empty value.
            eofLine = Mid(wEOF, 1, 1)
            If eofLine = ";" Then
            Else
                ' With no "=", IndexOf gives -1. Math.Max keeps keyName's length at 0, and
                ' Substring(0) makes dataValue the whole line.
                equalPos = wEOF.IndexOf("=")
                keyName = wEOF.Substring(0, Math.Max(equalPos, 0))
                dataValue = wEOF.Substring(equalPos + 1)
                key10 = key10 + 1
                Select Case key10
                    Case 1
                        ' Val yields 0 for non-numeric text, so a damaged numeric line moves the
                        ' form to 0 rather than failing.
                        AppState.Value01 = Val(dataValue)
                    Case 2
                        AppState.Value02 = Val(dataValue)
                    Case 3
                        stackValue = CInt(Val(dataValue))
                    Case 4
                        _dateText = dataValue
                    Case 5
                        _formatText = dataValue
                    Case 6
                        _outputPath = dataValue
                    Case 7
                        _inputPath = dataValue
                    Case 8
                        AppState.Text40 = dataValue
                End Select
            End If
        Loop

        FileClose(hFile)

        ' If the file has fewer than three data lines, Top and Left keep AppState's earlier values
        ' and stackValue stays 0.
        Me.Top = AppState.Value01
        Me.Left = AppState.Value02
        Me.Height = stackValue

        ' A stored text that matches no Case leaves the radios as they already were.
        Select Case _dateText
            Case "行う"
                ModeTwoRadio.Checked = True
            Case "行わない"
                ModeOneRadio.Checked = True
        End Select

        Select Case _formatText
            Case "最上段を表示"
                FirstGroupTopRadio.Checked = True
            Case "最下段を表示"
                FirstGroupBottomRadio.Checked = True
            Case "不定位置"
                FirstGroupFreeRadio.Checked = True
        End Select

        Select Case _outputPath
            Case "残本数行のみ"
                FirstGroupRemainingRadio.Checked = True
            Case "全ての行を表示"
                FirstGroupAllRowsRadio.Checked = True
        End Select

        Select Case _inputPath
            Case "最上段を表示"
                SecondGroupTopRadio.Checked = True
            Case "最下段を表示"
                SecondGroupBottomRadio.Checked = True
        End Select

        Select Case AppState.Text40
            Case "記録する"
                RecordYesRadio.Checked = True
            Case "記録しない"
                RecordNoRadio.Checked = True
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' Slot numbers 1 to 8 must stay in the same order as the Case numbers in LoadSavedState, or
    ''' the values are restored into the wrong fields. Index 0 is not used.
    ''' </summary>
    Private Sub SaveState()
        ' Form の開始位置関連情報を保存する
        Dim dataMax As Short
        Dim dataFile As String

        dataMax = 8
        dataFile = AppState.MemoFolder & "\F12_ﾌｫｰﾑ_複合取合.DAT"
        ReDim AppState.SheetNames(dataMax)

        AppState.SheetNames(1) = Me.Top.ToString()
        AppState.SheetNames(2) = Me.Left.ToString()
        AppState.SheetNames(3) = Me.Height.ToString()
        AppState.SheetNames(4) = _dateText
        AppState.SheetNames(5) = _formatText
        AppState.SheetNames(6) = _outputPath
        AppState.SheetNames(7) = _inputPath
        AppState.SheetNames(8) = AppState.Text40

        RegistrationModule.WriteFormattedFile(dataMax, dataFile)
        ' Shrinks the shared array again once the file is written.
        ReDim AppState.SheetNames(1)
        Return

    End Sub

    ''' <summary>
    ''' The close is cancelled unless ExitForm has changed the flag to "終了OK". ExitForm sets it back
    ''' to "終了No" when the user declines to leave.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _searchText = "終了No" Then
            ExitForm()
            If _searchText = "終了No" Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub HandleFormLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Set before anything else so that any later close attempt is routed through ExitForm.
        _searchText = "終了No"
        StatusLabel2.Text = "F12"
        AppState.Path06 = "複合取合"

        ' Runs before ClearDisplay, which again forces OptionTwoRadio on and blanks labels that
        ' the lines below refill from AppState.
        LoadSavedState()

        LocationBox.Text = AppState.Option07

        ClearDisplay()

        DiscountBox.Text = AppState.Padding17
        TaxBox.Text = AppState.Count01
        RateBox.Text = AppState.Count02
        AmountBox.Text = AppState.Padding18
        FilterBox.Text = AppState.Padding19
        SearchBox.Text = AppState.Count03
        TotalLabel.Text = AppState.Padding10
        TimeLabel.Text = AppState.Padding11
        HeaderLabel.Text = AppState.Path13

        _editState = "編集中ではない"

        AppState.Count05 = AppState.Count09
        Dim i As Integer
        ' Clears the remaining count of products 1 to Count05, which was just copied from Count09.
        For i = 1 To AppState.Count05
            CuttingData.Products(i).Remaining = 0
        Next

        _filterText = "非表示"
        MainTabs.Visible = False

        PopulateSummaryGrid()
        RefreshDetailRows()

        PrimaryGrid.ClearSelection()

        Dim wP_取合数, wV_評価対象品数 As Integer
        wP_取合数 = CuttingData.SummaryCount
        wV_評価対象品数 = CuttingData.Results(AppState.Mode01).FileCount

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' The combo gets the entries "1" to n. Count08 is treated as 1-based, so Count08 = 1
        ' selects "1", and 0 leaves no selection.
        If wV_評価対象品数 >= 1 Then
            LoadProductRows()
            CategoryCombo.Items.Clear()
            For i = 1 To wV_評価対象品数
                CategoryCombo.Items.Add(i.ToString)
            Next
            CategoryCombo.SelectedIndex = AppState.Count08 - 1
            RemoveButton.Enabled = True
        End If

        _materialLength = 0.0
        AppState.Padding20 = 0.0
        AppState.Padding21 = 0.0
        ResetResultLabels()

        _clickSource = "ﾏｳｽｱｯﾌﾟ"
        ' Passing False disables the editing controls and, by the inversion inside
        ' SetControlsEnabled, enables CancelButton and SaveButton.
        SetControlsEnabled(False)

        ' Runs after LoadSavedState, so its defaults override the restored radios and position.
        ApplyFirstRunDefaults()

        AppState.Path11 = "未実施"
        AppState.Text42 = "一度も記録していない"

    End Sub
    ''' <summary>
    ''' Does nothing while DetailText05 is "未実施". Otherwise it applies the defaults only while
    ''' DetailText11 is "未実施", and stamps DetailText11 with the current time so they are applied
    ''' once. It then calls MainForm.SaveInitData.
    ''' </summary>
    Private Sub ApplyFirstRunDefaults()
        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText11 = "未実施" Then
            OptionTwoRadio.Checked = True
            ModeTwoRadio.Checked = True
            FirstGroupTopRadio.Checked = True
            FirstGroupRemainingRadio.Checked = True
            SecondGroupBottomRadio.Checked = True
            Me.Height = 730
            Me.Top = 0
            Me.Left = 0
            AppState.DetailText11 = Date.Now.ToString()
            My.Forms.MainForm.SaveInitData()
        End If
    End Sub

    Private Sub ClearDisplay()
        TotalLabel.Text = ""
        TimeLabel.Text = ""
        GridFooterLabel.Text = ""
        GridNoteLabel.Text = ""
        HeaderLabel.Text = ""
        ReasonLabel.Text = ""
        DetailLabel.Text = ""
        NoteTitleLabel.Text = ""
        NoteBox.Text = ""
        DueLabel.Visible = False
        LoadProgress.Visible = False
        OptionTwoRadio.Checked = True
        EnableCheck.Enabled = False
        RemoveButton.Enabled = False
        BrowseButton.Visible = False
        PathGroup.Visible = False
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' The nine editing controls receive e1. The value is then flipped, so CancelButton and
    ''' SaveButton always get the opposite state.
    ''' </summary>
    Private Sub SetControlsEnabled(ByVal e1 As Object)
        ConfirmButton.Enabled = e1
        ApplyButton.Enabled = e1
        ResetButton.Enabled = e1
        ExportButton.Enabled = e1
        SyncButton.Enabled = e1
        OptionsGroup.Enabled = e1
        ModeGroup.Enabled = e1
        SecondaryGrid.Enabled = e1
        PrimaryGrid.Enabled = e1
        Select Case e1
            Case True
                e1 = False
            Case False
                e1 = True
        End Select
        CancelButton.Enabled = e1
        SaveButton.Enabled = e1
    End Sub
    ''' <summary>
    ''' Numeric result labels reset to "0.0", text result labels to "---".
    ''' </summary>
    Private Sub ResetResultLabels()
        ApplyLabel.Text = "0.0"
        PrintLabel.Text = "---"
        ApplyNoteLabel.Text = "0.0"
        ExportLabel.Text = "---"
        ResetLabel.Text = "0.0"
        ImportLabel.Text = "---"
        ModeNoteLabel.Text = "0.0"
        SyncLabel.Text = "---"
    End Sub
    Private Sub HandleExitClick(sender As Object, e As System.EventArgs) Handles AddButton.Click
        ExitForm()
    End Sub
    Private Sub ExitForm()
        ' Set first so the close is permitted if ConfirmAbortEdit agrees.
        _searchText = "終了OK"
        Dim From10_取合 As String
        From10_取合 = "終了しない"
        ConfirmAbortEdit(From10_取合)
        Select Case From10_取合
            Case "終了しない"
                _searchText = "終了No"
                Return
            Case "終了する"
        End Select
        SaveState()
        AppState.Path06 = "Form10"
        ' Column 5 of each MainGrid row is copied into a 1-based array (index 0 unused) because
        ' LoadRecordGrid rebuilds the grid. The values are written back afterwards, assuming
        ' GridRowCount is the same both times.
        Dim wOK各動作別 As String()
        ReDim wOK各動作別(CuttingData.GridRowCount)
        For i As Integer = 1 To CuttingData.GridRowCount
            wOK各動作別(i) = My.Forms.CuttingPlanForm.MainGrid(5, i - 1).Value
        Next
        My.Forms.CuttingPlanForm.LoadRecordGrid()
        For i As Integer = 1 To CuttingData.GridRowCount
            My.Forms.CuttingPlanForm.MainGrid(5, i - 1).Value = wOK各動作別(i)
        Next
        wOK各動作別 = Nothing
        My.Forms.CuttingPlanForm.Show()
        My.Forms.MaterialPlanForm.Show()
        ' ResultListForm is reshown only if AppState.Text46 records it as open.
        If AppState.Text46 = "開いた状態" Then
            My.Forms.ResultListForm.Show()
        End If
        My.Forms.CuttingPlanForm.ScanButton.Focus()
        Me.Dispose()
        Return
    End Sub
    ''' <summary>
    ''' Not editing, or editing a new entry: exit at once without deleting anything. Editing from a
    ''' copy file, or any unlisted state: ask the user. No means stay, and Yes means exit after
    ''' DeleteRecordFiles removes the files of the entry being edited.
    ''' </summary>
    Private Sub ConfirmAbortEdit(ByRef From10_取合 As Object)
        'Form10 からのメニューによる終了として処理する
        Dim pStr1, pStr2 As String
        Dim wMR As Integer
        Select Case _editState
            Case "編集中ではない", "新規取合を編集中"        '取合を編集中でない
                From10_取合 = "終了する"
                Return
            Case "複写ﾌｧｲﾙを利用し編集中"      '取合で複写ファイルによる取合登録作業中
        End Select
        ' 取合の登録中だけどメニュー選択の破棄？を行う
        pStr1 = "取合の編集中ですが" & vbCrLf & vbCrLf
        pStr1 = pStr1 & "編集を中止し 『材料計画』 にもどりますか？" & vbCrLf & vbCrLf
        pStr2 = vbYesNo + vbExclamation
        wMR = MsgBox(pStr1, pStr2, "取合の編集中止？")
        Select Case wMR
            Case MsgBoxResult.No
                From10_取合 = "終了しない"
                Return
            Case MsgBoxResult.Yes
                From10_取合 = "終了する"
                '編集作業を中止する（終了する)
        End Select
        DeleteRecordFiles()
        Return
    End Sub
    ''' <summary>
    ''' File names are the current result's FileCount padded to 4 digits plus a letter and Mode01
    ''' padded to 2 digits. For example, FileCount 12 and Mode01 3 give 0012.I03, 0012.J03 and
    ''' 0012.M03. My.Computer.FileSystem.DeleteFile raises an exception if a file is missing.
    ''' </summary>
    Private Sub DeleteRecordFiles()
        Dim w_取合いNo As Integer
        Dim wFolder As String
        Dim wFileSeriNo As String
        Dim wFileName As String
        Dim wFilePass As String

        w_取合いNo = CuttingData.Results(AppState.Mode01).FileCount
        AppState.CurrentProjectName = AppState.CurrentProjectName
        wFolder = AppState.ExportFolder & "\" & CuttingData.Results(AppState.Mode01).FolderName
        wFileSeriNo = w_取合いNo.ToString.PadLeft(4, "0"c)

        wFileName = wFileSeriNo & ".I" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        wFilePass = wFolder & "\" & wFileName
        My.Computer.FileSystem.DeleteFile(wFilePass)

        wFileName = wFileSeriNo & ".J" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        wFilePass = wFolder & "\" & wFileName
        My.Computer.FileSystem.DeleteFile(wFilePass)

        wFileName = wFileSeriNo & ".M" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        wFilePass = wFolder & "\" & wFileName
        My.Computer.FileSystem.DeleteFile(wFilePass)

        wFilePass = wFolder & "\取合い概要ﾌｧｲﾙ.txt"
        ' The summary text file is deleted here and written again from the reduced list by
        ' WriteSummaryFile below.
        My.Computer.FileSystem.DeleteFile(wFilePass)

        ' 取合画面をもとにもどす
        CuttingData.SummaryCount = CuttingData.SummaryCount - 1
        Dim i, ii As Integer
        ' Every remaining summary's mark is blanked to two spaces, and then only the last one gets
        ' the star. If the count drops to 0, index 0 receives it.
        For i = 1 To CuttingData.SummaryCount
            CuttingData.Summaries(i).StarMark = "  "
        Next
        CuttingData.Summaries(CuttingData.SummaryCount).StarMark = "☆"
        My.Forms.CuttingPlanForm.WriteSummaryFile(wFolder)
        ' Count08 becomes the new last entry, which HandleFormLoad later uses as the 1-based combo
        ' selection.
        AppState.Count07 = CuttingData.SummaryCount
        AppState.Count08 = CuttingData.SummaryCount
        Dim wOKs As String()
        ' Same column-5 preservation around LoadRecordGrid as in ExitForm.
        ReDim wOKs(CuttingData.GridRowCount)
        For ii = 1 To CuttingData.GridRowCount
            wOKs(ii) = My.Forms.CuttingPlanForm.MainGrid(5, ii - 1).Value
        Next
        ' CShort raises an OverflowException if the count exceeds the Short range.
        CuttingData.Results(AppState.Mode01).FileCount = CShort(CuttingData.SummaryCount)
        CuttingData.Results(AppState.Mode01).SummaryCount = CShort(CuttingData.SummaryCount)
        My.Forms.CuttingPlanForm.LoadRecordGrid()
        For ii = 1 To CuttingData.GridRowCount
            My.Forms.CuttingPlanForm.MainGrid(5, ii - 1).Value = wOKs(ii)
        Next
        wOKs = Nothing
        Return
    End Sub

    ''' <summary>
    ''' CancelButton starts one-time planning. It is enabled only while SetControlsEnabled has
    ''' disabled the editing controls.
    ''' </summary>
    Private Sub HandleOneTimeClick(sender As Object, e As System.EventArgs) Handles CancelButton.Click
        Dim wkeisetsu As String
        wkeisetsu = "一回限りの材料計画を行う"
        StartPlanning(wkeisetsu)
        Return
    End Sub
    ''' <summary>
    ''' SaveButton starts automatic planning through the same StartPlanning path, differing only in
    ''' the mode text passed.
    ''' </summary>
    Private Sub HandleAutoClick(sender As Object, e As System.EventArgs) Handles SaveButton.Click
        Dim wkeisetsu As String
        wkeisetsu = "おまかせの材料計画を行う"
        StartPlanning(wkeisetsu)
        Return
    End Sub
End Class
