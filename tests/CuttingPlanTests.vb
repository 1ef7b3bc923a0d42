''' <summary>
''' The material-plan screen (材料計画) and its two companions, driven from the main window's 材料
''' button on member rows of several sizes and materials.
''' </summary>
Public Class CuttingPlanTests

#Region "plumbing"

    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    ''' <summary>
    ''' One member row, stored as the main window's row entry stores it (MainForm.RowEntry: mark, size,
    ''' length, count, piece weight, row weight, material, serial, kg/m, TN/KM/No, formula).
    ''' </summary>
    Private Shared Function Row(mark As String, size As String, length As Single, count As Integer,
                                kgPerM As Single, weight As Single, material As String,
                                Optional formula As String = "(Kg/m)x長さ") As CuttingData.DetailRow
        Dim r As New CuttingData.DetailRow
        r.fjv = mark : r.fjw = size : r.fjx = length : r.fjy = count
        r.fjz = weight / count : r.fka = weight : r.fkb = material
        r.fkd = kgPerM : r.fke = "No" : r.fkf = formula
        r.fkg = 0 : r.fkh = 0 : r.fki = "M" : r.fkj = "Mitei"
        Return r
    End Function

    ''' <summary>
    ''' The members of the worked examples: three groups priced by length (two of the same size,
    ''' other materials) and a plate priced by area, which the plan leaves out.
    ''' </summary>
    Private Shared Sub LoadMembers()
        Dim rows() As CuttingData.DetailRow = {
            Row("A1-1", "H 200x100x5.5x8", 3000, 2, 16.9, 101, "SS400"),
            Row("A1-2", "H 200x100x5.5x8", 2000, 1, 16.9, 34, "SS400"),
            Row("B1-1", "H 200x100x5.5x8", 4000, 2, 16.9, 135, "SN490B"),
            Row("C1-1", "L 65x65x6", 1500, 4, 5.9, 35, "SS400"),
            Row("P1-1", "PL 9x300x400", 0, 2, 70.7, 17, "SS400", "縦x横x(Kg/㎡)")}
        ReDim CuttingData.DetailRows(rows.Length)
        For i As Integer = 1 To rows.Length
            rows(i - 1).fkc = CShort(i)
            CuttingData.DetailRows(i) = rows(i - 1)
        Next
        AppState.PageCount = rows.Length
        ' as opening 計画テスト.MEI from the data folder sets them
        AppState.ReportFolder = AppState.BackupFolder
        AppState.Option07 = "計画テスト"
        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"
    End Sub

    ''' <summary>
    ''' The program started, the members loaded (the worked examples' rows, or a member file opened
    ''' with 開く), and 材料 pressed.
    ''' </summary>
    Private Shared Function OpenPlan(Optional memberFile As String = Nothing) As CuttingPlanForm
        FileSystem.FileClose()   ' a failed test may have left a plan file open
        Dim main = TestData.StartProgram()
        If memberFile Is Nothing Then
            LoadMembers()
        Else
            _fileToOpen = Path.Combine(AppState.BackupFolder, memberFile)
            If _dialogTimer Is Nothing Then _dialogTimer = New Timer With {.Interval = 50, .Enabled = True}
            main.ToolStripButton2.PerformClick()
        End If
        main.ToolbarButtonThree.PerformClick()
        TestData.Pump()
        Return Forms.CuttingPlanForm
    End Function

    ''' <summary>The main window's open-file dialog answered with _fileToOpen (mono's FileDialog).</summary>
    Private Shared _fileToOpen As String
    Private Shared WithEvents _dialogTimer As Timer

    Private Shared Sub OnDialogTick(sender As Object, e As EventArgs) Handles _dialogTimer.Tick
        If _fileToOpen Is Nothing Then Return
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim dialog As FileDialog = Forms.MainForm.OpenFileDialog1
        Dim combo = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
        Dim f = combo.FindForm()
        If f Is Nothing OrElse Not f.Visible Then Return
        combo.Text = _fileToOpen
        _fileToOpen = Nothing
        CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
    End Sub

    ''' <summary>A value typed into a box and Enter pressed: its KeyPress handlers run as for the real key.</summary>
    Private Shared Sub Type(box As TextBox, text As String)
        box.Text = text
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
        TestData.Pump()
    End Sub

    ''' <summary>A mouse click on a grid cell (its CellClick handlers run).</summary>
    Private Shared Sub Click(grid As DataGridView, col As Integer, row As Integer)
        grid.CurrentCell = grid(col, row)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
        TestData.Pump()
    End Sub

    Private Shared Function Cells(grid As DataGridView, row As Integer) As String
        Dim parts As New List(Of String)
        For c As Integer = 0 To grid.ColumnCount - 1
            parts.Add(Trim(CStr(grid(c, row).Value)))
        Next
        Return String.Join("|", parts)
    End Function

    Private Shared Function Items(list As ListBox) As String
        Return String.Join(";", list.Items.Cast(Of Object).Select(Function(o) Trim(CStr(o))))
    End Function

    Private Shared Function Captions() As String()
        Return TestData.Messages.Select(Function(m) m.Split(":"c)(0)).ToArray()
    End Function

#End Region

    <Fact>
    Public Sub OpensWithTheGroupsListedAndTheFirstGroupTallied()
        Dim plan = OpenPlan("A01.MEI")

        Assert.Equal(5, AppState.PageCount)
        Assert.True(plan.Visible)
        Assert.True(Forms.MaterialPlanForm.Visible)
        Assert.False(Forms.MainForm.Visible)
        ' one group per size and material of the (Kg/m)x長さ rows, biggest size first (大きい順)
        Assert.Equal(4, plan.MainGrid.RowCount)
        Assert.Equal("1|H 300x150x6.5x9|SS400|||○|", Cells(plan.MainGrid, 0))
        Assert.Equal("2|H 200x100x5.5x8|SS400|||○|", Cells(plan.MainGrid, 1))
        Assert.Equal("3|H 150x150x7x10|SM490A|||○|", Cells(plan.MainGrid, 2))
        Assert.Equal("4|H 100x100x6x8|SS400|||○|", Cells(plan.MainGrid, 3))
        ' the first group tallied: its lengths, pieces, kg/m and weight
        Assert.Equal("1|7,200.0|1", Cells(plan.DetailGrid, 0))
        Assert.Equal({"H 300x150x6.5x9", "1", "36.7", "264"}, {plan.LabelHeader1.Text, plan.FooterLabel.Text, plan.LabelOne.Text, plan.LabelTwo.Text})
        Assert.Equal("", String.Join(";", TestData.Messages))
    End Sub

    ''' <summary>
    ''' 終了 keeps the shown plan as the member file's plan files in the report folder and saves the
    ''' conditions; the next opening finds the plan again for its group.
    ''' </summary>
    <Fact>
    Public Sub ExitKeepsThePlanAndTheConditionsForTheNextOpening()
        Dim plan = OpenPlan()
        Type(plan.NameTextBox, "0")
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        plan.RefreshButton.PerformClick()
        TestData.Pump()

        Assert.True(Forms.MainForm.Visible)
        Assert.False(plan.Visible)
        For Each ext As String In {".I01", ".M01", ".J01"}
            Assert.True(File.Exists(Path.Combine(AppState.ReportFolder, "計画テスト" & ext)), ext)
        Next
        Dim conditions = File.ReadAllLines(Path.Combine(AppState.MemoFolder, "F10_BM条件.DAT"))
        Assert.Equal("""切断代=0""", conditions(1))
        Assert.Equal(20, conditions.Length)
        Assert.Equal(6, File.ReadAllLines(Path.Combine(AppState.MemoFolder, "F10_取合条件.DAT")).Length)

        Forms.MainForm.ToolbarButtonThree.PerformClick()
        TestData.Pump()
        plan = Forms.CuttingPlanForm
        Assert.Equal("1|H 200x100x5.5x8|SS400|1|1|○|", Cells(plan.MainGrid, 0))
        Assert.Equal("0", plan.NameTextBox.Text)
    End Sub

    ''' <summary>
    ''' The stock candidates: mﾋﾟｯﾁ gives 12000..8000; 追加, 修正 and 削除 keep the list longest
    ''' first; 記憶 3 writes slot 3, クリア empties the list and 呼出し 3 brings the slot back.
    ''' </summary>
    <Fact>
    Public Sub CandidatesAreEditedAndKeptInASlot()
        Dim plan = OpenPlan()
        Dim grid = plan.SecondaryGrid
        plan.PrintButton.PerformClick()
        Assert.Equal(5, grid.RowCount)
        Assert.Equal("1|12,000.0|9999|9999", Cells(grid, 0))
        Assert.Equal("5|8,000.0|9999|9999", Cells(grid, 4))

        plan.ExportButton.PerformClick()
        Type(plan.FilterTextBox, "6500")
        TestData.Answer(DialogResult.No)
        Type(plan.SearchTextBox, "5")
        Assert.Equal("6|6,500.0|5|9999", Cells(grid, 5))

        Click(grid, 1, 0)
        plan.CloseButton.PerformClick()
        Type(plan.FilterTextBox, "11500")
        Type(plan.SearchTextBox, "3")
        Assert.Equal("1|11,500.0|3|9999", Cells(grid, 0))

        Click(grid, 1, 1)
        plan.HelpButton.PerformClick()
        Assert.Equal(5, grid.RowCount)
        Assert.Equal("2|10,000.0|9999|9999", Cells(grid, 1))

        plan.ResetButton.PerformClick()
        Assert.Equal({"11500,3", "10000,9999", "9000,9999", "8000,9999", "6500,5"},
                     File.ReadAllLines(Path.Combine(AppState.MemoFolder, "F10_素材候補3.DAT")))
        plan.NextButton.PerformClick()
        Assert.Equal(0, AppState.Count06)
        plan.DeleteButton.PerformClick()
        Assert.Equal(5, grid.RowCount)
        Assert.Equal("5|6,500.0|5|5", Cells(grid, 4))
        Assert.Equal({"素材長さの継続入力確認"}, Captions())
    End Sub

    ''' <summary>Each condition box takes its top value and refuses the next one with a message, keeping the old value.</summary>
    <Fact>
    Public Sub ConditionBoxesTakeValuesInRangeAndRefuseOthers()
        Dim plan = OpenPlan()
        Dim boxes = {plan.NameTextBox, plan.AddressTextBox, plan.EmailTextBox, plan.CityTextBox, plan.CountryTextBox, plan.CodeTextBox}
        Dim inRange = {"20", "-1000", "1000", "9.9", "0.3", "5"}
        Dim outOfRange = {"20.1", "1001", "-1", "10", "0.36", "61"}
        TestData.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        For i As Integer = 0 To 5
            Type(boxes(i), inRange(i))
            Type(boxes(i), outOfRange(i))
            Assert.Equal(inRange(i), boxes(i).Text)
        Next

        Assert.Equal({20.0!, 0.3!, 9.9!}, {AppState.Padding17, AppState.Padding19, AppState.Padding18})
        Assert.Equal({-1000, 1000, 5, 5}, {AppState.Count01, AppState.Count02, AppState.Count03, AppState.Count04})
        Assert.Equal({"切断代が範囲外", "材料余長が範囲外", "にぎり代が範囲外", "歩留基準が範囲外", "おまかせﾋﾟｯﾁが範囲外", "繰返し回数が範囲外"},
                     Captions())
    End Sub

    ''' <summary>
    ''' Worked example A (notes): 3000x2 + 2000x1 at 16.9 kg/m (135 kg), stock 6000, cut 0. Bar 1
    ''' takes both 3000s (6000 used, 100.0 %), bar 2 the 2000 (4000 left, 33.3 %). Two 6000 bars
    ''' weigh 2 x round(16.9 x 6) = 202 kg: 総合 135/202 = 66.8 %; without the last remnant
    ''' (16.9 x 4 = 67.6 -> 68 kg) 換算 135/134 = 100.7 %.
    ''' </summary>
    <Fact>
    Public Sub PlanOfTheFirstGroupPacksThePiecesLongestFirst()
        Dim plan = OpenPlan()
        Type(plan.NameTextBox, "0")
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        TestData.Pump()

        Dim shown = Forms.MaterialPlanForm
        Assert.Equal("", String.Join(";", TestData.Messages))
        Assert.Equal(2, shown.MaterialGrid.RowCount)
        Assert.Equal("1|3,000.0|6,000.0|1|100.0%|0.0|2|||{(3000x2)}x1||", Cells(shown.MaterialGrid, 0))
        Assert.Equal("2|2,000.0|6,000.0|1|33.3%|4,000.0|1|||{2000}x1||", Cells(shown.MaterialGrid, 1))
        Assert.Equal("001   6000.0    2本", Items(shown.AuxiliaryList))
        Assert.Equal("総合 66.8 %", shown.OverallYieldValue.Text)
        Assert.Equal("換算 100.7 %", shown.ConvertedYieldValue.Text)
        Assert.Equal("1|H 200x100x5.5x8|SS400|1|1|○|", Cells(plan.MainGrid, 0))
    End Sub

    ''' <summary>
    ''' The plan is refused without candidates and when the longest piece (4000) cannot fit the
    ''' first candidate (3000). Worked example B: 4000x2 on a stock of one 5000 bar: bar 1 uses the
    ''' last 5000 (0 point), bar 2 is forced beyond the stock and reported short; 2 x round(16.9 x 5 x 1)
    ''' = 169 kg: 総合 135/169 = 79.9 %, 換算 135/(169 - 17) = 88.8 %.
    ''' </summary>
    <Fact>
    Public Sub PlanIsRefusedWithoutFittingStockAndReportsAShortage()
        Dim plan = OpenPlan()
        Type(plan.NameTextBox, "0")
        Click(plan.MainGrid, 1, 0)   ' the first group unmarked: the plan takes the second (4000x2)
        TestData.Answer(DialogResult.OK, DialogResult.No, DialogResult.OK, DialogResult.No, DialogResult.OK)
        plan.ScanButton.PerformClick()
        plan.ExportButton.PerformClick()
        Type(plan.FilterTextBox, "3000")
        Type(plan.SearchTextBox, "9999")
        plan.ScanButton.PerformClick()
        plan.NextButton.PerformClick()
        plan.ExportButton.PerformClick()
        Type(plan.FilterTextBox, "5000")
        Type(plan.SearchTextBox, "1")
        plan.ScanButton.PerformClick()

        Assert.Equal({"素材の候補が未選択", "素材長さの継続入力確認", "素材より、製品が長い", "素材長さの継続入力確認", "素材が不足"},
                     Captions())
        Dim shown = Forms.MaterialPlanForm
        Assert.Equal(2, shown.MaterialGrid.RowCount)
        Assert.Equal("1|4,000.0|5,000.0|1|80.0%|1,000.0|1|||{4000}x1|0|", Cells(shown.MaterialGrid, 0))
        Assert.Equal("2|4,000.0|5,000.0|1|80.0%|1,000.0|1|||{4000}x1||", Cells(shown.MaterialGrid, 1))
        Assert.Equal("総合 79.9 %", shown.OverallYieldValue.Text)
        Assert.Equal("換算 88.8 %", shown.ConvertedYieldValue.Text)
    End Sub

    ''' <summary>次の部材 unmarks the planned group and plans the next marked one (4000x2 on 6000: one line of two bars).</summary>
    <Fact>
    Public Sub NextMemberPlansTheNextMarkedGroup()
        Dim plan = OpenPlan()
        Type(plan.NameTextBox, "0")
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        plan.ImportButton.PerformClick()
        TestData.Pump()

        Assert.Equal(" ", CStr(plan.MainGrid(5, 0).Value))
        Assert.Equal(1, plan.MainGrid.CurrentRow.Index)
        Assert.Equal("1|4,000.0|6,000.0|2|66.7%|2,000.0|1|||{4000}x2||", Cells(Forms.MaterialPlanForm.MaterialGrid, 0))
        Assert.Equal("2|H 200x100x5.5x8|SN490B|1|1|○|", Cells(plan.MainGrid, 1))
    End Sub

    ''' <summary>
    ''' おまかせ tries 繰返回数 thresholds, 単mと12/10 ten cut allowances per stock length, ﾍﾞｽﾄおまかせ
    ''' 60 thresholds x 5 allowances; each lists its trials in the results window, best first, and
    ''' leaves the plan of the best one on the detail window; おまかせ keeps a cut of 2.5 as it was.
    ''' </summary>
    <Fact>
    Public Sub SearchModesListTheirTrialsBestFirst()
        Dim plan = OpenPlan()
        plan.RemoveButton.PerformClick()
        Type(plan.NameTextBox, "2.5")
        Dim results = Forms.ResultListForm.ResultList

        plan.SyncButton.PerformClick()
        Assert.Equal(2 + 30, results.Items.Count)
        Assert.Equal("No,  総合歩留  歩留基準  切断代", CStr(results.Items(0)))
        Assert.Equal(2.5!, AppState.Padding17)

        plan.ButtonOk.PerformClick()
        Assert.Equal(2 + 60, results.Items.Count)
        Assert.Equal("No,  歩留  切断代  素材長さ", CStr(results.Items(0)))

        plan.ButtonOpen.PerformClick()
        Assert.Equal(2 + 300, results.Items.Count)
        Assert.Equal("", String.Join(";", TestData.Messages))
        Assert.NotEqual("", Forms.MaterialPlanForm.OverallYieldValue.Text)
    End Sub

    ''' <summary>A saved plan is shown again by a click on the group's 表示 cell.</summary>
    <Fact>
    Public Sub SavedPlanReopensFromItsRow()
        Dim plan = OpenPlan()
        Type(plan.NameTextBox, "0")
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        Dim shown = Forms.MaterialPlanForm
        Dim before = Cells(shown.MaterialGrid, 0) & "/" & Cells(shown.MaterialGrid, 1) & "/" & shown.OverallYieldValue.Text
        shown.ResetGrid()

        Click(plan.MainGrid, 6, 0)

        Assert.Equal(before, Cells(shown.MaterialGrid, 0) & "/" & Cells(shown.MaterialGrid, 1) & "/" & shown.OverallYieldValue.Text)
    End Sub

    ''' <summary>
    ''' 設定変更 → 設定 (1): 部材並び順の印刷 goes to the default printer (a PDF here); its preview
    ''' hides the plan screen, which comes back when the preview closes.
    ''' </summary>
    <Fact>
    Public Sub GroupListPrintsAndItsPreviewReturnsHere()
        Dim plan = OpenPlan()
        plan.StopButton.PerformClick()
        plan.MainTabs.SelectedTab = plan.SecondTab
        Dim pdfFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        Dim before = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Length, 0)

        plan.ShowButton.PerformClick()
        Dim waited = 0
        Do While waited < 300 AndAlso (Not Directory.Exists(pdfFolder) OrElse Directory.GetFiles(pdfFolder).Length = before)
            Threading.Thread.Sleep(100) : TestData.Pump() : waited += 1
        Loop
        Assert.Equal(before + 1, Directory.GetFiles(pdfFolder).Length)

        plan.ButtonSearch.PerformClick()
        TestData.Pump()
        Assert.True(Forms.PrintPreviewForm.Visible)
        Assert.False(plan.Visible)
        Forms.PrintPreviewForm.CloseButton.PerformClick()
        TestData.Pump()
        Assert.True(plan.Visible)
    End Sub

    ''' <summary>
    ''' From a shown plan: 計画の印刷 opens the plan printout, 手配の印刷 the order sheet, 複合取合
    ''' the composite cutting screen; each hides the three plan windows and brings them back on its exit.
    ''' </summary>
    <Fact>
    Public Sub TheWayOnToTheOtherPlanScreensAndBack()
        Dim plan = OpenPlan()
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()

        plan.RunButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.ReportForm.Visible)
        Assert.False(plan.Visible Or Forms.MaterialPlanForm.Visible)
        Forms.ReportForm.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.True(plan.Visible And Forms.MaterialPlanForm.Visible)

        plan.ConnectButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.OrderSheetForm.Visible)
        Assert.False(plan.Visible Or Forms.MaterialPlanForm.Visible)
        Forms.OrderSheetForm.ThirdButton.PerformClick()
        TestData.Pump()
        Assert.True(plan.Visible And Forms.MaterialPlanForm.Visible)

        plan.ButtonCancel.PerformClick()
        TestData.Pump()
        Assert.True(Forms.CuttingForm.Visible)
        Assert.False(plan.Visible Or Forms.MaterialPlanForm.Visible)
        Forms.CuttingForm.AddButton.PerformClick()
        TestData.Pump()
        Assert.True(plan.Visible And Forms.MaterialPlanForm.Visible)
        Assert.False(Forms.CuttingForm.Visible)
    End Sub
End Class
