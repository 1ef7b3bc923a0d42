' Shows print options for the sheet selected by AppState.Mode01, saves them in a key=value
' settings file, and runs printing or preview of ReportDocument. LoadPrintSettings fills the
' option fields and ticks matching radio buttons. The CheckedChanged handlers then update those
' fields as the user changes them. PrintAll and OnPreviewClick reset the page counters and run the
' document once per mode, switching PrintMode temporarily for "両方印刷". OnBeginPrint reloads layout
' data and sorts, and OnPrintPage sizes each page in millimetres and dispatches on PrintMode.
' CloseAndReturn saves the settings, clears cached data, reshows the calling form chosen by
' AppState.Text16 and disposes this one.
Partial Public Class ReportForm
    Inherits Form
    '
    Private PageNumber As Int16                         '  No
    ''' <summary>
    ''' Each option field holds one of the fixed strings set by LoadPrintSettings or the radio
    ''' handlers; SavePrintSettings writes them back as items 1 to 7, in the same order
    ''' LoadPrintSettings reads them.
    ''' </summary>
    Private PrintMode, PrintPlacement, IntermediateStop, RemainderMark, SortOrder, FirstNote, SecondNote As String
    ''' <summary>
    ''' Written back as item 8; only "使用する" and "使用しない" move the check box when loaded.
    ''' </summary>
    Private UsePrintFlag As String            '  ﾏｰｸ有り  ←   使用する ・ 使用しない
    '
    Private TopMargin, LineHeight As Single
    Private FormTitle As String                                    'ｼｰﾄ№表示項目
    ''' <summary>
    ''' These and the following position fields are filled from the sheet data file by
    ''' LoadFormLayout, in the fixed order of its lines.
    ''' </summary>
    Private FormScale, LeftMargin, BottomMargin As Single
    Private FooterY, HeaderX, HeaderY As Single
    Private FooterX, DetailSpacing As Single
    '
    Private ColumnCount As Int16
    Private ExtraLine As String
    Private ScaleFactor As Single
    Private FooterMargin As Single
    '
    Private AvailableHeight As Single
    ''' <summary>
    ''' LinesPerPage is recomputed on each page from the printable height; PageLineIndex is zeroed
    ''' in OnBeginPrint and advanced once per page in PrintMarkPage.
    ''' </summary>
    Private LinesPerPage, PageLineIndex As Int16               '  ﾍﾟｰｼﾞ内行数
    Private CachedRows() As String                        '  明細ﾃｰﾌﾞﾙ
    Private PrintPhase As String                   '  印刷状況
    ''' <summary>
    ''' DetailCount is the number of width,count rows read from the data file, and OnBeginPrint sets
    ''' PageLimit to DetailCount + 3.
    ''' </summary>
    Private DetailCount, PageLimit, CurrentPage, RecordCount As Int16
    Private RowSpacing As Single
    ''' <summary>
    ''' Set to 5 before the first page's detail body and to 1 before later pages, so PrintDetailBody
    ''' can tell the first page from the rest.
    ''' </summary>
    Private DetailState As Int16
    ''' <summary>
    ''' Counts PrintMarkPage calls since the last reset; the header, column table and footer are
    ''' built only on the call that makes it 1.
    ''' </summary>
    Private BeginCount As Int16
    ''' <summary>
    ''' OnFormLoad sets "終了No"; CloseAndReturn sets "終了OK" before disposing, so the FormClosing
    ''' handler does not run CloseAndReturn a second time.
    ''' </summary>
    Private ExitState As String                   '  終了 No / OK
    '
    Private Sub LoadDetailPrintData()
        '==========================================================
        ' 取合過程データ
        '==========================================================
        Dim data1 As String = "", junban As String = ""
        Dim position1 As Object, start1 As Object
        Dim text1 As String, buf1 As String
        Dim itemdata1 As String = ""
        Dim i As Object
        Const mykomoku As String = ";"
        Dim friDat As Object, str1 As String, str2 As String, str3 As String, str4 As String, str5 As String, str6 As String
        friDat = FreeFile()
        ' Opens a fixed file in the memo folder; FileOpen raises an error if it is missing, and
        ' nothing here catches that.
        FileOpen(friDat, AppState.MemoFolder & "\F07_明細書_印刷管理.DAT", OpenMode.Input)
        i = 0
        Do Until EOF(friDat)
            buf1 = LineInput(friDat)
            RegistrationModule.StripEnclosingQuotes(buf1, itemdata1)
            data1 = Mid(itemdata1, 1, 1)
            ' Lines starting with ";" are skipped before the counter i moves, so values are
            ' numbered by data line only.
            If data1 = mykomoku Then GoTo fectos
            '
            position1 = Len(itemdata1)
            start1 = InStr(itemdata1, "=")
            ' The value is everything after the first "="; for "k=ABC", Len is 5 and InStr is 2,
            ' so Mid starts at 3 and returns "ABC". A line with no "=" gives InStr 0 and is taken
            ' whole.
            text1 = Mid(itemdata1, start1 + 1, position1 - start1 + 1)
            i = i + 1
            ' Values are matched by position among data lines, not by key; data lines after the
            ' seventh are read but ignored.
            Select Case i
                Case 1
                    str1 = text1
                Case 2
                    str2 = text1
                Case 3
                    str3 = text1
                Case 4
                    str4 = text1
                Case 5
                    str5 = text1
                Case 6
                    str6 = text1
                Case 7
                    ' The seventh data line sets AppState.Name03. OnBeginPrint reads Name03 to
                    ' decide whether this method runs again.
                    AppState.Name03 = text1
            End Select
