' Handles the edit actions for one selected group of the parts master: renaming it, changing the
' abbreviation code of its parts, switching its calculation method or sort mode, and setting up a
' change keyed to the group whose GroupType is MySpGr. The Begin handlers hide MainTabs and lay
' out only the controls for one task. They disable everything else and park the mouse on
' SetupButton, whose caption becomes the cancel action. The matching confirm or save handler then
' either writes CuttingData.Groups back to the master file record by record or rewrites the
' group's parts file, and finishes with DispatchCommand. Handlers that touch the selected group
' reach it through CuttingData.Groups(PageWidth), so PageWidth must hold that index before they
' run.
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Renames the selected group. It validates the new name from LeftBox, rejects duplicates and
    ''' confirms that the group's existing .DAT file is present. It then stores the name as both
    ''' GroupName and FileCode, rewrites the master file and renames the data file to match.
    ''' </summary>
    Private Sub ConfirmGroupRename(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadButton.Click
        ' Built from FileCode before it is overwritten below, so it still names the file on disk;
        ' for a FileCode of AB it is \AB.DAT.
        Dim oldFileName As String = "\" + Trim(CuttingData.Groups(PageWidth).FileCode) + ".DAT"
        Dim message As String = ""
        Dim answer As Short = 0
        ' This check is on the untrimmed text, so a box holding only spaces passes here and is
        ' caught by the zero byte count after Trim below.
        If Me.LeftBox.Text = "" Then
            Beep()
            message = "新しいｸﾞﾙｰﾌﾟ名を記入して下さい。（半角5文字以内）" + vbCrLf + " " + vbCrLf
            MsgBox(message, , "ｸﾞﾙｰﾌﾟ名未記入")
            Exit Sub
        End If
        _groupName = Trim(Me.LeftBox.Text)
        Dim nameText As String = _groupName
        ' The limit is counted in Shift_JIS bytes, not characters. Half-width letters and
        ' half-width katakana count 1 and full-width characters count 2. So ABCDE (5 bytes) and
        ' two full-width characters (4 bytes) pass, while three full-width characters (6 bytes)
        ' fall to Case Else.
        Dim byteCount As Short = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(nameText)
        Select Case byteCount
            Case 0
                Beep()
                message = "新しいｸﾞﾙｰﾌﾟ名を記入して下さい。（半角5文字以内）" + vbCrLf + " " + vbCrLf
                MsgBox(message, , "ｸﾞﾙｰﾌﾟ名未記入")
                Me.LeftBox.Text = ""
                Exit Sub
            Case 1, 2, 3, 4, 5
                ' Only these six exact spellings are refused; the comparison is case-sensitive, so
                ' a mixed-case form such as Bh is not in the list.
                Select Case _groupName
                    Case "BH", "bh", "BT", "bt", "PL", "pl"
                        Beep()
                        message = ""
                        message = message + "入力されたグループ名　→　" + _groupName + vbCrLf + vbCrLf
                        message = message + "『BH』・『bh』・『BT』・『bt』" + vbCrLf + vbCrLf
                        message = message + "『PL』・『pl』は、使用不可能です。" + vbCrLf + vbCrLf
                        answer = CShort(MsgBox(message, , "予約語確認"))
                        Me.LeftBox.Text = ""
                        Exit Sub
                    Case Else
                End Select
            ' More than five bytes: the message reports the byte count and the box is cleared for
            ' re-entry.
            Case Else
                Beep()
                message = ""
                message = message + "入力されたグループ名　→　" + _groupName + vbCrLf + vbCrLf
                message = message + "文字数は、" + byteCount.ToString() + "　文字です．" + vbCrLf + vbCrLf
                message = message + "グループ名は、半角文字　（　5　文字）以内です．" + vbCrLf + vbCrLf
                answer = CShort(MsgBox(message, , "一般注意"))
                Me.LeftBox.Text = ""
                Exit Sub
        End Select
        Dim compareName, compareResult As String
        Dim index As Integer
        compareName = _groupName
        ' Starts as the no-match value, so the rename goes on unless CheckGroupNameDuplicate
        ' replaces it with the match value, which clears the box, refocuses it and stops.
        compareResult = "比較不一致"
        Me.CheckGroupNameDuplicate(compareName, compareResult)
        Select Case compareResult
            Case "比較不一致"
            Case "比較一致"
                Me.LeftBox.Text = ""
                Me.LeftBox.Focus()
                Exit Sub
            Case Else
        End Select
        Dim oldFilePath As String = AppState.TemplateFolder + oldFileName
        Dim fileFound As Boolean = My.Computer.FileSystem.FileExists(oldFilePath)
        ' The group record is changed only after the old data file is found. A missing file aborts
        ' with a critical message and leaves Groups and the master file untouched.
        If fileFound = False Then
        Else
            GoTo NextStep
        End If
        Beep()
        message = ""
        message = message + "旧部材ﾌｧｲﾙ　→　" + oldFileName + "　が" + vbCrLf + vbCrLf + vbCrLf
        message = message + "発見できません。" + vbCrLf + vbCrLf
        message = message + "ｸﾞﾙｰﾌﾟ名の変更作業を中止します。" + vbCrLf + vbCrLf
        Dim styleText As String
        styleText = CStr(MsgBoxStyle.Critical)
        answer = CShort(MsgBox(message, styleText, "旧部材ﾌｧｲﾙが無い"))
        Exit Sub
NextStep:
        ' Name and file code are kept equal, and ChangedFlag is set to "1" on the in-memory record
        ' before the whole table is saved.
        CuttingData.Groups(PageWidth).GroupName = _groupName
        CuttingData.Groups(PageWidth).FileCode = _groupName
        CuttingData.Groups(PageWidth).ChangedFlag = "1"
        CuttingData.MasterFilePath = AppState.MemoFolder + "\F02_部材ﾏｽﾀｰNew.DAT"
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        ' Random-access file whose record length is the size of GroupBuffer; record n holds
        ' Groups(n), and every record from 1 to GroupTotal is rewritten, not just the changed one.
        FileOpen(fileNumber, CuttingData.MasterFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        For index = 1 To CuttingData.GroupTotal Step 1
            CuttingData.GroupBuffer = CuttingData.Groups(index)
            FilePut(fileNumber, CuttingData.GroupBuffer, index)
        Next
        FileClose(fileNumber)
        Dim newFileName As String
        ' Derived from the updated FileCode; RenameFile takes a bare name and keeps the file in
        ' its current folder, so the old file under TemplateFolder gets the new code plus .DAT in
        ' that same folder.
        newFileName = Trim(CuttingData.Groups(PageWidth).FileCode) + ".DAT"
        My.Computer.FileSystem.RenameFile(oldFilePath, newFileName)
        DispatchCommand()
    End Sub
    ''' <summary>
    ''' Enters abbreviation-change mode for the selected group, refused when _selectedCode is a
    ''' reserved code. DeleteButton becomes the confirm button handled by ConfirmAbbreviationChange,
    ''' and SetupButton becomes the cancel.
    ''' </summary>
    Private Sub BeginBulkCodeChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Dim enabledFlag As Boolean
        Dim answer As Short
        Dim message As String
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "PL", "pl"
                Beep()
                message = ""
                message = message + "以下のｸﾞﾙｰﾌﾟの略号は、変更できません。" + vbCrLf + vbCrLf
                message = message + "『BH』・『bh』・『BT』・『bt』・『PL』・『pl』" + vbCrLf + vbCrLf
                answer = CShort(MsgBox(message, , "予約語は変更不可能"))
                Exit Sub
            Case Else
        End Select
        _logText = "略号の一括変更"
        ' MainTabs is hidden and the task controls are moved to fixed positions starting at (14,
        ' 300), each one placed relative to the control above it.
        Me.MainTabs.Visible = False
        Me.DeleteButton.Location = New Point(14, 300)
        Me.SetupButton.Top = Me.DeleteButton.Top + 40
        Me.SetupButton.Text = "一括変更のｷｬﾝｾﾙ"
        Me.RightBox.Top = Me.SetupButton.Top + 40
        Me.RightBox.Left = Me.SetupButton.Left
        enabledFlag = False
        ' Everything is disabled first and then only the controls this task needs are re-enabled,
        ' so the disable call must come before the re-enabling lines.
        Me.SetAllControlsEnabled(enabledFlag)
        Me.DeleteButton.Enabled = True
        Me.SetupButton.Enabled = True
        Me.RightBox.Enabled = True
        Me.HeaderLabel.Enabled = True
        Me.RowLabel.Enabled = True
        Me.TitleBox.Text = ""
        Me.SourceBox.Text = ""
        Me.AuthorBox.Text = ""
        ' Screen coordinates of SetupButton's centre: form position plus control position plus
        ' half the control's size, with _cursorYOffset added on Y; for Me.Left 100, Left 14 and
        ' Width 120, X is 174.
        _cursorX = Me.Left + Me.SetupButton.Left + Me.SetupButton.Width / 2.0
        _cursorY = Me.Top + Me.SetupButton.Top + Me.SetupButton.Height / 2.0 + _cursorYOffset
        Cursor.Position = New Point(CInt(_cursorX), CInt(_cursorY))
        With Me.ItemLabel
            .Enabled = True
            .Top = Me.DeleteButton.Top
            .Left = Me.DeleteButton.Left + Me.DeleteButton.Width + 10
            .Text = "新しい略号名"
        End With
        With Me.LeftBox
            .Enabled = True
            .Top = Me.DeleteButton.Top + 20
            .Left = Me.ItemLabel.Left
        End With
        With Me.ListLabel
            .Enabled = True
            .Top = Me.DeleteButton.Top + 20
            .Left = Me.LeftBox.Left + Me.LeftBox.Width + 7
        End With
        Me.LeftBox.Focus()
        GroupCount = PageWidth
    End Sub
    ''' <summary>
    ''' Enters calculation-method mode: CalcSheetButton becomes the save button handled by
    ''' SaveCalcMethod, and DuplexGroup opens with the current method preselected.
    ''' </summary>
    Private Sub BeginCalcMethodChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcAreaButton.Click
        Dim enabledFlag As Boolean
        Dim answer As Short
        Dim message As String
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "PL", "pl"
                Beep()
                message = ""
                message = message + "以下のｸﾞﾙｰﾌﾟの計算方法は、変更できません。" + vbCrLf + vbCrLf
                message = message + "『BH』・『bh』・『BT』・『bt』・『PL』・『pl』" + vbCrLf + vbCrLf
                answer = CShort(MsgBox(message, , "予約語は変更不可能"))
                Exit Sub
            Case Else
        End Select
        _logText = "計算方法の変更"
        Me.MainTabs.Visible = False
        Me.CalcSheetButton.Top = 300
        Me.CalcSheetButton.Left = 14
        Me.SetupButton.Top = Me.CalcSheetButton.Top + 40
        Me.SetupButton.Text = "計算方法変更のｷｬﾝｾﾙ"
        Me.LengthInputBox.Top = Me.SetupButton.Top + 40
        Me.LengthInputBox.Left = Me.SetupButton.Left
        Me.DuplexGroup.Top = Me.CalcSheetButton.Top
        Me.DuplexGroup.Left = Me.DetailBox.Left
        CuttingData.CalcMethodText = Trim(CuttingData.Groups(PageWidth).CalcMethod)
        ' The stored method text must match one of four exact sentences to select its radio; any
        ' other text, including an empty one, selects ShrinkRadio.
        Select Case CuttingData.CalcMethodText
            Case "単位重量(Kg/m)に、長さを掛ける"
                SingleSidedRadio.Checked = True
            Case "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                DuplexRadio.Checked = True
            Case "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                FitToPageRadio.Checked = True
            Case "本数（数量）に、重量(Kg/本)を掛ける"
                ActualSizeRadio.Checked = True
            Case Else
                ShrinkRadio.Checked = True
        End Select
        enabledFlag = False
        Me.SetAllControlsEnabled(enabledFlag)
        Me.CalcSheetButton.Enabled = True
        Me.SetupButton.Enabled = True
        Me.LengthInputBox.Enabled = True
        Me.DuplexGroup.Enabled = True
        Me.TitleBox.Text = ""
        Me.SourceBox.Text = ""
        Me.AuthorBox.Text = ""
        _cursorX = Me.Left + Me.SetupButton.Left + Me.SetupButton.Width / 2.0
        _cursorY = Me.Top + Me.SetupButton.Top + Me.SetupButton.Height / 2.0 + _cursorYOffset
        Cursor.Position = New Point(CInt(_cursorX), CInt(_cursorY))
        GroupCount = PageWidth
    End Sub
    ''' <summary>
    ''' Sets up the sort-mode change: ResetMarginsButton becomes the save button handled by
    ''' SaveSortMode, and PrintPositionGroup opens showing the stored mode.
    ''' </summary>
    Private Sub BeginSortOrderChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewButton.Click
        Dim enabledFlag As Boolean
        Dim answer As Short
        Dim message As String
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "PL", "pl"
                Beep()
                message = ""
                message = message + "以下のｸﾞﾙｰﾌﾟの計算方法は、変更できません。" + vbCrLf + vbCrLf
                message = message + "『BH』・『bh』・『BT』・『bt』・『PL』・『pl』" + vbCrLf + vbCrLf
                answer = CShort(MsgBox(message, , "予約語は変更不可能"))
                Exit Sub
            Case Else
        End Select
        _logText = "登録部材の並替え方法の変更"
        Me.MainTabs.Visible = False
        Me.ResetMarginsButton.Top = 300
        Me.ResetMarginsButton.Left = 14
        Me.SetupButton.Top = Me.ResetMarginsButton.Top + 40
        Me.SetupButton.Text = "登録部材の並替え方法のｷｬﾝｾﾙ"
        Me.MarginLeftBox.Top = Me.SetupButton.Top + 40
        Me.MarginLeftBox.Left = Me.SetupButton.Left
        Me.PrintPositionGroup.Top = Me.ResetMarginsButton.Top
        Me.PrintPositionGroup.Left = Me.DetailBox.Left
        Dim sortText As String
        sortText = Trim(CuttingData.Groups(PageWidth).SortMode)
        ' AutSort checks TopPrintRadio and SortNon checks LeftPrintRadio, whose CheckedChanged
        ' handlers set _sortMode; any other stored value leaves both radios and _sortMode as they
        ' were.
        Select Case sortText
            Case "AutSort"
                Me.TopPrintRadio.Checked = True
            Case "SortNon"
                Me.LeftPrintRadio.Checked = True
            Case Else
        End Select
        enabledFlag = False
        Me.SetAllControlsEnabled(enabledFlag)
        Me.ResetMarginsButton.Enabled = True
        Me.SetupButton.Enabled = True
        Me.MarginLeftBox.Enabled = True
        Me.PrintPositionGroup.Enabled = True
        Me.TitleBox.Text = ""
        Me.SourceBox.Text = ""
        Me.AuthorBox.Text = ""
        _cursorX = Me.Left + Me.SetupButton.Left + Me.SetupButton.Width / 2.0
        _cursorY = Me.Top + Me.SetupButton.Top + Me.SetupButton.Height / 2.0 + _cursorYOffset
        Cursor.Position = New Point(CInt(_cursorX), CInt(_cursorY))
        GroupCount = PageWidth
    End Sub
    ''' <summary>
    ''' Sets up the special-group change without the reserved-code check made by the other Begin
    ''' handlers, showing the selected group's name highlighted in yellow in PrintTitleBox.
    ''' </summary>
    Private Sub BeginSpecialGroupChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcCountButton.Click
        _logText = "ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに変更"
        Me.MainTabs.Visible = False
        Me.CalcLengthButton.Top = 300
        Me.CalcLengthButton.Left = 14
        Me.SetupButton.Top = Me.CalcLengthButton.Top + 52
        Me.SetupButton.Text = "変更作業のｷｬﾝｾﾙ"
        Me.UnitWeightInputBox.Top = Me.CalcLengthButton.Top
        Me.UnitWeightInputBox.Left = Me.CalcLengthButton.Left + Me.CalcLengthButton.Width + 10
        Me.WidthInputBox.Top = Me.UnitWeightInputBox.Top + Me.UnitWeightInputBox.Height + 10
        Me.WidthInputBox.Left = Me.UnitWeightInputBox.Left
        Me.WidthCaptionLabel.Top = Me.SetupButton.Top + 40
        Me.HeightInputBox.Top = Me.WidthCaptionLabel.Top + 20
        Dim enabledFlag As Boolean = False
        Me.SetAllControlsEnabled(enabledFlag)
        Me.CalcLengthButton.Enabled = True
        Me.SetupButton.Enabled = True
        Me.UnitWeightInputBox.Enabled = True
        Me.WidthInputBox.Enabled = True
        Me.ItemsList.Enabled = True
        Me.PrintTitleBox.Enabled = True
        Me.PrintTitleBox.BackColor = Color.Yellow
        Me.PrintTitleBox.Text = Trim(CuttingData.Groups(PageWidth).GroupName)
        Me.DetailBox.Enabled = True
        Me.ScaleBox.Enabled = True
        Me.CopiesBox.Enabled = True
        Me.WidthCaptionLabel.Enabled = True
        Me.HeightInputBox.Enabled = True
        Me.TitleBox.Text = ""
        Me.SourceBox.Text = ""
        Me.AuthorBox.Text = ""
        _cursorX = Me.Left + Me.SetupButton.Left + Me.SetupButton.Width / 2.0
        _cursorY = Me.Top + Me.SetupButton.Top + Me.SetupButton.Height / 2.0 + _cursorYOffset
        Cursor.Position = New Point(CInt(_cursorX), CInt(_cursorY))
        Dim groupType As String
        groupType = ""
        Dim groupIndex As Integer
        ' Scans all groups for GroupType MySpGr. If several match, the last one's name is shown;
        ' if none match, HeightInputBox keeps its previous text.
        For groupIndex = 1 To CuttingData.GroupTotal Step 1
            groupType = Trim(CuttingData.Groups(groupIndex).GroupType)
            If groupType = "MySpGr" Then
                Me.HeightInputBox.Text = Trim(CuttingData.Groups(groupIndex).GroupName)
            Else
            End If
        Next
        GroupCount = PageWidth
    End Sub
    ''' <summary>
    ''' Replaces the old abbreviation, taken from PrintHeightBox, with the validated new one in
    ''' every part of the selected group's data file whose Code matches it. It then hands on to
    ''' DispatchCommand.
    ''' </summary>
    Private Sub ConfirmAbbreviationChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim oldCode As String
        oldCode = Trim(Me.PrintHeightBox.Text)
        Dim message As String = ""
        Dim answer As Short = 0
        If Me.LeftBox.Text = "" Then
            Beep()
            message = "新略号名を記入して下さい。（半角5文字以内）" + vbCrLf + " " + vbCrLf
            MsgBox(message, , "ｸﾞﾙｰﾌﾟ名未記入")
            Me.LeftBox.Focus()
            Exit Sub
        End If
        _abbreviation = Trim(Me.LeftBox.Text)
        Dim codeText As String = _abbreviation
        ' Uses the same five-byte Shift_JIS limit as the group name check.
        Dim byteCount As Short = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(codeText)
        Select Case byteCount
            Case 0
                Beep()
                message = "新略号名を記入して下さい。（半角5文字以内）" + vbCrLf + " " + vbCrLf
                MsgBox(message, , "略号未記入")
                Me.LeftBox.Text = ""
                Me.LeftBox.Focus()
                Exit Sub
            Case 1, 2, 3, 4, 5
                Select Case _abbreviation
                    Case "BH", "bh", "BT", "bt", "PL", "pl"
                        Beep()
                        message = ""
                        message = message + "入力された新略号名　→　" + _abbreviation + vbCrLf + vbCrLf
                        message = message + "『BH』・『bh』・『BT』・『bt』" + vbCrLf + vbCrLf
                        message = message + "『PL』・『pl』は、使用不可能です。" + vbCrLf + vbCrLf
                        answer = CShort(MsgBox(message, , "予約語確認"))
                        Me.LeftBox.Text = ""
                        Me.LeftBox.Focus()
                        Exit Sub
                    Case Else
                End Select
            Case Else
                Beep()
                message = ""
                message = message + "入力された新略号名　→　" + _abbreviation + vbCrLf + vbCrLf
                message = message + "文字数は、" + byteCount.ToString() + "　文字です．" + vbCrLf + vbCrLf
                message = message + "グループ名は、半角文字　（　5　文字）以内です．" + vbCrLf + vbCrLf
                answer = CShort(MsgBox(message, , "一般注意"))
                Me.LeftBox.Text = ""
                Me.LeftBox.Focus()
                Exit Sub
        End Select
        Dim compareCode, compareResult As String
        Dim index As Integer
        compareCode = _abbreviation
        compareResult = "比較不一致"
        ' As in the rename, the no-match starting value lets the change proceed unless
        ' CheckCodeDuplicate reports a match.
        Me.CheckCodeDuplicate(compareCode, compareResult)
        Select Case compareResult
            Case "比較不一致"
            Case "比較一致"
                Me.LeftBox.Text = ""
                Me.LeftBox.Focus()
                Exit Sub
            Case Else
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim groupFileName As String = "\" + Trim(CuttingData.Groups(PageWidth).FileCode) + ".DAT"
        Dim groupFilePath As String = AppState.TemplateFolder + groupFileName
        ' Parts is sized for indices 0 to 1000 and filled from index 1, and is enlarged below
        ' when the file holds more than 1000 records.
        ReDim CuttingData.Parts(1000)
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        ' Opened once in random mode and used both to read every part and to write each one back
        ' in place.
        FileOpen(fileNumber, groupFilePath, OpenMode.Random, , , Len(CuttingData.PartBuffer))
        Try
        ' The record count is the file length divided by the record size; for example, 12000 bytes
        ' with 120-byte records gives 100 parts, and integer division drops a trailing partial
        ' record.
        CuttingData.PartCount = CShort(LOF(fileNumber) \ Len(CuttingData.PartBuffer))
        If CuttingData.PartCount > 1000 Then
            ReDim CuttingData.Parts(CuttingData.PartCount)
        End If
        Dim noteText As String
        noteText = ""
        For index = 1 To CuttingData.PartCount Step 1
            FileGet(fileNumber, CuttingData.PartBuffer, index)
            CuttingData.Parts(index) = CuttingData.PartBuffer
            noteText = Trim(CuttingData.Parts(index).Remark)
            ' On disk an empty remark is stored as Non99; it is blanked in memory here and
            ' restored before each record is written back.
            If noteText = "Non99" Then
                CuttingData.Parts(index).Remark = ""
            Else
            End If
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim partCode As String
        partCode = ""
        ' Second pass: every record is written back, not only those with a matching code, so any
        ' blank or space-only remark is saved as Non99 afterwards.
        For index = 1 To CuttingData.PartCount Step 1
            partCode = Trim(CuttingData.Parts(index).Code)
            ' Both sides are trimmed, so padding around a stored code does not prevent a match;
            ' the comparison is case-sensitive.
            If oldCode = partCode Then
                CuttingData.Parts(index).Code = _abbreviation
            End If
            noteText = Trim(CuttingData.Parts(index).Remark)
            If noteText = "" Then
                CuttingData.Parts(index).Remark = "Non99"
            End If
            CuttingData.PartBuffer = CuttingData.Parts(index)
            FilePut(fileNumber, CuttingData.PartBuffer, index)
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        Finally
            ' Finally closes the file even if a read or write throws; the exception still
            ' propagates and DispatchCommand is not reached.
            FileClose(fileNumber)
        End Try
        DispatchCommand()
    End Sub
    ''' <summary>
    ''' Saves whatever _calcMethod and _calcFormula currently hold into the selected group and
    ''' rewrites the whole master table, using the same record layout as the rename.
    ''' </summary>
    Private Sub SaveCalcMethod(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcSheetButton.Click
        CuttingData.Groups(PageWidth).CalcMethod = _calcMethod
        CuttingData.Groups(PageWidth).CalcFormula = _calcFormula
        CuttingData.MasterFilePath = AppState.MemoFolder + "\F02_部材ﾏｽﾀｰNew.DAT"
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        FileOpen(fileNumber, CuttingData.MasterFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        Dim index As Integer
        For index = 1 To CuttingData.GroupTotal Step 1
            CuttingData.GroupBuffer = CuttingData.Groups(index)
            FilePut(fileNumber, CuttingData.GroupBuffer, index)
        Next
        FileClose(fileNumber)
        DispatchCommand()
    End Sub
    ''' <summary>
    ''' Saves _sortMode, as last set by the radio handlers below, into the selected group and
    ''' rewrites the master table.
    ''' </summary>
    Private Sub SaveSortMode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMarginsButton.Click
        CuttingData.Groups(PageWidth).SortMode = _sortMode
        CuttingData.MasterFilePath = AppState.MemoFolder + "\F02_部材ﾏｽﾀｰNew.DAT"
        Dim fileNumber As Short
        fileNumber = CShort(FreeFile())
        FileOpen(fileNumber, CuttingData.MasterFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        Dim index As Integer
        For index = 1 To CuttingData.GroupTotal Step 1
            CuttingData.GroupBuffer = CuttingData.Groups(index)
            FilePut(fileNumber, CuttingData.GroupBuffer, index)
        Next
        FileClose(fileNumber)
        DispatchCommand()
    End Sub
    ''' <summary>
    ''' Does not read Checked, so it runs whether TopPrintRadio is checked or unchecked.
    ''' </summary>
    Private Sub SetSortModeAuto(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopPrintRadio.CheckedChanged
        _sortMode = "AutSort"
    End Sub
    ''' <summary>
    ''' Does not read Checked either; _sortMode ends with the value from whichever of the two
    ''' handlers ran last.
    ''' </summary>
    Private Sub SetSortModeNone(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftPrintRadio.CheckedChanged
        _sortMode = "SortNon"
    End Sub
    ''' <summary>
    ''' Passes the group's file path to ReorderForm through CuttingData.flnpat, shows the default
    ''' ReorderForm instance and hides this form, which stays loaded.
    ''' </summary>
    Private Sub OpenManualReorder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click
        CuttingData.flnpat = CuttingData.GroupFilePath
        My.Forms.ReorderForm.Show()
        Me.Hide()
    End Sub
End Class
