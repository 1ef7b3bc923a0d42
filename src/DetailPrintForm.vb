''' <summary>
''' Runs the detail-sheet print screen. On load it hides the main and material forms, restores seven
''' print options from a settings file into AppState and the radio buttons, prepares the printer
''' list through PrintSetup, and fills the calculation-order list. Each radio handler writes its
''' literal straight into an AppState field; SavePrintSettings writes those fields back on exit, and
''' the print events read them. Preview or print runs PrintDocument: BeginPrint loads a column
''' layout and copies the detail rows, PrintPage splits detail and subtotal rows across pages with
''' AppState counters, and EndPrint may write order files. ExitApplication saves, clears the shared
''' CuttingData arrays and re-shows the hidden forms.
''' </summary>
Public Class DetailPrintForm

    ''' <summary>
    ''' Stays at its initial literal until Load has finished filling the printer list, so
    ''' PrinterCheckedList_SelectedIndexChanged ignores selection changes caused by that initial
    ''' fill.
    ''' </summary>
    Dim startupState As String = "起動未完"
    ''' <summary>
    ''' Set to 終了No in Load and to 終了OK as ExitApplication starts, so the FormClosing handler runs
    ''' the exit cleanup only when it has not already run.
    ''' </summary>
    Dim exitKind As String

    '印刷　終了ボタン　押し下げ
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Cleanup, settings save and re-showing of the other forms all happen in ExitApplication,
        ' so this button and a window close end the screen the same way.
        ExitApplication()
    End Sub

    '終了処理
    Public Sub ExitApplication()
        ' Marked first so that FormClosing, which calls this method only while exitKind is still
        ' 終了No, cannot start the cleanup a second time.
        exitKind = "終了OK"
        ' Saves before the arrays are cleared. SavePrintSettings reads only AppState option
        ' fields, which the radio handlers have kept current.
        SavePrintSettings()
        ' The shared column layouts, copied detail rows and part order are released so the next
        ' visit to this screen rebuilds them in BeginPrint.
        CuttingData.ColumnSet1 = Nothing
        CuttingData.ColumnSet2 = Nothing
        CuttingData.PrintDetails = Nothing
        CuttingData.PartOrder = Nothing
        ' These are the same three forms that Load hid, so the application returns to the state it
        ' had before this screen opened.
        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.TextBox3.Focus()
        ' Dispose is the last step because everything above still needs this form's controls and
        ' fields.
        Dispose()
    End Sub

    'プリンター設定
    Private Sub F07_PRINTER_setting()
        ' Wires this form's controls and file name into the shared PrintSetup object. It must run
        ' before PrintSetup.LoadSettingsFile and PrintSetup.InitPrinters, which work through the
        ' members set here.
        PrintSetup.SettingsFileName = "F07_明細書_ﾌﾟﾘﾝﾀｰ情報_New.DAT"
        PrintSetup.PrinterList = PrinterCheckedList
        PrintSetup.PrintDoc = PrintDocument
        PrintSetup.PrinterNameBox = PrinterNameTextBox
        PrintSetup.PaperOrientation = "用紙縦使い"
        PrintSetup.LabelReportLeft = LeftMarginValueLabel
        PrintSetup.LabelReportTop = RightMarginValueLabel
        PrintSetup.LabelReportRight = TopMarginValueLabel
        PrintSetup.LabelReportBottom = BottomMarginValueLabel
        PrintSetup.LabelPageWidth = PaperWidthValueLabel
        PrintSetup.LabelPageHeight = PaperHeightValueLabel
        PrintSetup.LabelLeftMargin = PrintHeightValueLabel
        PrintSetup.LabelTopMargin = PrintWidthValueLabel
        ' The literal includes its own double quotes, so the header written into the settings file
        ' is quoted.
        PrintSetup.ReportHeaderText = """;         F07_明細書_ﾌﾟﾘﾝﾀｰ情報.DAT         """
    End Sub

    ''' <summary>
    ''' Covers closing the window by means other than the exit button. It runs the full exit cleanup
    ''' only if ExitApplication has not already changed exitKind.
    ''' </summary>
    Private Sub DetailPrintForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If exitKind = "終了No" Then
            ExitApplication()
        End If
    End Sub

    '起動時処理
    Private Sub DetailPrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '終了区分、初期値セット
        exitKind = "終了No"

        ' Forms the screen code together with the F07 id passed to the log window below.
        FormCodeLabel.Text = "F07"

        '画面を中央に表示する
        CenterToScreen()

        ' Hidden rather than closed. ExitApplication shows the same three forms again.
        My.Forms.MainForm.Hide()
        My.Forms.MaterialMasterForm.Hide()
        My.Forms.MaterialForm.Hide()

        ' Runs before ApplyFirstRunDefaults, so that on the one-time first run the defaults
        ' overwrite whatever the settings file restored.
        LoadPrintSettings()

        My.Forms.LogWindow.SetScreenId("F07")
        My.Forms.LogWindow.WriteAccessLog()

        ' Fills CuttingData.CalcMethods, which LoadCalcOrderList reads on the next line, so these
        ' two calls must keep this order.
        My.Forms.PartMaterialSortForm.LoadCalcMethodRecords()
        LoadCalcOrderList()

        ' The wiring must come before the load and init calls, which use the file name and
        ' controls assigned here.
        F07_PRINTER_setting()
        PrintSetup.LoadSettingsFile()
        PrintSetup.InitPrinters()

        AppState.ValueText09 = "利用可能"
        ' Set only after InitPrinters, so selection changes made while the list is first filled do
        ' not reach PrintSetup.SelectPrinter.
        startupState = "起動完了"

        FormCodeTextBox.Text = AppState.PaperSize
        InfoLabel.Text = AppState.Option07

        ' Runs after startupState is complete. A selection change caused by its own InitPrinters
        ' call therefore does reach SelectPrinter.
        ApplyFirstRunDefaults()

        ' The member-order, sort-key and calc-order groups are shown but not editable from this
        ' screen.
        MemberOrderGroup.Enabled = False
        SortKeyGroup.Enabled = False
        CalcOrderGroup.Enabled = False
    End Sub

    ''' <summary>
    ''' When DetailText05 is 未実施 this does nothing. Otherwise, if DetailText06 is still 未実施, it
    ''' applies the default options once, then replaces DetailText06 with the current time and saves
    ''' init data, so later loads skip it.
    ''' </summary>
    Private Sub ApplyFirstRunDefaults()
        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText06 = "未実施" Then
            ' Each assignment fires that radio button's CheckedChanged handler, which writes the
            ' matching default into AppState.
            MemberSubtotalYesRadio.Checked = True
            SubtotalSortYesRadio.Checked = True
            PortraitRadio.Checked = True
            InputOrderRadio.Checked = True
            PunchLeftRadio.Checked = True
            GeneralFormatRadio.Checked = True
            ResetTitle()
            ' The wiring is repeated before the printer name is preset, so InitPrinters works
            ' against this form's controls.
            F07_PRINTER_setting()
            PrintSetup.SavedPrinterName = "Canon98765"
            PrintSetup.InitPrinters()
            AppState.DetailText06 = DateTime.Now.ToString()
            My.Forms.MainForm.SaveInitData()
        End If
    End Sub

    '印刷条件の保存
    Private Sub SavePrintSettings()
        ' Seven values matches the seven lines LoadPrintSettings reads back. Slot order 1 to 7
        ' must mirror its Case 1 to 7 mapping, or options would come back in the wrong fields.
        Dim count As Short = 7
        Dim fileName As String = AppState.MemoFolder & "\F07_明細書_印刷管理.DAT"
        ' The values are staged in the shared AppState.SheetNames array, in slots 1 to count,
        ' before the write call. Slot 0 stays unused.
        ReDim AppState.SheetNames(count)
        AppState.SheetNames(1) = AppState.ValueText01
        AppState.SheetNames(2) = AppState.ValueText03
        AppState.SheetNames(3) = AppState.ValueText04
        AppState.SheetNames(4) = AppState.ValueText02
        AppState.SheetNames(5) = AppState.ValueText06
        AppState.SheetNames(6) = AppState.ValueText07
        AppState.SheetNames(7) = AppState.Name03
        RegistrationModule.WriteFormattedFile(count, fileName)
        ' Shrinks the shared buffer back to its small size after the write.
        ReDim AppState.SheetNames(1)
    End Sub

    '明細欄の列設定読込（一般様式）
    Private Sub LoadColumnLayout()
        Dim lineNo As Short
        Dim firstChar As String = ""
        lineNo = 0
        Dim eqPos, lineLen As Integer
        Dim fileNo As Integer
        Dim valuePart As String = ""
        Dim items(5) As String
        Dim rawLine As String
        Dim cleanLine As String = ""
        ' Sizes come from the counts that BeginPrint sets just before this call (9 and 6 for this
        ' format), so the arrays hold indexes 1 to 9 and 1 to 6.
        ReDim CuttingData.ColumnSet1(CuttingData.ColumnCount)
        ReDim CuttingData.ColumnSet2(CuttingData.ColumnCount)
        ReDim CuttingData.ColumnSet3(CuttingData.ExtraColumnCount)
        fileNo = FreeFile()
        Dim width1, total1, width2, total2 As Single
        Dim setIndex As Integer
        Dim fileName As String = AppState.MemoFolder & "\F07_明細印刷条件.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        lineNo = 0
        Do While Not EOF(fileNo)
            rawLine = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(rawLine, cleanLine)
            firstChar = Mid(cleanLine, 1, 1)
            If firstChar = ";" Then
            Else
                lineLen = Len(cleanLine)
                eqPos = InStr(cleanLine, "=")
                ' With no = in the line, eqPos is 0 and the whole line becomes the value. Mid
                ' stops at the string end, so the over-long length is harmless.
                valuePart = Mid(cleanLine, eqPos + 1, lineLen - eqPos + 1)
                ' Counts data lines only, not comment lines. The position of a line among the data
                ' lines decides which column set and index it fills.
                lineNo += 1
                ' Every data line needs at least one comma, because items(1) is read as the width.
                ' Val turns a non-numeric width into 0.
                items = Split(valuePart, ",")
                Select Case lineNo
                    Case 1 To 9
                        CuttingData.ColumnSet1(lineNo).ColumnName = items(0)
                        width1 = CSng(Val(items(1)))
                        total1 += width1
                        CuttingData.ColumnSet1(lineNo).ColumnWidth = width1
                        CuttingData.ColumnSet1(lineNo).ColumnEnd = total1
                    Case 10 To 18
                        CuttingData.ColumnSet2(lineNo - 9).ColumnName = items(0)
                        width2 = CSng(Val(items(1)))
                        total2 += width2
                        CuttingData.ColumnSet2(lineNo - 9).ColumnWidth = width2
                        CuttingData.ColumnSet2(lineNo - 9).ColumnEnd = total2
                        ' The total restarts after the ninth ColumnSet2 entry, so ColumnSet3 end
                        ' positions begin from 0 rather than continuing the second set.
                        If lineNo = 18 Then
                            total2 = 0
                        End If
                    Case 19 To 24
                        setIndex = lineNo - 18
                        CuttingData.ColumnSet3(setIndex).ColumnName = items(0)
                        width2 = CSng(Val(items(1)))
                        total2 += width2
                        CuttingData.ColumnSet3(setIndex).ColumnWidth = width2
                        CuttingData.ColumnSet3(setIndex).ColumnEnd = total2
                End Select
            End If
        Loop
        FileClose(fileNo)
    End Sub

    '明細欄の列設定読込（ＱＦ様式）
    Private Sub LoadColumnLayoutQf()
        Dim lineNo As Short
        Dim firstChar As String = ""
        lineNo = 0
        Dim eqPos, lineLen As Integer
        Dim fileNo As Integer
        Dim valuePart As String = ""
        Dim items(5) As String
        Dim rawLine As String
        Dim cleanLine As String = ""
        ' BeginPrint sets both counts to 10 before calling this, which matches the highest index
        ' each Case below writes.
        ReDim CuttingData.ColumnSet1(CuttingData.ColumnCount)
        ReDim CuttingData.ColumnSet2(CuttingData.ColumnCount)
        ReDim CuttingData.ColumnSet3(CuttingData.ExtraColumnCount)
        fileNo = FreeFile()
        Dim width1, total1, width2, total2 As Single
        Dim setIndex As Integer
        Dim fileName As String = AppState.MemoFolder & "\F07_明細印刷条件_QF.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        lineNo = 0
        Do While Not EOF(fileNo)
            rawLine = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(rawLine, cleanLine)
            firstChar = Mid(cleanLine, 1, 1)
            If firstChar = ";" Then
            Else
                lineLen = Len(cleanLine)
                eqPos = InStr(cleanLine, "=")
                valuePart = Mid(cleanLine, eqPos + 1, lineLen - eqPos + 1)
                lineNo += 1
                items = Split(valuePart, ",")
                Select Case lineNo
                    Case 1 To 10
                        CuttingData.ColumnSet1(lineNo).ColumnName = items(0)
                        width1 = CSng(Val(items(1)))
                        total1 += width1
                        CuttingData.ColumnSet1(lineNo).ColumnWidth = width1
                        CuttingData.ColumnSet1(lineNo).ColumnEnd = total1
                    Case 11 To 20
                        CuttingData.ColumnSet2(lineNo - 10).ColumnName = items(0)
                        width2 = CSng(Val(items(1)))
                        total2 += width2
                        CuttingData.ColumnSet2(lineNo - 10).ColumnWidth = width2
                        CuttingData.ColumnSet2(lineNo - 10).ColumnEnd = total2
                        ' As in the general format, ColumnSet3 starts its running total from 0
                        ' after the last ColumnSet2 entry.
                        If lineNo = 20 Then
                            total2 = 0
                        End If
                    Case 21 To 30
                        setIndex = lineNo - 20
                        CuttingData.ColumnSet3(setIndex).ColumnName = items(0)
                        width2 = CSng(Val(items(1)))
                        total2 += width2
                        CuttingData.ColumnSet3(setIndex).ColumnWidth = width2
                        CuttingData.ColumnSet3(setIndex).ColumnEnd = total2
                End Select
            End If
        Loop
        FileClose(fileNo)
    End Sub

    '印刷条件の読込
    Private Sub LoadPrintSettings()
        ' These are declared Object, so the counter arithmetic and comparisons below are
        ' late-bound.
        Dim lineNo As Object
        Dim firstChar As String = ""
        Dim eqPos, lineLen As Object
        Dim fileNo As Integer
        Dim valuePart, rawLine As String
        Dim cleanLine As String = ""
        fileNo = FreeFile()
        Dim fileName As String = AppState.MemoFolder & "\F07_明細書_印刷管理.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        lineNo = 0
        Do While Not EOF(fileNo)
            rawLine = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(rawLine, cleanLine)
            firstChar = Mid(cleanLine, 1, 1)
            If firstChar = ";" Then
            Else
                lineLen = Len(cleanLine)
                eqPos = InStr(cleanLine, "=")
                valuePart = Mid(cleanLine, eqPos + 1, lineLen - eqPos + 1)
                lineNo = lineNo + 1
                ' Data lines after the seventh are read but not stored.
                Select Case lineNo
                    Case 1
                        AppState.ValueText01 = valuePart
                    Case 2
                        AppState.ValueText03 = valuePart
                    Case 3
                        AppState.ValueText04 = valuePart
                    Case 4
                        AppState.ValueText02 = valuePart
                    Case 5
                        AppState.ValueText06 = valuePart
                    Case 6
                        AppState.ValueText07 = valuePart
                    Case 7
                        AppState.Name03 = valuePart
                End Select
            End If
        Loop
        FileClose(fileNo)

        ' A value matching none of the cases leaves both radios as they were. Checking a radio
        ' fires its handler, which writes the same literal back into AppState.
        Select Case AppState.ValueText01
            Case "行う"
                MemberSubtotalYesRadio.Checked = True
            Case "行わない"
                MemberSubtotalNoRadio.Checked = True
        End Select

        Select Case AppState.ValueText03
            Case "並び替える"
                SubtotalSortYesRadio.Checked = True
            Case "行わない"
                SubtotalSortNoRadio.Checked = True
        End Select

        ' A saved 横置き checks LandscapeRadio, whose handler shows the portrait-only message and
        ' switches back to portrait.
        Select Case AppState.ValueText04
            Case "縦置き"
                PortraitRadio.Checked = True
            Case "横置き"
                LandscapeRadio.Checked = True
        End Select

        Select Case AppState.ValueText02
            Case "入力順"
                InputOrderRadio.Checked = True
            Case "部材順"
                MemberOrderRadio.Checked = True
            Case "部材順集計"
                MemberSumOrderRadio.Checked = True
            Case "B/Mと同じ"
                BmSameOrderRadio.Checked = True
            Case "部材順VB版互換"
                MemberOrderVbRadio.Checked = True
            Case "部材順集計VB版互換"
                MemberSumVbRadio.Checked = True
        End Select

        Select Case AppState.ValueText06
            Case "左に印刷"
                PunchLeftRadio.Checked = True
            Case "上に印刷"
                PunchTopRadio.Checked = True
            Case "両方に印刷"
                PunchBothRadio.Checked = True
            Case "印刷しない"
                PunchNoneRadio.Checked = True
        End Select

        Select Case AppState.Name03
            Case "一般様式"
                GeneralFormatRadio.Checked = True
            Case "ＱＦ様式"
                QfFormatRadio.Checked = True
        End Select

        ' The title comes from the file, not from ResetTitle, unless first-run defaults run
        ' afterwards.
        TitleTextBox.Text = AppState.ValueText07
    End Sub

    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ResetTitle()
    End Sub

    'タイトル初期化
    Private Sub ResetTitle()
        AppState.ValueText07 = "加工明細書"
        TitleTextBox.Text = AppState.ValueText07
    End Sub

    Private Sub MemberSubtotalYesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberSubtotalYesRadio.CheckedChanged
        AppState.ValueText01 = "行う"
    End Sub

    Private Sub MemberSubtotalNoRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberSubtotalNoRadio.CheckedChanged
        AppState.ValueText01 = "行わない"
    End Sub

    Private Sub SubtotalSortYesRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubtotalSortYesRadio.CheckedChanged
        AppState.ValueText03 = "並び替える"
    End Sub

    Private Sub SubtotalSortNoRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubtotalSortNoRadio.CheckedChanged
        AppState.ValueText03 = "行わない"
    End Sub

    ''' <summary>
    ''' Also handles a second pair of portrait and landscape radios. Portrait forces the document's
    ''' default page settings out of landscape.
    ''' </summary>
    Private Sub PortraitRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortraitRadio.CheckedChanged, SecondPortraitRadio.CheckedChanged
        AppState.ValueText04 = "縦置き"
        PrintDocument.DefaultPageSettings.Landscape = False
    End Sub

    ''' <summary>
    ''' Landscape is never kept: the message routine immediately re-checks portrait, which runs the
    ''' portrait handler above.
    ''' </summary>
    Private Sub LandscapeRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandscapeRadio.CheckedChanged, SecondLandscapeRadio.CheckedChanged
        ShowPortraitOnlyMessage()
    End Sub

    '用紙は縦置きのみ
    Private Sub ShowPortraitOnlyMessage()
        Beep()
        Dim message As String = ""
        message &= "明細書の印刷は、Ａ４・縦方向のみです。" & vbCrLf & " " & vbCrLf
        MsgBox(message, MsgBoxStyle.OkOnly, " 『 A4・縦のみ可能 』")
        ' Checking portrait resets ValueText04 and the page orientation through the portrait
        ' handler.
        PortraitRadio.Checked = True
    End Sub

    Private Sub InputOrderRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputOrderRadio.CheckedChanged
        AppState.ValueText02 = "入力順"
    End Sub

    Private Sub MemberOrderRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberOrderRadio.CheckedChanged
        AppState.ValueText02 = "部材順"
    End Sub

    Private Sub MemberSumOrderRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberSumOrderRadio.CheckedChanged
        AppState.ValueText02 = "部材順集計"
    End Sub

    Private Sub BmSameOrderRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BmSameOrderRadio.CheckedChanged
        AppState.ValueText02 = "B/Mと同じ"
    End Sub

    Private Sub MemberOrderVbRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberOrderVbRadio.CheckedChanged
        AppState.ValueText02 = "部材順VB版互換"
    End Sub

    Private Sub MemberSumVbRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemberSumVbRadio.CheckedChanged
        AppState.ValueText02 = "部材順集計VB版互換"
    End Sub

    Private Sub PunchLeftRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchLeftRadio.CheckedChanged
        AppState.ValueText06 = "左に印刷"
    End Sub

    Private Sub PunchTopRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchTopRadio.CheckedChanged
        AppState.ValueText06 = "上に印刷"
    End Sub

    Private Sub PunchBothRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchBothRadio.CheckedChanged
        AppState.ValueText06 = "両方に印刷"
    End Sub

    Private Sub PunchNoneRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PunchNoneRadio.CheckedChanged
        AppState.ValueText06 = "印刷しない"
    End Sub

    Private Sub GeneralFormatRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralFormatRadio.CheckedChanged
        AppState.Name03 = "一般様式"
    End Sub

    Private Sub QfFormatRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QfFormatRadio.CheckedChanged
        AppState.Name03 = "ＱＦ様式"
    End Sub

    ''' <summary>
    ''' The title reaches AppState only when Enter is pressed. Text typed without Enter is not saved
    ''' or printed.
    ''' </summary>
    Private Sub TitleTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TitleTextBox.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                ' Replacing the key with character 0 stops Enter from being processed as input.
                e.KeyChar = ChrW(0)
                ' Clears the yellow editing highlight that MouseClick applies.
                TitleTextBox.BackColor = AppState.BackgroundColor
                AppState.ValueText07 = TitleTextBox.Text
        End Select
    End Sub

    Private Sub TitleTextBox_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TitleTextBox.MouseClick
        TitleTextBox.BackColor = Color.Yellow
    End Sub

    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        ' Hidden, not closed, so the controls and PrintDocument stay available while printing or
        ' previewing.
        Me.Hide()
        Dim mode As String = "明細書のﾌﾟﾚﾋﾞｭｰ"
        RunPrintOrPreview(mode)
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        Me.Hide()
        AppState.PreviewLabel = "明細書の印刷"
        Dim mode As String = "明細書の印刷"
        RunPrintOrPreview(mode)
    End Sub

    'プレビュー・印刷の実行
    Public Sub RunPrintOrPreview(ByVal mode As Object)
        PrintDialog.Document = PrintDocument
        PrintDialog.AllowPrintToFile = False
        AppState.Measure07 = PrintSetup.PageWidth
        AppState.Measure08 = PrintSetup.PageHeight
        AppState.Measure03 = PrintSetup.LeftMargin
        AppState.Measure04 = PrintSetup.TopMargin
        PrintDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " 明細書"
        Select Case mode
            Case "明細書のﾌﾟﾚﾋﾞｭｰ"
                AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
                AppState.Path01 = "Form07"
                My.Forms.PrintPreviewForm.PreviewControl.Document = PrintDocument
                ' The preview control renders PrintDocument, which runs the same print events as a
                ' real print. ShowDialog blocks until the preview window closes.
                My.Forms.PrintPreviewForm.ShowDialog()
            Case "明細書の印刷"
                AppState.PreviewLabel = "実際の印刷"
                ' After printing, the screen exits at once. The preview path leaves the exit to
                ' the user.
                PrintDocument.Print()
                ExitApplication()
        End Select
    End Sub

    ''' <summary>
    ''' Prepares one print run. It loads the column layout for the chosen format, copies the detail
    ''' rows, and resets the counters PrintPage uses to track pages and states, so a preview
    ''' followed by a print starts fresh each time.
    ''' </summary>
    Private Sub PrintDocument_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        Dim i, j, k As Integer
        Select Case AppState.Name03
            Case "一般様式"
                ' These counts size the arrays in the layout loaders, so they must be set before
                ' those calls.
                CuttingData.ColumnCount = 9
                CuttingData.ExtraColumnCount = 6
                LoadColumnLayout()
            Case "ＱＦ様式"
                CuttingData.ColumnCount = 10
                CuttingData.ExtraColumnCount = 10
                LoadColumnLayoutQf()
        End Select

        AppState.SelectedValue = "本番印刷"
        RowPrinter.LoadPartSequence()
        RowPrinter.LoadMaterialSequence()
        ' PrintPage increments this on each page, so resetting it makes the first page of every
        ' run take PrintPage's Case 1 branch.
        AppState.InitialIndex = 0
        AppState.Setting02 = 0
        ' EndPrint writes the order files only if these flags have been changed to 有り between here
        ' and the end of the run.
        AppState.Label03 = "無し"
        AppState.Label04 = "無し"

        ' SelectedValue was set to 本番印刷 just above, so that branch is the one taken here.
        Select Case AppState.SelectedValue
            Case "本番印刷"
                AppState.Limit = AppState.PageCount
                ' AppState.Limit takes PageCount and is used as the number of detail rows copied.
                ' Indexes 1 to Limit are copied and slot 0 is left empty.
                ReDim CuttingData.PrintDetails(AppState.Limit)
                For i = 1 To AppState.Limit
                    CuttingData.PrintDetails(i) = CuttingData.DetailRows(i)
                Next
                AppState.Title01 = "98745632AA"
                AppState.Title02 = "7412AA54"
                AppState.Title03 = ""
                RowPrinter.BuildSummaryRows()
                ' For the VB-compatible summed member order, the summary build runs a second time.
                If AppState.ValueText02 = "部材順集計VB版互換" Then
                    RowPrinter.BuildSummaryRows()
                End If
                ' PrintPage reads Index01 as the detail row count and Index02 as the subtotal row
                ' count.
                AppState.Index01 = AppState.Limit
                AppState.Index02 = AppState.Flag01
                AppState.Setting03 = AppState.Index01
                AppState.Setting07 = AppState.Index02
            Case "試験印刷"
                AppState.Setting03 = AppState.Index01
                AppState.Setting07 = AppState.Index02
                ReDim AppState.ListItems01(AppState.Setting03)
                For j = 1 To AppState.Setting03
                    AppState.ListItems01(j) = j.ToString().PadLeft(3, "0"c)
                Next
                ReDim AppState.ListItems02(AppState.Setting07)
                For k = 1 To AppState.Setting07
                    AppState.ListItems02(k) = k.ToString().PadLeft(3, "0"c)
                Next
            Case Else
                Debugger.Break()
        End Select
    End Sub

    ''' <summary>
    ''' Frees the copied detail rows. When the print run set Label03 or Label04 to 有り, it writes the
    ''' part-name or material-name order to its file through the shared SheetNames buffer.
    ''' </summary>
    Private Sub PrintDocument_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.EndPrint
        Dim count As Integer
        Dim fileName As String = ""
        CuttingData.PrintDetails = Nothing
        Dim partName As String
        Dim i, j As Integer
        If AppState.Label03 = "有り" Then
            fileName = AppState.MemoFolder & "\F27_部材並順.DAT"
            count = AppState.Step01
            ' Slots 1 to Step01 are filled from PartOrder. The count passed to the writer matches
            ' the number of filled slots.
            ReDim AppState.SheetNames(AppState.Step01)
            partName = ""
            For i = 1 To AppState.Step01
                partName = CuttingData.PartOrder(i).PartName
                AppState.SheetNames(i) = partName
            Next
            RegistrationModule.WriteRegistrationFile(count, fileName)
            ReDim AppState.SheetNames(1)
        End If
        If AppState.Label04 = "有り" Then
            fileName = AppState.MemoFolder & "\F27_材質並順.DAT"
            count = AppState.Step02
            ReDim AppState.SheetNames(AppState.Step02)
            For j = 1 To AppState.Step02
                AppState.SheetNames(j) = CuttingData.MaterialOrder(j).MaterialName
            Next
            RegistrationModule.WriteRegistrationFile(count, fileName)
            ReDim AppState.SheetNames(1)
        End If
    End Sub

    ''' <summary>
    ''' Draws one page each call. AppState.InitialIndex counts pages in the run, and Name01 records
    ''' what the next page must draw; e.HasMorePages tells PrintDocument whether to call again.
    ''' AppState.Counter01 is used as the per-page line capacity.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim g As Object = MillimeterGraphics.Wrap(e.Graphics)
        Dim hasMore As Boolean = True
        PrintDocument.OriginAtMargins = False
        PrintDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " 版"
        ' Shifts the origin by the negated Measure01 and Measure02 offsets. Units are millimetres
        ' from the next line on.
        g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        g.PageUnit = GraphicsUnit.Millimeter

        Dim headerLine, captionLine, titleLine, topLines As Integer
        Dim subHeader, subCaption, subFooter, subtotalLines, detailLines As Integer
        Dim mode As String
        headerLine = 1
        captionLine = 1
        ' Detail lines include one heading line and one caption line. Example: 10 rows give 12
        ' lines. Subtotal lines add a header, caption and footer to Index02.
        detailLines = AppState.Index01 + headerLine + captionLine
        titleLine = 1
        topLines = 2 + titleLine
        subHeader = 1
        subCaption = 1
        subFooter = 1
        subtotalLines = AppState.Index02 + subHeader + subCaption + subFooter

        AppState.InitialIndex += 1
        Dim subtotalBody, room, printedLines, remaining, roomLeft, continuedLines As Integer
        Select Case AppState.InitialIndex
            Case 1
                ' Runs only on page 1, before Counter01 is read as the page capacity.
                RowPrinter.CalculateLayout()
                subtotalBody = AppState.Index02 + subHeader + subCaption
                ' Decides once whether the subtotal block (rows plus header and caption) fits on
                ' one page. Later pages use that result.
                If subtotalBody <= AppState.Counter01 Then
                    AppState.Name02 = "１ﾍﾟｰｼﾞ以内"
                Else
                    AppState.Name02 = "１ﾍﾟｰｼﾞ以上"
                End If
                ' Room for details on page 1, after the three top lines and the full subtotal
                ' block. Example: capacity 40 with 3 subtotal rows gives 40 - 3 - 6 = 31.
                room = AppState.Counter01 - topLines - subtotalLines
                RowPrinter.DrawLabel(g)
                ' Details and subtotals both fit, so this is the only page. Example: 10 rows use
                ' 12 lines, which is within 31.
                If detailLines <= room Then
                    AppState.Counter02 = detailLines
                    RowPrinter.DrawTable(g)
                    mode = "明細に続く"
                    AppState.Counter03 = AppState.Index02
                    RowPrinter.DrawFormPage(g, mode)
                    RowPrinter.DrawPageNumber(g)
                    AppState.Name01 = "全て完了"
                    hasMore = False
                ElseIf detailLines <= room + subtotalLines Then
                    AppState.Counter02 = detailLines
                    RowPrinter.DrawTable(g)
                    RowPrinter.DrawPageNumber(g)
                    Select Case AppState.Name02
                        Case "１ﾍﾟｰｼﾞ以内"
                            AppState.Name01 = "明細印刷は完了"
                        Case "１ﾍﾟｰｼﾞ以上"
                            AppState.Name01 = "明細印刷は完了・小計欄複数行"
                    End Select
                    hasMore = True
                Else
                    ' Details overflow. This page takes all lines below the top lines. Example: 50
                    ' rows with capacity 40 draw 37 lines, leaving Index03 = 50 - (37 - 2) = 15
                    ' rows for later pages.
                    AppState.Counter02 = AppState.Counter01 - topLines
                    RowPrinter.DrawTable(g)
                    RowPrinter.DrawPageNumber(g)
                    AppState.Index03 = AppState.Index01 - (AppState.Counter02 - headerLine - captionLine)
                    AppState.Name01 = "明細印刷を継続"
                    hasMore = True
                End If
            Case Else
                Select Case AppState.Name01
                    Case "全て完了"
                        Debugger.Break()
                    Case "明細印刷は完了"
                        mode = "ﾍﾟｰｼﾞﾄｯﾌﾟから書く"
                        ' Setting02 is 0 when no earlier page printed part of the subtotals, so
                        ' all Index02 rows go here. Otherwise Setting01 holds the rows still left.
                        If AppState.Setting02 = 0 Then
                            AppState.Counter03 = AppState.Index02
                        Else
                            AppState.Counter03 = AppState.Setting01
                        End If
                        RowPrinter.DrawFormPage(g, mode)
                        RowPrinter.DrawPageNumber(g)
                        hasMore = False
                    Case "明細印刷は完了・小計欄複数行"
                        mode = "ﾍﾟｰｼﾞﾄｯﾌﾟから書く"
                        ' A full page of subtotal rows, capacity minus header and caption.
                        AppState.Counter03 = AppState.Counter01 - subHeader - subCaption
                        RowPrinter.DrawFormPage(g, mode)
                        RowPrinter.DrawPageNumber(g)
                        printedLines = AppState.Counter01 - subHeader - subCaption
                        ' Setting01 tracks subtotal rows still to print. Example: 100 rows with
                        ' capacity 40 print 38, leaving 62. The next pass leaves 24, which is
                        ' within 40, so the final page prints those 24 and stops.
                        If AppState.Setting02 = 0 Then
                            AppState.Setting02 += 1
                            AppState.Setting01 = AppState.Index02 - printedLines
                        Else
                            AppState.Setting01 = AppState.Setting01 - printedLines
                        End If
                        If AppState.Setting01 <= AppState.Counter01 Then
                            AppState.Name01 = "明細印刷は完了"
                        Else
                            AppState.Name01 = "明細印刷は完了・小計欄複数行"
                        End If
                        hasMore = True
                    Case "明細印刷を継続"
                        ' Continuation pages have no top lines, so detail room is capacity minus
                        ' the subtotal block. Example: 15 rows need 17 lines, within 40 - 6 = 34,
                        ' so this page finishes everything.
                        roomLeft = AppState.Counter01 - subtotalLines
                        remaining = AppState.Index03 + headerLine + captionLine
                        If remaining <= roomLeft Then
                            AppState.Counter02 = remaining
                            RowPrinter.DrawTable(g)
                            RowPrinter.DrawPageNumber(g)
                            mode = "明細に続く"
                            AppState.Counter03 = AppState.Index02
                            RowPrinter.DrawFormPage(g, mode)
                            AppState.Name01 = "全て完了"
                            hasMore = False
                        ElseIf remaining <= AppState.Counter01 Then
                            AppState.Counter02 = remaining
                            RowPrinter.DrawTable(g)
                            RowPrinter.DrawPageNumber(g)
                            Select Case AppState.Name02
                                Case "１ﾍﾟｰｼﾞ以内"
                                    AppState.Name01 = "明細印刷は完了"
                                Case "１ﾍﾟｰｼﾞ以上"
                                    AppState.Name01 = "明細印刷は完了・小計欄複数行"
                            End Select
                            hasMore = True
                        Else
                            AppState.Counter02 = AppState.Counter01
                            RowPrinter.DrawTable(g)
                            RowPrinter.DrawPageNumber(g)
                            ' A full page of details, less its heading and caption lines, is taken
                            ' off the rows still to print.
                            continuedLines = AppState.Counter01 - headerLine - captionLine
                            AppState.Index03 = AppState.Index03 - continuedLines
                            AppState.Name01 = "明細印刷を継続"
                            hasMore = True
                        End If
                End Select
        End Select

        AppState.Title02 = "123456789HIJK"
        AppState.Title03 = "123456789HIJK"
        AppState.Title01 = "123456789HIJK"
        e.HasMorePages = hasMore
    End Sub

    ''' <summary>
    ''' Forwards the user's printer choice to PrintSetup only after Load has completed the initial
    ''' fill.
    ''' </summary>
    Private Sub PrinterCheckedList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrinterCheckedList.SelectedIndexChanged
        If startupState = "起動完了" Then
            PrintSetup.SelectPrinter()
        End If
    End Sub

    ''' <summary>
    ''' Sort-order and sort-key radios write AppState text fields. Their groups are disabled at
    ''' load, so only code can change them on this screen.
    ''' </summary>
    Private Sub LargeFirstRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeFirstRadio.CheckedChanged
        AppState.Text09 = "大きい順"
    End Sub

    Private Sub SmallFirstRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallFirstRadio.CheckedChanged
        AppState.Text09 = "小さい順"
    End Sub

    Private Sub SortKeyH500Ss400Radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortKeyH500Ss400Radio.CheckedChanged
        AppState.Text07 = "部材・ｻｲｽﾞ・材質"
        AppState.Text08 = "H+500+SS400"
    End Sub

    Private Sub SortKeySs400HRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortKeySs400HRadio.CheckedChanged
        AppState.Text07 = "材質・部材・ｻｲｽﾞ"
        AppState.Text08 = "SS400+H+500"
    End Sub

    Private Sub SortKeyHSs400500Radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortKeyHSs400500Radio.CheckedChanged
        AppState.Text07 = "部材・材質・ｻｲｽﾞ"
        AppState.Text08 = "H+SS400+500"
    End Sub

    '計算方法の並び順表示
    Private Sub LoadCalcOrderList()
        CalcOrderListBox.Items.Clear()
        Dim byteCount As Short
        Dim example, line, methodName As String
        ' Reads CalcMethods 1 to Mode04, which Load fills through PartMaterialSortForm just before
        ' calling this.
        For i As Integer = 1 To AppState.Mode04
            example = Trim(CuttingData.CalcMethods(i).ExampleText)
            methodName = Trim(CuttingData.CalcMethods(i).MethodName)
            line = methodName
            byteCount = CShort(System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(line))
            line = ""
            line = line & methodName & New String(" "c, Math.Max(0, 16 - byteCount)) & " 例えば → " & example
            CalcOrderListBox.Items.Add(line)
        Next
    End Sub

    Private Sub TitleTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitleTextBox.TextChanged
    End Sub

End Class
