' Runs the form's lifecycle. On load it sizes and centres the window and reads two condition files
' from the memo folder into private fields and controls. It also wires the shared PrintSetup
' module to this form's controls and initialises printers. On exit it writes the same fields back
' and returns to the main forms. Both DAT files pass through the shared AppState.SheetNames array,
' whose slots 1..n hold values in file order, so loader case numbers and saver indexes must stay
' in step; a string sentinel in _lastSavedPath makes exit run once, whether started from the
' button or by closing the window.
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses in this class attach to a control's events;
    ''' removing it from a control that a handler names breaks compilation of that handler.
    ''' </summary>
    Friend WithEvents CalcLengthButton As System.Windows.Forms.Button
    Friend WithEvents CalcAreaButton As System.Windows.Forms.Button
    Friend WithEvents LengthInputBox As System.Windows.Forms.TextBox
    Friend WithEvents CalcSheetButton As System.Windows.Forms.Button
    Friend WithEvents CalcCountButton As System.Windows.Forms.Button
    Friend WithEvents UnitWeightInputBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthInputBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightInputBox As System.Windows.Forms.TextBox
    Friend WithEvents WidthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents HeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ClearInputsButton As System.Windows.Forms.Button
    Friend WithEvents SizeInputsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SizeValueBox As System.Windows.Forms.TextBox
    Friend WithEvents SizeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents AddItemButton As System.Windows.Forms.Button
    Friend WithEvents RemoveItemButton As System.Windows.Forms.Button
    Friend WithEvents ItemCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents UnitCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TotalBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OutputBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFolderButton As System.Windows.Forms.Button
    Friend WithEvents BrowseSaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveLocationBox As System.Windows.Forms.TextBox
    Friend WithEvents StartPrintButton As System.Windows.Forms.Button
    Friend WithEvents PrintFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrintCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NoteCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NoteBox As System.Windows.Forms.TextBox
    Friend WithEvents PreviewButton2 As System.Windows.Forms.Button
    Friend WithEvents CancelButton2 As System.Windows.Forms.Button
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents StatusBox As System.Windows.Forms.TextBox
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton2 As System.Windows.Forms.Button
    Friend WithEvents MainTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PrinterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrinterCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PaperCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents MarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrinterSetupButton As System.Windows.Forms.Button
    Friend WithEvents PrinterNameBox As System.Windows.Forms.TextBox
    Friend WithEvents PaperNameBox As System.Windows.Forms.TextBox
    Friend WithEvents CopiesCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrintPositionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LeftPrintRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TopPrintRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PrintPreviewButton As System.Windows.Forms.Button
    Friend WithEvents MarginTopBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginLeftBox As System.Windows.Forms.TextBox
    Friend WithEvents ResetMarginsButton As System.Windows.Forms.Button
    Friend WithEvents MarginsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MarginRightBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyMarginsButton As System.Windows.Forms.Button
    Friend WithEvents BottomMarginGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MarginBottomBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveSettingsButton As System.Windows.Forms.Button
    Friend WithEvents TitleLabel2 As System.Windows.Forms.Label

    ''' <summary>
    ''' CheckedChanged fires both when a radio button becomes checked and when it becomes unchecked,
    ''' and none of these handlers test sender's Checked state, so the stored text is whatever the
    ''' last handler to run wrote.
    ''' </summary>
    Private Sub SetLengthUnitDescription(ByVal sender As Object, ByVal e As EventArgs) Handles SingleSidedRadio.CheckedChanged
        Me._calcMethod = "単位重量(Kg/m)に、長さを掛ける"
        Me._calcFormula = "(Kg/m)x長さ"
    End Sub

    Private Sub SetAreaUnitDescription(ByVal sender As Object, ByVal e As EventArgs) Handles DuplexRadio.CheckedChanged
        Me._calcMethod = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
        Me._calcFormula = "縦x横x(Kg/㎡)"
    End Sub

    Private Sub SetAreaWeightDescription(ByVal sender As Object, ByVal e As EventArgs) Handles FitToPageRadio.CheckedChanged
        Me._calcMethod = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
        Me._calcFormula = "(㎡)x(Kg/㎡)"
    End Sub

    Private Sub SetCountDescription(ByVal sender As Object, ByVal e As EventArgs) Handles ActualSizeRadio.CheckedChanged
        Me._calcMethod = "本数（数量）に、重量(Kg/本)を掛ける"
        Me._calcFormula = "本数x(Kg/本)"
    End Sub

    ''' <summary>
    ''' Only _calcMethod is set here, so _calcFormula keeps the formula text left by whichever
    ''' handler ran before.
    ''' </summary>
    Private Sub SetUnspecifiedDescription(ByVal sender As Object, ByVal e As EventArgs) Handles ShrinkRadio.CheckedChanged
        Me._calcMethod = "未指定"
    End Sub

    Private Sub OnExitClick(ByVal sender As Object, ByVal e As EventArgs) Handles ImportButton.Click

        Call CloseAndReturn()

    End Sub

    ''' <summary>
    ''' Public so other code can end this form the same way the exit button does. Both files are
    ''' saved before Dispose because the savers read this form's fields.
    ''' </summary>
    Public Sub CloseAndReturn()

        Call SaveConditionsFile()
        Call SavePrintConditionsFile()
        ' The sentinel must change before Dispose so that OnFormClosing no longer matches "終了No"
        ' and cannot call this method a second time.
        Me._lastSavedPath = "終了OK"
        Me._categoryNames = Nothing
        Me.Dispose()
        ' Runs after this form is disposed, so nothing below may touch this form's controls; the
        ' master list is reloaded before its first group is selected.
        My.Forms.MainForm.LoadMaterialMaster()
        My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = 0
        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.TextBox3.Focus()

    End Sub

    ''' <summary>
    ''' Closing the window by any route other than CloseAndReturn still saves and restores the other
    ''' forms, because OnFormLoad leaves the sentinel at "終了No" until CloseAndReturn replaces it.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Me._lastSavedPath = "終了No" Then
            Call CloseAndReturn()
        End If
    End Sub

    ''' <summary>
    ''' WriteFormattedFile receives the count of used slots, and slot 0 stays unused; a count of 1
    ''' writes only the external folder, which LoadConditionsFile reads back as its first value
    ''' line.
    ''' </summary>
    Private Sub SaveConditionsFile()

        Dim intfilenumber As Short
        Dim strfilename As String

        intfilenumber = 1
        strfilename = AppState.MemoFolder + "\" + "F16_部材管理_諸条件.DAT"
        ReDim AppState.SheetNames(intfilenumber)
        AppState.SheetNames(1) = Me._externalFolder
        Call RegistrationModule.WriteFormattedFile(intfilenumber, strfilename)

        ' ReDim without Preserve empties the shared array, so the written value does not linger
        ' for the next user of AppState.SheetNames.
        ReDim AppState.SheetNames(1)

    End Sub

    ''' <summary>
    ''' Slot order here must match the Case numbers in LoadPrintConditionsFile: slot 1 is the print
    ''' position keyword and slot 2 is the note text.
    ''' </summary>
    Private Sub SavePrintConditionsFile()

        Dim intfilenumber As Short
        Dim strfilename As String

        intfilenumber = 2
        strfilename = AppState.MemoFolder + "\" + "F16_部材管理_印刷条件.DAT"
        ReDim AppState.SheetNames(intfilenumber)
        AppState.SheetNames(1) = Me._keyword
        AppState.SheetNames(2) = Me._filterText
        Call RegistrationModule.WriteFormattedFile(intfilenumber, strfilename)

        ReDim AppState.SheetNames(1)

    End Sub

    ''' <summary>
    ''' Order matters below. The sentinel is set before anything can close the form. The condition
    ''' files are loaded before ApplyPrinterStatusDefaults, which may overwrite them on first setup.
    ''' ApplyPrinterSettings runs before the PrintSetup calls so they use this form's file name and
    ''' controls.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ''画面サイズ設定 
        Me._lastSavedPath = "終了No"
        Me.TitleLabel2.Text = "F16"
        Me.Height = 528
        Me.Width = 631

        ''画面位置設定
        Me.CenterToScreen()

        ' Loads run in sequence with no error handling, so a missing condition file stops the rest
        ' of the load at the FileOpen that fails.
        Call LoadMaterialMaster()
        Call LoadConditionsFile()
        Call LoadPrintConditionsFile()

        Dim targetControl As Control = Me.SourceList
        Call LoadRemarksIntoList(targetControl)

        Me._changeReason = "別に理由はない"
        Call ApplyPrinterSettings()
        Call PrintSetup.LoadSettingsFile()
        Call PrintSetup.InitPrinters()
        Me._printStatus = "完了"

        Call ApplyPrinterStatusDefaults()

        ReDim CuttingData.SwapMaterials(1)
        Me.PrintTitleBox.ReadOnly = True

        ' Caption height and the tab header height plus 4 pixels are stored as vertical offsets
        ' for use elsewhere in the class.
        Me._cursorYOffset = SystemInformation.CaptionHeight
        Me._maxValue = Me.MainTabs.ItemSize.Height + 4

    End Sub

    ''' <summary>
    ''' Runs its defaults at most once. The first branch does nothing while DetailText05 is still
    ''' "未実施". Otherwise, while DetailText14 is "未実施", it sets defaults and then stamps DetailText14
    ''' with the current time. SaveInitData persists that stamp, so the branch will not match again.
    ''' </summary>
    Private Sub ApplyPrinterStatusDefaults()

        If AppState.DetailText05 = "未実施" Then
            Exit Sub
        ElseIf AppState.DetailText14 = "未実施" Then
            Me._externalFolder = "保存場所未指定"
            Me.SaveLocationBox.Text = Me._externalFolder

            Me._keyword = "左に印刷"
            Me.GrayscaleRadio.Checked = True

            ' Reapplied so that PrintSetup points at this form before the saved printer name is
            ' changed and printers are reinitialised.
            Call ApplyPrinterSettings()

            PrintSetup.SavedPrinterName = "Canon98765"
            Call PrintSetup.InitPrinters()
            AppState.DetailText14 = Date.Now.ToString
            Call My.Forms.MainForm.SaveInitData()

        End If
    End Sub

    ''' <summary>
    ''' PrintSetup holds shared references to controls and the print document, so whichever form
    ''' calls this last is the one the module reads from and writes to.
    ''' </summary>
    Private Sub ApplyPrinterSettings()

        PrintSetup.SettingsFileName = "F16_部材管理_ﾌﾟﾘﾝﾀｰ情報.DAT"
        PrintSetup.PrinterList = Me.OptionsList
        PrintSetup.PrintDoc = Me.Document
        PrintSetup.PrinterNameBox = Me.ValueBox
        PrintSetup.PaperOrientation = "用紙縦使い"
        PrintSetup.LabelReportLeft = Me.PageLabel
        PrintSetup.LabelReportTop = Me.MaximumLabel
        PrintSetup.LabelReportRight = Me.RateLabel
        PrintSetup.LabelReportBottom = Me.LimitLabel
        PrintSetup.LabelPageWidth = Me.TimeLabel
        PrintSetup.LabelPageHeight = Me.OffsetLabel
        PrintSetup.LabelLeftMargin = Me.OrientationLabel
        PrintSetup.LabelTopMargin = Me.HeightLabel

        ' The doubled quotes put literal quote characters around the text, so the header value
        ' begins with a quote followed by a semicolon.
        PrintSetup.ReportHeaderText = """;        F16_部材管理_ﾌﾟﾘﾝﾀｰ情報.DAT        """

    End Sub

    ''  データーベース読込( ファイル )
    Private Sub LoadConditionsFile()

        Dim intfilenumber As Integer
        Dim intror As Integer
        Dim strfilename As String
        Dim strMid As String = ""
        Dim strData As String
        Dim strLine As String = ""

        intfilenumber = FreeFile()
        strfilename = AppState.MemoFolder + "\" + "F16_部材管理_諸条件.DAT"
        ' FileOpen sits outside the Try, so a missing file throws before any handle exists and
        ' Finally never closes an unopened number.
        FileOpen(intfilenumber, strfilename, OpenMode.Input)
        Try

        ' intror counts only non-comment lines, so the Case number is the position among value
        ' lines and ignores any ';' lines.
        intror = 0
        While Not EOF(intfilenumber)

            strData = LineInput(intfilenumber)
            Call RegistrationModule.StripEnclosingQuotes( _
            strData, _
            strLine)
            strMid = Mid(strLine, 1, 1)

            ' Lines whose first character after quote stripping is ';' are header or comment lines
            ' and are skipped without being counted.
            If strMid = ";" Then Continue While


            Dim strItem As String           ' 項目 
            Dim strValue As String
            Dim intPos As Integer

            ' A non-comment line without '=' is a value line, as WriteFormattedFile writes it:
            ' the item is empty and the whole line is the value. An empty line is not treated as
            ' a comment, so StripEnclosingQuotes throws on it above.
            intPos = strLine.IndexOf("=")
            ' Only the first '=' splits. For "key=a=b", intPos is 3, item is "key" and value is
            ' "a=b". For a line without '=', intPos is -1, the item is empty and the value is the
            ' whole line.
            strItem = strLine.Substring(0, Math.Max(intPos, 0))
            strValue = strLine.Substring(intPos + 1)
            intror = intror + 1

            ' Any value lines after the first are read but ignored.
            Select Case intror

                Case 1
                    Me._externalFolder = strValue

            End Select

        End While

        Finally
            FileClose(intfilenumber)
        End Try

        ' Runs after the file is closed. If the file has no value line, the field keeps its
        ' previous value, and the box shows that value.
        Me.SaveLocationBox.Text = Me._externalFolder

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''  データーベース読込( ファイル )
    Private Sub LoadPrintConditionsFile()

        Dim intfilenumber As Integer
        Dim intror As Integer
        Dim strfilename As String
        Dim strMid As String = ""
        Dim strData As String
        Dim strLine As String = ""

        intfilenumber = FreeFile()
        strfilename = AppState.MemoFolder + "\" + "F16_部材管理_印刷条件.DAT"
        FileOpen(intfilenumber, strfilename, OpenMode.Input)
        Try

        intror = 0
        While Not EOF(intfilenumber)

            strData = LineInput(intfilenumber)
            Call RegistrationModule.StripEnclosingQuotes( _
            strData, _
            strLine)
            strMid = Mid(strLine, 1, 1)

            If strMid = ";" Then Continue While


            Dim strItem As String           ' 項目 
            Dim strValue As String
            Dim intPos As Integer

            intPos = strLine.IndexOf("=")
            strItem = strLine.Substring(0, Math.Max(intPos, 0))
            strValue = strLine.Substring(intPos + 1)
            intror = intror + 1

            Select Case intror

                Case 1
                    Me._keyword = strValue

                Case 2
                    Me._filterText = strValue

            End Select

        End While

        Finally
            FileClose(intfilenumber)
        End Try

        ' A keyword matching none of the four cases leaves every radio button as it was, so a
        ' corrupt or empty first value silently keeps the designer defaults.
        Select Case Me._keyword

            Case "左に印刷"
                Me.GrayscaleRadio.Checked = True

            Case "上に印刷"
                Me.ColorRadio.Checked = True

            Case "両方に印刷"
                Me.LandscapeRadio.Checked = True

            Case "印刷しない"
                Me.PortraitRadio.Checked = True


        End Select
        ' The second value line becomes the note text, the same field SavePrintConditionsFile
        ' writes back to slot 2.
        Me.NotesBox.Text = Me._filterText

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
