''' <summary>
''' The order sheet 02 (手配書印刷02, DestinationEditorForm): opened from the main window's menu
''' 手配書02 on a member file whose rows were entered through the main window's entry row, and
''' driven as the user does it, on the shipped F31 files (data/諸設定/F31_*).
''' </summary>
Public Class DestinationTests

#Region "plumbing"

    Private Shared ReadOnly Property Forms As App.Printing.My.MyProject.MyForms
        Get
            Return App.Printing.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program started afresh on a new copy of the data folder.</summary>
    Private Shared Function Start() As MainForm
        For Each f As Form In New Form() {Forms.DestinationEditorForm, Forms.PrintPreviewForm, Forms.PlateEntryForm,
                                          Forms.ItemRegistrationForm, Forms.MaterialMasterForm, Forms.MaterialForm}
            f.Dispose()
        Next
        Dim old As MainForm = Forms.MainForm
        old.GetType().GetField("_closingState", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(old, "終了OK")
        old.Dispose()
        AppState.PageCount = 0 : AppState.CopyCount = 0 : AppState.ChangeCount = 0
        AppState.SaveNotRequired = "保存は不必要"
        CuttingData.DetailRows = Nothing
        Dim main As MainForm = TestData.StartProgram()
        Wait(Function() Forms.MaterialMasterForm.MaterialListBox.Items.Count > 0)
        Return main
    End Function

    Private Shared Sub Click(box As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A new member file (F31.MEI, 見本物件 / 1階) with four rows entered in the main window:
    ''' G1 H 200x100x5.5x8 6000 x2, P1 PL 12x150x683 x4 (a plate, 縦x横x(Kg/㎡)), B1 H 150x150x7x10
    ''' 3000 x3, G2 H 200x100x5.5x8 6000 x1; then the menu 手配書02 opens the order sheet 02.
    ''' </summary>
    Private Shared Function OpenOnMembers() As DestinationEditorForm
        Dim main = Start()
        Dim dialog As FileDialog = main.SaveFileDialog1
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                                   Dim combo = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
                                   If combo Is Nothing OrElse combo.FindForm() Is Nothing OrElse Not combo.FindForm().Visible Then Return
                                   timer.Stop()
                                   combo.Text = Path.Combine(AppState.BackupFolder, "F31.MEI")
                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                               End Sub
        timer.Start()
        main.ToolStripButton1.PerformClick()
        timer.Dispose()
        Forms.ItemRegistrationForm.ItemNameBox.Text = "見本物件"
        Forms.ItemRegistrationForm.CategoryNameBox.Text = "1階"
        Forms.ItemRegistrationForm.ConfirmButton.PerformClick()
        TestData.Pump()
        PickPart("H", 2)
        EnterRow(main, "G1", "6000", "2")
        PickPart("PL", 2)
        Dim plate = Forms.PlateEntryForm
        plate.PlateWidthBox.Text = "150"
        Key(plate.PlateWidthBox, ChrW(13))
        plate.PlateHeightBox.Text = "683"
        Key(plate.PlateHeightBox, ChrW(13))
        plate.ConfirmButton.PerformClick()
        TestData.Pump()
        main.TextBox3.Text = "P1"
        main.TextBox6.Text = "4"
        Key(main.TextBox6, ChrW(13))
        Key(main.TextBox10, "/"c)
        PickPart("H", 1)
        EnterRow(main, "B1", "3000", "3")
        PickPart("H", 2)
        EnterRow(main, "G2", "6000", "1")
        Assert.Equal(4, AppState.PageCount)

        main.ToolMenuItemFourteen.PerformClick()
        TestData.Pump()
        Return Forms.DestinationEditorForm
    End Function

    Private Shared Sub PickPart(group As String, line As Integer)
        Dim lists = Forms.MaterialMasterForm
        For i As Integer = 0 To lists.GroupListBox.Items.Count - 1
            If Trim(CStr(lists.GroupListBox.Items(i))) = group Then lists.GroupListBox.SelectedIndex = i
        Next
        lists.MaterialListBox.SelectedIndex = line
        TestData.Pump()
    End Sub

    Private Shared Sub EnterRow(main As MainForm, mark As String, length As String, count As String)
        main.TextBox3.Text = mark
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.TextBox5, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        main.TextBox5.Text = length
        Key(main.TextBox5, ChrW(13))
        main.TextBox6.Text = count
        Key(main.TextBox6, ChrW(13))
        Key(main.TextBox10, "/"c)
    End Sub

    ''' <summary>Grid rows selected with the mouse (0-based), the selection taken at mouse-up.</summary>
    Private Shared Sub SelectRows(f As DestinationEditorForm, ParamArray rows() As Integer)
        f.MainGrid.ClearSelection()
        For Each r As Integer In rows
            f.MainGrid(1, r).Selected = True
        Next
        GetType(DataGridView).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.MainGrid, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    ''' <summary>A click on a row of a list grid (suppliers or deliveries).</summary>
    Private Shared Sub ClickRow(grid As DataGridView, r As Integer)
        grid.CurrentCell = grid(1, r)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, r)})
    End Sub

    ''' <summary>The member grid as "mark|size|length|count|unit weight|weight|手配" lines.</summary>
    Private Shared Function Members(f As DestinationEditorForm) As String()
        Return Enumerable.Range(0, f.MainGrid.RowCount).Select(
            Function(r) String.Join("|", {1, 2, 3, 4, 5, 6, 9}.Select(Function(c) (CStr(f.MainGrid(c, r).Value) & "").Trim()))).ToArray()
    End Function

    ''' <summary>A list grid (suppliers or deliveries) as "column1|column2|…" lines, without the No column.</summary>
    Private Shared Function Lines(grid As DataGridView) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(
            Function(r) String.Join("|", Enumerable.Range(1, grid.ColumnCount - 1).Select(Function(c) (CStr(grid(c, r).Value) & "").Trim()))).ToArray()
    End Function

    Private Shared Function DataFile(name As String) As String
        Return Path.Combine(AppState.MemoFolder, name)
    End Function

