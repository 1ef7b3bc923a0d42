''' <summary>
''' Lets the user reorder three lists (part names, material names and calculation methods), pick a
''' sort key, sort order and paper, and print the part or material list. Load reads the sort
''' settings file, then the part, material and calculation-method order files, into the shared
''' CuttingData arrays, which are 1-based with slot 0 unused; it shows each list, sets up printing
''' and sets Load_End last. Up and Down buttons swap neighbouring entries through a one-slot swap
''' array and refill the list. Delete rebuilds the array without the selected entry, saves it and
''' reads it back. Printing copies the chosen list into hairetu_moji, and PrintPage with
''' DrawSortPage lays it out at 176 items per page in four columns of 44. ExitForm runs from the
''' Exit button, or from closing the window while Do_End is "終了No", and saves settings, calc order,
''' part order and material order in that order before showing other forms and disposing this one.
''' </summary>
Public Class PartMaterialSortForm

    '------------------------------------------------------------------------------------------
    '▲共通
    Dim Do_End As String            ' 終了ボタンが押されたかどうか
    '▲部材
    Dim m_code_max As Int16         ' 部材数
    ''' <summary>
    ''' 1-based position of the selected part. PartList_SelectedIndexChanged keeps it at
    ''' PartList.SelectedIndex + 1, so it is 0 while nothing is selected. The part Up, Down and
    ''' Delete handlers read and change it.
    ''' </summary>
    Dim buzai_ban As Int16          ' 選択中の部材 (1～)
    '▲材質
    Dim m_code_max2 As Int16        ' 材質数
    ''' <summary>
    ''' Same rule for MaterialList: SelectedIndex + 1, or 0 with no selection. The material Up, Down
    ''' and Delete handlers use it.
    ''' </summary>
    Dim zaishitsu_ban As Int16      ' 選択中の材質 (1～)
    '▲移動
    Dim idou_moto As Int16          ' 移動元 (部材・計算方法)
    ''' <summary>
    ''' Material position before a move, used to swap it with its neighbour or to restore the
    ''' selection when the move is refused. idou_moto does the same for both part and calc-method
    ''' moves, and each handler sets it before reading it.
    ''' </summary>
    Dim idou_moto2 As Int16         ' 移動元 (材質)
    '▲印刷
    Dim Data_Kaisu As Integer       ' 印刷ページ数
    ''' <summary>
    ''' Set to "完了" only at the end of Load, so PrinterList selection changes raised while the form
    ''' is being set up do not reach PrintSetup.SelectPrinter.
    ''' </summary>
    Dim Load_End As String          ' 読込み完了
    ''' <summary>
    ''' Third value of the sort settings file. It is shown in PaperNameBox for "F27" and written
    ''' back as the third value by SaveSortSettings.
    ''' </summary>
    Dim youshi_name As String       ' 印刷用紙
    ''' <summary>
    ''' 1-based position of the selected calculation method (CalcMethodList.SelectedIndex + 1).
    ''' CalcDownButton_Click bounds it by AppState.Mode04.
    ''' </summary>
    Dim keisan_ban As Int16         ' 選択中の計算方法 (1～)
    ''' <summary>
    ''' Number of entries to print, taken from m_code_max or m_code_max2 by PrintSortList. PrintPage
    ''' requests no further page once a page ends on this number.
    ''' </summary>
    Dim print_max As Int16          ' 印刷する項目数
    Const m_KomaMax As Int16 = 45   ' １ﾍﾟｰｼﾞの最大行数
    ''' <summary>
    ''' Names to print, 1-based like the source arrays. PrintSortList fills it and DrawSortPage
    ''' reads it through print_ban.
    ''' </summary>
    Dim hairetu_moji() As String    ' 印刷する項目
    ''' <summary>
    ''' First item number of the page being drawn; with p_owari_yi it is set by
    ''' PrintDocument_PrintPage before each DrawSortPage call.
    ''' </summary>
    Dim p_kaishi_yi As Int16        ' ページの最初の項目
    Dim p_owari_yi As Int16         ' ページの最後の項目
    ''' <summary>
    ''' Last item printed on the previous page; the next page starts one after it.
    ''' </summary>
    Dim kesu_kaisu As Int16         ' 前ページまでに印刷した項目
    ''' <summary>
    ''' Running item number over the whole job. PrintSortList resets it to 0 and each drawn item
    ''' advances it, so numbering continues across pages and it indexes hairetu_moji.
    ''' </summary>
    Dim print_ban As Int16          ' 印刷した項目の通し番号
    '------------------------------------------------------------------------------------------

    Private Sub PartMaterialSortForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window without the Exit button still goes through ExitForm and so saves
        ' everything. Once ExitForm has set Do_End to "終了OK", this check keeps it from running
        ' again.
        If Do_End = "終了No" Then
            Call ExitForm()
        End If
    End Sub

    Private Sub PartMaterialSortForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load order matters. The settings file comes first because it checks radio buttons whose
        ' handlers write AppState.Text07–Text09. Each order file is loaded before its list is
        ' shown. The swap arrays exist before any Up or Down click. InitDefaultSettings runs after
        ' printer setup because it may replace the printer name and the calc-method order.
        Do_End = "終了No"       ' まだ終了ボタンが押されていない
        VersionLabel.Text = "F27"
        Me.CenterToScreen()

        Call LoadSettingsFile("F27")        ' 並替えの条件を読込む

        Call LoadPartOrder()                ' 部材の並び順を読込む
        Call ShowPartList()
        Call LoadMaterialOrder()            ' 材質の並び順を読込む
        Call ShowMaterialList()

        ' The Up and Down handlers swap through slot 1 of these arrays, so each needs an upper
        ' bound of 1.
        ReDim CuttingData.PartSwap(1)       ' 入換用の器
        ReDim CuttingData.MaterialSwap(1)   ' 入換用の器

        Call LoadCalcMethodRecords()        ' 計算方法の並び順を読込む
        Call ShowCalcMethodList()

        ReDim CuttingData.CalcSwap(1)       ' 入換用の器

        ' This must precede PrintSetup.LoadSettingsFile and InitPrinters, since it hands over the
        ' controls and the settings file name those calls work on.
        Call SetPrinterControls()
        Call PrintSetup.LoadSettingsFile()
        Call PrintSetup.InitPrinters()

        Call InitDefaultSettings()
        Load_End = "完了"
    End Sub

    ' 初回の既定値設定
    Private Sub InitDefaultSettings()
        ' With DetailText05 at "未実施" nothing changes. Otherwise, while DetailText21 is still
        ' "未実施", one-time defaults are applied: part-size-material sort key, largest first, a
        ' fixed printer name, and the calc-method list re-sorted by sort key. DetailText21 then
        ' gets the current time and MainForm.SaveInitData is called, so later loads skip this
        ' block while DetailText21 no longer reads "未実施".
        If AppState.DetailText05 = "未実施" Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Else
            If AppState.DetailText21 = "未実施" Then
                SortKeyH500Ss400Radio.Checked = True
                LargestFirstRadio.Checked = True
                ' The controls are handed to PrintSetup again before InitPrinters runs with the
                ' new printer name.
                Call SetPrinterControls()
                PrintSetup.SavedPrinterName = "Canon98765"
                Call PrintSetup.InitPrinters()
                Call ResetCalcMethodOrder()
                AppState.DetailText21 = DateTime.Now.ToString()
                My.Forms.MainForm.SaveInitData()
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If
    End Sub

    ' 計算方法の一覧を表示
    Private Sub ShowCalcMethodList()
        ' Builds one list line per method 1..Mode04: the trimmed code padded to a 16-byte column,
        ' then " 例えば → " and the example. The method's position in the list is its position in
        ' CalcMethods.
        CalcMethodList.Items.Clear()
        Dim byteCount As Int16
        Dim exampleText As String
        Dim lineText As String
        Dim descriptionText As String
        Dim codeText As String
        Dim i As Integer
        For i = 1 To AppState.Mode04
            exampleText = Trim(CuttingData.CalcMethods(i).Example)
            descriptionText = Trim(CuttingData.CalcMethods(i).Description)
            codeText = Trim(CuttingData.CalcMethods(i).Code)
            lineText = codeText
            ' Width is counted in Shift_JIS bytes, so a full-width character takes two columns. A
            ' code "ABC" (3 bytes) gets 13 spaces; a two-character full-width code (4 bytes) gets
            ' 12. A code over 16 bytes makes the space count negative, which the String
            ' constructor rejects with an exception.
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(lineText)
            lineText = ""
            lineText = lineText & codeText & New String(" "c, 16 - byteCount) & " 例えば → " & exampleText
            AppState.CurrentProjectName = AppState.CurrentProjectName
            CalcMethodList.Items.Add(lineText)
        Next i
    End Sub

    ' 計算方法の並び順を読込む
    Public Sub LoadCalcMethodRecords()
        ' Reads the calculation-method file line by line into CuttingData.CalcMethods(1..n). The
        ' count n is left in AppState.Mode04, which every other calc-method loop in the form uses
        ' as its bound.
        Dim exampleText As String
        Dim sortKeyText As String
        Dim fileNo As Integer
        Dim descriptionText As String
        Dim lineNoText As String
        Dim codeText As String
        Dim aa() As String
        Dim n_code As String
        Dim fileName As String = AppState.MemoFolder & "\F27_計算方法_並び順.DAT"
        n_code = ""
        fileNo = FreeFile()
        ' Input mode; a missing file raises an error here.
        FileOpen(fileNo, fileName, OpenMode.Input)
        AppState.Mode04 = 0
        ' Room for 100 records, slot 0 unused; a 101st line would index past the array.
        ReDim CuttingData.CalcMethods(100)
        ReDim aa(5)
        Do Until EOF(fileNo)
            AppState.Mode04 = AppState.Mode04 + 1
            n_code = LineInput(fileNo)
            ' Each line needs at least five comma-separated fields: example, description, code,
            ' sort key and line number. A shorter line, a blank one included, makes aa(1)–aa(4)
            ' out of range. SaveCalcMethodOrder pads the fields with spaces, which is why each
            ' field is trimmed.
            aa = Split(n_code, ",")         'コンマで、1行の中の文字列を分ける
            exampleText = Trim(aa(0))
            descriptionText = Trim(aa(1))
            codeText = Trim(aa(2))
            sortKeyText = Trim(aa(3))
            lineNoText = Trim(aa(4))
            CuttingData.CalcMethods(AppState.Mode04).Example = exampleText
            CuttingData.CalcMethods(AppState.Mode04).Description = descriptionText
            CuttingData.CalcMethods(AppState.Mode04).Code = codeText
            CuttingData.CalcMethods(AppState.Mode04).SortKey = sortKeyText
            CuttingData.CalcMethods(AppState.Mode04).LineNo = lineNoText
        Loop
        FileClose(fileNo)
        ' Shrinks the array to exactly Mode04 records; an empty file leaves only slot 0.
        ReDim Preserve CuttingData.CalcMethods(AppState.Mode04)     ' 縮小
    End Sub

    ' プリンター設定に、このフォームのコントロールを渡す
    Private Sub SetPrinterControls()
        ' Hands PrintSetup this form's printer list, PrintDocument, printer-name box and the
        ' margin and paper-size labels. It also sets the file that keeps the printer settings and
        ' the portrait setting "用紙縦使い".
        PrintSetup.SettingsFileName = "F27_部材・材質並順_ﾌﾟﾘﾝﾀｰ.DAT"
        PrintSetup.PrinterList = PrinterList
        PrintSetup.PrintDoc = PrintDocument
        PrintSetup.PrinterNameBox = PrinterNameBox
        PrintSetup.PaperOrientation = "用紙縦使い"
        PrintSetup.LabelReportLeft = LeftMarginValueLabel
        PrintSetup.LabelReportTop = RightMarginValueLabel
        PrintSetup.LabelReportRight = TopMarginValueLabel
        PrintSetup.LabelReportBottom = BottomMarginValueLabel
        PrintSetup.LabelPageWidth = PaperWidthValueLabel
        PrintSetup.LabelPageHeight = PaperHeightValueLabel
        PrintSetup.LabelLeftMargin = PrintWidthValueLabel
        PrintSetup.LabelTopMargin = PrintHeightValueLabel
        PrintSetup.ReportHeaderText = """;       F27_部材・材質並順_ﾌﾟﾘﾝﾀｰ.DAT       """
    End Sub

    Private Sub PrinterList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PrinterList.SelectedIndexChanged
        If Load_End = "完了" Then    ' 読込み完了後のみ
            Call PrintSetup.SelectPrinter()
        End If
    End Sub

    ' 並替えの条件を読込み、呼出し元のフォームに反映する
    Public Sub LoadSettingsFile(ByVal formName As Object)
        ' Reads the sort settings file, skipping lines whose first character after
        ' StripEnclosingQuotes is ";". Values are taken by position, not by key. The first
        ' non-comment line gives AppState.Text07 (sort key), the second Text09 (order) and the
        ' third youshi_name (paper). Any further lines are read and ignored.
        Dim value As String
        Dim count As Integer
        Dim fileNo As Integer
        Dim pos As Integer
        Dim key As String
        Dim firstChar As String = ""
        Dim lineText As String
        Dim cleaned As String = ""
        fileNo = FreeFile()
        Dim fileName As String = AppState.MemoFolder & "\F27_部材_材質並替え管理.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        count = 0
        Dim sortOrder As String
        Do Until EOF(fileNo)
            lineText = LineInput(fileNo)
            Call RegistrationModule.StripEnclosingQuotes(lineText, cleaned)
            firstChar = Mid(cleaned, 1, 1)
            If firstChar = ";" Then
                ' コメント行
            Else
                ' A non-comment line without "=" gives −1 here, an empty key and the whole line as
                ' the value.
                pos = cleaned.IndexOf("=")
                key = cleaned.Substring(0, Math.Max(pos, 0))
                value = cleaned.Substring(pos + 1)
                count = count + 1
                ' For example, lines "; note", "k=部材・ｻｲｽﾞ・材質", "k=大きい順" and "k=A4" set Text07 to
                ' "部材・ｻｲｽﾞ・材質", Text09 to "大きい順" and youshi_name to "A4", whatever the keys say.
                Select Case count
                    Case 1
                        AppState.Text07 = value     ' ソートキー
                    Case 2
                        AppState.Text09 = value     ' 並び順
                    Case 3
                        youshi_name = value         ' 印刷用紙
                End Select
            End If
        Loop
        FileClose(fileNo)

        ' The values are pushed to the radio buttons of the form named by formName: "F07"
        ' DetailPrintForm, "F10" CuttingPlanForm, "F27" this form plus PaperNameBox. "F21" and
        ' "F31" change nothing on screen. A Text07 or Text09 matching none of the labels leaves
        ' the buttons as they were.
        Select Case formName
            Case "F07"
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        My.Forms.DetailPrintForm.SortKeyH500Ss400Radio.Checked = True
                    Case "材質・部材・ｻｲｽﾞ"
                        My.Forms.DetailPrintForm.SortKeySs400HRadio.Checked = True
                    Case "部材・材質・ｻｲｽﾞ"
                        My.Forms.DetailPrintForm.SortKeyHSs400500Radio.Checked = True
                End Select
                Select Case AppState.Text09
                    Case "大きい順"
                        My.Forms.DetailPrintForm.LargeFirstRadio.Checked = True
                    Case "小さい順"
                        My.Forms.DetailPrintForm.SmallFirstRadio.Checked = True
                End Select
            Case "F10"
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        My.Forms.CuttingPlanForm.OptionThreeRadio.Checked = True
                    Case "材質・部材・ｻｲｽﾞ"
                        My.Forms.CuttingPlanForm.OptionTwoRadio.Checked = True
                    Case "部材・材質・ｻｲｽﾞ"
                        My.Forms.CuttingPlanForm.OptionOneRadio.Checked = True
                End Select
                Select Case AppState.Text09
                    Case "大きい順"
                        My.Forms.CuttingPlanForm.FilterTwoRadio.Checked = True
                    Case "小さい順"
                        My.Forms.CuttingPlanForm.FilterOneRadio.Checked = True
                End Select
            Case "F21"
                sortOrder = ""
                sortOrder = AppState.Text09
                AppState.Text09 = sortOrder
            ' Checking a radio here raises its CheckedChanged handler in this form, which writes
            ' the same label to Text07 or Text09 and, for sort keys, the matching code string to
            ' Text08.
            Case "F27"
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        SortKeyH500Ss400Radio.Checked = True
                    Case "材質・部材・ｻｲｽﾞ"
                        SortKeySs400H500Radio.Checked = True
                    Case "部材・材質・ｻｲｽﾞ"
                        SortKeyHSs400500Radio.Checked = True
                End Select
                Select Case AppState.Text09
                    Case "大きい順"
                        LargestFirstRadio.Checked = True
                    Case "小さい順"
                        SmallestFirstRadio.Checked = True
                End Select
                PaperNameBox.Text = youshi_name
            Case "F31"
        End Select
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Call ExitForm()
    End Sub

    ' 終了処理 (並び順を保存して、次の画面へ)
    Private Sub ExitForm()
        ' Set first so FormClosing, which checks this flag, does not call ExitForm a second time.
        Do_End = "終了OK"                   ' ユーザーにより終了という明確な指示が行われた

        ' The four saves run before the form is hidden and disposed, since they read this form's
        ' fields (m_code_max, m_code_max2, youshi_name) and the shared CuttingData arrays.
        Call SaveSortSettings()
        Call SaveCalcMethodOrder()
        Call SavePartOrder()
        Call SaveMaterialOrder()

        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.TextBox3.Focus()
        Me.Hide()                   ' この画面を閉じる
        Me.Dispose()
    End Sub

    ' 材質の並び順を保存
    Private Sub SaveMaterialOrder()
        ' Copies MaterialOrder(1..m_code_max2) names into AppState.SheetNames and passes the count
        ' and the file name to RegistrationModule.WriteRegistrationFile. LoadMaterialOrder reads
        ' the same file. SheetNames is shared, so it is cut back to one slot afterwards.
        Dim count As Int16
        Dim fileName As String = ""
        fileName = AppState.MemoFolder & "\F27_材質並順.DAT"
        count = m_code_max2
        ReDim AppState.SheetNames(m_code_max2)
        Dim name As String = ""
        Dim i As Integer
        For i = 1 To m_code_max2
            name = CuttingData.MaterialOrder(i).Name
            AppState.SheetNames(i) = name
        Next i
        Call RegistrationModule.WriteRegistrationFile(count, fileName)
        ReDim AppState.SheetNames(1)
    End Sub

    ' 部材の並び順を保存
    Private Sub SavePartOrder()
        ' Same as SaveMaterialOrder for PartOrder(1..m_code_max), writing the file LoadPartOrder
        ' reads. With zero parts the count passed is 0.
        Dim count As Int16
        Dim fileName As String = ""
        fileName = AppState.MemoFolder & "\F27_部材並順.DAT"
        count = m_code_max
        ReDim AppState.SheetNames(m_code_max)
        Dim name As String = ""
        Dim i As Integer
        For i = 1 To m_code_max
            name = CuttingData.PartOrder(i).Name
            AppState.SheetNames(i) = name
        Next i
        Call RegistrationModule.WriteRegistrationFile(count, fileName)
        ReDim AppState.SheetNames(1)
    End Sub

    ' 計算方法の並び順を保存
    Private Sub SaveCalcMethodOrder()
        ' Rewrites the calculation-method file from CalcMethods(1..Mode04) in fixed-width columns
        ' counted in Shift_JIS bytes. The columns are example 6, description 40, code 14 and sort
        ' key 4, each followed by a comma, then a line number. LoadCalcMethodRecords trims the
        ' padding when reading it back.
        Dim exampleCol As String
        Dim exampleText As String
        Dim sortKeyCol As String
        Dim sortKeyText As String
        Dim fileNo As Integer
        Dim descriptionCol As String
        Dim descriptionText As String
        Dim codeCol As String
        Dim codeText As String
        Dim work As String
        Dim byteCount As Int16
        Dim lineText As String
        Dim fileName As String = AppState.MemoFolder & "\F27_計算方法_並び順.DAT"
        fileNo = FreeFile()
        ' Output mode replaces the whole file.
        FileOpen(fileNo, fileName, OpenMode.Output)
        lineText = ""
        work = ""
        Dim lineNo As Int16 = 110
        Dim i As Integer
        For i = 1 To AppState.Mode04
            exampleText = CuttingData.CalcMethods(i).Example
            descriptionText = CuttingData.CalcMethods(i).Description
            codeText = CuttingData.CalcMethods(i).Code
            sortKeyText = CuttingData.CalcMethods(i).SortKey
            ' The stored LineNo is not written back; numbers are regenerated from 110 downward in
            ' steps of 11. Records 1, 2 and 3 get 99, 88 and 77, and the tenth gets 0.
            lineNo = lineNo - 11
            work = exampleText
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            ' A field longer than its width gives a negative space count, which the String
            ' constructor rejects. The example must therefore fit in 6 bytes, for instance three
            ' full-width characters.
            exampleCol = exampleText & New String(" "c, 6 - byteCount)
            work = descriptionText
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            descriptionCol = descriptionText & New String(" "c, 40 - byteCount)
            work = codeText
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            codeCol = codeText & New String(" "c, 14 - byteCount)
            work = sortKeyText
            byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(work)
            sortKeyCol = sortKeyText & New String(" "c, 4 - byteCount)
            lineText = exampleCol & "," & descriptionCol & "," & codeCol & "," & sortKeyCol & "," & lineNo
            AppState.CurrentProjectName = AppState.CurrentProjectName
            PrintLine(fileNo, lineText)
        Next i
        FileClose(fileNo)
    End Sub

    ' 並替えの条件を保存
    Private Sub SaveSortSettings()
        ' Writes three values in the positional order LoadSettingsFile expects: sort key, sort
        ' order, paper. It passes them through SheetNames to
        ' RegistrationModule.WriteFormattedFile, then cuts SheetNames back to one slot.
        Dim count As Int16 = 3
        Dim fileName As String = AppState.MemoFolder & "\F27_部材_材質並替え管理.DAT"
        ReDim AppState.SheetNames(count)
        AppState.SheetNames(1) = AppState.Text07
        AppState.SheetNames(2) = AppState.Text09
        AppState.SheetNames(3) = youshi_name
        Call RegistrationModule.WriteFormattedFile(count, fileName)
        ReDim AppState.SheetNames(1)
    End Sub

    ' 部材の並び順を読込む
    Private Sub LoadPartOrder()
        ' Reads one part name per non-comment line into PartOrder(1..m_code_max), setting No to
        ' the 1-based position read. The array starts with room for 500 entries and is shrunk to
        ' the count read.
        Dim fileNo As Integer
        Dim firstChar As String = ""
        Dim lineText As String
        Dim cleaned As String = ""
        fileNo = FreeFile()
        Dim fileName As String = AppState.MemoFolder & "\F27_部材並順.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        ' A 501st entry would index past the array.
        ReDim CuttingData.PartOrder(500)
        m_code_max = 0
        Do Until EOF(fileNo)
            lineText = LineInput(fileNo)
            Call RegistrationModule.StripEnclosingQuotes(lineText, cleaned)
            firstChar = Mid(cleaned, 1, 1)
            If firstChar = ";" Then
                ' コメント行
            Else
                m_code_max = m_code_max + 1
                CuttingData.PartOrder(m_code_max).Name = cleaned
                CuttingData.PartOrder(m_code_max).No = m_code_max
            End If
        Loop
        FileClose(fileNo)
        ReDim Preserve CuttingData.PartOrder(m_code_max)     ' 縮小
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ' 材質の並び順を読込む
    Private Sub LoadMaterialOrder()
        ' Same as LoadPartOrder for materials, filling MaterialOrder and m_code_max2 with the same
        ' 500-entry limit.
        Dim fileNo As Integer
        Dim firstChar As String = ""
        Dim lineText As String
        Dim cleaned As String = ""
        fileNo = FreeFile()
        Dim fileName As String = AppState.MemoFolder & "\F27_材質並順.DAT"
        FileOpen(fileNo, fileName, OpenMode.Input)
        ReDim CuttingData.MaterialOrder(500)
        m_code_max2 = 0
        Do Until EOF(fileNo)
            lineText = LineInput(fileNo)
            Call RegistrationModule.StripEnclosingQuotes(lineText, cleaned)
            firstChar = Mid(cleaned, 1, 1)
            If firstChar = ";" Then
                ' コメント行
            Else
                m_code_max2 = m_code_max2 + 1
                CuttingData.MaterialOrder(m_code_max2).Name = cleaned
                CuttingData.MaterialOrder(m_code_max2).No = m_code_max2
            End If
        Loop
        FileClose(fileNo)
        ReDim Preserve CuttingData.MaterialOrder(m_code_max2)     ' 縮小
    End Sub

    ' 部材の一覧を表示
    Private Sub ShowPartList()
        ' Each entry shows its 1-based position zero-padded to three digits, three spaces, then
        ' the trimmed name. Position 7 named "H" shows "007   H". The number is the current
        ' position, not the No field.
        PartList.Items.Clear()
        Dim moji As String
        Dim i As Integer
        For i = 1 To m_code_max
            moji = i.ToString.PadLeft(3, "0"c)
            moji = moji & "   " & Trim(CuttingData.PartOrder(i).Name)
            PartList.Items.Add(moji)
        Next i
    End Sub

    ' 材質の一覧を表示
    Private Sub ShowMaterialList()
        ' Same layout as ShowPartList, from MaterialOrder(1..m_code_max2).
        MaterialList.Items.Clear()
        Dim moji As String
        Dim i As Integer
        For i = 1 To m_code_max2
            moji = i.ToString.PadLeft(3, "0"c)
            moji = moji & "   " & Trim(CuttingData.MaterialOrder(i).Name)
            MaterialList.Items.Add(moji)
        Next i
    End Sub

    Private Sub PartList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PartList.SelectedIndexChanged
        ' SelectedIndex is −1 with nothing selected, which makes buzai_ban 0. The handler also
        ' runs when the selection is set in code.
        buzai_ban = PartList.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Swaps the selected part with the one above and reselects it at its new place. With A, B, C
    ''' and B selected, buzai_ban goes from 2 to 1, the list becomes B, A, C and index 0 is
    ''' selected. At the top, buzai_ban is restored and nothing moves.
    ''' </summary>
    Private Sub PartUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartUpButton.Click
        Dim moji As String = ""
        If PartList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto = buzai_ban
        buzai_ban = buzai_ban - 1
        If buzai_ban = 0 Then
            moji = "  最上位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            buzai_ban = idou_moto
            Exit Sub
        End If
        CuttingData.PartSwap(1) = CuttingData.PartOrder(buzai_ban)
        CuttingData.PartOrder(buzai_ban) = CuttingData.PartOrder(idou_moto)
        CuttingData.PartOrder(idou_moto) = CuttingData.PartSwap(1)
        ' The new position is kept in a local and restored after ShowPartList, because refilling
        ' the list can raise PartList_SelectedIndexChanged, which rewrites buzai_ban from the
        ' list.
        Dim selected As Int16 = buzai_ban
        PartList.Visible = False
        Call ShowPartList()
        buzai_ban = selected
        PartList.Visible = True
        ' Setting SelectedIndex raises the handler again, which sets buzai_ban to the same value.
        PartList.SelectedIndex = buzai_ban - 1
    End Sub

    ''' <summary>
    ''' Mirror of PartUpButton_Click, moving toward the end. Moving past m_code_max is refused and
    ''' buzai_ban is put back.
    ''' </summary>
    Private Sub PartDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartDownButton.Click
        Dim moji As String = ""
        If PartList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto = buzai_ban
        buzai_ban = buzai_ban + 1
        If buzai_ban > m_code_max Then
            moji = "  最下位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            buzai_ban = idou_moto
            Exit Sub
        End If
        CuttingData.PartSwap(1) = CuttingData.PartOrder(buzai_ban)
        CuttingData.PartOrder(buzai_ban) = CuttingData.PartOrder(idou_moto)
        CuttingData.PartOrder(idou_moto) = CuttingData.PartSwap(1)
        Dim selected As Int16 = buzai_ban
        PartList.Visible = False
        Call ShowPartList()
        buzai_ban = selected
        PartList.SelectedIndex = buzai_ban - 1
        PartList.Visible = True
    End Sub

    ''' <summary>
    ''' Copies every entry into PartBackup and rebuilds PartOrder one shorter, skipping position
    ''' buzai_ban. It then saves and reloads the file, so the No fields are renumbered 1..n.
    ''' </summary>
    Private Sub PartDeleteButton_Click(sender As Object, e As EventArgs) Handles PartDeleteButton.Click
        Dim moji As String
        If PartList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 削除したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "削除したい項目を選択")
            Exit Sub
        End If
        ReDim CuttingData.PartBackup(m_code_max)
        Dim newCount As Int16
        Dim newIndex As Int16
        Dim i As Integer
        Dim j As Integer
        For i = 1 To m_code_max
            CuttingData.PartBackup(i) = CuttingData.PartOrder(i)
        Next i
        ReDim CuttingData.PartOrder(m_code_max - 1)
        newCount = 0
        For j = 1 To m_code_max
            If j <> buzai_ban Then
                newCount = newCount + 1
                CuttingData.PartOrder(newCount) = CuttingData.PartBackup(j)
            End If
        Next j
        CuttingData.PartBackup = Nothing
        m_code_max = newCount
        Call SavePartOrder()
        Call LoadPartOrder()
        Dim selected As Int16 = buzai_ban
        Call ShowPartList()
        buzai_ban = selected
        ' Chooses the entry to reselect. Deleting the first keeps index 0. Deleting the last
        ' (buzai_ban is now m_code_max + 1) moves to the new last. Otherwise the index stays, and
        ' it now holds the entry that followed. Deleting the 3rd of 5 selects index 2 (the former
        ' 4th); deleting the 5th selects index 3.
        Select Case buzai_ban
            Case 1
                newIndex = 0
            Case m_code_max + 1
                newIndex = m_code_max - 1
            Case Else
                newIndex = buzai_ban - 1
        End Select
        PartList.SelectedIndex = newIndex
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' Same steps as PartDeleteButton_Click on MaterialOrder, using zaishitsu_ban and m_code_max2,
    ''' with the same rule for which entry is reselected.
    ''' </summary>
    Private Sub MaterialDeleteButton_Click(sender As Object, e As EventArgs) Handles MaterialDeleteButton.Click
        Dim moji As String
        If MaterialList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 削除したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "削除したい項目を選択")
            Exit Sub
        End If
        ReDim CuttingData.MaterialBackup(m_code_max2)
        Dim newCount As Int16
        Dim newIndex As Int16
        Dim i As Integer
        Dim j As Integer
        For i = 1 To m_code_max2
            CuttingData.MaterialBackup(i) = CuttingData.MaterialOrder(i)
        Next i
        ReDim CuttingData.MaterialOrder(m_code_max2 - 1)
        newCount = 0
        For j = 1 To m_code_max2
            If j <> zaishitsu_ban Then
                newCount = newCount + 1
                CuttingData.MaterialOrder(newCount) = CuttingData.MaterialBackup(j)
            End If
        Next j
        CuttingData.MaterialBackup = Nothing
        m_code_max2 = newCount
        Call SaveMaterialOrder()
        Call LoadMaterialOrder()
        Dim selected As Int16 = zaishitsu_ban
        Call ShowMaterialList()
        zaishitsu_ban = selected
        Select Case zaishitsu_ban
            Case 1
                newIndex = 0
            Case m_code_max2 + 1
                newIndex = m_code_max2 - 1
            Case Else
                newIndex = zaishitsu_ban - 1
        End Select
        MaterialList.SelectedIndex = newIndex
    End Sub

    ''' <summary>
    ''' Material version of PartUpButton_Click, swapping through MaterialSwap(1) and keeping
    ''' zaishitsu_ban across the list refill.
    ''' </summary>
    Private Sub MaterialUpButton_Click(sender As Object, e As EventArgs) Handles MaterialUpButton.Click
        Dim moji As String = ""
        If MaterialList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto2 = zaishitsu_ban
        zaishitsu_ban = zaishitsu_ban - 1
        If zaishitsu_ban = 0 Then
            moji = "  最上位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            zaishitsu_ban = idou_moto2
            Exit Sub
        End If
        CuttingData.MaterialSwap(1) = CuttingData.MaterialOrder(zaishitsu_ban)
        CuttingData.MaterialOrder(zaishitsu_ban) = CuttingData.MaterialOrder(idou_moto2)
        CuttingData.MaterialOrder(idou_moto2) = CuttingData.MaterialSwap(1)
        Dim selected As Int16 = zaishitsu_ban
        MaterialList.Visible = False
        Call ShowMaterialList()
        zaishitsu_ban = selected
        MaterialList.Visible = True
        MaterialList.SelectedIndex = zaishitsu_ban - 1
    End Sub

    ''' <summary>
    ''' Material version of PartDownButton_Click; moving past m_code_max2 is refused.
    ''' </summary>
    Private Sub MaterialDownButton_Click(sender As Object, e As EventArgs) Handles MaterialDownButton.Click
        Dim moji As String = ""
        If MaterialList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto2 = zaishitsu_ban
        zaishitsu_ban = zaishitsu_ban + 1
        If zaishitsu_ban > m_code_max2 Then
            moji = "  最下位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            zaishitsu_ban = idou_moto2
            Exit Sub
        End If
        CuttingData.MaterialSwap(1) = CuttingData.MaterialOrder(zaishitsu_ban)
        CuttingData.MaterialOrder(zaishitsu_ban) = CuttingData.MaterialOrder(idou_moto2)
        CuttingData.MaterialOrder(idou_moto2) = CuttingData.MaterialSwap(1)
        Dim selected As Int16 = zaishitsu_ban
        MaterialList.Visible = False
        Call ShowMaterialList()
        zaishitsu_ban = selected
        MaterialList.SelectedIndex = zaishitsu_ban - 1
        MaterialList.Visible = True
    End Sub

    Private Sub MaterialList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MaterialList.SelectedIndexChanged
        zaishitsu_ban = MaterialList.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' CheckedChanged runs on both checking and unchecking. This handler writes the sort-key label
    ''' into Text07, the value LoadSettingsFile matches and SaveSortSettings stores, and a code
    ''' string into Text08.
    ''' </summary>
    Private Sub SortKeyH500Ss400Radio_CheckedChanged(sender As Object, e As EventArgs) Handles SortKeyH500Ss400Radio.CheckedChanged
        AppState.Text07 = "部材・ｻｲｽﾞ・材質"
        AppState.Text08 = "H+500+SS400"
    End Sub

    Private Sub SortKeySs400H500Radio_CheckedChanged(sender As Object, e As EventArgs) Handles SortKeySs400H500Radio.CheckedChanged
        AppState.Text07 = "材質・部材・ｻｲｽﾞ"
        AppState.Text08 = "SS400+H+500"
    End Sub

    Private Sub SortKeyHSs400500Radio_CheckedChanged(sender As Object, e As EventArgs) Handles SortKeyHSs400500Radio.CheckedChanged
        AppState.Text07 = "部材・材質・ｻｲｽﾞ"
        AppState.Text08 = "H+SS400+500"
    End Sub

    ''' <summary>
    ''' Writes the order label into Text09, the value LoadSettingsFile matches and SaveSortSettings
    ''' stores.
    ''' </summary>
    Private Sub LargestFirstRadio_CheckedChanged(sender As Object, e As EventArgs) Handles LargestFirstRadio.CheckedChanged
        AppState.Text09 = "大きい順"
    End Sub

    Private Sub SmallestFirstRadio_CheckedChanged(sender As Object, e As EventArgs) Handles SmallestFirstRadio.CheckedChanged
        AppState.Text09 = "小さい順"
    End Sub

    ''' <summary>
    ''' Each of the four print buttons only sets AppState.Text43. PrintSortList uses it to choose
    ''' the list and preview or print, and DrawSortPage uses it for headings.
    ''' </summary>
    Private Sub PartPreviewButton_Click(sender As Object, e As EventArgs) Handles PartPreviewButton.Click
        AppState.Text43 = "部材並び順の印刷ﾌﾟﾚﾋﾞｭｰ"
        Call PrintSortList()
    End Sub

    Private Sub PartPrintButton_Click(sender As Object, e As EventArgs) Handles PartPrintButton.Click
        AppState.Text43 = "部材並び順の印刷"
        Call PrintSortList()
    End Sub

    Private Sub MaterialPreviewButton_Click(sender As Object, e As EventArgs) Handles MaterialPreviewButton.Click
        AppState.Text43 = "材質並び順の印刷ﾌﾟﾚﾋﾞｭｰ"
        Call PrintSortList()
    End Sub

    Private Sub MaterialPrintButton_Click(sender As Object, e As EventArgs) Handles MaterialPrintButton.Click
        AppState.Text43 = "材質並び順の印刷"
        Call PrintSortList()
    End Sub

    ' 並び順の印刷 (ﾌﾟﾚﾋﾞｭｰ)
    Public Sub PrintSortList()
        Dim i As Integer
        Dim j As Integer
        With PrintDocument.DefaultPageSettings.Margins
            ' PrintDocument margins are in hundredths of an inch, so 79 is about 20 mm on each
            ' side.
            .Left = 79
            .Top = 79
            .Right = 79
            .Bottom = 79
        End With
        ' Copies the trimmed names of the chosen list. If Text43 matches neither pair, print_max
        ' and hairetu_moji keep the values from the previous run.
        Select Case AppState.Text43
            Case "部材並び順の印刷ﾌﾟﾚﾋﾞｭｰ", "部材並び順の印刷"
                print_max = m_code_max
                ReDim hairetu_moji(print_max)
                For i = 1 To print_max
                    hairetu_moji(i) = Trim(CuttingData.PartOrder(i).Name)
                Next i
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Case "材質並び順の印刷ﾌﾟﾚﾋﾞｭｰ", "材質並び順の印刷"
                print_max = m_code_max2
                ReDim hairetu_moji(print_max)
                For j = 1 To print_max
                    hairetu_moji(j) = Trim(CuttingData.MaterialOrder(j).Name)
                Next j
        End Select
        ' Page and item counters restart so PrintPage begins at page 1, item 1.
        Data_Kaisu = 0
        print_ban = 0
        Select Case AppState.Text43
            Case "部材並び順の印刷ﾌﾟﾚﾋﾞｭｰ", "材質並び順の印刷ﾌﾟﾚﾋﾞｭｰ"
                ' For preview, PrintDocument is handed to PrintPreviewForm, this form is hidden
                ' and "Form27" is left in AppState.Text45 for the preview form. For printing,
                ' Print() raises PrintPage once per page.
                My.Forms.PrintPreviewForm.PreviewControl.Document = PrintDocument
                AppState.Text45 = "Form27"
                My.Forms.PrintPreviewForm.Show()
                Me.Hide()
            Case "部材並び順の印刷", "材質並び順の印刷"
                PrintDocument.Print()
        End Select
    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        PrintDocument.DocumentName = "よろずや2019 " & AppState.CustomerName & "  部材・材質の並び順の印刷"
        ' Data_Kaisu counts pages of the current job. With an empty list print_max is 0, so page 1
        ' ends at item 0, DrawSortPage draws only the grid and headings, and no further page is
        ' requested.
        Data_Kaisu = Data_Kaisu + 1
        Select Case Data_Kaisu
            Case 1
                p_kaishi_yi = 1
                ' A page holds 4 columns of 44 rows, 176 items. Later pages run from the next item
                ' to start + 175, so with 400 items page 1 prints 1–176, page 2 prints 177–352 and
                ' page 3 prints 353–400.
                p_owari_yi = 176
                If p_owari_yi >= print_max Then
                    p_owari_yi = print_max
                End If
                Call DrawSortPage(e)
                If p_owari_yi >= print_max Then
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Else
                    kesu_kaisu = p_owari_yi
                    e.HasMorePages = True
                End If
            Case Else
                ' Later pages start just after kesu_kaisu and span at most 176 items.
                p_kaishi_yi = kesu_kaisu + 1
                p_owari_yi = p_kaishi_yi + 175
                If p_owari_yi >= print_max Then
                    p_owari_yi = print_max
                End If
                Call DrawSortPage(e)
                If p_owari_yi >= print_max Then
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Else
                    kesu_kaisu = p_owari_yi
                    e.HasMorePages = True
                End If
        End Select
    End Sub

    ' １ページ分の罫線と項目を描く
    Private Sub DrawSortPage(ByVal e As Object)
        ' Draws in millimetres after shifting the origin by −Measure01 and −Measure02. The table
        ' sits at (15, 25) mm, is 180 mm wide and DefaultScale × 45 high: one header band and 44
        ' item rows. Corner marks, headings, date, time and title follow, then items
        ' p_kaishi_yi..p_owari_yi.
        Dim rowInPage As Int16
        Dim dateText As String
        Dim nowText As String
        Dim g As Object = MillimeterGraphics.Wrap(e.Graphics)
        PrintDocument.OriginAtMargins = False
        Dim moji As String
        Dim textWidth As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim parts() As String
        Dim x1 As Single
        Dim nameX As Single
        Dim numX As Single
        Dim y1 As Single
        Dim rowTop As Single
        Dim timeText As String
        Dim col1, col2, col3, col4, col5, col6, col7, col8 As Object
        Dim leftX As Single
        Dim cellPad As Single
        Dim topY As Single
        Dim textGap As Single
        g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)
        g.PageUnit = GraphicsUnit.Millimeter
        leftX = 15
        topY = 25
        Dim itemText As String
        Dim tableWidth As Single = 180
        Dim tableHeight As Single = AppState.DefaultScale * 45
        ' DrawCornerMarks receives only the graphics, so the table rectangle and the value 1.5 are
        ' passed through AppState.Measure10–14 and must be set before the call.
        AppState.Measure10 = leftX
        AppState.Measure11 = topY
        AppState.Measure12 = tableWidth
        AppState.Measure13 = tableHeight
        AppState.Measure14 = 1.5
        Call RowPrinter.DrawCornerMarks(g)
        moji = ""
        cellPad = 0.5
        textGap = 1
        x1 = leftX
        x2 = leftX + tableWidth
        Dim headTitle As String
        Dim pageTitle As String
        Dim rowNo As Integer
        Dim nameWidth As Single
        Dim numWidth As Single
        Dim nameWidth2 As Single
        Dim colCount As Int16
        Dim line As Integer
        Dim k As Int16

        '▲横罫線
        For line = 1 To 45
            ' Rule n lies at topY + n × DefaultScale. Rule 1 closes the header band and rules 2–44
            ' separate item rows; case 45, the bottom edge, draws nothing here.
            y1 = topY + line * AppState.DefaultScale
            y2 = y1
            Select Case line
                Case 1
                    g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
                Case 2 To 44
                    g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
                Case 45
            End Select
        Next line

        '▲縦罫線
        numWidth = 12
        ' Four pairs of a 12 mm number column and a name column of 30, 30, 36 mm and the rest.
        ' col1..col8 work out to 27, 57, 69, 99, 111, 147, 159 and 195 mm, so the last name column
        ' is also 36 mm. Rules are drawn at col1–col7 only.
        nameWidth = 30
        nameWidth2 = 36
        col1 = leftX + 12
        col2 = col1 + nameWidth
        col3 = col2 + numWidth
        col4 = col3 + nameWidth
        col5 = col4 + numWidth
        col6 = col5 + nameWidth2
        col7 = col6 + numWidth
        col8 = leftX + tableWidth
        x1 = col1
        x2 = x1
        y1 = topY
        y2 = topY + tableHeight
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col2
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col3
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col4
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col5
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col6
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)
        x1 = col7
        x2 = x1
        g.DrawLine(AppState.HairlinePen, x1, y1, x2, y2)

        '▲見出し (番号)
        y1 = topY + textGap
        moji = "番号"
        Dim size As SizeF = g.MeasureString(moji, AppState.SmallBodyFont)
        textWidth = size.Width
        ' Each heading is centred in its column. The first number column runs from 15 to 27 mm, so
        ' its centre is 21 mm and the text starts half its measured width left of that.
        x1 = leftX + (col1 - leftX) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        x1 = col2 + (col3 - col2) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        x1 = col4 + (col5 - col4) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        x1 = col6 + (col7 - col6) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)

        '▲見出し (部材・材質)
        headTitle = ""
        pageTitle = ""
        ' Text43 picks the name-column heading and the title. Each heading is measured once and
        ' reused for all four columns.
        Select Case AppState.Text43
            Case "部材並び順の印刷ﾌﾟﾚﾋﾞｭｰ", "部材並び順の印刷"
                headTitle = "部　材"
                pageTitle = "部材の並び順は、以下の通り"
            Case "材質並び順の印刷ﾌﾟﾚﾋﾞｭｰ", "材質並び順の印刷"
                headTitle = "材　質"
                pageTitle = "材質の並び順は、以下の通り"
        End Select
        y1 = topY + textGap
        moji = headTitle
        size = g.MeasureString(moji, AppState.SmallBodyFont)
        textWidth = size.Width
        x1 = col1 + (col2 - col1) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        x1 = col3 + (col4 - col3) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        y1 = topY + textGap
        moji = headTitle
        size = g.MeasureString(moji, AppState.SmallBodyFont)
        textWidth = size.Width
        x1 = col5 + (col6 - col5) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        x1 = col7 + (col8 - col7) / 2 - textWidth / 2
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)

        '▲作成日・時間・表題
        nowText = DateTime.Now.ToString()
        ReDim parts(2)
        ' The time string is split at spaces; parts(0) is taken as the date and parts(1) as the
        ' time. This depends on the current culture writing a single space between them.
        parts = Split(nowText, " ")
        dateText = parts(0)
        timeText = parts(1)
        moji = "作成日:" & dateText
        ' Date and time start 40 mm left of the table's right edge, 12 mm above the table top and
        ' one row below that. The title sits 7 mm above the table at its left edge.
        x1 = col8 - 40
        y1 = topY - 13 + textGap
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        moji = "時　間:" & timeText
        x1 = col8 - 40
        y1 = topY - 13 + textGap + AppState.DefaultScale
        g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
        moji = pageTitle
        x1 = leftX
        y1 = topY - 8 + textGap
        g.DrawString(moji, AppState.SubtitleFont, Brushes.Black, x1, y1)

        '▲項目 (44行 x 4列)
        itemText = ""
        rowTop = topY + textGap
        rowInPage = 0
        colCount = 0
        ' print_ban advances with each k and selects the name, so page 2 draws hairetu_moji(177)
        ' onward labelled "177".
        For k = p_kaishi_yi To p_owari_yi
            print_ban = print_ban + 1
            rowInPage = rowInPage + 1
            rowNo = rowInPage
            colCount = colCount + 1
            ' Items fill column by column: 1–44 in the first column, 45–88 in the second, 89–132
            ' in the third and 133–176 in the fourth.
            Select Case colCount
                Case 1 To 44
                    numX = leftX + cellPad + 2.0
                    nameX = col1 + cellPad
                Case 45 To 88
                    numX = col2 + cellPad + 2.0
                    nameX = col3 + cellPad
                Case 89 To 132
                    numX = col4 + cellPad + 2.0
                    nameX = col5 + cellPad
                Case 133 To 177
                    numX = col6 + cellPad + 2.0
                    nameX = col7 + cellPad
            End Select
            ' Three-digit zero padding: item 7 shows "007", and numbers from 1000 up take four
            ' digits.
            moji = print_ban.ToString.PadLeft(3, "0"c)
            x1 = numX
            ' rowInPage returns to 0 after each 44th item, so every column starts one row below
            ' rowTop, just under rule 1. The 45th item of a page lies level with the 1st, in the
            ' second column.
            y1 = rowTop + AppState.DefaultScale * rowNo
            g.DrawString(moji, AppState.SmallBodyFont, Brushes.Black, x1, y1)
            itemText = Trim(hairetu_moji(print_ban))
            x1 = nameX
            g.DrawString(itemText, AppState.SmallBodyFont, Brushes.Black, x1, y1)
            If rowInPage = 44 Then
                rowInPage = 0
            End If
        Next k
    End Sub

    Private Sub CalcMethodList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CalcMethodList.SelectedIndexChanged
        ' Same rule as the other lists: SelectedIndex + 1, or 0 with nothing selected.
        keisan_ban = CalcMethodList.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' Calc-method version of PartUpButton_Click, swapping CalcMethods entries through CalcSwap(1)
    ''' and keeping keisan_ban across the list refill.
    ''' </summary>
    Private Sub CalcUpButton_Click(sender As System.Object, e As System.EventArgs) Handles CalcUpButton.Click
        Dim moji As String = ""
        If CalcMethodList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto = keisan_ban
        keisan_ban = keisan_ban - 1
        If keisan_ban = 0 Then
            moji = "  最上位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            keisan_ban = idou_moto
            Exit Sub
        End If
        CuttingData.CalcSwap(1) = CuttingData.CalcMethods(keisan_ban)
        CuttingData.CalcMethods(keisan_ban) = CuttingData.CalcMethods(idou_moto)
        CuttingData.CalcMethods(idou_moto) = CuttingData.CalcSwap(1)
        Dim selected As Int16 = keisan_ban
        CalcMethodList.Visible = False
        Call ShowCalcMethodList()
        keisan_ban = selected
        CalcMethodList.Visible = True
        CalcMethodList.SelectedIndex = keisan_ban - 1
    End Sub

    Private Sub CalcDownButton_Click(sender As System.Object, e As System.EventArgs) Handles CalcDownButton.Click
        Dim moji As String = ""
        If CalcMethodList.SelectedIndex = -1 Then
            moji = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            moji = moji & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動したい項目を選択")
            Exit Sub
        End If
        idou_moto = keisan_ban
        keisan_ban = keisan_ban + 1
        ' The bound is AppState.Mode04, the record count set by LoadCalcMethodRecords.
        If keisan_ban > AppState.Mode04 Then
            moji = "  最下位にありますので" & vbCrLf & vbCrLf
            moji = moji & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(moji, , "移動不可能")
            keisan_ban = idou_moto
            Exit Sub
        End If
        CuttingData.CalcSwap(1) = CuttingData.CalcMethods(keisan_ban)
        CuttingData.CalcMethods(keisan_ban) = CuttingData.CalcMethods(idou_moto)
        CuttingData.CalcMethods(idou_moto) = CuttingData.CalcSwap(1)
        Dim selected As Int16 = keisan_ban
        CalcMethodList.Visible = False
        Call ShowCalcMethodList()
        keisan_ban = selected
        CalcMethodList.SelectedIndex = keisan_ban - 1
        CalcMethodList.Visible = True
    End Sub

    ' 計算方法の並び順を初期化 (並替え → 保存 → 読込み → 表示)
    Private Sub ResetCalcMethodOrder()
        ' SortCalcMethods uses slot 1 of CalcSortSwap. After sorting, the file is rewritten and
        ' read back, so the array holds trimmed values and regenerated line numbers before the
        ' list is shown again.
        ReDim CuttingData.CalcSortSwap(1)
        Call SortCalcMethods()
        Call SaveCalcMethodOrder()
        Call LoadCalcMethodRecords()
        Call ShowCalcMethodList()
    End Sub

    ' 計算方法を並替えキーで並べ替える (シェルソート)
    Private Sub SortCalcMethods()
        ' Shell sort of CalcMethods(1..Mode04) by SortKey in descending order: two entries gap
        ' apart swap when the earlier key is less than the later one. For each gap, passes repeat
        ' until one makes no swap; then the gap halves down to 1.
        Dim count As Single
        Dim limit As Single
        Dim total As Single
        Dim gap As Single
        Dim i As Single = 1
        count = AppState.Mode04
        total = count
        ' \ is integer division. With 5 records the gaps are 2 then 1; with 0 or 1 record the gap
        ' starts at 0 and nothing runs.
        gap = total \ 2
        Do While gap > 0
            limit = total - gap
            Dim lastSwap As Single
            Do
                lastSwap = 0
                For i = 1 To limit
                    If CuttingData.CalcMethods(i).SortKey < CuttingData.CalcMethods(i + gap).SortKey Then
                        CuttingData.CalcSortSwap(1) = CuttingData.CalcMethods(i)
                        CuttingData.CalcMethods(i) = CuttingData.CalcMethods(i + gap)
                        CuttingData.CalcMethods(i + gap) = CuttingData.CalcSortSwap(1)
                        lastSwap = i
                    End If
                Next i
                ' The next pass stops at lastSwap − gap. A limit below 1 leaves the For loop
                ' empty, so lastSwap stays 0 and this gap ends.
                limit = lastSwap - gap
            Loop Until lastSwap = 0
            gap = gap \ 2
        Loop
    End Sub

End Class