fectos:
        Loop
        FileClose(friDat)
        '
        Select Case AppState.Name03
            Case "一般様式"

            Case "ＱＦ様式"

        End Select
        '
    End Sub
    Private Sub LoadFormLayout()
        '==========================================================
        '  取合ﾃﾞｰﾀの読込み
        '==========================================================
        Dim friDat As Integer
        Dim sRec As Single
        Dim work As String
        Dim st1 As String, st2 As String, ss As String, tm As String
        Dim mis As String
        Dim skipCount As Integer
        Dim scaleValue As Single
        Dim str8 As String
        st1 = ""
        mis = "" : st2 = "" : ss = ""
        '
        AppState.Mode01 = AppState.Mode01
        ' Every sheet value here comes from the SheetRecords entry at index AppState.Mode01.
        PageNumber = CuttingData.SheetRecords(AppState.Mode01).SheetNo                                          '  No
        FormTitle = Trim(CuttingData.SheetRecords(AppState.Mode01).SheetLabel)
        '
        FormScale = CuttingData.SheetRecords(AppState.Mode01).BaseScale
        '
        Select Case AppState.Text16
            ' For "Form10" the file name pads the sheet number to four digits and Mode01 to two,
            ' so sheet 12 with Mode01 3 becomes "0012.J03" in the sheet's export subfolder. For
            ' "Form12" the path is taken from Text14 as given; any other value leaves Option06
            ' unchanged.
            Case "Form10"
                '-------------------------------------------------------------------------------------------------
                AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.SheetRecords(AppState.Mode01).FolderName
                st1 = PageNumber.ToString.PadLeft(4, "0"c) : st2 = AppState.Mode01.ToString.PadLeft(2, "0"c)                 ' ファイルNoの２ケタ化(左埋め)
                ss = AppState.ExportFolder & "\" & CuttingData.SheetRecords(AppState.Mode01).FolderName
                mis = st1 & ".J" & st2 : AppState.Option06 = ss & "\" & mis
                '--------------------------------------------------------------------------------------------------
            Case "Form12"
                AppState.Option06 = AppState.Text14

        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName
        friDat = FreeFile()
        ' The file is read strictly by position. Numeric fields take each line through implicit
        ' conversion, so one extra or non-numeric line shifts or breaks every field after it.
        FileOpen(friDat, AppState.Option06, OpenMode.Input)
        work = LineInput(friDat)                ' スキップ
        RecordCount = LineInput(friDat)         ' ページ毎行数
        RowSpacing = LineInput(friDat)          ' 行高さ

        sRec = LineInput(friDat)
        st1 = LineInput(friDat)
        tm = LineInput(friDat)
        work = LineInput(friDat)                ' スキップ

        ' This line holds a count of lines that follow and are passed over; a count of zero skips
        ' nothing.
        skipCount = LineInput(friDat)
        For j As Integer = 1 To skipCount
            work = LineInput(friDat)            ' スキップ
        Next
        work = LineInput(friDat)                ' スキップ
        DetailCount = LineInput(friDat)         ' 行数

        ' CutItems gets indexes 0 to DetailCount, and only 1 to DetailCount are filled. Each row
        ' is "width,count" split on commas, and Val turns non-numeric text into 0.
        ReDim CuttingData.CutItems(DetailCount)
        Dim Mm(2) As String
        For i As Integer = 1 To DetailCount
            work = LineInput(friDat)
            Mm = Split(work, ",")
            CuttingData.CutItems(i).Width = Val(Mm(0))
            CuttingData.CutItems(i).Count = Val(Mm(1))
        Next

        ' The following lines are read one by one in this order, with or without keeping the
        ' value, so that every later field stays on its own line.
        scaleValue = LineInput(friDat)
        work = LineInput(friDat)
        LeftMargin = LineInput(friDat)
        BottomMargin = LineInput(friDat)
        work = LineInput(friDat)
        AppState.CurrentProjectName = AppState.CurrentProjectName
        HeaderX = LineInput(friDat)
        HeaderY = LineInput(friDat)
        FooterX = LineInput(friDat)
        FooterY = LineInput(friDat)
        DetailSpacing = LineInput(friDat)
        ColumnCount = LineInput(friDat)
        ExtraLine = LineInput(friDat)
        ScaleFactor = LineInput(friDat)
        ' Files without this last line make LineInput fail at end of file. The handler shows a
        ' notice and stores a placeholder in Path12, and the file is still closed below.
        Try
            AppState.Path12 = LineInput(friDat)
        Catch ex As Exception
            '古いﾃﾞｰﾀが読み込まれる場合に取合様式が既存しない為の対応
            str8 = "    古いﾃﾞｰﾀが読み込まれました。" & vbCrLf & vbCrLf
            str8 = str8 & "  印刷内容は正しく処理済みです。" & vbCrLf & vbCrLf
            str8 = str8 & "取合過程のみ未表示となっています。" & vbCrLf & vbCrLf
            MsgBox(str8, , "取合過程が未定")
            AppState.Path12 = "**** 不明 ****"
        End Try
        FileClose(friDat)
        ' 
    End Sub
    Private Sub ApplyPrinterSettings()
        ' Points PrintSetup at this form's settings file name, printer list, document and labels.
        ' OnFormLoad and InitializeDefaults call this before LoadSettingsFile or InitPrinters use
        ' them.
        PrintSetup.SettingsFileName = "F13_取合_ﾌﾟﾘﾝﾀｰ情報.DAT"
        PrintSetup.PrinterList = ItemListBox
        PrintSetup.PrintDoc = ReportDocument
        PrintSetup.PrinterNameBox = ItemNameTextBox
        PrintSetup.PaperOrientation = "用紙横使い"
        '
        PrintSetup.LabelReportLeft = UnitLabelOne : PrintSetup.LabelReportTop = CountLabel : PrintSetup.LabelReportRight = UnitLabelThree
        PrintSetup.LabelReportBottom = UnitLabelFive : PrintSetup.LabelPageWidth = WidthLabel : PrintSetup.LabelPageHeight = RemarkLabel
        PrintSetup.LabelLeftMargin = HeightLabel : PrintSetup.LabelTopMargin = SubtotalLabel
        ' The doubled quotes put literal quote marks around a ";"-prefixed header line.
        PrintSetup.ReportHeaderText = """;          F13_取合_ﾌﾟﾘﾝﾀｰ情報.DAT          """
    End Sub
    Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs the save-and-return path only when the form is closed without passing through
        ' CloseAndReturn.
        If ExitState = "終了No" Then CloseAndReturn()
    End Sub
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ExitState = "終了No"
        MemoLabel.Text = "F13"
        CenterToScreen()    ' フォームをセンタリング表示
        Me.Height = 392
        '
        LoadPrintSettings()
        ApplyPrinterSettings()
        '
        PrintSetup.LoadSettingsFile()
        PrintSetup.InitPrinters()
        '
        NameTextBox.Text = AppState.Option07
        ' Page counters start at zero. PrintAll and OnPreviewClick zero them again before every
        ' run.
        AppState.InitialIndex = 0 : CurrentPage = 0 : BeginCount = 0
        '
        Dim L3l As String
        Dim Item1 As String : Item1 = Trim(CuttingData.SheetRecords(AppState.Mode01).ItemName)                 '  項目１
        L3l = Trim(CuttingData.SheetRecords(AppState.Mode01).SheetLabel)                 '  ｼｰﾄ№
        GradeTextBox.Text = Item1 : MemoTextBox.Text = L3l

        AppState.Text15 = "完了"
        ' Runs last, so on a first run its defaults replace what LoadPrintSettings just applied.
        InitializeDefaults()
    End Sub
    Private Sub InitializeDefaults()
        '初期化ﾅｼで使用する場合（処理中）にPF2,5で初期化から開始するとエラーになる。
        '従って、実施ﾌﾗｸﾞが 未実施 の場合にのみ初期化するよう修正する。
        '
        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText12 = "未実施" Then                                        '  取合・印刷
            '
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Setting Checked raises the matching CheckedChanged handlers, which set the option
            ' fields to the default strings.
            SectionRadioThree.Checked = True
            ShapeRadioFour.Checked = True
            MaterialRadioOne.Checked = True
            UnitRadioOne.Checked = True
            QuantityRadioOne.Checked = True
            EnableCheckBox.Checked = False
            SearchTextBox.Text = "ﾒﾓのｻﾝﾌﾟﾙ"
            '
            ApplyPrinterSettings()
            '
            PrintSetup.SavedPrinterName = "Canon98765"
            PrintSetup.InitPrinters()
            AppState.DetailText12 = Date.Now.ToString          ' 実行時刻
            ' MainForm.SaveInitData is called right after DetailText12 is stamped.
            My.Forms.MainForm.SaveInitData()
        End If
    End Sub
    Private Sub LoadPrintSettings()
        '==========================================================
        '　印刷定義ファイル読込み
        '==========================================================
        Dim gx1 As String = ""
        Dim datay1 As String = ""
        Dim position1 As Object, start1 As Object
        Dim text1 As String, buf1 As String
        Dim friDat As Object, itemdata1 As String = "", ix7 As String
        Dim gx7 As String = ""
        Dim i As Object
        Const mykomoku = ";"            '内容ｺﾒﾝﾄ行
        '
        friDat = FreeFile()
        ix7 = AppState.MemoFolder & "\F13_取合印刷管理.DAT"
        FileOpen(friDat, ix7, OpenMode.Input)
        i = 0
        Do Until EOF(friDat)
            buf1 = LineInput(friDat)
            RegistrationModule.StripEnclosingQuotes(buf1, itemdata1)
            datay1 = Mid(itemdata1, 1, 1)
            '（コメント行は読み込まない）
            If datay1 = mykomoku Then GoTo dosprint
            '
            position1 = Len(itemdata1)
            start1 = InStr(itemdata1, "=")
            text1 = Mid(itemdata1, start1 + 1, position1 - start1 + 1)
            i = i + 1
            Select Case i
                Case 1 : PrintMode = text1
                Case 2 : PrintPlacement = text1
                Case 3 : IntermediateStop = text1
                Case 4 : RemainderMark = text1
                Case 5 : SortOrder = text1
                Case 6 : FirstNote = text1
                Case 7 : SecondNote = text1
                Case 8 : UsePrintFlag = text1      '  ﾏｰｸ 使用する・使用しない
                Case 9 : gx7 = text1      '  ﾒﾓ
            End Select
