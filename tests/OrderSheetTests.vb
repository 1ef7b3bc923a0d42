''' <summary>
''' The material order sheet (OrderSheetForm, 材料手配書の印刷) and its preview (WantedPosterPrintForm),
''' opened from the plan screen's 手配の印刷 on three members whose plans are computed.
''' </summary>
Public Class OrderSheetTests

    ''' <summary>
    ''' Shortcut to the printing project's default form instances, so that Forms.OrderSheetForm and
    ''' Forms.CuttingPlanForm are the same windows the program itself opens and shows.
    ''' </summary>
    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    ''' <summary>
    ''' The notes' three members, as the main window holds them once their file is open (stored as
    ''' its row entry stores them), the plan screen opened with 材料, and their chosen plans as the
    ''' plan screen's 材料計画 leaves them: ExportFolder\nn\0001.Jnn (the stock bars), the group's
    ''' 取合い概要ﾌｧｲﾙ.txt with the ☆ line, and the group's plan count (none for the member named
    ''' <paramref name="unplanned"/>, whose plan is not made). Then 手配の印刷.
    ''' </summary>
    Private Shared Function OpenSheet(Optional extraBars() As Integer = Nothing, Optional unplanned As String = Nothing, Optional extraMembers As Integer = 0) As App.Printing.OrderSheetForm
        Dim main = TestData.StartProgram()
        ' Each member's size maps to its kg per metre, its planned stock lengths and the count for
        ' each length. OpenSheet writes these into the plan files and feeds them to the sheet; the
        ' tests derive their expected weights from them.
        Dim plans As New Dictionary(Of String, Object()) From {
            {"H 200x100x5.5x8", {20.9, New Integer() {9000, 6000}, New Integer() {3, 2}}},
            {"L 65x65x6", {5.91, New Integer() {6000}, New Integer() {4}}},
            {"C 100x50x5x7.5", {9.36, New Integer() {5500, 7000}, New Integer() {1, 2}}}}
        ' The optional FB 9x50 member gets one piece for each given length, so N lengths add N
        ' item rows to the sheet.
        If extraBars IsNot Nothing Then plans.Add("FB 9x50", {3.53, extraBars, extraBars.Select(Function(b) 1).ToArray()})
        For i As Integer = 1 To extraMembers
            ' Extra members are named FB 6x101, FB 6x102 and so on, so each key is distinct and
            ' each member adds one 3000 row.
            plans.Add("FB 6x" & 100 + i, {4.71, New Integer() {3000}, New Integer() {1}})
        Next
        Dim rows As New List(Of CuttingData.DetailRow)
        For Each p In plans
            Dim r As New CuttingData.DetailRow
            ' The first field takes the row's position, giving A1-1, A2-1 and so on in dictionary
            ' order, and fkc holds the same number.
            r.fjv = "A" & rows.Count + 1 & "-1" : r.fjw = p.Key : r.fjx = 4000 : r.fjy = 1 : r.fkb = "SS400"
            r.fkd = CSng(p.Value(0)) : r.fke = "No" : r.fkf = "(Kg/m)x長さ" : r.fki = "M" : r.fkj = "Mitei"
            r.fjz = r.fkd * 4 : r.fka = r.fjz : r.fkc = CShort(rows.Count + 1)
            rows.Add(r)
        Next
        ' A blank entry is put in front so the members sit at indexes 1 to n, matching the 1-based
        ' loop over the results below.
        CuttingData.DetailRows = {New CuttingData.DetailRow}.Concat(rows).ToArray()
        AppState.PageCount = rows.Count
        AppState.Designer = "見本ビル新築工事"
        AppState.Checker = "鉄骨"
        AppState.ReportFolder = AppState.BackupFolder               ' as opening 見本.MEI sets them
        AppState.Option07 = "見本"
        AppState.Option06 = AppState.ReportFolder & "\見本.MEI"
        main.ToolbarButtonThree.PerformClick()                  ' 材料
        TestData.Pump()
        ' Results are walked in the plan screen's group order, which the sheet keeps.
        For g As Integer = 1 To CuttingData.ResultCount
            ' A skipped member gets no plan files and its FileCount is left alone, so the sheet
            ' leaves it out.
            If Trim(CuttingData.Results(g).SizeText) = unplanned Then Continue For
            ' SizeText is trimmed before the lookup, since the dictionary keys carry no padding.
            Dim plan = plans(Trim(CuttingData.Results(g).SizeText))
            WritePlan(CuttingData.Results(g).FolderName, Trim(CuttingData.Results(g).SizeText), CDbl(plan(0)), CType(plan(1), Integer()), CType(plan(2), Integer()))
            ' Marks the group as holding one plan, 0001.
            CuttingData.Results(g).FileCount = 1
        Next
        ' Clicking 手配の印刷 hides the plan screen and opens the sheet, which reads the plan files
        ' just written.
        Forms.CuttingPlanForm.ConnectButton.PerformClick()      ' 手配の印刷
        TestData.Pump()
        Return Forms.OrderSheetForm
    End Function

    Private Shared Sub WritePlan(nn As String, size As String, kgPerM As Double, lengths() As Integer, counts() As Integer)
        ' The stored folder uses backslashes; they are turned into slashes before combining, as
        ' Settings and the last test also do.
        Dim folder As String = Path.Combine(AppState.ExportFolder.Replace("\", "/"), nn)
        ' The lines follow the layout the plan file reader takes: size and material data, a
        ' separator, the stock bar, then the number of cut lengths.
        Dim l As New List(Of String) From {size, " 12000 ", " 1000 ", " " & kgPerM & " ", "SS400", "(Kg/m)x長さ",
            "--------------------", " 1 ", "12000.0,9999", "--------------------", " " & lengths.Length & " "}
        For i As Integer = 0 To lengths.Length - 1
            ' Each cut length is written with one decimal, padded to seven characters, then a
            ' comma and its count. For example 9000 with count 3 becomes " 9000.0,3".
            l.Add(CDbl(lengths(i)).ToString("F1").PadLeft(7) & "," & counts(i))
        Next
        l.AddRange({" 1000 ", "--------------------", "  95.0", "  95.0", "--------------------",
                    " 3.0", " 0.0", " 0 ", "1.5", "0.1", " 30 ", "一般取合い", "88.8", "材料計画"})
        File.WriteAllLines(Path.Combine(folder, "0001.J" & nn), l)
        ' The group's summary file holds one line naming the plan file with its ○ and ☆ marks and
        ' a time stamp.
        File.WriteAllLines(Path.Combine(folder, "取合い概要ﾌｧｲﾙ.txt"), {"0001.J" & nn & ",○,☆, 95.0, 95.0," & Date.Now.ToString()})
    End Sub

    ''' <summary>Raises a control's event as the user's action does (also on a window that is not shown).</summary>
    Private Shared Sub Raise(control As Control, onEvent As String, args As EventArgs)
        ' The protected OnXxx method whose only parameter has the exact type of args is found by
        ' reflection. Invoking it runs the handlers the same way a real click would, even if the
        ' window is hidden.
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                    Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        ' Pending window messages are processed so any follow-up work the handler queued is done
        ' before the test checks.
        TestData.Pump()
    End Sub

    Private Shared Sub Click(button As Button)
        Raise(button, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Sub ClickRow(grid As DataGridView, row As Integer)
        ' CurrentCell is set first, so handlers that read the grid's current row see the clicked
        ' one.
        grid.CurrentCell = grid(1, row)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(1, row))
    End Sub

    Private Shared Function GridRow(grid As DataGridView, row As Integer, columns As Integer) As String
        ' Joins the first `columns` cell values with "|". An empty cell becomes an empty field, so
        ' column positions stay fixed.
        Return String.Join("|", Enumerable.Range(0, columns).Select(Function(c) CStr(grid(c, row).Value)))
    End Function

    ''' <summary>The sheet's members (its record list), in the plan screen's group order.</summary>
    Private Shared Function Members(sheet As App.Printing.OrderSheetForm) As String()
        ' Each list item is comma-separated text; its first field, trimmed, is the member size.
        Return sheet.MemberList.Items.Cast(Of String).Select(Function(t) t.Split(","c)(0).Trim()).ToArray()
    End Function

    Private Shared Function RowOf(grid As DataGridView, size As String, length As String) As Integer
        ' Column 1 holds the size and column 3 the length. Single fails the test unless exactly
        ' one row matches.
        Return Enumerable.Range(0, grid.RowCount).Single(Function(r) CStr(grid(1, r).Value) = size And CStr(grid(3, r).Value) = length)
    End Function

    Private Shared Function Settings(name As String) As String()
        ' Reads one of the settings files kept in the memo folder.
        Return File.ReadAllLines(Path.Combine(AppState.MemoFolder.Replace("\", "/"), name))
    End Function

    <Fact>
    Public Sub OpenListsTheItemsOfTheChosenPlansAndTakesChecksAndCounts()
        Dim sheet = OpenSheet()
        Dim grid = sheet.FirstGrid

        Assert.True(sheet.Visible)
        ' Opening the sheet hides the plan screen.
        Assert.False(Forms.CuttingPlanForm.Visible)
        Assert.Equal(3, CuttingData.ResultCount)
        Assert.Equal(3, sheet.MemberList.CheckedItems.Count)
        ' member by member in the sheet's record order, each member's bars longest first, numbered
        Dim bars As New Dictionary(Of String, String()) From {
            {"H 200x100x5.5x8", {"9000|3|0|3|188|564|564", "6000|2|0|2|125|250|250"}},
            {"L 65x65x6", {"6000|4|0|4|35.5|142|142"}},
            {"C 100x50x5x7.5", {"7000|2|0|2|65.5|131|131", "5500|1|0|1|51.5|52|52"}}}
        ' Columns are: number, size, material, length, count, adjustment, total, kg per piece,
        ' order weight and fitting weight. For H 9000: 20.9 kg/m x 9 m = 188.1, shown as 188, and
        ' 3 pieces give 564.
        Dim expected = Members(sheet).SelectMany(Function(m) bars(m).Select(Function(b) m & "|SS400|" & b)).Select(Function(r, i) i + 1 & "|" & r)
        Assert.Equal(expected, Enumerable.Range(0, grid.RowCount).Select(Function(r) GridRow(grid, r, 10)))

        Dim l = Array.IndexOf(Members(sheet), "L 65x65x6")
        sheet.MemberList.SetItemChecked(l, False)
        ' The list's click is raised after changing the check, so the sheet rebuilds its grid as
        ' it does after a user's click. L has one row, so 5 rows drop to 4.
        Raise(sheet.MemberList, "OnClick", EventArgs.Empty)
        Assert.Equal(4, grid.RowCount)
        Assert.DoesNotContain("L 65x65x6", Enumerable.Range(0, 4).Select(Function(r) CStr(grid(1, r).Value)))
        sheet.MemberList.SetItemChecked(l, True)
        Raise(sheet.MemberList, "OnClick", EventArgs.Empty)
        Assert.Equal(5, grid.RowCount)

        Dim h = RowOf(grid, "H 200x100x5.5x8", "9000")
        ClickRow(grid, h)
        sheet.SearchInput.Text = "-1"
        Click(sheet.SaveButton)
        ' Substring(2) drops the one-digit row number. An adjustment of -1 turns 3 pieces into 2,
        ' so the order weight becomes 2 x 188 = 376, while the fitting weight stays at 564.
        Assert.Equal("H 200x100x5.5x8|SS400|9000|3|-1|2|188|376|564", GridRow(grid, h, 10).Substring(2))

        ' The order weight takes the piece weight with its fraction: 5 x 35.5 kg = 177.5 -> 178.
        Dim a = RowOf(grid, "L 65x65x6", "6000")
        ClickRow(grid, a)
        sheet.SearchInput.Text = "1"
        Click(sheet.SaveButton)
        Assert.Equal("L 65x65x6|SS400|6000|4|1|5|35.5|178|142", GridRow(grid, a, 10).Substring(2))

        ' A row clicked, then a member unchecked (the grid is rebuilt): the count goes to the
        ' clicked item.
        ClickRow(grid, RowOf(grid, "C 100x50x5x7.5", "5500"))
        ' Unchecking H removes two rows above C 5500, so the clicked row's index changes. The
        ' count must still land on C 5500: 1 + 1 = 2 pieces, and 2 x 51.48 kg = 103.
        sheet.MemberList.SetItemChecked(Array.IndexOf(Members(sheet), "H 200x100x5.5x8"), False)
        Raise(sheet.MemberList, "OnClick", EventArgs.Empty)
        sheet.SearchInput.Text = "1"
        Click(sheet.SaveButton)
        Assert.Equal("C 100x50x5x7.5|SS400|5500|1|1|2|51.5|103|52", GridRow(grid, RowOf(grid, "C 100x50x5x7.5", "5500"), 10).Substring(2))
    End Sub

    <Fact>
    Public Sub AMemberWithoutAPlanIsLeftOut()
        Dim sheet = OpenSheet(unplanned:="L 65x65x6")
        ' Sorted before comparing, since only the membership is checked here.
        Assert.Equal({"C 100x50x5x7.5", "H 200x100x5.5x8"}, Members(sheet).OrderBy(Function(m) m))
        ' H has two lengths and C has two, so the grid holds 4 rows.
        Assert.Equal(4, sheet.FirstGrid.RowCount)
    End Sub

    <Fact>
    Public Sub CountAdjustmentStopsAtZero()
        Dim sheet = OpenSheet()
        Dim grid = sheet.FirstGrid

        Dim c = RowOf(grid, "C 100x50x5x7.5", "7000")
        ClickRow(grid, c)
        sheet.SearchInput.Text = "-3"
        Click(sheet.SaveButton)
        ' An adjustment of -3 on a count of 2 would give a total below zero. It is refused: the
        ' row is unchanged and the input is cleared.
        Assert.Equal("C 100x50x5x7.5|SS400|7000|2|0|2|65.5|131|131", GridRow(grid, c, 10).Substring(2))
        Assert.Equal("", sheet.SearchInput.Text)

        ClickRow(grid, c)
        sheet.SearchInput.Text = "-2"
        Click(sheet.SaveButton)
        ' An adjustment of -2 gives a total of 0, so the order weight falls to 0 while the fitting
        ' weight stays at 131.
        Assert.Equal("C 100x50x5x7.5|SS400|7000|2|-2|0|65.5|0|131", GridRow(grid, c, 10).Substring(2))
    End Sub

    <Fact>
    Public Sub SupplierAndDeliveryListsAreEditedAndKeptAfterExit()
        Dim sheet = OpenSheet()

        ' The supplier grid starts with one row. The two added here become rows 1 and 2. Row 1's
        ' department is then changed, and row 2 is moved up to row 1.
        sheet.FirstTextBox.Text = "見本商事株式会社"
        sheet.SecondTextBox.Text = "購買課"
        Click(sheet.NinthButton)                        ' 追加
        sheet.FirstTextBox.Text = "見本鉄鋼株式会社"
        sheet.SecondTextBox.Text = "営業一課"
        Click(sheet.NinthButton)
        ClickRow(sheet.SecondGrid, 1)
        sheet.SecondTextBox.Text = "資材課"
        Click(sheet.SeventhButton)                      ' 修正
        ClickRow(sheet.SecondGrid, 2)
        Click(sheet.SixthButton)                        ' 上へ
        ' Marks the current row (row 1) as the standard supplier. Deleting row 0 then leaves the
        ' moved supplier first, still carrying the ○ mark.
        Click(sheet.FourteenthButton)                   ' その行標準手配先
        ClickRow(sheet.SecondGrid, 0)
        Click(sheet.EighthButton)                       ' 削除
        Assert.Equal("1|見本鉄鋼株式会社|営業一課|○", GridRow(sheet.SecondGrid, 0, 4))
        Assert.Equal("2|見本商事株式会社|資材課|　", GridRow(sheet.SecondGrid, 1, 4))
        ClickRow(sheet.SecondGrid, 0)
        ' The standard mark moves from row 0 to row 1, which the saved file shows as 標準 on its
        ' second line.
        Click(sheet.FifteenthButton)                    ' 標準手配先解除
        ClickRow(sheet.SecondGrid, 1)
        Click(sheet.FourteenthButton)

        ' The delivery grid starts with one place. The new one is added as row 1, moved up to row
        ' 0 and made standard, and the form then shows it in the text boxes.
        sheet.ThirdTextBox.Text = "見本工業 第二工場"
        sheet.FourthTextBox.Text = "倉庫係"
        sheet.FifthTextBox.Text = "見本市北区"
        sheet.SixthTextBox.Text = "000-000-0003"
        Click(sheet.TwentyFirstButton)                  ' 追　加
        ClickRow(sheet.ThirdGrid, 1)
        Click(sheet.EighteenthButton)                   ' 上　へ
        Click(sheet.ExitButton)                         ' その行標準納入先
        Assert.Equal("見本工業 第二工場", sheet.ThirdTextBox.Text)

        Click(sheet.ThirdButton)                        ' 終　了
        ' The first line of each file is skipped. The remaining lines store fields padded to fixed
        ' widths, wrapped in quotes, with 選択 or 標準 last.
        Assert.Equal({"見本鉄鋼株式会社                          ,営業一課              ,選択",
                      "見本商事株式会社                          ,資材課                ,標準"},
                     Settings("F19_手配書_手配先.DAT").Skip(1).Select(Function(l) l.Trim(""""c)))
        Assert.Equal({"見本工業 第二工場               ,倉庫係          ,見本市北区      ,000-000-0003  ,標準",
                      "見本工業株式会社 第一工場       ,工場長          ,見本市中央区    ,000-000-0002  ,選択"},
                     Settings("F19_手配書_納入先.DAT").Skip(1).Select(Function(l) l.Trim(""""c)))
    End Sub

    <Fact>
    Public Sub CompanyLinesOptionsAndDueDateAreKept()
        Dim sheet = OpenSheet()

        sheet.EleventhTextBox.Text = "見本建設株式会社"
        Click(sheet.TwelfthButton)                      ' 会社名等 入力完了
        sheet.ThirdRadioButton.Checked = True           ' KM様式
        sheet.FirstRadioButton.Checked = True           ' 昇順（短→）
        sheet.EleventhRadioButton.Checked = True        ' 直ちに戻る
        sheet.SeventhRadioButton.Checked = True         ' 上に印刷
        sheet.FourteenthRadioButton.Checked = True      ' 物件情報 書かない
        sheet.TenthRadioButton.Checked = True           ' 手配先 tab first
        sheet.DateSelector.Value = New Date(2027, 1, 20)
        ' The picked date fills the due date text in Japanese era form.
        Assert.Equal("令和09年01月20日", sheet.DueDateInput.Text)
        Click(sheet.ClearButton)                        ' 納期ｸﾘｱ
        Assert.Equal("", sheet.DueDateInput.Text)
        Click(sheet.ThirdButton)                        ' 終　了
        ' 終了 closes the sheet and brings the plan screen back.
        Assert.True(Forms.CuttingPlanForm.Visible)

        ' Reopening must restore what was kept on exit: the company text, each option and the tab.
        Forms.CuttingPlanForm.ConnectButton.PerformClick()
        TestData.Pump()
        sheet = Forms.OrderSheetForm
        Assert.Equal("見本建設株式会社", sheet.EleventhTextBox.Text)
        Assert.True(sheet.ThirdRadioButton.Checked And sheet.FirstRadioButton.Checked And sheet.EleventhRadioButton.Checked And
                    sheet.SeventhRadioButton.Checked And sheet.FourteenthRadioButton.Checked And sheet.TenthRadioButton.Checked)
        Assert.Same(sheet.FirstTabPage, sheet.MainTabControl.SelectedTab)
        ' With 昇順 chosen, each member's lengths run shortest first, so 6000 comes before 9000.
        Assert.True(RowOf(sheet.FirstGrid, "H 200x100x5.5x8", "6000") < RowOf(sheet.FirstGrid, "H 200x100x5.5x8", "9000"))
        Assert.True(RowOf(sheet.FirstGrid, "C 100x50x5x7.5", "5500") < RowOf(sheet.FirstGrid, "C 100x50x5x7.5", "7000"))
    End Sub

    ''' <summary>
    ''' 印刷開始 prints the 基本様式 page; プレビュー shows the KM様式 page in the preview window (the
    ''' sheet hides), whose 印刷 prints it and brings the sheet back. Both pages reach the PDF printer
    ''' with the addressee, delivery place, header, items and totals.
    ''' </summary>
    <Fact>
    Public Sub PrintsBothStylesAndPreviewsThroughItsPreviewWindow()
        Dim sheet = OpenSheet()
        ' Files already in the PDF folder are counted, so only the pages printed by this test are
        ' read later.
        Dim before = PdfFiles().Length

        Click(sheet.SecondButton)                       ' 印刷開始
        sheet.ThirdRadioButton.Checked = True           ' KM様式
        Click(sheet.PrintButton)                        ' プレビュー
        Assert.False(sheet.Visible)
        Assert.True(Forms.WantedPosterPrintForm.Visible)
        ' The preview window shows the sheet's own print document, not a copy built from it.
        Assert.Same(sheet.OrderSheetDocument, Forms.WantedPosterPrintForm.PrintPreviewControl.Document)
        Click(Forms.WantedPosterPrintForm.PrintButton)  ' 印　刷
        Assert.True(sheet.Visible)

        ' Returns two new files, oldest first: the 基本様式 page from 印刷開始, then the KM様式 page from
        ' the preview.
        Dim pages = NewPdfs(before, 2)
        For Each page In pages
            ' 1,139 is the sum of every order weight: 564 + 250 + 142 + 131 + 52. 814 is H's
            ' subtotal: 564 + 250.
            For Each expected In {"見積り・注文", "見本鋼材株式会社", "営業部様", "見本工業株式会社 第一工場", "見本ビル新築工事",
                              "H 200x100x5.5x8", "9000.0", "188.0", "564", "C 100x50x5x7.5", "51.5", "814", "1,139"}
                Assert.Contains(expected, page)
            Next
        Next
        Assert.Contains("印刷様式：基本様式", pages(0))
        Assert.Contains("印刷様式：KM様式", pages(1))

        ' Printed texts stand where the code places them: every word inside the page, the 重量
        ' figure left of the 単価 column.
        Dim boxes = NewPdfs(before, 2, "-bbox")(0)
        Dim pageWidth = Val(Text.RegularExpressions.Regex.Match(boxes, "<page width=""([\d.]+)""").Groups(1).Value)
        Dim words = Text.RegularExpressions.Regex.Matches(boxes, "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)""[^>]*>([^<]*)<").Cast(Of Text.RegularExpressions.Match)().
            Select(Function(m) (Left:=Val(m.Groups(1).Value), Top:=Val(m.Groups(2).Value), Right:=Val(m.Groups(3).Value), Word:=m.Groups(4).Value)).ToArray()
        Assert.All(words, Sub(w) Assert.True(w.Right < pageWidth, w.Word & " ends at " & w.Right))
        ' The topmost 単価 is taken as the column heading. Any later 単価 is ignored.
        Assert.True(words.First(Function(w) w.Word = "564").Right < words.Where(Function(w) w.Word = "単価").OrderBy(Function(w) w.Top).First().Left)
    End Sub

    ''' <summary>A sheet holds 28 rows (基本様式) or 25 (KM様式): checked members plus item rows.</summary>
    <Fact>
    Public Sub TooManyRowsForTheStyleAreRefused()
        Dim sheet = OpenSheet(Enumerable.Range(1, 19).Select(Function(i) 3000 + i * 100).ToArray())
        ' The 5 base rows plus 19 FB rows make 24 item rows. With 4 checked members that is 28,
        ' exactly the 基本様式 limit.
        Assert.Equal(4 + 24, sheet.MemberList.CheckedItems.Count + sheet.FirstGrid.RowCount)

        Click(sheet.PrintButton)                        ' プレビュー, 基本様式: 28 rows fit
        Assert.True(Forms.WantedPosterPrintForm.Visible)
        Click(Forms.WantedPosterPrintForm.ExitButton)
        Assert.True(sheet.Visible)

        sheet.ThirdRadioButton.Checked = True           ' KM様式: 28 rows do not
        ' Queues the answer for the message box that the refusal shows.
        TestData.Answer(DialogResult.OK)
        Click(sheet.PrintButton)
        ' Only the message key before the colon is compared.
        Assert.Equal({"8565_データ行数が多すぎる"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.False(Forms.WantedPosterPrintForm.Visible)
        Assert.True(sheet.Visible)
    End Sub

    ''' <summary>More than 100 bar lengths, or more than 50 planned members, all open in the sheet.</summary>
    <Fact>
    Public Sub ManyItemsAndMembersAllOpen()
        Dim sheet = OpenSheet(Enumerable.Range(1, 100).Select(Function(i) 2000 + i * 10).ToArray())
        ' The 5 base lengths plus 100 FB lengths give 105.
        Assert.Equal(105, AppState.Count16)
        sheet = OpenSheet(extraMembers:=48)
        ' The 3 base members plus 48 extra members give 51 list items.
        Assert.Equal(51, sheet.MemberList.Items.Count)
    End Sub

    <Fact>
    Public Sub TextsOverTheirByteLimitsAreRefused()
        Dim sheet = OpenSheet()

        ' One answer is queued for each of the three refusals expected below.
        TestData.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        sheet.FirstTextBox.Text = New String("鋼"c, 21) & "A"   ' 43 bytes
        Click(sheet.NinthButton)                        ' 手配先 追加
        ' At 42 bytes the name is accepted, which sets the limit between 42 and 43 bytes.
        sheet.FirstTextBox.Text = New String("鋼"c, 21)         ' 42 bytes
        Click(sheet.NinthButton)
        sheet.ThirdTextBox.Text = "見本工業 第三工場"
        sheet.SixthTextBox.Text = "000-0000-00000"               ' 14 bytes
        Click(sheet.TwentyFirstButton)                  ' 納入先 追加
        sheet.ThirdTextBox.Text = "見本工業 第四工場"
        sheet.SixthTextBox.Text = "000-0000-000000"              ' 15 bytes
        Click(sheet.TwentyFirstButton)
        Raise(sheet.EleventhTextBox, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        sheet.EleventhTextBox.Text = New String("建"c, 20) & "A" ' 41 bytes
        Click(sheet.TwelfthButton)                      ' 会社名等 入力完了

        Assert.Equal({"会社住所が長すぎる", "電話番号が長すぎる", "会社名が長すぎる"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.Equal(2, sheet.SecondGrid.RowCount)
        Assert.Equal(New String("鋼"c, 21), sheet.SecondGrid(1, 1).Value)
        Assert.Equal(2, sheet.ThirdGrid.RowCount)
        Assert.Equal("見本工業 第三工場", sheet.ThirdGrid(1, 1).Value)
        ' A refused company text goes back to its earlier value.
        Assert.Equal("見本工業株式会社", sheet.EleventhTextBox.Text)
    End Sub

    ''' <summary>
    ''' クリップ複写 puts the 手配 items on the clipboard, tab-separated. 今の手配ﾃﾞｰﾀを記録 writes the order
    ''' data only for a registered user: unregistered, 作成する is refused, so nothing is recorded.
    ''' </summary>
    <Fact>
    Public Sub CopiesTheListToTheClipboardAndRecordsNothingUnregistered()
        Dim sheet = OpenSheet()
        sheet.MemberList.SetItemChecked(Array.IndexOf(Members(sheet), "L 65x65x6"), False)
        Raise(sheet.MemberList, "OnClick", EventArgs.Empty)

        Click(sheet.FirstButton)                        ' クリップ複写
        ' Lines are split on CR LF. The text ends with one, which leaves a final empty element.
        Dim lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("ﾌｧｲﾙ名称：" & vbTab & "見本", lines(0))
        Assert.Equal({"", "物 件 名：" & vbTab & "見本ビル新築工事", "区分名称：" & vbTab & "鉄骨", ""}, lines.Skip(2).Take(4))
        Assert.Equal({"番号", "部材サイズ", "材質", "長　さ", "本数", "調整", "合計本", "Kg/本", "手配重量", "取合重量", "kg/m"}, lines(6).Split(vbTab))
        ' the listed rows (L unchecked) with their kg/m
        Assert.Equal(Enumerable.Range(0, 4).Select(Function(r) GridRow(sheet.FirstGrid, r, 11).Replace("|", vbTab)).Concat({""}), lines.Skip(7))
        Assert.EndsWith("9000" & vbTab & "3" & vbTab & "0" & vbTab & "3" & vbTab & "188" & vbTab & "564" & vbTab & "564" & vbTab & "20.9",
                        lines(7 + RowOf(sheet.FirstGrid, "H 200x100x5.5x8", "9000")))

        TestData.Answer(DialogResult.OK)
        ' Checking 作成する shows the registered-users-only message and switches the choice back to
        ' 作成しない.
        sheet.CreateOrderFileRadio.Checked = True            ' 作成する
        Assert.Equal({"登録ﾕｰｻﾞｰのみのﾒﾆｭｰ"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.True(sheet.NoOrderFileRadio.Checked)
        Click(sheet.ResetButton)                        ' 今の手配ﾃﾞｰﾀを記録
        ' Recording wrote no 見本.H* order file to the backup folder.
        Assert.Empty(Directory.GetFiles(AppState.BackupFolder.Replace("\", "/"), "見本.H*"))
    End Sub

    Private Shared Function PdfFiles() As String()
        ' Printed pages are looked for as PDFs in the PDF folder under the user's documents.
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {})
    End Function

    ''' <summary>The text of the PDFs printed since there were <paramref name="before"/>, oldest first.</summary>
    Private Shared Function NewPdfs(before As Integer, count As Integer, Optional options As String = "-raw") As String()
        ' Waits up to 300 x 100 ms for the files to appear, processing window messages meanwhile
        ' so printing can go on.
        For waited As Integer = 1 To 300
            If PdfFiles().Length >= before + count Then Exit For
            Threading.Thread.Sleep(100)
            TestData.Pump()
        Next
        ' The extra half second lets the newest file finish being written before it is read.
        Threading.Thread.Sleep(500)
        ' Sorting by write time and skipping the earlier count relies on the files printed before
        ' being older.
        Dim files = PdfFiles().OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Skip(before).ToArray()
        Assert.Equal(count, files.Length)
        Return files.Select(Function(f)
                                ' "-" sends pdftotext's output to standard output, where it is
                                ' read in full before waiting for exit.
                                Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", options & " """ & f & """ -") With {
                                    .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                                Dim text = p.StandardOutput.ReadToEnd()
                                p.WaitForExit()
                                Return text
                            End Function).ToArray()
    End Function
End Class
