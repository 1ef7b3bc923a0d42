''' <summary>
''' The composite (manual) cutting screen (複合取合), opened from the plan screen's 複合取合 button on
''' one group of member rows: H 200x100 SS400 at 10 kg/m, pieces 2000 x 3 and 1500 x 2 (90 kg),
''' stock 6000, cut 5 mm (the notes' worked example).
''' </summary>
Public Class CuttingTests
    Implements IDisposable

#Region "plumbing"

    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>The member list as the main window's row entry stores it (MainForm.RowEntry).</summary>
    Private Shared Sub LoadMembers()
        Dim rows(,) As Object = {{"G1-1", 2000, 3, 60}, {"G1-2", 1500, 2, 30}}
        ReDim CuttingData.DetailRows(2)
        For i As Integer = 1 To 2
            Dim r As New CuttingData.DetailRow
            r.fjv = CStr(rows(i - 1, 0)) : r.fjw = "H 200x100x5.5x8" : r.fjx = CSng(rows(i - 1, 1)) : r.fjy = CInt(rows(i - 1, 2))
            r.fka = CSng(rows(i - 1, 3)) : r.fjz = r.fka / r.fjy : r.fkb = "SS400" : r.fkc = CShort(i)
            r.fkd = 10 : r.fke = "No" : r.fkf = "(Kg/m)x長さ" : r.fki = "M" : r.fkj = "Mitei"
            CuttingData.DetailRows(i) = r
        Next
        AppState.PageCount = 2
        AppState.ReportFolder = AppState.BackupFolder
        AppState.Option07 = "複合テスト"
        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"
    End Sub

    ''' <summary>
    ''' From the main window: 材料, cut 5, candidates 呼出し 1 (6000 x 9999), 材料計画 (plan 0001 of the
    ''' group), then 複合取合.
    ''' </summary>
    Private Shared Function OpenCutting() As CuttingForm
        Dim main = TestData.StartProgram()
        LoadMembers()
        main.ToolbarButtonThree.PerformClick()
        TestData.Pump()
        Dim plan = Forms.CuttingPlanForm
        Type(plan.NameTextBox, "5")
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        plan.ButtonCancel.PerformClick()
        TestData.Pump()
        Return Forms.CuttingForm
    End Function

    ''' <summary>A value typed into a box and Enter pressed.</summary>
    Private Shared Sub Type(box As TextBox, text As String)
        box.Text = text
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
        TestData.Pump()
    End Sub

    ''' <summary>A click on a grid row, as the mouse gives it (current cell, then CellClick).</summary>
    Private Shared Sub Click(grid As DataGridView, row As Integer)
        grid.CurrentCell = grid(1, row)
        GetType(DataGridView).GetMethod("OnCellClick", Flags).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
        TestData.Pump()
    End Sub

    ''' <summary>A click on a line of the plan (取合明細): CellClick, then the MouseUp that reads the selection.</summary>
    Private Shared Sub ClickLine(f As CuttingForm, row As Integer)
        Click(f.ItemsGrid, row)
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(f.ItemsGrid, {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
        TestData.Pump()
    End Sub

    Private Shared Function Cells(grid As DataGridView, row As Integer) As String
        Dim parts As New List(Of String)
        For c As Integer = 0 To grid.ColumnCount - 1
            parts.Add(Trim(CStr(grid(c, row).Value)))
        Next
        Return String.Join("|", parts)
    End Function

    Private Shared Function Rows(grid As DataGridView) As String()
        Return Enumerable.Range(0, grid.RowCount).Select(Function(r) Cells(grid, r)).ToArray()
    End Function

    ''' <summary>working length | yield of the held pieces | candidate 1, 2, 3 with their yields | 取合本数 | 候補ｲﾝ count.</summary>
    Private Shared Function Labels(f As CuttingForm) As String
        Return String.Join("|", {f.ModeNoteLabel.Text, f.SyncLabel.Text, f.ApplyLabel.Text, f.PrintLabel.Text, f.ApplyNoteLabel.Text,
                                 f.ExportLabel.Text, f.ResetLabel.Text, f.ImportLabel.Text, f.CodeBox.Text, f.PortBox.Text})
    End Function

    Private Shared Function Remaining() As Integer()
        Return {CuttingData.Products(1).Remaining, CuttingData.Products(2).Remaining}
    End Function

    ''' <summary>新規取合 and the 6000 bar chosen.</summary>
    Private Shared Sub NewPattern(f As CuttingForm)
        f.PrintButton.PerformClick()
        Click(f.SecondaryGrid, 0)
    End Sub

    ''' <summary>The notes' manual plan: 2000 + (２分) 1500 on two bars, then 2000 on one; 完了 answered Yes.</summary>
    Private Shared Sub ManualPlan(f As CuttingForm)
        NewPattern(f)
        Click(f.PrimaryGrid, 0)
        f.ResetButton.PerformClick()
        f.SyncButton.PerformClick()
        Click(f.PrimaryGrid, 0)
        TestData.Answer(DialogResult.Yes)
        f.SyncButton.PerformClick()
        TestData.Pump()
    End Sub

    Private Shared Function PlanFiles() As String()
        Return Directory.GetFiles(AppState.ExportFolder & "\01").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        FileSystem.FileClose()
        TestData.CloseAllForms()
    End Sub

#End Region

    ''' <summary>
    ''' The notes' example by hand: bar 6000, working length 6000. 2000 taken: 3995 left, 33.3 %;
    ''' candidates 2000 (66.7 %), 1500 twice (83.3 %), none three times; 2 more passes of 2000 in
    ''' stock → 取合本数 3; one more 2000 fits. ２分 takes 1500 with its cut: 2490, 58.3 %, 取合本数 2.
    ''' Confirmed x 2: {2000+1500}x2, remaining 2000 x 1; after the confirm the yields count the
    ''' products used (70 kg) against the bars (2 x 60 kg): 総合 58.3 %, 換算 70 / (120 − 25) = 73.7 %
    ''' (the last bar's 2500 remnant weighs 25 kg). Then 2000 x 1 and 完了: lines sorted by their
    ''' label, 総合 90 / 180 = 50.0 %, 換算 90 / (180 − 25) = 58.1 %, saved as plan 0002 with the star.
    ''' </summary>
    <Fact>
    Public Sub ManualPatternFollowsTheNotesExample()
        Dim f = OpenCutting()
        Assert.True(f.Visible)
        Assert.False(Forms.CuttingPlanForm.Visible)
        Assert.Equal({"2,000.0", "1,500.0"}, {f.PrimaryGrid(1, 0).Value, f.PrimaryGrid(1, 1).Value})

        NewPattern(f)
        Click(f.PrimaryGrid, 0)
        Assert.Equal("3995.0|33.3%|2000.0|66.7%|1500.0|83.3%|0.0|---|3|1", Labels(f))
        f.ResetButton.PerformClick()
        Assert.Equal("2490.0|58.3%|2000.0|91.7%|0.0|---|0.0|---|2|0", Labels(f))
        f.SyncButton.PerformClick()
        Assert.Equal({"1|2,000.0|6,000.0|2|58.3%|2,500.0|2||手動|{2000+1500}x2||"}, Rows(f.ItemsGrid))
        Assert.Equal({1, 0}, Remaining())
        Assert.Equal({"総合 58.3 %", "換算 73.7 %"}, {f.GridFooterLabel.Text, f.GridNoteLabel.Text})

        Click(f.PrimaryGrid, 0)
        Assert.Equal("1", f.CodeBox.Text)
        TestData.Answer(DialogResult.Yes)
        f.SyncButton.PerformClick()
        TestData.Pump()

        Assert.Equal({"取合完了確認"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.Equal({"1|2,000.0|6,000.0|1|33.3%|4,000.0|1||手動|{2000}x1||",
                      "2|2,000.0|6,000.0|2|58.3%|2,500.0|2||手動|{2000+1500}x2||"}, Rows(f.ItemsGrid))
        Assert.Equal({"総合 50.0 %", "換算 58.1 %"}, {f.GridFooterLabel.Text, f.GridNoteLabel.Text})
        Assert.Equal(2, f.HistoryGrid.RowCount)
        Assert.Equal("2|○|0002.J01|50.0|58.1", String.Join("|", Cells(f.HistoryGrid, 1).Split("|"c).Take(5)))
        Assert.Equal("☆", Cells(f.HistoryGrid, 1).Split("|"c)(6))
        Assert.Equal("◎", f.NoteTextBox.Text)
        Assert.Contains("0002.I01", PlanFiles())
        Assert.Contains("0002.M01", PlanFiles())
        Assert.Contains("0002.J01", PlanFiles())
    End Sub

    ''' <summary>
    ''' The taking rules: 候補ｲﾝ takes the count in its box with the cut (3995 → 1990), 最長 the first
    ''' product that still fits with its cut (1500: 485 left); a 1500 clicked then is refused (1505 >
    ''' 485); a held piece put back returns its length and cut (485 + 2005 = 2490) and its count.
    ''' </summary>
    <Fact>
    Public Sub PiecesAreTakenAndPutBackByTheirRules()
        Dim f = OpenCutting()
        NewPattern(f)
        Click(f.PrimaryGrid, 0)
        f.TestButton.PerformClick()
        Assert.Equal("1990.0", f.ModeNoteLabel.Text)
        f.ApplyButton.PerformClick()
        Assert.Equal("485.0", f.ModeNoteLabel.Text)
        Assert.Equal({1, 1}, Remaining())

        TestData.Answer(DialogResult.OK)
        Click(f.PrimaryGrid, 1)
        Assert.Equal({"8576_製品の残本数が無い"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.Equal(3, f.ChoicesList.Items.Count)

        f.ChoicesList.SelectedIndex = 0
        Assert.Equal("2490.0", f.ModeNoteLabel.Text)
        Assert.Equal({"2,000.0", "1,500.0"}, f.ChoicesList.Items.Cast(Of Object).Select(Function(o) Trim(CStr(o))))
        Assert.Equal({2, 1}, Remaining())
    End Sub

    ''' <summary>A typed bar length is taken from 99 to 30000 mm after rounding to 0.1; outside, it is refused.</summary>
    <Fact>
    Public Sub TypedBarLengthIsTakenOnlyFrom99To30000()
        Dim f = OpenCutting()
        f.PrintButton.PerformClick()
        TestData.Answer(DialogResult.OK, DialogResult.OK)
        Type(f.InputTextBox, "98.94")
        Type(f.InputTextBox, "30000.06")
        Assert.Equal({"素材長が範囲外", "素材長が範囲外"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.Equal("", f.PathBox.Text)

        Type(f.InputTextBox, "98.96")
        Assert.Equal("99", f.PathBox.Text)
        f.InputTextBox.Text = "30000.04"
        f.ConfirmButton2.PerformClick()
        Assert.Equal({"30000", "30000"}, {f.PathBox.Text, f.ModeNoteLabel.Text})
    End Sub

    ''' <summary>
    ''' 取合の編集 on plan 0002 copies it to 0003 (marked X, starred) with every product at 0; the
    ''' {2000+1500}x2 line returned gives 2 of each back; leaving (終了 or the close box) is refused
    ''' while the copy is edited unless confirmed; 現在の編集の中止 deletes the copy and stars plan 0002
    ''' again.
    ''' </summary>
    <Fact>
    Public Sub SavedPlanIsReEditedAPatternReturnedAndTheEditAborted()
        Dim f = OpenCutting()
        ManualPlan(f)
        Click(f.HistoryGrid, 1)
        TestData.Answer(DialogResult.OK)
        f.RemoveButton.PerformClick()
        Assert.Equal("3|X|0003.J01|50.0|58.1", String.Join("|", Cells(f.HistoryGrid, 2).Split("|"c).Take(5)))
        Assert.Equal("0003.J01 編集中", f.NoteBox.Text)
        Assert.Contains("0003.I01", PlanFiles())
        Assert.Equal({0, 0}, Remaining())

        ClickLine(f, 1)
        f.ConfirmButton.PerformClick()
        Assert.Equal({"1|2,000.0|6,000.0|1|33.3%|4,000.0|1||手動|{2000}x1||"}, Rows(f.ItemsGrid))
        Assert.Equal({2, 2}, Remaining())

        TestData.Answer(DialogResult.No)
        f.AddButton.PerformClick()
        Assert.True(f.Visible)
        TestData.Answer(DialogResult.No)
        f.Close()
        TestData.Pump()
        Assert.True(f.Visible)
        Assert.Equal({"取合の編集中止？", "取合の編集中止？"}, TestData.Messages.Skip(2).Select(Function(m) m.Split(":"c)(0)))
        f.BrowseButton.PerformClick()
        Assert.Equal(2, f.HistoryGrid.RowCount)
        Assert.Equal("☆", Cells(f.HistoryGrid, 1).Split("|"c)(6))
        Assert.DoesNotContain("0003.I01", PlanFiles())
        Assert.DoesNotContain("0003.J01", PlanFiles())
        Assert.Equal({"0001.J01,○,No", "0002.J01,○,☆"}, File.ReadAllLines(AppState.ExportFolder & "\01\取合い概要ﾌｧｲﾙ.txt").Select(Function(l) String.Join(",", l.Split(","c).Take(3))))
    End Sub
    ''' <summary>
    ''' 2000 x 3 by hand, then １回: the plan screen nests the remaining 1500 x 2 on one bar and the
    ''' plan keeps both ({2000}x3 by hand, {(1500x2)}x1 automatic, sorted by label): 4 bars = 240 kg,
    ''' 総合 90 / 240 = 37.5 %, 換算 90 / (240 − 30) = 42.9 %, saved as 0002 (the plan screen's own remainder plan is not kept). 材料計画 re-plans the whole
    ''' group: 2000+2000+1500 (5500, 91.7 %) and 2000+1500 (3500): 総合 90 / 120 = 75.0 %, 換算 90 / 95
    ''' = 94.7 % (0003); おまかせ gives the same as 0004, starred.
    ''' </summary>
    <Fact>
    Public Sub RemainderIsNestedAutomaticallyAndTheGroupRePlanned()
        Dim f = OpenCutting()
        NewPattern(f)
        Click(f.PrimaryGrid, 0)
        f.SyncButton.PerformClick()
        Assert.Equal({0, 2}, Remaining())
        f.HelpButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"1|2,000.0|6,000.0|3|33.3%|4,000.0|1||手動|{2000}x3||",
                      "2|1,500.0|6,000.0|1|50.0%|3,000.0|2|||{(1500x2)}x1||"}, Rows(f.ItemsGrid))
        Assert.Equal("2|○|0002.J01|37.5|42.9", String.Join("|", Cells(f.HistoryGrid, 1).Split("|"c).Take(5)))
        Assert.Equal({"0001.I01", "0001.J01", "0001.M01", "0002.I01", "0002.J01", "0002.M01", "取合い概要ﾌｧｲﾙ.txt"}, PlanFiles())

        f.CancelButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"1|2,000.0|6,000.0|1|91.7%|500.0|3|||{(2000x2)+1500}x1||",
                      "2|2,000.0|6,000.0|1|58.3%|2,500.0|2|||{2000+1500}x1||"}, Rows(f.ItemsGrid))
        Assert.Equal("3|○|0003.J01|75.0|94.7", String.Join("|", Cells(f.HistoryGrid, 2).Split("|"c).Take(5)))
        f.SaveButton.PerformClick()
        TestData.Pump()
        Assert.Equal("4|○|0004.J01|75.0|94.7", String.Join("|", Cells(f.HistoryGrid, 3).Split("|"c).Take(5)))
        Assert.Equal("☆", Cells(f.HistoryGrid, 3).Split("|"c)(6))
        Assert.Equal("", String.Join(";", TestData.Messages))
    End Sub

    ''' <summary>
    ''' ☆ moved to plan 1 (最適取合 1): the summary file and the plan screen's 最適 column follow; that
    ''' plan printed through the plan printout (a PDF from the default printer) and back; 複合取合終了
    ''' returns to the plan screen with both plans' files and the screen settings written.
    ''' </summary>
    <Fact>
    Public Sub BestPlanIsChosenPrintedAndLeftWithItsFiles()
        Dim f = OpenCutting()
        ManualPlan(f)
        f.CategoryCombo.SelectedIndex = 0
        Assert.Equal({"0001.J01,○,☆", "0002.J01,○,No"}, File.ReadAllLines(AppState.ExportFolder & "\01\取合い概要ﾌｧｲﾙ.txt").Select(Function(l) String.Join(",", l.Split(","c).Take(3))))
        Assert.Equal("1|H 200x100x5.5x8|SS400|2|1|○|", Cells(Forms.CuttingPlanForm.MainGrid, 0))

        Click(f.HistoryGrid, 0)
        Dim pdfFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Dim before = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Length, 0)
        f.ApplyButton2.PerformClick()
        TestData.Pump()
        Assert.True(Forms.ReportForm.Visible)
        Assert.False(f.Visible)
        Assert.EndsWith("0001.J01", AppState.Text14)
        Forms.ReportForm.ClearButton.PerformClick()
        Dim waited = 0
        Do While waited < 300 AndAlso (Not Directory.Exists(pdfFolder) OrElse Directory.GetFiles(pdfFolder).Length = before)
            Threading.Thread.Sleep(100) : TestData.Pump() : waited += 1
        Loop
        Assert.Equal(before + 1, Directory.GetFiles(pdfFolder).Length)
        Forms.ReportForm.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.True(f.Visible)

        f.SecondGroupTopRadio.Checked = True
        f.AddButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.CuttingPlanForm.Visible And Forms.MaterialPlanForm.Visible)
        Assert.False(Forms.CuttingForm.Visible)
        Assert.Equal(7, PlanFiles().Length)
        Assert.Equal("""取合欄表示位置=最上段を表示""", File.ReadAllLines(AppState.MemoFolder & "\F12_ﾌｫｰﾑ_複合取合.DAT")(7))
        Assert.Equal({"取合完了確認"}, TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
    End Sub
End Class
