' Keeps the report's printer choice and its A4 page and margin sizes, in millimetres, and stores
' them in a quoted CSV settings file in the memo folder. LoadSettingsFile reads the file's last
' data line into the Report* and *MarginValue fields. InitPrinters then fills the checked list
' with installed printers and, if the saved printer is still installed, shows those saved values
' through ShowSettings. Otherwise, and whenever the user picks a printer through SelectPrinter,
' DetectPaperSize measures A4 on that printer and SaveReport rewrites the file. All routines share
' the module's public fields and the controls a caller must assign to PrinterList, PrintDoc,
' PrinterNameBox and the labels beforehand.
Imports System.Drawing.Printing
Imports System.Text

Module PrintSetup

    ''' <summary>
    ''' Filled from index 1 with index 0 unused, so PrinterNames(i) matches list item i-1 for i from
    ''' 1 to PrinterCount.
    ''' </summary>
    Public PrinterNames() As String  'プリンター名の配列
    Public PrinterCount As Short     'プリンター数

    ''' <summary>
    ''' Form controls and the print document, assigned by the caller; every routine below writes to
    ''' them directly.
    ''' </summary>
    Public PrinterList As CheckedListBox
    Public PrintDoc As PrintDocument
    Public PrinterNameBox As TextBox

    Public PaperOrientation As String    '印刷用紙の使用方向
    Public SavedPrinterName As String    'プリンタ名

    ''' <summary>
    ''' After DetectPaperSize these eight hold whole millimetres: paper and printable sizes of the
    ''' current paper, then the same sizes arranged for the chosen orientation.
    ''' </summary>
    Public PaperWidth As Integer   '{A4用紙縦使い寸法}印刷可能領域の幅/(25.4/72)
    Public PaperHeight As Integer   '{A4用紙縦使い寸法}印刷可能領域の長さ/(25.4/72)
    Public PageWidth As Integer   '{A4用紙縦使い寸法}に有効でない余白(上余白＋右余白)/(25.4/72)
    Public PageHeight As Integer   '{A4用紙縦使い寸法}に有効でない余白(下余白＋左余白)/(25.4/72)
    Public PrintableWidth As Integer   '{A4用紙横使い寸法}印刷可能領域の幅/(25.4/72)
    Public PrintableHeight As Integer   '{A4用紙横使い寸法}印刷可能領域の長さ/(25.4/72)
    Public LeftMargin As Integer   '{A4用紙横使い寸法}に有効でない余白(上余白＋右余白)/(25.4/72)
    Public TopMargin As Integer   '{A4用紙横使い寸法}に有効でない余白(下余白＋左余白)/(25.4/72)

    ''' <summary>
    ''' Raw numeric fields 1 to 8 of the last data line read by LoadSettingsFile, in file order.
    ''' </summary>
    Public ReportLeft As Single    '上余白
    Public ReportTop As Single    '下余白
    Public ReportRight As Single    '左余白
    Public ReportBottom As Single    '右余白
    Public LeftMarginValue As Single
    Public TopMarginValue As Single
    Public RightMarginValue As Single
    Public BottomMarginValue As Single

    Public LabelReportLeft As Label     '表示用上余白
    Public LabelReportTop As Label     '表示用下余白
    Public LabelReportRight As Label     '表示用左余白
    Public LabelReportBottom As Label     '表示用右余白
    Public LabelPageWidth As Label
    Public LabelPageHeight As Label
    Public LabelLeftMargin As Label
    Public LabelTopMargin As Label
    ''' <summary>
    ''' File name relative to AppState.MemoFolder, used both for reading and for rewriting.
    ''' </summary>
    Public SettingsFileName As String   '作成/更新用印刷設定ファイル名
    Public ReportHeaderText As String   '印刷設定ファイルの表題
    ''' <summary>
    ''' Each line that does not begin with ';' overwrites all nine values, so only the last data
    ''' line takes effect. Field order matches what SaveReport writes: printer name, Measure01,
    ''' Measure05, Measure02, Measure06, LeftMargin, TopMargin, PageWidth, PageHeight.
    ''' </summary>
    Public Sub LoadSettingsFile()
        '------------------------------------------------------------------
        '　機能：印刷パラメータファイルを読み込む
        '------------------------------------------------------------------

        Dim l_Line As String = ""
        Dim l_Prefix As String = ""
        Dim l_Counter As Short = 0
        Dim l_DestFile As Object
        Dim l_In() As String
        Dim l_InLine As String
        Dim l_OutLine As String = ""

        ReDim l_In(5)

        'ファイルのオープン
        l_DestFile = FreeFile()
        FileOpen(l_DestFile, AppState.MemoFolder & "\" & SettingsFileName, OpenMode.Input)

        'データを読み込む
        l_Counter = 0
        Do Until EOF(l_DestFile)
            l_InLine = LineInput(l_DestFile)
            ' The ';' test below looks at the converted l_OutLine, not the raw line; SaveReport
            ' writes every line inside double quotes.
            Call RegistrationModule.StripEnclosingQuotes(l_InLine, l_OutLine)
            l_Prefix = Mid(l_OutLine, 1, 1)
            If l_Prefix = ";" Then
            Else
                l_Counter = l_Counter + 1
                ' Split replaces the array sized by the ReDim above, so its length follows the
                ' line's field count; the reads below need at least nine fields.
                l_In = Split(l_OutLine, ",")
                SavedPrinterName = l_In(0)
                ' Val yields 0 for text that does not start with a number.
                ReportLeft = Val(l_In(1))
                ReportTop = Val(l_In(2))
                ReportRight = Val(l_In(3))
                ReportBottom = Val(l_In(4))
                LeftMarginValue = Val(l_In(5))
                TopMarginValue = Val(l_In(6))
                RightMarginValue = Val(l_In(7))
                BottomMarginValue = Val(l_In(8))
            End If

        Loop
        FileClose(l_DestFile)

        ' Counts only data lines, so a file with nothing but comment lines gives 0.
        CuttingData.RecordCount = l_Counter

    End Sub
    ''' <summary>
    ''' Uses SavedPrinterName from LoadSettingsFile and expects PaperOrientation to be set. If the
    ''' saved printer is installed, it is checked and selected and the stored sizes are shown. If
    ''' not, the system default printer is chosen, A4 is measured for it and the file is rewritten
    ''' under that name, so the next load finds a match.
    ''' </summary>
    Public Sub InitPrinters()
        '------------------------------------------------------------------
        '　機能：【印刷パラメータ（設定メニュー用）】
        '------------------------------------------------------------------
        ReDim PrinterNames(100)
        PrinterCount = 0

        Dim l_status As String

        Dim strDefPrinterName As String = ""

        ' A new PageSettings reflects the default printer, so its PrinterName picks out the
        ' default among the installed ones.
        Dim Settings = New PageSettings

        PrinterList.Items.Clear()

        Dim shtPrintNumber As Short

        Dim strName As String
        Dim lngI As Integer

        For Each strName In PrinterSettings.InstalledPrinters
            PrinterCount = PrinterCount + 1
            ' E.g. the third printer found goes to PrinterNames(3) and later to list index 2.
            PrinterNames(PrinterCount) = strName
            If strName = Settings.PrinterSettings.PrinterName Then
                strDefPrinterName = strName
                shtPrintNumber = PrinterCount
            End If
        Next

        ' Shrinks the array to slots 0 to PrinterCount.
        ReDim Preserve PrinterNames(PrinterCount)

        l_status = "不一致"

        '連続印刷対応複動
        For lngI = 1 To PrinterCount
            strName = PrinterNames(lngI)
            PrinterList.Items.Add(strName)
            '標準プリンターが見つかるか？
            If strName = SavedPrinterName Then
                ' On a match the document's printer is switched at once, so later page
                ' measurements refer to it.
                PrinterList.SetItemChecked((lngI - 1), True)
                PrinterList.SelectedIndex = (lngI - 1)
                PrintDoc.PrinterSettings.PrinterName = SavedPrinterName
                l_status = "一致"
            End If
        Next

        ' Orientation is set on the document before DetectPaperSize may run below, because that
        ' routine reads DefaultPageSettings.
        Select Case PaperOrientation '印刷用紙の長手方向/短辺方向の使用方向
            Case "用紙縦使い"
                PrintDoc.DefaultPageSettings.Landscape = False
            Case "用紙横使い"
                PrintDoc.DefaultPageSettings.Landscape = True
            Case Else

                Dim l_msg As String = ""
                l_msg = l_msg & "印刷用紙の使用方向が分かりません。（内部ｴﾗｰ）" & vbCrLf & vbCrLf
                l_msg = l_msg & "　　　　　　作者に問い合わせ下さい。　　　　 " & vbCrLf & vbCrLf
                MsgBox(l_msg, , "M978_印刷用紙の使用方向が不明")
        End Select

        Select Case l_status
            Case "一致"
                AppState.ValueText05 = SavedPrinterName
                ShowSettings()
            Case "不一致"
                AppState.ValueText05 = strDefPrinterName
                ' shtPrintNumber is the 1-based position of the default printer from the first
                ' loop, hence the minus one.
                PrinterList.SetItemChecked((shtPrintNumber - 1), True)   '一番最初に見つかった標準プリンター
                PrinterList.SelectedIndex = (shtPrintNumber - 1)
                PrintDoc.PrinterSettings.PrinterName = AppState.ValueText05

                DetectPaperSize()
                ' The freshly measured sizes are saved under the default printer's name, which
                ' ValueText05 now holds.
                SaveReport()
        End Select

        PrinterNameBox.Text = AppState.ValueText05

    End Sub

    ''' <summary>
    ''' Copies the values loaded by LoadSettingsFile into the working fields and shows each with
    ''' "mm". The mapping reverses SaveReport's order; e.g. file field 2, written from Measure05,
    ''' returns through ReportTop into Measure05.
    ''' </summary>
    Public Sub ShowSettings()
        'パラメータファイルの用紙設定

        AppState.Measure01 = ReportLeft     '上余白
        AppState.Measure05 = ReportTop  '下余白
        AppState.Measure02 = ReportRight     '左余白
        AppState.Measure06 = ReportBottom     '右余白

        ' RightMarginValue and BottomMarginValue carry the page width and height, because
        ' SaveReport writes PageWidth and PageHeight in those positions.
        LeftMargin = LeftMarginValue
        TopMargin = TopMarginValue
        PageWidth = RightMarginValue
        PageHeight = BottomMarginValue

        LabelReportRight.Text = AppState.Measure02.ToString & "mm"
        LabelReportLeft.Text = AppState.Measure01.ToString & "mm"

        LabelPageWidth.Text = PageWidth.ToString & "mm"
        LabelPageHeight.Text = PageHeight.ToString & "mm"

        LabelLeftMargin.Text = LeftMargin.ToString & "mm"
        LabelTopMargin.Text = TopMargin.ToString & "mm"

        LabelReportBottom.Text = AppState.Measure06.ToString & "mm"
        LabelReportTop.Text = AppState.Measure05.ToString & "mm"

    End Sub
    ''' <summary>
    ''' Measures the current document printer's paper in millimetres and derives the remaining
    ''' margins into Measure05 and Measure06, then shows everything in the labels.
    ''' </summary>
    Public Sub DetectPaperSize()
        'パラメータファイルに記録がないため、A4用紙サイズの寸法を当てはめる

        LabelReportRight.Text = ""
        LabelReportLeft.Text = ""

        ' Page settings are in hundredths of an inch, and 1/100 inch is 0.254 mm; adding 0.5
        ' before Int rounds to the nearest mm. E.g. a hard margin of 25 gives 6.35 + 0.5 = 6.85,
        ' so 6 mm.
        AppState.Measure01 = Int(0.254F * PrintDoc.DefaultPageSettings.HardMarginX + 0.5)
        AppState.Measure02 = Int(0.254F * PrintDoc.DefaultPageSettings.HardMarginY + 0.5)

        LabelReportRight.Text = AppState.Measure02.ToString & "mm"       '基本余白寸法を余白1として当てはめる
        LabelReportLeft.Text = AppState.Measure01.ToString & "mm"      '基本余白寸法を余白2として当てはめる

        Dim l_PaperSettings As PrinterSettings
        Dim l_PageSize As PaperSize
        Dim l_MarginNo2 As Integer

        Dim l_SearchName As String = "A4"
        l_PaperSettings = PrintDoc.PrinterSettings
        Dim l_MarginNo As Integer
        Dim l_status As String = "不一致"
        Dim l_PageSizeName As String
        Dim l_rc As String
        ' Mono lists A4 with Kind Custom (its PaperName is A4) and leaves PrintableArea empty; there the
        ' paper less the hard margins stands for the printable area.
        Dim l_Area As RectangleF = PrintDoc.DefaultPageSettings.PrintableArea
        If l_Area.IsEmpty Then l_Area = New RectangleF(0, 0, PrintDoc.DefaultPageSettings.PaperSize.Width - 2 * PrintDoc.DefaultPageSettings.HardMarginX, PrintDoc.DefaultPageSettings.PaperSize.Height - 2 * PrintDoc.DefaultPageSettings.HardMarginY)
        ' The loop only confirms that A4 is among the printer's sizes; the recorded sizes come
        ' from the document's current default paper and printable area, not from the matched
        ' entry.
        For Each l_PageSize In l_PaperSettings.PaperSizes
            l_PageSizeName = l_PageSize.Kind.ToString

            If l_PageSizeName = l_SearchName Or l_PageSize.PaperName = l_SearchName Then
                '{A4用紙縦使い寸法}
                PaperWidth = Int(PrintDoc.DefaultPageSettings.PaperSize.Width * 0.254 + 0.5)          '印刷可能領域の幅/(25.4/72)
                ' E.g. a paper width of 827 gives 827 × 0.254 = 210.06, plus 0.5, Int → 210 mm; a
                ' height of 1169 gives 297 mm.
                PaperHeight = Int(PrintDoc.DefaultPageSettings.PaperSize.Height * 0.254 + 0.5)          '印刷可能領域の長さ/(25.4/72)
                PrintableWidth = Int(l_Area.Width * 0.254 + 0.5)      '印刷可能領域の幅/(25.4/72)
                PrintableHeight = Int(l_Area.Height * 0.254 + 0.5)      '印刷可能領域の長さ/(25.4/72)

                l_status = "一致"

            End If

        Next

        ' With no match a message is shown, and PaperWidth, PaperHeight, PrintableWidth and
        ' PrintableHeight keep their earlier values (zero on first use).
        Select Case l_status
            Case "一致"
            Case "不一致"
                l_rc = ""
                l_rc = l_rc & "ご指示のﾌﾟﾘﾝﾀｰは、 『 A4用紙 』 を装着していないか" & vbCrLf & vbCrLf
                l_rc = l_rc & "　    『 A4用紙 』をサポートしていません。　　　　" & vbCrLf & vbCrLf
                MsgBox(l_rc, , "M974_A4用紙は未ｻﾎﾟｰﾄ")
        End Select

        ' For landscape the page and printable sizes are swapped so PageWidth is the horizontal
        ' extent as printed; with any other orientation text, the four fields keep their earlier
        ' values.
        Select Case PaperOrientation
            Case "用紙縦使い"
                PageWidth = PaperWidth
                PageHeight = PaperHeight

                LeftMargin = PrintableWidth   '{A4用紙横使い寸法}印刷可能領域の幅/(25.4/72)
                TopMargin = PrintableHeight   '{A4用紙横使い寸法}印刷可能領域の長さ/(25.4/72)
            Case "用紙横使い"
                PageWidth = PaperHeight
                PageHeight = PaperWidth

                LeftMargin = PrintableHeight   '{A4用紙横使い寸法}印刷可能領域の幅/(25.4/72)
                TopMargin = PrintableWidth   '{A4用紙横使い寸法}印刷可能領域の長さ/(25.4/72)

        End Select

        ' Remaining margin per axis is page size less printable size less the hard margin already
        ' found; e.g. PageWidth 210, LeftMargin 203 and Measure01 6 give Measure05 = 1.
        l_MarginNo = PageWidth - LeftMargin - AppState.Measure01
        l_MarginNo2 = PageHeight - TopMargin - AppState.Measure02
        AppState.Measure05 = Int(l_MarginNo + 0.5)
        AppState.Measure06 = Int(l_MarginNo2 + 0.5)

        LabelPageWidth.Text = PageWidth.ToString & "mm"
        LabelPageHeight.Text = PageHeight.ToString & "mm"

        LabelLeftMargin.Text = LeftMargin.ToString & "mm"
        LabelTopMargin.Text = TopMargin.ToString & "mm"

        LabelReportBottom.Text = AppState.Measure06.ToString & "mm"
        LabelReportTop.Text = AppState.Measure05.ToString & "mm"

    End Sub
    ''' <summary>
    ''' Rewrites the file from scratch: a boxed comment header, one quoted data line holding the
    ''' printer name and eight sizes, and a column ruler. Every written line except the data line
    ''' and ReportHeaderText starts with ';' inside its quotes, which is what lets LoadSettingsFile
    ''' skip them.
    ''' </summary>
    Public Sub SaveReport()
        '--------------------------------------------------------
        '機能：プリンター情報を印刷設定ファイルに書き込む
        '--------------------------------------------------------
        Dim l_Length As Short

        Dim l_date As Date = Today
        Dim workstr As String = l_date.ToLongDateString
        workstr = ";          " & workstr & "  新規作成"

        Dim fileNo As Short
        Dim csv As String
        Dim currOrder As String
        Dim fileExists As Boolean
        Dim dataFile As String

        ' Pads the date line to 44 bytes in Shift_JIS, where full-width characters take two bytes
        ' and half-width ones one, so its closing quote lines up with the boxed lines; e.g. 30
        ' bytes gets 14 spaces.
        Dim byteCount As Integer = Encoding.GetEncoding("shift_jis").GetByteCount(workstr)
        l_Length = CShort(byteCount.ToString)
        workstr &= New String(" "c, 44 - l_Length)

        csv = ","

        dataFile = AppState.MemoFolder & "\" & SettingsFileName
        fileExists = My.Computer.FileSystem.FileExists(dataFile)

        If fileExists Then My.Computer.FileSystem.DeleteFile(dataFile)
        fileNo = CShort(FreeFile())

        FileOpen(fileNo, dataFile, OpenMode.Output)

        PrintLine(fileNo, """;-------------------------------------------""")
        PrintLine(fileNo, """;                                           """)
        PrintLine(fileNo, ReportHeaderText)
        PrintLine(fileNo, """;                                           """)
        PrintLine(fileNo, """;       使用しているﾌﾟﾘﾝﾀｰの情報一覧        """)
        PrintLine(fileNo, """;                                           """)
        PrintLine(fileNo, """" & workstr & """")
        PrintLine(fileNo, """;                                           """)
        PrintLine(fileNo, """;-------------------------------------------""")
        PrintLine(fileNo, """;""")

        '-------------------
        '印刷用紙の余白寸法
        '-------------------
        currOrder = """" & AppState.ValueText05 & csv & Trim(Str(AppState.Measure01)) & csv & Trim(Str(AppState.Measure05))
        ' Str puts a leading space before non-negative numbers, hence Trim; this field order is
        ' the one LoadSettingsFile reads back.
        currOrder = currOrder & csv & Trim(Str(AppState.Measure02)) & csv & Trim(Str(AppState.Measure06))
        currOrder = currOrder & csv & Trim(Str(LeftMargin)) & csv & Trim(Str(TopMargin))
        currOrder = currOrder & csv & Trim(Str(PageWidth)) & csv & Trim(Str(PageHeight))
        currOrder &= """"

        PrintLine(fileNo, currOrder)

        PrintLine(fileNo, """;""")
        PrintLine(fileNo, """;---------1---------2---------3---------4---------5---------6""")
        PrintLine(fileNo, """;123456789012345678901234567890123456789012345678901234567890""")

        FileClose(fileNo)

    End Sub
    ''' <summary>
    ''' Handles a new choice in the list: unchecks every item, checks only the selected one, makes
    ''' it the document's printer, measures A4 for it and saves the file. So a manual choice always
    ''' replaces the stored sizes with measured ones.
    ''' </summary>
    Public Sub SelectPrinter()
        '-------------------------------------------------
        '　機能：全てのプリンター名にチェックマークを外し、
        '      　選択されているプリンター名にチェックマーク
        '      　をつける
        '-------------------------------------------------
        Dim l_chk As String
        Dim l_pos As Short

        Dim lngI As Integer

        ' The wait cursor spans the measurement and the file write.
        Cursor.Current = Cursors.WaitCursor

        l_pos = 0

        For lngI = 1 To PrinterCount
            l_pos = lngI - 1
            PrinterList.SetItemChecked(l_pos, False)

        Next

        l_pos = PrinterList.SelectedIndex
        ' List index plus one gives the 1-based PrinterNames slot.
        l_chk = PrinterNames(l_pos + 1)

        PrinterList.SetItemChecked(l_pos, True)
        AppState.ValueText05 = l_chk

        '連続印刷対応複動
        PrintDoc.PrinterSettings.PrinterName = AppState.ValueText05
        DetectPaperSize()

        SaveReport()

        Cursor.Current = Cursors.Default

        PrinterNameBox.Text = AppState.ValueText05

    End Sub

End Module
