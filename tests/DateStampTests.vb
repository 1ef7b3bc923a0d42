''' <summary>
''' 総合管理 (DateStampForm) over two member files made through the program, and the two text
''' screens of the main window's help menu (ChangeLogForm, HistoryTextForm).
''' </summary>
Public Class DateStampTests

#Region "plumbing"

    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    ''' <summary>
    ''' The member files, made as the user makes them: A01 (shipped, 4 size groups) opened and its
    ''' first two groups planned with 材料計画 / 次の部材, which keeps A01.J01 and A01.J02; then saved as
    ''' A02 (and A03) with placeholder names (no plans). A01 is dated 2020-01-01 and A02 2021-01-01,
    ''' so the files sort apart. The program is then started again (nothing loaded) and 総合 pressed.
    ''' </summary>
    Private Shared Function OpenWithFiles(Optional third As Boolean = False) As DateStampForm
        Dim main = TestData.StartProgram()
        Answer(FileName(main.OpenFileDialog1, Path.Combine(AppState.ReportFolder, "A01.MEI")))
        main.ToolStripButton2.PerformClick()                 ' 開く
        main.ToolbarButtonThree.PerformClick()               ' 材料
        TestData.Pump()
        Dim plan = Forms.CuttingPlanForm
        plan.PrintButton.PerformClick()                      ' mﾋﾟｯﾁ candidates
        plan.ScanButton.PerformClick()                       ' 材料計画: group 1
        plan.ImportButton.PerformClick()                     ' 次の部材: group 2
        plan.RefreshButton.PerformClick()                    ' 終了: the plans kept beside A01
        TestData.Pump()
        Answer(FileName(main.SaveFileDialog1, Path.Combine(AppState.ReportFolder, "A02.MEI")), Box(DialogResult.No), Box(DialogResult.OK))
        main.ToolStripButton3.PerformClick()                 ' 保存 as A02, placeholder names
        If third Then
            Answer(FileName(main.SaveFileDialog1, Path.Combine(AppState.ReportFolder, "A03.MEI")), Box(DialogResult.No), Box(DialogResult.OK))
            main.ToolStripButton3.PerformClick()
        End If
        File.SetLastWriteTime(Path.Combine(AppState.ReportFolder, "A01.MEI"), New Date(2020, 1, 1))
        File.SetLastWriteTime(Path.Combine(AppState.ReportFolder, "A02.MEI"), New Date(2021, 1, 1))

        ' A new run of the program in the same data folder.
        Dim folder = Directory.GetCurrentDirectory()
        TestData.CloseAllForms()
        AppState.PageCount = 0 : AppState.CopyCount = 0 : AppState.ChangeCount = 0 : AppState.RefreshCount = 0
        AppState.SaveNotRequired = "保存は不必要"
        CuttingData.DetailRows = Nothing
        Directory.SetCurrentDirectory(folder)
        TestData.Messages.Clear()
        main = Forms.MainForm
        main.Show()
        TestData.Pump()
        main.ToolStripButton9.PerformClick()                 ' 総合
        TestData.Pump()
        Return Forms.DateStampForm
    End Function

    ''' <summary>Grid rows picked as with the mouse (0-based), then the mouse released.</summary>
    Private Shared Sub Pick(grid As DataGridView, ParamArray rows() As Integer)
        grid.ClearSelection()
        grid.CurrentCell = grid(1, rows(0))
        For Each r In rows
            grid(1, r).Selected = True
        Next
        GetType(DataGridView).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    Private Shared Function Rows(grid As DataGridView, columns As Integer) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(
            Function(r) String.Join("|", Enumerable.Range(0, columns).Select(Function(c) Trim(CStr(grid(c, r).Value))))).ToArray()
    End Function

    ''' <summary>Both files moved into the print set (upper list).</summary>
    Private Shared Sub AddBoth(form As DateStampForm)
        Pick(form.SourceGrid, 0, 1)
        form.OkButton.PerformClick()
    End Sub

    Private Shared Function Captions() As String()
        Return TestData.Messages.Select(Function(m) m.Split(":"c)(0)).ToArray()
    End Function

    Private Shared Function PdfFiles() As String()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {})
    End Function

    ''' <summary>The text of the one PDF printed since there were <paramref name="before"/>.</summary>
    Private Shared Function NewPdf(before As Integer) As String
        For waited As Integer = 1 To 300
            If PdfFiles().Length > before Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Threading.Thread.Sleep(500)
        Dim f = PdfFiles().OrderBy(Function(x) File.GetLastWriteTimeUtc(x)).Last()
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-raw """ & f & """ -") With {
                                          .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

#End Region

    ''' <summary>
    ''' The lower list shows every member file with its date, the names from its .IND and how many
    ''' files of that name there are; picked rows go to the upper list (the print set), where picked
    ''' rows are removed again; 新しい→古い turns both lists round.
    ''' </summary>
    <Fact>
    Public Sub FilesAreListedPickedIntoThePrintSetRemovedAndSorted()
        Dim form = OpenWithFiles(third:=True)
        Assert.True(form.Visible)
        Assert.False(Forms.MainForm.Visible)
        Dim d1 = New Date(2020, 1, 1).ToShortDateString(), d2 = New Date(2021, 1, 1).ToShortDateString()
        Dim d3 = Date.Today.ToShortDateString()
        Assert.Equal({"1|A01.MEI|" & d1 & "|試験物件|1階|8",
                      "2|A02.MEI|" & d2 & "|新規物件（適当に記入）|新規区分（適当に記入）|2",
                      "3|A03.MEI|" & d3 & "|新規物件（適当に記入）|新規区分（適当に記入）|2"}, Rows(form.SourceGrid, 6))
        Assert.Equal("3", form.HeaderTextBox.Text)

        Pick(form.SourceGrid, 0, 2)
        form.OkButton.PerformClick()                         ' add A01 and A03 to the print set
        Assert.Equal({"1|A01.MEI|" & d1 & "|試験物件|1階", "2|A03.MEI|" & d3 & "|新規物件（適当に記入）|新規区分（適当に記入）"},
                     Rows(form.PreviewGrid, 5))
        Assert.Equal("2", form.WidthTextBox.Text)

        form.PortraitRadio.Checked = True                    ' 新しい→古い
        Assert.Equal({"1|A03.MEI", "2|A02.MEI", "3|A01.MEI"}, Rows(form.SourceGrid, 2))
        Assert.Equal({"1|A03.MEI", "2|A01.MEI"}, Rows(form.PreviewGrid, 2))

        Pick(form.PreviewGrid, 0)
        form.CancelButton.PerformClick()                     ' remove the picked row (A03)
        Assert.Equal({"1|A01.MEI"}, Rows(form.PreviewGrid, 2))
        Pick(form.PreviewGrid, 0)
        form.CancelButton.PerformClick()
        Assert.Equal("0", form.WidthTextBox.Text)
        Assert.Empty(TestData.Messages)

        ' With 500 files more in the folder, all 503 are listed at the next opening.
        For n As Integer = 1 To 500
            File.Copy(Path.Combine(AppState.ReportFolder, "A02.MEI"), Path.Combine(AppState.ReportFolder, "B" & n.ToString("000") & ".MEI"))
        Next
        form.ApplyButton.PerformClick()                      ' 終了
        Forms.MainForm.ToolStripButton9.PerformClick()       ' 総合 again
        TestData.Pump()
        Assert.Equal("503", Forms.DateStampForm.HeaderTextBox.Text)
        Assert.Equal(503, Forms.DateStampForm.SourceGrid.RowCount)
        Assert.Empty(TestData.Messages)
    End Sub

    ''' <summary>
    ''' A title is chosen from the list; a new one is added first, a blank or a duplicate is
    ''' refused; the list comes back so after 終了 and a new opening.
    ''' </summary>
    <Fact>
    Public Sub TitlesAreChosenAddedRefusedWhenBlankOrTwiceAndKept()
        Dim form = OpenWithFiles()
        Assert.Equal({"総合管理表"}, form.PaperSizeList.Items.Cast(Of String))
        Assert.Equal("総合管理表", form.CopiesTextBox.Text)

        form.OptionsTabs.SelectedTab = form.ColumnsTab       ' 印刷設定など
        TestData.Answer(DialogResult.OK, DialogResult.OK)
        form.CopiesTextBox.Text = "  "
        form.ClearSelectionButton.PerformClick()             ' ﾀｲﾄﾙの追加
        form.CopiesTextBox.Text = "総合管理表"
        form.ClearSelectionButton.PerformClick()
        Assert.Equal({"4589_ﾀｲﾄﾙ欄が空欄", "7789_ﾀｲﾄﾙ欄が重複"}, Captions())

        form.CopiesTextBox.Text = "月次集計"
        form.ClearSelectionButton.PerformClick()
        Assert.Equal({"月次集計", "総合管理表"}, form.PaperSizeList.Items.Cast(Of String))
        form.PaperSizeList.SelectedIndex = 1
        Assert.Equal("総合管理表", form.CopiesTextBox.Text)

        form.ApplyButton.PerformClick()                      ' 終了
        Assert.True(Forms.MainForm.Visible)
        Forms.MainForm.ToolStripButton9.PerformClick()       ' 総合 again
        TestData.Pump()
        Assert.Equal({"月次集計", "総合管理表"}, Forms.DateStampForm.PaperSizeList.Items.Cast(Of String))
        Assert.Equal("月次集計", Forms.DateStampForm.CopiesTextBox.Text)
    End Sub

    ''' <summary>
    ''' 印刷 sends one landscape table to the printer: per file its size groups (product weight, and
    ''' yield and material weight where a plan is kept), its 小計, then the 合計, watermarked for the
    ''' unregistered user. ﾌﾟﾚﾋﾞｭｰ shows the same pages and comes back here when closed; the copy to
    ''' the clipboard is refused unregistered.
    ''' </summary>
    <Fact>
    Public Sub PrintsATableAFileWithSubtotalsAndTotalPreviewsAndRefusesTheCopy()
        Dim form = OpenWithFiles()
        AddBoth(form)
        Dim before = PdfFiles().Length

        form.AddColumnButton.PerformClick()                  ' 印　刷
        Dim page = NewPdf(before)
        For Each expected In {"総合管理表", "A01", "試験物件", "1階", "A02", "新規物件（適当に記入）", "H 300x150x6.5x9",
                              "H 200x100x5.5x8", "H 150x150x7x10", "SM490A", "H 100x100x6x8", "試用期間中"}
            Assert.Contains(expected, page)
        Next
        Assert.Matches("小\s+計", page)
        Assert.Matches("合\s+計", page)
        ' Rows: A01's four groups and 小計, A02's four and 小計, 合計.
        Assert.Equal(11, CuttingData.PrintRows.Length - 1)
        Dim a01 = CuttingData.PrintRows(1)
        Assert.Equal({"A01", "H 300x150x6.5x9", "SS400"}, {a01.FileName, a01.ItemName, a01.Material})
        Assert.True(a01.Total > a01.Amount AndAlso a01.Rate > 0, "A01's first group has its plan's material weight and yield")
        Assert.Equal(0, CuttingData.PrintRows(6).Total)                           ' A02 has no plan
        Dim total = CuttingData.PrintRows(11)
        Assert.Equal("合　　計", total.ItemName)
        Assert.Equal(CuttingData.PrintRows(5).Amount + CuttingData.PrintRows(10).Amount, total.Amount)
        Assert.Equal("小　　計", CuttingData.PrintRows(5).ItemName)

        form.RemoveColumnButton.PerformClick()               ' ﾌﾟﾚﾋﾞｭｰ
        TestData.Pump()
        Assert.False(form.Visible)
        Assert.True(Forms.PrintPreviewForm.Visible)
        Assert.Same(form.Document, Forms.PrintPreviewForm.PreviewControl.Document)
        Forms.PrintPreviewForm.CloseButton.PerformClick()
        Assert.True(form.Visible)

        TestData.Answer(DialogResult.OK)
        form.ResetButton.PerformClick()                      ' ｸﾘｯﾌﾟﾎﾞｰﾄﾞへ複写
        Assert.Equal({"7453_未登録ﾕｰｻﾞｰは利用不可能"}, Captions())

        ' 100 copies of A01 more in the print set: 102 files of five rows and the 合計 make 511 rows.
        For n As Integer = 1 To 100
            For Each ext In {".MEI", ".IND"}
                File.Copy(Path.Combine(AppState.ReportFolder, "A01" & ext), Path.Combine(AppState.ReportFolder, "C" & n.ToString("000") & ext))
            Next
        Next
        form.ApplyButton.PerformClick()                      ' 終了
        Forms.MainForm.ToolStripButton9.PerformClick()       ' 総合 again
        TestData.Pump()
        form = Forms.DateStampForm
        Pick(form.SourceGrid, Enumerable.Range(0, 102).ToArray())
        form.OkButton.PerformClick()
        form.RemoveColumnButton.PerformClick()               ' ﾌﾟﾚﾋﾞｭｰ builds the rows
        TestData.Pump()
        Assert.Equal(511, CuttingData.PrintRows.Length - 1)
        Assert.Equal("合　　計", CuttingData.PrintRows(511).ItemName)
        Assert.Equal("小　　計", CuttingData.PrintRows(510).ItemName)
        Forms.PrintPreviewForm.CloseButton.PerformClick()
    End Sub

    ''' <summary>
    ''' The 集計対象部材 boxes choose the weight formulas tallied: with 形鋼など cleared, the (Kg/m)
    ''' rows of the files are left out and only the 小計 and 合計 lines stay.
    ''' </summary>
    <Fact>
    Public Sub CategoryBoxesChooseTheFormulasTallied()
        Dim form = OpenWithFiles()
        AddBoth(form)
        form.OptionsTabs.SelectedTab = form.ColumnsTab
        form.ShowGridCheck.Checked = False                   ' 形鋼など
        form.RemoveColumnButton.PerformClick()               ' ﾌﾟﾚﾋﾞｭｰ builds the rows
        TestData.Pump()
        Assert.Equal({"", "", "合　　計"}, CuttingData.PrintRows.Skip(1).Select(Function(r) r.ItemName))
        Forms.PrintPreviewForm.CloseButton.PerformClick()
    End Sub

    ''' <summary>改善内容 and 歴史 show their texts and return to the main window.</summary>
    <Fact>
    Public Sub ChangeLogAndHistoryOpenFromTheirMenusAndReturn()
        Dim main = TestData.StartProgram()

        main.ヘルプToolStripMenuItem.DropDownItems(0).PerformClick()   ' 改善内容
        TestData.Pump()
        Assert.True(Forms.ChangeLogForm.Visible)
        Assert.False(main.Visible)
        Assert.StartsWith("このファイルには、プログラムの改善内容", Forms.ChangeLogForm.ChangeLogText.Text)
        Forms.ChangeLogForm.CloseButton.PerformClick()
        Assert.True(main.Visible)
        Assert.True(Forms.MaterialMasterForm.Visible)

        main.ToolMenuItemTwelve.PerformClick()                          ' 歴史
        TestData.Pump()
        Assert.True(Forms.HistoryTextForm.Visible)
        Assert.False(main.Visible)
        Assert.StartsWith("このファイルには、プログラムの歴史", Forms.HistoryTextForm.HistoryTextBox.Text)
        Forms.HistoryTextForm.CloseButton.PerformClick()
        Assert.True(main.Visible)
        Assert.Empty(TestData.Messages)
    End Sub
End Class