#End Region

    <Fact>
    Public Sub OpensOnTheMembersWhoseFiltersMarksAndDisplayOrderChangeTheList()
        Dim f = OpenOnMembers()
        Assert.True(f.Visible)
        Assert.Equal({"G1|H 200x100x5.5x8|6000|2|128|256|", "P1|PL 12x150x683||4|9.66|39|",
                      "B1|H 150x150x7x10|3000|3|94.5|284|", "G2|H 200x100x5.5x8|6000|1|128|128|"}, Members(f))
        Assert.Equal({"4", "10", "707"}, {f.CustomScaleBox.Text, f.SearchTextBox.Text, f.NameTextBox.Text})

        ' 形鋼 off hides the H rows; with プレート off too nothing would be left: refused, the boxes
        ' checked again; 全てのﾃﾞｰﾀを表示 lists all.
        f.FilterCheckBox.Checked = False
        Assert.Equal({"P1|PL 12x150x683||4|9.66|39|"}, Members(f))
        TestData.Answer(DialogResult.OK)
        f.FilterCheckBoxTwo.Checked = False
        Assert.Contains("5689_表示対象が無い", TestData.Messages.Last())
        Assert.True(f.FilterCheckBox.Checked AndAlso f.FilterCheckBoxTwo.Checked)
        f.DeleteButton.PerformClick()
        Assert.Equal(4, f.MainGrid.RowCount)

        ' Marking needs a selection; then the selected rows become 手配 or not, and all visible
        ' rows (the plate only, 形鋼 off) at once.
        TestData.Answer(DialogResult.OK)
        f.ExportButton.PerformClick()
        Assert.Contains("5741_表示対象が無い", TestData.Messages.Last())
        SelectRows(f, 0, 2)
        f.ExportButton.PerformClick()
        SelectRows(f, 0)
        f.PrintButton.PerformClick()
        f.FilterCheckBox.Checked = False
        f.AddButton.PerformClick()
        Assert.Equal({"P1|PL 12x150x683||4|9.66|39|✔"}, Members(f))
        f.DeleteButton.PerformClick()
        Assert.Equal({"", "✔", "✔", ""}, Members(f).Select(Function(m) m.Split("|"c)(6)))

        ' 部材順: by part and size, largest first; 部材順集計: equal rows summed, marks left out; 入力順 again.
        f.DuplexLongEdgeRadio.Checked = True
        Assert.Equal({"G1", "G2", "B1", "P1"}, Members(f).Select(Function(m) m.Split("|"c)(0)))
        f.DuplexNoneRadio.Checked = True
        Assert.Equal({"|H 200x100x5.5x8|6000|3|128|384|", "|H 150x150x7x10|3000|3|94.5|284|", "|PL 12x150x683||4|9.66|39|"}, Members(f))
        f.DuplexShortEdgeRadio.Checked = True
        Assert.Equal({"G1", "P1", "B1", "G2"}, Members(f).Select(Function(m) m.Split("|"c)(0)))
    End Sub

    <Fact>
    Public Sub SuppliersDeliveriesAndCompanyLinesAreEditedCheckedAndKeptAfterExit()
        Dim f = OpenOnMembers()
        f.MainTabs.SelectedTab = f.DetailsTab
        f.DetailTabs.SelectedIndex = 0
        TestData.Pump()

        ' 手配先: two added (a 44-byte name refused), one edited (refused with no row picked), moved up, made the standard, one deleted.
        f.CodeTextBox.Text = "見本商事株式会社" : f.OwnerTextBox.Text = "資材課"
        f.RestoreButton.PerformClick()
        f.CodeTextBox.Text = New String("長"c, 22)
        TestData.Answer(DialogResult.OK)
        f.RestoreButton.PerformClick()
        Assert.Contains("会社住所が長すぎる", TestData.Messages.Last())
        f.CodeTextBox.Text = "北見本製作所" : f.OwnerTextBox.Text = "購買"
        f.RestoreButton.PerformClick()
        f.CodeTextBox.Text = "北見本製作所" : f.OwnerTextBox.Text = "資材課"
        TestData.Answer(DialogResult.OK)
        f.CopyButton.PerformClick()
        Assert.Contains("修正行不明", TestData.Messages.Last())
        ClickRow(f.HistoryGrid, 1)
        f.OwnerTextBox.Text = "資材課 田中"
        f.CopyButton.PerformClick()
        ClickRow(f.HistoryGrid, 1)
        f.ImportButton.PerformClick()
        f.RejectButton.PerformClick()
        ClickRow(f.HistoryGrid, 2)
        f.ArchiveButton.PerformClick()
        Assert.Equal({"見本商事株式会社|資材課 田中|○", "見本鋼材株式会社|営業部|"}, Lines(f.HistoryGrid))

        ' 納入先: one added (a 15-byte phone refused), an edit with no row picked refused, moved up, made the standard, the other deleted.
        f.DetailTabs.SelectedIndex = 1
        TestData.Pump()
        f.StatusTextBox.Text = "見本倉庫" : f.TotalTextBox.Text = "倉庫係" : f.PriceTextBox.Text = "見本市北区"
        f.QuantityTextBox.Text = "000-0000-0000-0"
        TestData.Answer(DialogResult.OK)
        f.PrintLogButton.PerformClick()
        Assert.Contains("電話番号が長すぎる", TestData.Messages.Last())
        f.QuantityTextBox.Text = "000-000-0003"
        f.PrintLogButton.PerformClick()
        f.StatusTextBox.Text = "見本倉庫" : f.TotalTextBox.Text = "出荷係"
        TestData.Answer(DialogResult.OK)
        f.FilterLogButton.PerformClick()
        Assert.Contains("修正行不明", TestData.Messages.Last())
        ClickRow(f.LogGrid, 1)
        f.MailLogButton.PerformClick()
        f.SaveLogButton.PerformClick()
        ClickRow(f.LogGrid, 1)
        f.SortLogButton.PerformClick()
        Assert.Equal({"見本倉庫|倉庫係|見本市北区|000-000-0003|○"}, Lines(f.LogGrid))

        ' Company lines: a 62-byte address is refused, the others are taken.
        f.DetailTabs.SelectedIndex = 2
        TestData.Pump()
        f.CopiesBox.Text = New String("住"c, 31)
        TestData.Answer(DialogResult.OK)
        f.BrowseButton.PerformClick()
        Assert.Contains("会社住所が長すぎる", TestData.Messages.Last())
        f.CopiesBox.Text = "〒000-0000 見本県見本市北区2-2"
        f.BrowseButton.PerformClick()
        f.ToPageBox.Text = "見本工業株式会社 本社"
        f.CancelButton.PerformClick()

        ' 終了 writes the lists and the company lines; the next opening shows them.
        f.SearchButton.PerformClick()
        Assert.True(Forms.MainForm.Visible)
        Assert.Equal("""会社名=見本工業株式会社 本社""", File.ReadAllLines(DataFile("F31_手配書の基本条件.DAT"))(2))
        Forms.MainForm.ToolMenuItemFourteen.PerformClick()
        f = Forms.DestinationEditorForm
        Assert.Equal({"見本商事株式会社|資材課 田中|○", "見本鋼材株式会社|営業部|"}, Lines(f.HistoryGrid))
        Assert.Equal({"見本倉庫|倉庫係|見本市北区|000-000-0003|○"}, Lines(f.LogGrid))
        Assert.Equal("〒000-0000 見本県見本市北区2-2", f.CopiesBox.Text)
    End Sub

    <Fact>
    Public Sub MemoPositionFontAndFrameAreRangeCheckedAndSaved()
        Dim f = OpenOnMembers()
        f.MainTabs.SelectedTab = f.DetailsTab
        f.DetailTabs.SelectedIndex = 2
        TestData.Pump()

        ' x 21-50, y 35-50, pitch 0.2-3.5: out of range refused (the box gets the last value back), the bounds taken.
        Click(f.FileNameBox)
        Assert.Equal(Drawing.Color.Yellow, f.FileNameBox.BackColor)
        For Each entry In {New With {.Box = f.FileNameBox, .Bad = "20.9", .Good = "50"},
                           New With {.Box = f.PageRangeBox, .Bad = "34", .Good = "35"},
                           New With {.Box = f.OutputPathBox, .Bad = "3.6", .Good = "3.5"}}
            Dim before As String = entry.Box.Text
            entry.Box.Text = entry.Bad
            TestData.Answer(DialogResult.OK)
            Key(entry.Box, ChrW(13))
            Assert.Contains("5896_許容範囲外", TestData.Messages.Last())
            Assert.Equal(before, entry.Box.Text)
            entry.Box.Text = entry.Good
            Key(entry.Box, ChrW(13))
        Next
        f.OutputPathBox.Text = "x"
        Key(f.OutputPathBox, ChrW(13))
        Assert.Equal("3.5", f.OutputPathBox.Text)
        f.PrinterComboBox.SelectedItem = "12"
        f.MediaComboBox.SelectedItem = "0.5"
        f.CollateOnRadio.Checked = True
        f.FitToPageRadio.Checked = True

        ' メモの保存 writes the memo; 終了 writes its position, font and frame.
        f.SearchBox.Text = "(1).試験用のﾒﾓ" & vbCrLf & "(2).二行目"
        f.CloseButton2.PerformClick()
        Assert.Equal("(1).試験用のﾒﾓ" & vbCrLf & "(2).二行目", File.ReadAllText(DataFile("F31_手配書のﾒﾓ.DAT")))
        f.SearchButton.PerformClick()
        Assert.Equal({"50", "35", "3.5", "12", "作図なし", "0.5", "使用する"},
                     File.ReadAllLines(DataFile("F31_手配書の基本条件.DAT")).Skip(13).Select(Function(l) l.Trim(""""c).Split("="c)(1)))
    End Sub

    <Fact>
    Public Sub PrintsTheMarkedMembersToThePrinterAndPreviewsThenGoesBack()
        Dim f = OpenOnMembers()
        Dim pdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim count = Function() If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder, "*.pdf").Length, 0)

        ' Nothing marked 手配: refused, back on the member tab.
        f.MainTabs.SelectedTab = f.DetailsTab
        TestData.Answer(DialogResult.OK)
        f.PreviewButton.PerformClick()
        Assert.Contains("7432_手配書対象品が無い", TestData.Messages.Last())
        Assert.Same(f.GeneralTab, f.MainTabs.SelectedTab)

        ' G1 and P1 marked, the memo printed: one A4 page to the PDF printer.
        SelectRows(f, 0, 1)
        f.ExportButton.PerformClick()
        f.FitToPageRadio.Checked = True
        Dim before As Integer = count()
        f.PreviewButton.PerformClick()
        Dim printed = CType(GetType(DestinationEditorForm).GetField("_otherItems", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), CuttingData.DetailRow())
        Assert.Equal({"G1", "P1"}, printed.Skip(1).Select(Function(r) Trim(r.Mark)))
        Assert.Equal("PDF", f.Document.PrinterSettings.PrinterName)
        Assert.False(f.Document.DefaultPageSettings.Landscape)
        Wait(Function() count() > before, 30)
        Assert.True(count() > before)

        ' プレビュー hides the form; closing the preview shows it again; 終了 goes back to the main window.
        f.PrintButton2.PerformClick()
        Assert.True(Forms.PrintPreviewForm.Visible)
        Assert.False(f.Visible)
        Forms.PrintPreviewForm.CloseButton.PerformClick()
        TestData.Pump()
        Assert.True(f.Visible)
        f.SearchButton.PerformClick()
        Assert.True(Forms.MainForm.Visible)
    End Sub

End Class