dosprint:
        Loop
        FileClose(friDat)
        ' A saved value matching no case leaves the radio buttons as they were, but the field
        ' keeps the unmatched text until a handler replaces it.
        Select Case PrintMode
            Case "ﾍﾞｰｽ計画" : SectionRadioThree.Checked = True
            Case "ﾏｰｸ付き" : SectionRadioTwo.Checked = True
            Case "両方印刷" : SectionRadioOne.Checked = True
        End Select
        Select Case PrintPlacement
            Case "左に印刷" : ShapeRadioFour.Checked = True
            Case "上に印刷" : ShapeRadioThree.Checked = True
            Case "両方に印刷" : ShapeRadioTwo.Checked = True
            Case "印刷しない" : ShapeRadioOne.Checked = True
        End Select
        Select Case IntermediateStop
            Case "中間停止" : MaterialRadioTwo.Checked = True
            Case "停止しない" : MaterialRadioOne.Checked = True
        End Select
        Select Case RemainderMark
            Case "残を付ける" : UnitRadioOne.Checked = True
            Case "残を付けない" : UnitRadioTwo.Checked = True
        End Select
        Select Case SortOrder
            Case "長→短" : QuantityRadioOne.Checked = True
            Case "短→長" : QuantityRadioTwo.Checked = True
        End Select
        '
        Select Case UsePrintFlag
            Case "使用する" : EnableCheckBox.Checked = True
            Case "使用しない" : EnableCheckBox.Checked = False
        End Select
        '
        ValueTextBox.Text = FirstNote
        LengthTextBox.Text = SecondNote
        ' The ninth item is the memo text, which SavePrintSettings reads back from SearchTextBox.
        SearchTextBox.Text = gx7
    End Sub
    Private Sub OnCancelClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateButton.Click
        ' CalculateButton's click closes through the same path as after printing.
        CloseAndReturn()
    End Sub
    Public Sub CloseAndReturn()
        ' ExitState is set before Dispose, because disposing raises FormClosing and that handler
        ' must not call this method again.
        ExitState = "終了OK"
        SavePrintSettings()
        '
        CuttingData.CutItems = Nothing
        CachedRows = Nothing
        '
        Select Case AppState.Text16
            Case "Form10"
                My.Forms.CuttingPlanForm.Show()
                My.Forms.MaterialPlanForm.Show()
                If AppState.Text46 = "開いた状態" Then My.Forms.ResultListForm.Show()
                My.Forms.CuttingPlanForm.MainGrid.Focus()
            Case "Form12"
                My.Forms.CuttingForm.Show()
                My.Forms.CuttingForm.InputTextBox.Focus()
        End Select
        Dispose()
    End Sub
    ''' <summary>
    ''' Saves the option fields and memo text through AppState.SheetNames as items 1 to 9, in the
    ''' same order LoadPrintSettings reads them back.
    ''' </summary>
    Private Sub SavePrintSettings()
        '==========================================================
        '　取合印刷定義ファイル
        '<<   "F13_取合印刷管理.DAT"    >>　 ユーザー設定
        '==========================================================
        Dim item As Int16 = 9           '　項目数
        Dim pfilex As String
        pfilex = AppState.MemoFolder & "\F13_取合印刷管理.DAT"            '　ユーザー設定ファイル
        '
        ReDim AppState.SheetNames(item)
        AppState.SheetNames(1) = PrintMode
        AppState.SheetNames(2) = PrintPlacement
        AppState.SheetNames(3) = IntermediateStop
        AppState.SheetNames(4) = RemainderMark
        AppState.SheetNames(5) = SortOrder
        AppState.SheetNames(6) = FirstNote
        AppState.SheetNames(7) = SecondNote
        AppState.SheetNames(8) = UsePrintFlag
        AppState.SheetNames(9) = Trim(SearchTextBox.Text)
        '
        RegistrationModule.WriteFormattedFile(item, pfilex)
        ReDim AppState.SheetNames(1)
    End Sub
    ''' <summary>
    ''' CheckedChanged fires when a button is checked and also when it is unchecked; each of the
    ''' handlers below sets its fixed string on either change.
    ''' </summary>
    Private Sub OnBasePlanSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionRadioThree.CheckedChanged
        PrintMode = "ﾍﾞｰｽ計画"
    End Sub
    Private Sub OnMarkSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionRadioTwo.CheckedChanged
        PrintMode = "ﾏｰｸ付き"
    End Sub
    Private Sub OnBothPrintSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SectionRadioOne.CheckedChanged
        PrintMode = "両方印刷"
    End Sub
    Private Sub OnLeftPrintSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShapeRadioFour.CheckedChanged
        PrintPlacement = "左に印刷"
    End Sub
    Private Sub OnTopPrintSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShapeRadioThree.CheckedChanged
        PrintPlacement = "上に印刷"
    End Sub
    Private Sub OnBothSidesSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShapeRadioTwo.CheckedChanged
        PrintPlacement = "両方に印刷"
    End Sub
    Private Sub OnNoPrintSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShapeRadioOne.CheckedChanged
        PrintPlacement = "印刷しない"
    End Sub
    Private Sub OnIntermediateStopSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialRadioTwo.CheckedChanged
        IntermediateStop = "中間停止"
    End Sub
    Private Sub OnNoStopSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialRadioOne.CheckedChanged
        IntermediateStop = "停止しない"
    End Sub
    Private Sub OnRemainderAttachSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitRadioOne.CheckedChanged
        RemainderMark = "残を付ける"
    End Sub
    Private Sub OnRemainderNoSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitRadioTwo.CheckedChanged
        RemainderMark = "残を付けない"
    End Sub
    Private Sub OnLongToShortSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityRadioOne.CheckedChanged
        SortOrder = "長→短"
    End Sub
    Private Sub OnShortToLongSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityRadioTwo.CheckedChanged
        SortOrder = "短→長"
    End Sub
    Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        PrintAll()
    End Sub
    Public Sub PrintAll()
        '      故障の原因 ページカウント関連の不具合 (ダブルカウントⅡ)
        AppState.InitialIndex = 0 : CurrentPage = 0 : BeginCount = 0
        PrintSetupDialog.Document = ReportDocument                                   '　プリンタークラス選択
        ' A preview leaves its own controller on the document under Mono; printing goes back to the
        ' printer through the usual one (the printer with a status dialog).
        ReportDocument.PrintController = New PrintControllerWithStatusDialog(New System.Drawing.Printing.StandardPrintController())
        PrintSetupDialog.AllowPrintToFile = False
        AppState.PreviewLabel = "実際の印刷"
        ' OnPrintPage has no drawing branch for "両方印刷", so that choice prints twice, with
        ' PrintMode set to each single mode in turn and restored afterwards.
        Dim Tproc As String = PrintMode                           '  ﾍﾞｰｽ・ﾏｰｸ
        Select Case Tproc
            '例外発生（ﾍﾞｰｽ・ﾏｰｸ両方印刷の場合エラー終了する発生する、暫定処理）
            Case "ﾍﾞｰｽ計画"
                ReportDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " ﾍﾞｰｽ版"
                ' Print raises BeginPrint and then PrintPage for each page before it returns, so
                ' PrintMode keeps its value for the whole job.
                ReportDocument.Print()
                '
                CloseAndReturn()
            Case "ﾏｰｸ付き"
                ReportDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " ﾏｰｸ版"
                ReportDocument.Print()
                '
                CloseAndReturn()
            Case "両方印刷"
                PrintMode = "ﾍﾞｰｽ計画"
                ReportDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " ﾍﾞｰｽ版"
                ReportDocument.Print()
                '
                AppState.InitialIndex = 0 : CurrentPage = 0 : BeginCount = 0
                PrintSetupDialog.Document = ReportDocument                             ' プリンタークラス選択
                PrintSetupDialog.AllowPrintToFile = False
                AppState.PreviewLabel = "実際の印刷"
                PrintMode = "ﾏｰｸ付き"
                ReportDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & " ﾏｰｸ版"
                ReportDocument.Print()
                PrintMode = "両方印刷"
                '
                CloseAndReturn()
        End Select
    End Sub
    Private Sub OnPreviewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ' The form stays hidden after the preview closes, because this path does not call
        ' CloseAndReturn.
        Me.Hide()
        AppState.InitialIndex = 0 : CurrentPage = 0 : BeginCount = 0
        AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
        Dim Tproc As String = PrintMode                           '  ﾍﾞｰｽ・ﾏｰｸ
        Select Case Tproc
            '例外発生（ﾍﾞｰｽ・ﾏｰｸ両方印刷の場合エラー終了する発生する、暫定処理）
            Case "ﾍﾞｰｽ計画"
                My.Forms.PrintPreviewForm3.PrintPreviewControl.Document = ReportDocument
                ' ShowDialog blocks, so for "両方印刷" the second preview opens only after the first
                ' is closed.
                My.Forms.PrintPreviewForm3.ShowDialog()
            Case "ﾏｰｸ付き"
                My.Forms.PrintPreviewForm3.PrintPreviewControl.Document = ReportDocument
                My.Forms.PrintPreviewForm3.ShowDialog()
            Case "両方印刷"
                PrintMode = "ﾍﾞｰｽ計画"
                My.Forms.PrintPreviewForm3.PrintPreviewControl.Document = ReportDocument
                My.Forms.PrintPreviewForm3.ShowDialog()
                '
                AppState.InitialIndex = 0 : CurrentPage = 0 : BeginCount = 0
                AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
                PrintMode = "ﾏｰｸ付き"
                My.Forms.PrintPreviewForm3.PrintPreviewControl.Document = ReportDocument
                My.Forms.PrintPreviewForm3.ShowDialog()
                PrintMode = "両方印刷"
        End Select
    End Sub
    Private Sub OnBeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ReportDocument.BeginPrint
        ' Layout and detail rows are reloaded from the data file at the start of every print or
        ' preview run, so each run starts from the file's contents.
        LoadFormLayout()                                    '  伝票印字データ
        Dim Ryakushiki As String                 '  取合略称
        Ryakushiki = SortOrder                   '  長→短 短→長

        ' Sorting runs after LoadFormLayout has refilled CutItems. A SortOrder matching neither
        ' case leaves the rows in file order.
        Select Case Ryakushiki
            Case "長→短"
                SortByValueAscending()
            Case "短→長"
                SortByValueDescending()
        End Select
        '
        AppState.CurrentProjectName = AppState.CurrentProjectName
        TopMargin = 20.0            ' ﾍｯﾀﾞｰY軸
        LineHeight = 5.7            ' 行高
        '
        PageLineIndex = 0 : CurrentPage = 0 : PageLimit = DetailCount + 3
        PrintPhase = "明細本体印刷中"
        Dim myryakus As String = AppState.Name03
        ' LoadDetailPrintData runs only when Name03 is neither listed style. It may itself set
        ' Name03, so a later run can skip it.
        Select Case myryakus
            Case "一般様式"
            Case "ＱＦ様式"
            Case Else
                LoadDetailPrintData()                                    '  取合過程ﾃﾞｰﾀを取得・線形へ
        End Select
        RebuildSelectionText()                                    '  取合情報設定
        '
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
    Private Sub OnPrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles ReportDocument.PrintPage
        Dim ppx As Object = MillimeterGraphics.Wrap(e.Graphics)
        '
        ReportDocument.OriginAtMargins = False                  ' ﾌﾟﾘﾝﾀｰ上下余白無視 有効
        ' Shifts the origin by Measure01 and Measure02 so drawing ignores the printer's own
        ' margins.
        ppx.TranslateTransform(AppState.Measure01 * (-1), AppState.Measure02 * (-1))   ' ﾌﾟﾘﾝﾀｰ上下余白無視 有効
        '
        Dim hhW10 As Single
        Dim hhW12 As Single
        '
        ppx.PageUnit = GraphicsUnit.Millimeter                  'ミリメートル

        hhW10 = AppState.Measure06 + 1.5                        ' ｸレームマージン調整(先頭行画面表示) 上
        ' Example: PageHeight 210 with Measure06 8.5 gives hhW10 10, so the first page has 210 -
        ' 20 - 10 = 180 mm, and Int(180 / 5.7) makes 31 lines.
        AvailableHeight = PrintSetup.PageHeight - TopMargin - hhW10                                ' ﾍﾟｰｼﾞ行長さ ＝高さ－ヘッダー部－見出部
        Dim hhH5 As Int16 = Int(AvailableHeight / LineHeight)                    '  ﾍﾟｰｼﾞ印字行数
        Dim hhH6 As Single = hhH5 * LineHeight                      '  ページ印字行長さ
        LinesPerPage = hhH5
        ' Continuing the example, 31 lines take 176.7 mm, so TopMargin becomes about (210 - 10 -
        ' 176.7) = 23.3, rounded to one decimal. Later pages use this TopMargin, not 20.
        TopMargin = Int(((PrintSetup.PageHeight - hhW10 - hhH6) * 10) + 0.5) / 10        ' ノーマル

        AppState.CurrentProjectName = AppState.CurrentProjectName
        hhW12 = AppState.Measure05 + 1.5                        'ｸレームマージン調整(最下部行画面表示)下
        FooterMargin = 5 * 5.0                                 ' ﾒﾓ欄部  5行の行高(5)
        ' The detail area ends 25 mm (five 5 mm memo lines) plus Measure05 + 1.5 short of the page
        ' width; for example, 297 - 25 - 5 = 267 when Measure05 is 3.5.
        AppState.Measure03 = PrintSetup.PageWidth - FooterMargin - hhW12                        ' 明細部下端座標(幅)
        '
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim gx As String = PrintMode
        Select Case gx
            Case "ﾍﾞｰｽ計画"
                HandlePrintEvent(e, ppx)
            Case "ﾏｰｸ付き"
                PrintMarkPage(e, ppx)
            Case "両方印刷"
        End Select
    End Sub
    ''' <summary>
    ''' OnPrintPage passes the PrintPageEventArgs as sender and the wrapped graphics as e, so the
    ''' names here do not match what they hold.
    ''' </summary>
    Private Sub PrintMarkPage(ByVal sender As Object, ByVal e As Object)
        BeginCount = BeginCount + 1
        If BeginCount = 1 Then
            LayoutGrid(e)                                           '  ヘッダー部
            BuildItemTable()                                        '  ｶﾗﾑ見出部
            BuildReport(e)                                          '  ページフッター部生成
        End If
        AppState.InitialIndex = AppState.InitialIndex + 1 : PageLineIndex = PageLineIndex + 1
        ' AppState.InitialIndex counts pages in this run; page 1 also repeats the header and grid
        ' before the detail body, and later pages print only the body while PrintPhase is still
        ' "明細本体印刷中".
        Select Case AppState.InitialIndex
            Case 1
                If PrintPhase = "明細本体印刷中" Then
                    DrawLabel(e)                                   '  ヘッダー部繰り返し印字
                    LayoutGrid(e)                                  '  ヘッダー部
                    DetailState = 5                                '  明細部印字　前へ入れる
                    PrintDetailBody(e)                             '  明細部の印字(ｶﾗﾑ毎に印字）
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If
                SetMorePagesFlag(sender, e)                        '  空欄部へ印字
            Case Is >= 2
                If PrintPhase = "明細本体印刷中" Then
                    DetailState = 1
                    PrintDetailBody(e)                             '  明細部の印字
                End If
                SetMorePagesFlag(sender, e)                        '  空欄部へ印字
        End Select

    End Sub
End Class
