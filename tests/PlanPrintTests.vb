''' <summary>
''' The plan printout (材料計画の印刷, ReportForm) and its preview (PrintPreviewForm3), opened by the
''' plan screen's 計画の印刷 on a plan computed there. The member rows: 3000 x2 and 2000 x1 of
''' H 200x100x5.5x8 SS400 (the first group) and one L 65x65x6 row; stock 6000, cut 0, so the
''' first group is planned as {(3000x2)}x1 and {2000}x1.
''' </summary>
Public Class PlanPrintTests

#Region "plumbing"

    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    Private Shared Function Row(mark As String, size As String, length As Single, count As Integer, weight As Single) As CuttingData.DetailRow
        Dim r As New CuttingData.DetailRow
        r.fjv = mark : r.fjw = size : r.fjx = length : r.fjy = count
        r.fjz = weight / count : r.fka = weight : r.fkb = "SS400"
        r.fkd = 16.9 : r.fke = "No" : r.fkf = "(Kg/m)x長さ" : r.fki = "M" : r.fkj = "Mitei"
        Return r
    End Function

    ''' <summary>
    ''' The program started on a fresh data copy with the member rows loaded (and
    ''' <paramref name="moreLengths"/> more single pieces of the first group, 1010, 1020 … mm),
    ''' 材料 pressed, the stock list of slot 1 (6000) called, cut 0 entered and 材料計画 run.
    ''' </summary>
    Private Shared Function PlanShown(Optional moreLengths As Integer = 0) As CuttingPlanForm
        Dim main = TestData.StartProgram()
        Dim rows As New List(Of CuttingData.DetailRow) From {
            Nothing, Row("A1-1", "H 200x100x5.5x8", 3000, 2, 101), Row("A1-2", "H 200x100x5.5x8", 2000, 1, 34), Row("C1-1", "L 65x65x6", 1500, 4, 35)}
        For i As Integer = 1 To moreLengths
            rows.Add(Row("Z" & i, "H 200x100x5.5x8", 1000 + 10 * i, 1, 17))
        Next
        CuttingData.DetailRows = rows.ToArray()
        For i As Integer = 1 To rows.Count - 1
            CuttingData.DetailRows(i).fkc = CShort(i)
        Next
        AppState.PageCount = rows.Count - 1
        ' as opening 印刷テスト.MEI from the data folder sets them
        AppState.ReportFolder = AppState.BackupFolder
        AppState.Option07 = "印刷テスト"
        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"
        main.ToolbarButtonThree.PerformClick()
        TestData.Pump()
        Dim plan = Forms.CuttingPlanForm
        plan.NameTextBox.Text = "0"
        KeyEnter(plan.NameTextBox)
        plan.RemoveButton.PerformClick()
        plan.ScanButton.PerformClick()
        TestData.Pump()
        Return plan
    End Function

    ''' <summary>計画の印刷 on the shown plan: the printout screen opens.</summary>
    Private Shared Function OpenPrintout(Optional moreLengths As Integer = 0) As ReportForm
        PlanShown(moreLengths).RunButton.PerformClick()
        TestData.Pump()
        Return Forms.ReportForm
    End Function

    Private Shared Sub KeyEnter(box As TextBox)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Private Shared Sub Scroll(bar As ScrollBar, value As Integer)
        bar.Value = value
        GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ScrollEventArgs(ScrollEventType.ThumbPosition, value)})
    End Sub

    ''' <summary>Runs <paramref name="action"/> once <paramref name="form"/> shows (timers run inside a modal window's loop).</summary>
    Private Shared Sub WhenShown(form As Form, action As Action)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If Not form.Visible Then Return
                               t.Stop()
                               action()
                           End Sub
        t.Start()
    End Sub

    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")

    Private Shared Function PdfCount() As Integer
        Return If(Directory.Exists(PdfFolder), Directory.GetFiles(PdfFolder, "*.pdf").Length, 0)
    End Function

    ''' <summary>Waits (up to 30 s) until the PDF printer has written <paramref name="count"/> files.</summary>
    Private Shared Sub WaitForPdfs(count As Integer)
        For i As Integer = 1 To 300
            If PdfCount() >= count Then Exit For
            Threading.Thread.Sleep(100) : TestData.Pump()
        Next
    End Sub

    ''' <summary>The trimmed comma fields of each line the print wrote to its work file in the backup folder.</summary>
    Private Shared Function WorkFile(ext As String) As String()()
        Return File.ReadAllLines(Path.Combine(AppState.BackupFolder, "HK19500209" & ext)).
            Select(Function(l) l.Split(","c).Select(Function(f) f.Trim()).ToArray()).ToArray()
    End Function

    Private Shared Function Settings() As String()
        Return File.ReadAllLines(Path.Combine(AppState.MemoFolder, "F13_取合印刷管理.DAT"))
    End Function

#End Region

    ''' <summary>
    ''' 印刷 in each mode prints to the PDF printer and returns to the plan screen: ﾍﾞｰｽ計画 lists each
    ''' product length with the bars whose longest piece it is (bars, B/手動 marks, stock length,
    ''' count, remnant, cut, yield), ﾏｰｸ付き each bar with the member marks its pieces go to,
    ''' 両方印刷 both, as two jobs; a label with no "+" that no longer fits once 150 is typed in the
    ''' box that narrows the label column (WeightTextBox) is printed whole.
    ''' </summary>
    <Fact>
    Public Sub PrintsThePlanInEachMode()
        Dim report = OpenPrintout()
        Assert.True(report.Visible)
        Assert.Equal("H 200x100x5.5x8", report.GradeTextBox.Text)
        Dim before = PdfCount()

        report.SectionRadioThree.Checked = True
        report.ClearButton.PerformClick()
        WaitForPdfs(before + 1)
        Assert.Equal(before + 1, PdfCount())
        Assert.True(Forms.CuttingPlanForm.Visible)
        Dim base = WorkFile(".IO1")
        Assert.Equal({"1", "3000.0", "2", "{(3000x2)}x1", "New", "自動", "6000.0", "1", "0.0", "0.0", "100.0"}, base(0))
        Assert.Equal({"2", "2000.0", "1", "{2000}x1"}, base(1).Take(4))
        Assert.Equal({"6000.0", "1", "4000.0", "0.0", "33.3"}, base(1).Skip(6))

        Forms.CuttingPlanForm.RunButton.PerformClick()
        TestData.Pump()
        Forms.ReportForm.SectionRadioTwo.Checked = True
        Forms.ReportForm.ClearButton.PerformClick()
        WaitForPdfs(before + 2)
        Assert.Equal(before + 2, PdfCount())
        Dim marks = WorkFile(".IO2")
        Assert.Equal({"0001", "6000.0", "0.0", "1", "", "{(3000x2)}"}, marks(0))
        Assert.Equal({"3000.0", "2", "A1-1"}, marks(1))
        Assert.Equal({"2000.0", "1", "A1-2"}, marks(3))

        Forms.CuttingPlanForm.RunButton.PerformClick()
        TestData.Pump()
        Forms.ReportForm.SectionRadioOne.Checked = True
        Forms.ReportForm.ClearButton.PerformClick()
        WaitForPdfs(before + 4)
        Assert.Equal(before + 4, PdfCount())
        Assert.True(Forms.CuttingPlanForm.Visible)
        Assert.Equal("", String.Join(";", TestData.Messages))

        Forms.CuttingPlanForm.RunButton.PerformClick()
        TestData.Pump()
        Forms.ReportForm.WeightTextBox.Text = "150"
        Forms.ReportForm.SectionRadioThree.Checked = True
        Forms.ReportForm.ClearButton.PerformClick()
        WaitForPdfs(before + 5)
        Assert.Equal(before + 5, PdfCount())
        Assert.Equal("{(3000x2)}x1", WorkFile(".IO1")(0)(3))
    End Sub

    ''' <summary>
    ''' ﾌﾟﾚﾋﾞｭｰ shows the printout (two pages here) while ReportForm hides: the scroll bar zooms,
    ''' 次/前ﾍﾟｰｼﾞ page, 全表示 goes back to the base zoom, 終了 returns to ReportForm and keeps the
    ''' window's place and zoom in F14; 印刷 there prints and goes back to the plan screen.
    ''' </summary>
    <Fact>
    Public Sub PreviewZoomsPagesPrintsAndReturns()
        Dim report = OpenPrintout(moreLengths:=30)
        Dim preview = Forms.PrintPreviewForm3
        Dim seen As New List(Of String)
        WhenShown(preview, Sub()
                               Dim control = preview.PrintPreviewControl
                               control.Refresh()
                               seen.Add(report.Visible & " " & (control.Document Is report.ReportDocument))
                               Dim baseZoom = control.Zoom
                               Scroll(preview.ZoomScrollBar, 20)
                               seen.Add((control.Zoom / baseZoom).ToString("0.0"))
                               preview.NextPageButton.PerformClick()
                               seen.Add(control.StartPage.ToString)
                               preview.PreviousPageButton.PerformClick()
                               preview.PreviousPageButton.PerformClick()
                               seen.Add(control.StartPage.ToString)
                               preview.ShowAllButton.PerformClick()
                               seen.Add((control.Zoom / baseZoom).ToString("0.0") & " " & preview.ZoomScrollBar.Value)
                               preview.ExitButton.PerformClick()
                           End Sub)
        report.SectionRadioThree.Checked = True
        report.ResetButton.PerformClick()
        TestData.Pump()

        Assert.Equal({"False True", "2.0", "1", "0", "1.0 10"}, seen)
        Assert.True(report.Visible)
        Assert.True(preview.IsDisposed)
        Assert.Equal(6, File.ReadAllLines(Path.Combine(AppState.MemoFolder, "F14_取合_ﾌﾟﾚﾋﾞｭｰ.DAT")).Length)

        Dim before = PdfCount()
        preview = Forms.PrintPreviewForm3
        WhenShown(preview, Sub() preview.PrintButton.PerformClick())
        report.ResetButton.PerformClick()
        WaitForPdfs(before + 1)
        Assert.Equal(before + 1, PdfCount())
        Assert.True(Forms.CuttingPlanForm.Visible)
        Assert.False(report.Visible)
        Assert.Equal("", String.Join(";", TestData.Messages))
    End Sub

    ''' <summary>
    ''' 終了 takes the printout back to the screen that opened it: the plan screen, or composite
    ''' cutting (複合取合) when its 印刷 opened it on a plan chosen in its list.
    ''' </summary>
    <Fact>
    Public Sub ExitReturnsToThePlanScreenOrToCompositeCutting()
        Dim report = OpenPrintout()
        report.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.CuttingPlanForm.Visible And Forms.MaterialPlanForm.Visible)
        Assert.True(report.IsDisposed)

        Forms.CuttingPlanForm.ButtonCancel.PerformClick()
        TestData.Pump()
        Dim cutting = Forms.CuttingForm
        Assert.True(cutting.Visible)
        cutting.HistoryGrid.CurrentCell = cutting.HistoryGrid(1, 0)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(cutting.HistoryGrid, {New DataGridViewCellEventArgs(1, 0)})
        cutting.ApplyButton2.PerformClick()
        TestData.Pump()
        report = Forms.ReportForm
        Assert.True(report.Visible)
        Assert.False(cutting.Visible)
        report.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.True(cutting.Visible)
        Assert.False(Forms.CuttingPlanForm.Visible)
        Assert.Equal("", String.Join(";", TestData.Messages))
    End Sub

    ''' <summary>
    ''' The options are kept in F13_取合印刷管理.DAT on leaving and come back on the next opening;
    ''' the title takes effect on Enter and 初期化 sets it to 材料計画書; ﾍﾟｰｼﾞ設定 and 印刷ﾀﾞｲｱﾛｸﾞ open
    ''' their dialogs (cancelled: nothing printed).
    ''' </summary>
    <Fact>
    Public Sub OptionsAreKeptAcrossAReopenAndTheDialogsOpen()
        Dim report = OpenPrintout()
        report.SectionRadioTwo.Checked = True
        report.ShapeRadioThree.Checked = True
        report.UnitRadioTwo.Checked = True
        report.QuantityRadioTwo.Checked = True
        report.ValueTextBox.Text = "鋼材計画"
        KeyEnter(report.ValueTextBox)
        report.EnableCheckBox.Checked = True
        report.SearchTextBox.Text = "至急"
        report.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"""印刷内容=ﾏｰｸ付き""", """ﾊﾟﾝﾁ位置=上に印刷""", """両方印刷の時=停止しない""", """計画書Mの時=残を付けない""",
                      """素材の並び順=短→長""", """ﾀｲﾄﾙ=鋼材計画""", """ﾀｲﾄﾙ2=""", """ﾒﾓの使用=使用する""", """ﾒﾓ=至急"""},
                     Settings().Skip(1))

        Forms.CuttingPlanForm.RunButton.PerformClick()
        TestData.Pump()
        report = Forms.ReportForm
        Assert.True(report.SectionRadioTwo.Checked And report.ShapeRadioThree.Checked And report.UnitRadioTwo.Checked And report.QuantityRadioTwo.Checked)
        Assert.Equal("鋼材計画", report.ValueTextBox.Text)
        Assert.True(report.EnableCheckBox.Checked)
        Assert.Equal("至急", report.SearchTextBox.Text)
        report.AddButton.PerformClick()
        Assert.Equal("材料計画書", report.ValueTextBox.Text)

        TestData.Answer(DialogResult.Cancel, DialogResult.Cancel)
        report.RegisterButton.PerformClick()
        report.RemoveButton.PerformClick()
        Assert.Equal(2, TestData.Messages.Count)
        Assert.False(File.Exists(Path.Combine(AppState.BackupFolder, "HK19500209.IO1")))
        report.CalculateButton.PerformClick()
        TestData.Pump()
        Assert.Contains("""ﾀｲﾄﾙ=材料計画書""", Settings())
    End Sub
End Class
