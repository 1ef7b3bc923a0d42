' Backs a settings form that restores its option buttons, check boxes, window position and title
' list from quoted key=value .DAT files in AppState.MemoFolder, and writes the settings back on
' exit. On load, LoadSettings and LoadTitleList parse those files and skip lines that begin with
' ";". PrintSetup is then pointed at this form's controls. LoadFileList scans
' AppState.ReportFolder for .MEI files into CuttingData.SourceRecords and shows them in
' SourceGrid. Radio CheckedChanged handlers keep string fields in step with the controls, so
' SaveSettingsFile writes them in the same fifteen-slot order LoadSettings reads. Grid mouse-up
' collects the distinct selected rows, ApplySelection copies their records into
' CuttingData.SelectedRecords, and _exitState stops FormClosing from re-entering ExitApplication
' when that routine closes the form itself.
Option Explicit On

Imports System.IO

Partial Public Class DateStampForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so OnKeepScreenChecked can handle its CheckedChanged event, which stores
    ''' "そのままの画面" in PrintAction.
    ''' </summary>
    Friend WithEvents KeepScreenRadio As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Holds "終了No" from OnLoadForm until ExitApplication sets "終了OK"; OnFormClosingCheck runs the
    ''' exit routine only while it is still "終了No".
    ''' </summary>
    Private _exitState As String

    ''' <summary>
    ''' Set to "完了" only near the end of OnLoadForm, so OnCompletionClick ignores FieldsList
    ''' selection changes raised while the form is still loading.
    ''' </summary>
    Private Status As String

    ''' <summary>
    ''' Slots 1 to 7 of the settings file, kept as the literal Japanese option strings; the radio
    ''' handlers below overwrite them as buttons change, and SaveSettingsFile writes them back.
    ''' </summary>
    Private PrintAction As String
    Private HeaderLabel As String
    Private PrintMode As String
    Private PrintOption As String
    Private SortOrder As String
    ''' <summary>
    ''' Title list, 1-based: slot 0 is never filled, so combo item n shows _sizeList(n + 1).
    ''' </summary>
    Private _sizeList() As String
    ''' <summary>
    ''' Number of titles held in _sizeList; OnAddTitle caps it at 20.
    ''' </summary>
    Private _rowCount As Short
    ''' <summary>
    ''' Slot 6 of the settings file; only LoadSettings assigns it in this file, so SaveSettingsFile
    ''' writes back the value that was read.
    ''' </summary>
    Private _printTitle As String
    ''' <summary>
    ''' Number of .MEI files found by LoadFileList, equal to the upper bound of
    ''' CuttingData.SourceRecords after that method runs.
    ''' </summary>
    Private SourceCount As Short
    ''' <summary>
    ''' Running count of records appended to CuttingData.SelectedRecords by ApplySelection; nothing
    ''' in this file resets it, so later selections are appended after earlier ones.
    ''' </summary>
    Private RecordCount As Short
    ''' <summary>
    ''' Slots 9 to 11 of the settings file, parsed with CInt and applied to Me.Top, Me.Left and
    ''' Me.Height in that order.
    ''' </summary>
    Private _quantity As Integer
    Private _savedLeft As Integer
    Private _lineCount As Integer
    ''' <summary>
    ''' Slots 12 to 15; on load, the value "対象" checks the matching box.
    ''' </summary>
    Private FirstTargetState As String
    Private SecondTargetState As String
    Private ThirdTargetState As String
    Private FourthTargetState As String
    ''' <summary>
    ''' Slot 8 of the settings file, shown in TitleTextBox; SaveSettingsFile writes that text box
    ''' back into slot 8.
    ''' </summary>
    Private _coatingType As String
    Private _printSwitchB As String

    ''' <summary>
    ''' Handles ApplyButton, which leaves the form through the shared exit routine.
    ''' </summary>
    Private Sub OnExitButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        '==================
        'o F21_EXIT
        '==================
        '共通サブルーチンへ
        Call ExitApplication()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Clears shared entry state, saves the settings file, shows the other forms again and closes
    ''' this one. The save comes before Close so that TitleTextBox and the window's Top, Left and
    ''' Height can still be read.
    ''' </summary>
    Private Sub ExitApplication()

        AppState.PageCount = 0
        '
        CuttingData.CurrentEntry = Nothing
        Dim message As String = ""
        AppState.PageCount = 0
        '
        ' データ入力モード
        My.Forms.MainForm.Label14.Text = ""
        CuttingData.CurrentTitle = Nothing
        '
        ''==================
        '' 押されたCommandプロパティ判断用
        ''==================
        _exitState = "終了OK"
        ''==================
        '' DATファイル書き込み
        ''==================
        Call SaveSettingsFile()
        ''==================
        '' Form移動Show
        ''==================
        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.TextBox3.Focus()
        ' _exitState was set to "終了OK" above, so the FormClosing event raised by this Close does
        ' not call ExitApplication again.
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Writes no file itself: it names PrintSetup's settings file and hands it this form's printer
    ''' list, print document, printer-name box and margin labels. OnLoadForm calls it before
    ''' PrintSetup.LoadSettingsFile and InitPrinters, so these values are in place when those run.
    ''' </summary>
    Private Sub SavePrinterInfo()

        '==================
        'o プリンター情報からのコピー
        '==================
        PrintSetup.SettingsFileName = "F21_総合管理_ﾌﾟﾘﾝﾀｰ情報.DAT"
        '
        PrintSetup.PrinterList = FieldsList
        PrintSetup.PrintDoc = Document
        PrintSetup.PrinterNameBox = FooterTextBox
        PrintSetup.PaperOrientation = "用紙横使い"
        PrintSetup.LabelReportLeft = ScaleLabel
        PrintSetup.LabelReportTop = TopMarginLabel
        PrintSetup.LabelReportRight = FontLabel
        PrintSetup.LabelReportBottom = LeftMarginLabel
        PrintSetup.LabelPageWidth = NotesLabel
        PrintSetup.LabelPageHeight = PaperSizeLabel
        PrintSetup.LabelLeftMargin = FromPageLabel
        PrintSetup.LabelTopMargin = FooterLabel
        '
        PrintSetup.ReportHeaderText = """;        F21_総合管理_ﾌﾟﾘﾝﾀｰ情報.DAT        """

    End Sub

    ''' <summary>
    ''' Stages the fifteen settings in AppState.SheetNames(1 to 15), leaving slot 0 unused, and
    ''' passes the count and path to RegistrationModule.WriteFormattedFile. The slot order must
    ''' match the lineNo cases in LoadSettings, because the loader assigns values by position, not
    ''' by key.
    ''' </summary>
    Private Sub SaveSettingsFile()

        Dim RecordNumber As Short = 15

        Dim OutFnm As String = AppState.MemoFolder & "\F21_総合管理_諸設定.DAT"

        '配列へ保存
        ReDim AppState.SheetNames(RecordNumber)
        AppState.SheetNames(1) = PrintAction
        AppState.SheetNames(2) = HeaderLabel
        AppState.SheetNames(3) = PrintMode
        AppState.SheetNames(4) = _printSwitchB
        AppState.SheetNames(5) = PrintOption
        AppState.SheetNames(6) = _printTitle
        AppState.SheetNames(7) = SortOrder
        AppState.SheetNames(8) = TitleTextBox.Text
        ' Slots 9 to 11 store the window's current Top, Left and Height as text, which
        ' LoadSettings parses back with CInt.
        AppState.SheetNames(9) = CStr(Me.Top)
        AppState.SheetNames(10) = CStr(Me.Left)
        AppState.SheetNames(11) = CStr(Me.Height)
        AppState.SheetNames(12) = FirstTargetState
        AppState.SheetNames(13) = SecondTargetState
        AppState.SheetNames(14) = ThirdTargetState
        AppState.SheetNames(15) = FourthTargetState
        RegistrationModule.WriteFormattedFile(RecordNumber, OutFnm)
        '配列初期化
        ReDim AppState.SheetNames(1)

    End Sub

    ''' <summary>
    ''' Runs the exit routine when the form is closed by any path that has not already gone through
    ''' ExitApplication.
    ''' </summary>
    Private Sub OnFormClosingCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If _exitState = "終了No" Then
            Call ExitApplication()
        End If

    End Sub

    ''' <summary>
    ''' Order matters here. Settings load before LoadFileList, which sorts by SortOrder.
    ''' SavePrinterInfo precedes the PrintSetup calls. RestoreCheckStates runs last so first-use
    ''' defaults override the loaded values.
    ''' </summary>
    Private Sub OnLoadForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 押されたCommandプロパティ判断用
        _exitState = "終了No"
        ResultLabel.Text = "F21"
        ' リサイズ可能にする
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        ' DATひらく
        Call LoadSettings()
        ' PaperSizeList.SelectedIndex = 0 further down needs at least one title from this file,
        ' since item 0 must exist.
        Call LoadTitleList()
        Call SavePrinterInfo()
        PrintSetup.LoadSettingsFile()
        PrintSetup.InitPrinters()
        ' Printer setup is finished, so from here on FieldsList selection changes reach
        ' PrintSetup.SelectPrinter.
        Status = "完了"
        SearchTextBox.Text = AppState.ReportFolder
        Call LoadFileList()
        ' Raises SelectedIndexChanged, so OnTitleSelected copies the first title into
        ' AppState.Text37 and CopiesTextBox.
        PaperSizeList.SelectedIndex = 0
        Call RestoreCheckStates()

    End Sub
    ''' <summary>
    ''' Nothing happens when AppState.DetailText05 is "未実施". Otherwise the defaults apply only while
    ''' DetailText18 is "未実施"; it then gets the current time and MainForm.SaveInitData is called, so
    ''' later loads skip the defaults if that value is kept.
    ''' </summary>
    Private Sub RestoreCheckStates()

        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText18 = "未実施" Then
            ' ラジオボタン
            LandscapeRadio.Checked = True
            ' Each Checked assignment that changes a button's state fires its CheckedChanged
            ' handler below, which sets the matching settings field; LandscapeRadio has no handler
            ' in this file, so SortOrder is not changed here.
            KeepScreenRadio.Checked = True
            CurrentPageRadio.Checked = True
            RangeAllRadio.Checked = True
            SelectCellsRadio.Checked = True
            TumbleRadio.Checked = True
            ' チェックボックス
            ShowGridCheck.Checked = True
            ' The check boxes have no handlers in this file, so the four target-state fields keep
            ' their loaded values until the next load.
            ShowHeadersCheck.Checked = False
            WrapTextCheck.Checked = False
            ShowTotalsCheck.Checked = False
            ' Resets the window to the top-left corner at a height of 659; SaveSettingsFile stores
            ' these values on exit.
            Me.Top = 0
            Me.Left = 0
            Me.Height = 659

            AppState.CurrentProjectName = AppState.CurrentProjectName

            AppState.DetailText18 = DateAndTime.Now.ToString

            ' ﾃﾞｰﾀﾌｧｲﾙ書き込み
            My.Forms.MainForm.SaveInitData()
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    Private Sub OnCompletionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FieldsList.SelectedIndexChanged

        If Status = "完了" Then
            PrintSetup.SelectPrinter()
        End If

    End Sub
    ''' <summary>
    ''' Strips all double quotes from each line, skips lines starting with ";", and keeps the text
    ''' after the first "=". For example, "総合印刷のタイトル  =月次" yields 月次 and ";-----" is skipped. Titles
    ''' fill _sizeList(1 to _rowCount) and are listed in PaperSizeList.
    ''' </summary>
    Private Sub LoadTitleList()

        ''======================
        ''o 総合印刷のﾀｲﾄﾙを読込む
        ''======================
        Dim value As String
        Dim lineNo As Integer, fileNo As Integer, pos As Integer
        Dim key As String
        Dim head As String = ""
        Dim buff As String
        Dim lineText As String = ""
        ' Room for 100 titles at indexes 1 to 100; a file with more data lines runs past the
        ' array. It is trimmed to _rowCount after reading.
        ReDim _sizeList(100)
        _rowCount = 0
        fileNo = FreeFile()
        Dim titlePath As String = AppState.MemoFolder & "\F21_総合管理_ﾀｲﾄﾙ.DAT"
        FileOpen(fileNo, titlePath, OpenMode.Input)
        lineNo = 0
        Do Until EOF(fileNo)
            buff = LineInput(fileNo)
            lineText = buff.Replace("""", "")
            head = Mid(lineText, 1, 1)
            Select Case head
                Case ";"
                Case Else
                    ' When a line has no "=", pos is -1, the key comes out empty and the value is
                    ' the whole line, so a blank line adds an empty title.
                    pos = lineText.IndexOf("=")
                    'キー
                    key = lineText.Substring(0, Math.Max(pos, 0))
                    '値
                    value = lineText.Substring(pos + 1)
                    _rowCount += 1
                    _sizeList(_rowCount) = value
            End Select
        Loop
        FileClose(fileNo)
        ReDim Preserve _sizeList(_rowCount)
        ' コンボボックス
        PaperSizeList.Items.Clear()
        Dim i As Integer
        For i = 1 To _rowCount
            PaperSizeList.Items.Add(_sizeList(i))
        Next i

    End Sub
    ''' <summary>
    ''' Uses the same parsing as LoadTitleList, but assigns the n-th data line to the n-th field and
    ''' then sets controls from those fields. Data lines after the fifteenth are read but ignored,
    ''' and a shorter file leaves later fields at Nothing.
    ''' </summary>
    Private Sub LoadSettings()

        Dim value As String
        Dim lineNo As Integer, fileNo As Integer, pos As Integer
        Dim key As String
        Dim head As String = ""
        Dim buff As String
        Dim lineText As String = ""
        fileNo = FreeFile()
        Dim settingsPath As String = AppState.MemoFolder & "\F21_総合管理_諸設定.DAT"
        FileOpen(fileNo, settingsPath, OpenMode.Input)
        lineNo = 0
        Do Until EOF(fileNo)
            buff = LineInput(fileNo)
            lineText = buff.Replace("""", "")
            head = Mid(lineText, 1, 1)
            Select Case head
                Case ";"
                Case Else
                    ' A line that does not start with ";" and has no "=" gives an empty key and
                    ' the whole line as the value.
                    pos = lineText.IndexOf("=")
                    'キー
                    key = lineText.Substring(0, Math.Max(pos, 0))
                    '値
                    value = lineText.Substring(pos + 1)
                    ' Counts only data lines, so comment lines anywhere in the file do not shift
                    ' the slots.
                    lineNo += 1
                    Select Case lineNo
                        Case 1
                            PrintAction = value
                        Case 2
                            HeaderLabel = value
                        Case 3
                            PrintMode = value
                        Case 4
                            _printSwitchB = value
                        Case 5
                            PrintOption = value
                        Case 6
                            _printTitle = value
                        Case 7
                            SortOrder = value
                        Case 8
                            _coatingType = value
                        Case 9
                            ' CInt raises an exception when slots 9 to 11 are not numeric; nothing
                            ' here catches it, so it reaches OnLoadForm.
                            _quantity = CInt(value)
                        Case 10
                            _savedLeft = CInt(value)
                        Case 11
                            _lineCount = CInt(value)
                        Case 12
                            FirstTargetState = value
                        Case 13
                            SecondTargetState = value
                        Case 14
                            ThirdTargetState = value
                        Case 15
                            FourthTargetState = value
                    End Select
            End Select
        Loop
        FileClose(fileNo)

        ' A matched value checks one radio button, and that button's handler writes the same
        ' string back into the field. An unrecognised string checks nothing and leaves the field
        ' as read.
        Select Case SortOrder
            Case "古い→新しい"
                LandscapeRadio.Checked = True
            Case "新しい→古い"
                PortraitRadio.Checked = True
        End Select
        Select Case PrintAction
            Case "そのままの画面"
                KeepScreenRadio.Checked = True
            Case "直ちに戻る"
                ExportCsvRadio.Checked = True
        End Select
        Select Case HeaderLabel
            Case "左に印刷"
                CurrentPageRadio.Checked = True
            Case "上に印刷"
                AllPagesRadio.Checked = True
            Case "両方に印刷"
                GrayscaleRadio.Checked = True
            Case "印刷しない"
                ColorRadio.Checked = True
        End Select
        Select Case PrintMode
            Case "両方印刷"
                RangeAllRadio.Checked = True
            Case "両方（）"
                RangeSelectionRadio.Checked = True
            Case "物件名のみ"
                RangePagesRadio.Checked = True
            Case "区分名のみ"
                DuplexRadio.Checked = True
        End Select
        Select Case _printSwitchB
            Case "印刷する"
                SelectRowsRadio.Checked = True
            Case "印刷しない"
                SelectCellsRadio.Checked = True
        End Select
        Select Case PrintOption
            Case "印刷する"
                SimplexRadio.Checked = True
            Case "印刷しない"
                TumbleRadio.Checked = True
        End Select
        ' Slot 6 is shown in LeftMarginTextBox and slot 8 in TitleTextBox.
        LeftMarginTextBox.Text = _printTitle
        TitleTextBox.Text = _coatingType
        Me.Top = _quantity
        Me.Left = _savedLeft
        Me.Height = _lineCount
        ' Only "対象" changes a box; any other value leaves it unchanged rather than clearing it.
        If FirstTargetState = "対象" Then
            ShowGridCheck.Checked = True
        End If
        If SecondTargetState = "対象" Then
            ShowHeadersCheck.Checked = True
        End If
        If ThirdTargetState = "対象" Then
            WrapTextCheck.Checked = True
        End If
        If FourthTargetState = "対象" Then
            ShowTotalsCheck.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' None of these handlers tests Checked, so each one also runs when its button is being
    ''' unchecked; each group of handlers writes one settings field.
    ''' </summary>
    Private Sub OnKeepScreenChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepScreenRadio.CheckedChanged
        PrintAction = "そのままの画面"
    End Sub
    Private Sub OnReturnScreenChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCsvRadio.CheckedChanged
        PrintAction = "直ちに戻る"
    End Sub
    Private Sub OnPrintLeftChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentPageRadio.CheckedChanged
        HeaderLabel = "左に印刷"
    End Sub
    Private Sub OnPrintUpChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllPagesRadio.CheckedChanged
        HeaderLabel = "上に印刷"
    End Sub
    Private Sub OnPrintBothChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrayscaleRadio.CheckedChanged
        HeaderLabel = "両方に印刷"
    End Sub
    Private Sub OnPrintNoneChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorRadio.CheckedChanged
        HeaderLabel = "印刷しない"
    End Sub
    Private Sub OnContentBothChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RangeAllRadio.CheckedChanged
        PrintMode = "両方印刷"
    End Sub
    Private Sub OnContentBothParenChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RangeSelectionRadio.CheckedChanged
        PrintMode = "両方（）"
    End Sub
    Private Sub OnContentPropertyChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RangePagesRadio.CheckedChanged
        PrintMode = "物件名のみ"
    End Sub
    Private Sub OnContentKubunChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplexRadio.CheckedChanged
        PrintMode = "区分名のみ"
    End Sub
    Private Sub OnPrintSwitchAOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimplexRadio.CheckedChanged
        PrintOption = "印刷する"
    End Sub
    Private Sub OnPrintSwitchAOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TumbleRadio.CheckedChanged
        PrintOption = "印刷しない"
    End Sub
    Private Sub OnPrintSwitchBOn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectRowsRadio.CheckedChanged
        _printSwitchB = "印刷する"
    End Sub
    Private Sub OnPrintSwitchBOff(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectCellsRadio.CheckedChanged
        _printSwitchB = "印刷しない"
    End Sub
    ''' <summary>
    ''' Adds 1 because combo items are 0-based and _sizeList is 1-based: the third item (index 2)
    ''' reads _sizeList(3). A SelectedIndex of -1 gives slot 0, which holds no title.
    ''' </summary>
    Private Sub OnTitleSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaperSizeList.SelectedIndexChanged

        Dim index As Short = PaperSizeList.SelectedIndex + 1
        '
        AppState.Text37 = _sizeList(index)
        CopiesTextBox.Text = AppState.Text37

    End Sub

    ''' <summary>
    ''' Adds the trimmed text of CopiesTextBox to the front of the title list. Empty text and
    ''' duplicates are rejected with a message box. At most 20 titles are kept, then the title file
    ''' is rewritten and PaperSizeList refilled.
    ''' </summary>
    Private Sub OnAddTitle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSelectionButton.Click
        'ﾃﾞｰﾀ追加

        ' メッセージ初期化
        Dim message As String = ""
        ' 空白チェック
        If Trim(CopiesTextBox.Text) = "" Then
            message = message & "『 総合印刷時のﾀｲﾄﾙ 』 欄に、新しいﾀｲﾄﾙがある時のみ" & vbCrLf & vbCrLf
            message = message & "    追加が可能です。（重複ﾀｲﾄﾙは追加できません）" & vbCrLf & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "4589_ﾀｲﾄﾙ欄が空欄")
            Exit Sub
        End If
        ' 重複チェック
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim matchText As String = "不一致"
        Dim newTitle As String = Trim(CopiesTextBox.Text)
        Dim i As Integer
        ' Checks every stored title and stops at the first one equal to the new title.
        For i = 1 To _rowCount
            If newTitle = _sizeList(i) Then
                matchText = "一致"
                Exit For
            End If
        Next i
        Select Case matchText
            Case "一致"
                message = ""
                message = message & "新しいﾀｲﾄﾙは重複しています。" & vbCrLf & vbCrLf
                MsgBox(message, MsgBoxStyle.OkOnly, "7789_ﾀｲﾄﾙ欄が重複")
                Exit Sub
            Case "不一致"
        End Select
        'データ追加
        _rowCount += 1
        ' Grows the list by one and shifts every entry down a slot so the new title lands at index
        ' 1: titles A, B, C plus new N become N, A, B, C.
        ReDim Preserve _sizeList(_rowCount)
        Dim j As Integer
        For j = _rowCount - 1 To 1 Step -1
            _sizeList(j + 1) = _sizeList(j)
        Next j
        _sizeList(1) = newTitle
        ' ﾃﾞｰﾀが20以上になった時の処理
        If _rowCount > 20 Then
            ' Only the first 20 entries are written and listed. With 20 titles, the previous last
            ' one is dropped; a file that held 30 titles loses 11 on the next add.
            _rowCount = 20
        End If
        '
        Call WriteTitleFile()
        ' コンボボックス
        PaperSizeList.Items.Clear()
        Dim k As Integer
        For k = 1 To _rowCount
            PaperSizeList.Items.Add(_sizeList(k))
        Next k

    End Sub

    ''' <summary>
    ''' Rewrites the title file as a comment header, one quoted line per title up to _rowCount, and
    ''' a ruler footer. The header and footer lines start with ";" inside their quotes, so
    ''' LoadTitleList skips them once quotes are stripped.
    ''' </summary>
    Private Sub WriteTitleFile()

        Dim byteLength As Short
        Dim today As Date = DateAndTime.Today()
        Dim stampLine As String = today.ToLongDateString
        stampLine = ";          " & stampLine & "  ﾃﾞｰﾀ追加"
        '
        Dim byteCount As Integer = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(stampLine)
        byteLength = byteCount.ToString
        stampLine = stampLine & New String(" "c, 44 - byteLength)
        '
        Dim filePath As String = AppState.MemoFolder & "\F21_総合管理_ﾀｲﾄﾙ.DAT"
        Dim fileNo As String = FreeFile()
        ' Output mode replaces any existing content of the title file.
        FileOpen(CInt(fileNo), filePath, OpenMode.Output)
        Dim outText As String = ""
        outText = outText & """" & ";-------------------------------------------" & """" & vbCrLf
        outText = outText & """" & ";                                           " & """" & vbCrLf
        outText = outText & """" & ";            F21_総合印刷_ﾀｲﾄﾙ.DAT          " & """" & vbCrLf
        outText = outText & """" & ";                                           " & """" & vbCrLf
        outText = outText & """" & ";        総合印刷のﾀｲﾄﾙを記録したﾃﾞｰﾀ       " & """" & vbCrLf
        outText = outText & """" & ";                                           " & """" & vbCrLf
        outText = outText & """" & stampLine & """" & vbCrLf
        outText = outText & """" & ";                                           " & """" & vbCrLf
        outText = outText & """" & ";-------------------------------------------" & """" & vbCrLf
        outText = outText & """" & ";" & """"
        ' The header is one string with embedded line breaks written by a single PrintLine, which
        ' adds the final line break.
        PrintLine(CInt(fileNo), outText)
        Dim i As Integer
        For i = 1 To _rowCount
            outText = ""
            outText = outText & """"
            ' Only the first entry carries the label and later ones a ditto mark; the loader keeps
            ' only the text after "=", so the label never becomes part of a title.
            Select Case i
                Case 1
                    outText = outText & "総合印刷のタイトル  ="
                Case Else
                    outText = outText & "      〃            ="
            End Select
            ' Titles are quoted on write and the loader strips every quote, so a title containing
            ' a double quote loses it on reload.
            outText = outText & _sizeList(i) & """"
            PrintLine(CInt(fileNo), outText)
        Next i

        outText = ""
        outText = outText & """" & ";" & """" & vbCrLf
        outText = outText & """" & ";---------1---------2---------3---------4---------5---------6---------7" & """" & vbCrLf
        outText = outText & """" & ";1234567890123456789012345678901234567890123456789012345678901234567890" & """"
        PrintLine(CInt(fileNo), outText)

        FileClose(CInt(fileNo))

    End Sub

    ''' <summary>
    ''' Builds CuttingData.SourceRecords(1 to SourceCount) from each .MEI file under
    ''' AppState.ReportFolder, subfolders included. Each record gets the path relative to that
    ''' folder, dates, the .IND title and note, and the count of files sharing its base name. It
    ''' then sorts by SortOrder and fills SourceGrid.
    ''' </summary>
    Private Sub LoadFileList()

        Dim count As Short
        Dim parts As String()
        Dim updated As String, indexNote As String, fullPath As String, spare As String
        Dim folder As String = AppState.ReportFolder
        Dim baseName As String, indexTitle As String
        ' Prefix removed from each found path to make it relative: the full folder path plus a
        ' separator, so folder\sub\a.MEI becomes sub\a.MEI.
        Dim prefix As String = Path.GetFullPath(AppState.ReportFolder) & Path.DirectorySeparatorChar
        Dim spareCount As Short
        Dim indexPath As String, fileName As String
        Dim foundPath As String = ""
        fileName = ""
        ' ファイル検索
        ReDim CuttingData.SourceRecords(500)
        count = 0
        Dim i As Integer
        Dim info As FileInfo
        For Each foundPath In My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchAllSubDirectories, "*.MEI")
            count += 1
            ' Starts with 501 slots and, when full, grows to 500 beyond the current count; slot 0
            ' stays unused.
            If count > UBound(CuttingData.SourceRecords) Then ReDim Preserve CuttingData.SourceRecords(count + 500)
            fileName = foundPath.Replace(prefix, "")
            CuttingData.SourceRecords(count).FileName = fileName
            CuttingData.SourceRecords(count).SerialNumber = count
        Next
        SourceCount = count
        ReDim Preserve CuttingData.SourceRecords(SourceCount)
        updated = ""
        indexTitle = ""
        indexNote = ""
        spareCount = 0
        indexPath = ""
        spare = ""
        For i = 1 To SourceCount
            parts = CuttingData.SourceRecords(i).FileName.Split(New Char() {"."c})
            ' The base name is everything before the first dot of the relative path, subfolder
            ' included: sub\a.MEI gives sub\a, and a.b.MEI gives a.
            baseName = parts(0)
            fullPath = AppState.ReportFolder & "\" & CuttingData.SourceRecords(i).FileName
            info = New FileInfo(fullPath)
            ' 作成日
            CuttingData.SourceRecords(i).CreatedDate = info.CreationTime
            ' 最終更新日
            updated = info.LastWriteTime.ToShortDateString
            ' CreatedAt gets the last-write date as a short date string while CreatedDate holds
            ' the creation time; the grid shows CreatedAt.
            CuttingData.SourceRecords(i).CreatedAt = updated
            AppState.CurrentProjectName = AppState.CurrentProjectName
            indexPath = AppState.ReportFolder & "\" & baseName & ".IND"
            indexTitle = ""
            indexNote = ""
            ' Without a matching .IND file the title and note stay empty.
            If My.Computer.FileSystem.FileExists(indexPath) Then
                ReadIndexFile(indexPath, indexTitle, indexNote)
            End If
            CuttingData.SourceRecords(i).Title = indexTitle
            CuttingData.SourceRecords(i).Note = indexNote
            count = 0
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Counts files anywhere under the folder named with the base name and any extension,
            ' the .MEI file included: a.MEI, a.IND and a.TXT give a quantity of 3.
            For Each foundPath In My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchAllSubDirectories, baseName & ".*")
                count += 1
                fileName = foundPath.Replace(prefix, "")
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Next
            CuttingData.SourceRecords(i).Quantity = count
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        HeaderTextBox.Text = CStr(SourceCount)
        ' Sorting happens before PopulateGrid, so grid row r shows SourceRecords(r + 1) in sorted
        ' order, the mapping ApplySelection uses.
        Select Case SortOrder
            Case "古い→新しい"
                Call SortSourceAscending()
            Case "新しい→古い"
                Call SortSourceDescending()
        End Select
        Call PopulateGrid()

    End Sub

    ''' <summary>
    ''' Lines are passed through StripEnclosingQuotes and those starting with ";" are skipped. The
    ''' first data line's text after "=" becomes title, the second becomes note, and further lines
    ''' are ignored. With only one data line, note keeps whatever the caller passed in.
    ''' </summary>
    Private Sub ReadIndexFile(ByVal filePath As Object, ByRef title As Object, ByRef note As Object)

        Dim lineNo As Integer, fileNo As Integer
        Dim head As String, posText As String
        Dim length As Integer
        Dim value As String, buff As String
        Dim lineText As String = ""

        ''==================
        ''o ファイル開始
        ''==================
        fileNo = FreeFile()
        FileOpen(fileNo, CStr(filePath), OpenMode.Input)
        '
        lineNo = 0
        Do Until EOF(fileNo)
            buff = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(buff, lineText)
            '
            head = Mid(lineText, 1, 1)
            '
            Select Case head
                Case ";"
                Case Else
                    '
                    'タイトル
                    length = Len(lineText)
                    posText = InStr(lineText, "=")
                    ' With no "=", InStr returns 0 and the whole line is taken. The length
                    ' overshoots but Mid stops at the string's end: for "タイトル=ABC" (8 characters,
                    ' "=" at 5), Mid starts at 6 and returns ABC.
                    value = Mid(lineText, posText + 1, length - posText + 1)
                    lineNo += 1
                    Select Case lineNo
                        Case 1
                            title = value
                        Case 2
                            note = value
                    End Select
                    '
            End Select
        Loop

        FileClose(fileNo)

    End Sub

    ''' <summary>
    ''' Sizes SourceGrid to SourceCount rows of height 19 and clears six columns. Each row then gets
    ''' the number, relative file name, last-write date, title, note and same-name file count, with
    ''' record i going to row i - 1.
    ''' </summary>
    Private Sub PopulateGrid()

        Dim rowIndex As Integer, i As Integer
        Dim note As String, title As String
        ''==================
        ''o 表をクリア
        ''==================
        Dim rowHeight As Integer = 19
        Dim gridHeight As Integer = SourceGrid.Height
        ' Derives row counts from the grid height minus the 30-pixel header: a 600-pixel grid fits
        ' Int(570 / 19) = 30 rows, giving MarginTop 30, MarginBottom 15 and MarginLeft 29.
        AppState.MarginTop = Int((gridHeight - 30) / rowHeight)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        ' Hidden while rows are sized and filled, then shown again at the end.
        SourceGrid.Visible = False

        SourceGrid.RowCount = SourceCount
        SourceGrid.ColumnHeadersHeight = 30
        Dim r As Integer
        Dim fileCount As Short
        Dim updated As String, fileName As String
        Dim c As Integer
        For i = 1 To SourceGrid.RowCount
            ' 1からのスタートを0でスタートさせるため -1 する
            r = i - 1
            SourceGrid.Rows(r).Height = rowHeight
            ' SourceGrid needs at least six columns for these cell writes.
            For c = 0 To 5
                SourceGrid.Item(c, r).Value = ""
            Next
        Next

        ''==================
        ''o データの流し込み
        ''==================
        AppState.CurrentProjectName = AppState.CurrentProjectName

        rowIndex = 0
        fileName = ""
        updated = ""
        title = ""
        note = ""
        fileCount = 0
        For i = 1 To SourceCount
            rowIndex = i - 1
            fileName = CuttingData.SourceRecords(i).FileName
            updated = CuttingData.SourceRecords(i).CreatedAt
            title = CuttingData.SourceRecords(i).Title
            note = CuttingData.SourceRecords(i).Note
            fileCount = CuttingData.SourceRecords(i).Quantity
            SourceGrid.Item(0, rowIndex).Value = i
            SourceGrid.Item(1, rowIndex).Value = fileName
            SourceGrid.Item(2, rowIndex).Value = updated
            SourceGrid.Item(3, rowIndex).Value = title
            SourceGrid.Item(4, rowIndex).Value = note
            SourceGrid.Item(5, rowIndex).Value = fileCount
        Next

        SourceGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        SourceGrid.Visible = True

    End Sub

    ''' <summary>
    ''' The copy menu item and OkButton both run ApplySelection.
    ''' </summary>
    Private Sub OnGridDataChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyMenuItem.Click
        Call ApplySelection()
    End Sub

    Private Sub OnGridVisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Call ApplySelection()
    End Sub
    ''' <summary>
    ''' Appends the records for the rows collected by OnGridMouseUp to CuttingData.SelectedRecords,
    ''' then calls RemoveDuplicateRecords, the sort chosen by SortOrder, and FillGrid, in that
    ''' order. Does nothing when there are no files or no collected rows.
    ''' </summary>
    Private Sub ApplySelection()

        If SourceCount >= 1 And AppState.ChangeCount >= 1 Then
            AppState.RefreshCount = 0

            Dim mode As Integer
            Dim menuText As String = ""

            mode = 6

            Select Case mode

                Case 6
                    SourceGrid.ClearSelection()

                    ' 選択　整理する
                    ReDim Preserve CuttingData.SelectedRecords(RecordCount + AppState.ChangeCount)
                    Dim rowText As String
                    Dim i As Integer
                    For i = 1 To AppState.ChangeCount
                        ' PageBreakPositions holds 0-based grid rows. Str adds a leading space,
                        ' and adding 1 converts the text back to a number: row 3 becomes " 3" + 1
                        ' = 4, selecting SourceRecords(4) in line with PopulateGrid's layout.
                        rowText = Str(AppState.PageBreakPositions(i))
                        RecordCount += 1
                        CuttingData.SelectedRecords(RecordCount) = CuttingData.SourceRecords(rowText + 1)
                    Next i
                    '
                    Call RemoveDuplicateRecords()

                    Select Case SortOrder
                        Case "古い→新しい"
                            Call SortRecordsAscending()
                        Case "新しい→古い"
                            Call SortRecordsDescending()
                    End Select
                    Call FillGrid()
                Case 7
                    AppState.CurrentProjectName = AppState.CurrentProjectName
            End Select

        End If

    End Sub

    ''' <summary>
    ''' On each mouse release, rebuilds AppState.PageBreakPositions(1 to ChangeCount) with the
    ''' distinct 0-based rows of the selected cells, then calls SortSelectionIndexes. Cells at (1,
    ''' row 4), (3, row 4) and (2, row 1) give rows 4 and 1, ChangeCount 2, in the order
    ''' SelectedCells yields them.
    ''' </summary>
    Private Sub OnGridMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SourceGrid.MouseUp

        Dim resultText As String
        Dim selectedCount As Integer, j As Integer, colIndex As Integer, rowIndex As Integer
        Dim cell As System.Windows.Forms.DataGridViewCell
        Dim matchText As String
        If SourceCount >= 1 Then
            ' 複数選択されたか
            selectedCount = 0
            AppState.ChangeCount = 0
            ReDim AppState.PageBreakPositions(AppState.ChangeCount)

            ' 選択した場所を確定する
            For Each cell In SourceGrid.SelectedCells
                colIndex = cell.ColumnIndex
                rowIndex = cell.RowIndex
                selectedCount += 1
                ' The first cell needs no duplicate check; ReDim without Preserve here only
                ' replaces the empty array.
                If selectedCount = 1 Then
                    AppState.ChangeCount += 1
                    ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                    AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex
                Else
                    matchText = "不一致"
                    For j = 1 To AppState.ChangeCount
                        If rowIndex = AppState.PageBreakPositions(j) Then
                            matchText = "一致"
                            Exit For
                        End If
                    Next j

                    Select Case matchText
                        Case "一致"
                            ' Skips a row already recorded from another cell of the same row.
                            Continue For
                        Case "不一致"
                            AppState.ChangeCount += 1
                            ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)
                            AppState.PageBreakPositions(AppState.ChangeCount) = rowIndex
                    End Select
                End If
            Next cell

            Call SortSelectionIndexes()

            resultText = ""
            ' With no selected cells the collected rows are discarded.
            If selectedCount = 0 Then
                AppState.ChangeCount = 0
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                resultText = resultText
            End If

        End If

    End Sub

End Class
