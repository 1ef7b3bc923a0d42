''' <summary>
''' The main window's jobs: row entry, row tools, member files and settings, each driven as the
''' user does it, through the window's own controls and handlers.
''' </summary>
Public Class MainWindowTests

#Region "plumbing"

    ''' <summary>The program started afresh on a new copy of the data folder.</summary>
    Private Shared Function Start() As MainForm
        CloseMainWindow()
        Return TestData.StartProgram()
    End Function

    ''' <summary>The program closed (as its exit leaves it, without End) and started again in the same data folder.</summary>
    Private Shared Function Restart() As MainForm
        CloseMainWindow()
        Dim main As MainForm = App.Printing.My.MyProject.Forms.MainForm
        main.Show()
        TestData.Pump()
        Return main
    End Function

    Private Shared Sub CloseMainWindow()
        Dim main As MainForm = App.Printing.My.MyProject.Forms.MainForm
        GetType(MainForm).GetField("_closingState", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(main, "終了OK")
        main.Dispose()
        App.Printing.My.MyProject.Forms.MaterialMasterForm.Dispose()
        App.Printing.My.MyProject.Forms.MaterialForm.Dispose()
        App.Printing.My.MyProject.Forms.ItemRegistrationForm.Dispose()
        ' What a new process starts with.
        AppState.PageCount = 0 : AppState.CopyCount = 0 : AppState.ChangeCount = 0 : AppState.RefreshCount = 0
        AppState.SaveNotRequired = "保存は不必要"
        CuttingData.DetailRows = Nothing
    End Sub

    ''' <summary>Runs a Private routine of the main window, as the program's own code calls it.</summary>
    Private Shared Sub Run(main As MainForm, routine As String)
        GetType(MainForm).GetMethod(routine, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(main, Nothing)
    End Sub

    Private Shared Sub Click(box As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    ''' <summary>Rows of the grid selected as by the mouse (grid row indices, 0-based).</summary>
    Private Shared Sub SelectRows(main As MainForm, ParamArray rows() As Integer)
        main.DataGridView1.ClearSelection()
        main.DataGridView1.CurrentCell = main.DataGridView1(1, rows(0))
        For Each r As Integer In rows
            main.DataGridView1(1, r).Selected = True
        Next
        GetType(DataGridView).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DataGridView1, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    Private Shared Function Cell(main As MainForm, col As Integer, row As Integer) As String
        Return Trim(CStr(main.DataGridView1(col, row).Value))
    End Function

    ''' <summary>The main window's two-button question answered with button 1 or 2.</summary>
    Private Shared Function Confirm(button As Integer) As Func(Of Form, Boolean)
        Return Function(f)
                   If TypeOf f IsNot ConfirmDialog Then Return False
                   Dim buttons = f.Controls.OfType(Of Button)().ToList()
                   buttons(button - 1).PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>An input box answered with the given text.</summary>
    Private Shared Function Typed(text As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                   If box Is Nothing Then Return False
                   box.Text = text
                   f.DialogResult = DialogResult.OK
                   Return True
               End Function
    End Function

    ''' <summary>A part picked in the member list window: its group, then its line (0-based).</summary>
    Private Shared Sub PickPart(group As String, line As Integer)
        Dim lists = App.Printing.My.MyProject.Forms.MaterialMasterForm
        For i As Integer = 0 To lists.GroupListBox.Items.Count - 1
            If Trim(CStr(lists.GroupListBox.Items(i))) = group Then lists.GroupListBox.SelectedIndex = i
        Next
        lists.MaterialListBox.SelectedIndex = line
        TestData.Pump()
    End Sub

    Private Shared Sub PickMaterial(line As Integer)
        App.Printing.My.MyProject.Forms.MaterialForm.MaterialList.SelectedIndex = line
    End Sub

    ''' <summary>新規: the file name asked, then the project and category names (ItemRegistrationForm).</summary>
    Private Shared Sub NewFile(main As MainForm, name As String)
        Answer(FileName(main.SaveFileDialog1, Path.Combine(AppState.BackupFolder, name & ".MEI")))
        main.ToolStripButton1.PerformClick()
        Dim names = App.Printing.My.MyProject.Forms.ItemRegistrationForm
        names.ItemNameBox.Text = "試験物件"
        names.CategoryNameBox.Text = "1階"
        names.ConfirmButton.PerformClick()
        TestData.Pump()
    End Sub

    ''' <summary>One row typed into the entry row after its part was picked: mark, length, count, then the single/assembly key.</summary>
    Private Shared Sub EnterRow(main As MainForm, mark As String, length As String, count As String, unitKey As Char)
        main.TextBox3.Text = mark
        Click(main.TextBox5)
        main.TextBox5.Text = length
        Key(main.TextBox5, ChrW(13))
        main.TextBox6.Text = count
        Key(main.TextBox6, ChrW(13))
        Key(main.TextBox10, unitKey)
    End Sub

    ''' <summary>Settings changed on the window and applied with 設定変更 (the tabs open and close again).</summary>
    Private Shared Sub Apply(main As MainForm, ParamArray radios() As RadioButton)
        For Each r In radios
            r.Checked = True
        Next
        main.Button9.PerformClick()
        main.Button9.PerformClick()
    End Sub

    ''' <summary>A new file with three rows: G1 and G2 (H 200x100x5.5x8, 21.3 kg/m) and B1 (H 150x150x7x10, 31.5 kg/m).</summary>
    Private Shared Function StartWithThreeRows(name As String) As MainForm
        Dim main = Start()
        NewFile(main, name)
        PickPart("H", 2)
        EnterRow(main, "G1", "6000", "2", "/"c)
        EnterRow(main, "G2", "4000", "1", "/"c)
        PickPart("H", 1)
        EnterRow(main, "B1", "3000", "3", "-"c)
        Assert.Equal(3, AppState.PageCount)
        Return main
    End Function

    Private Shared Function Row(main As MainForm, r As Integer) As String
        Dim cells As New List(Of String)
        For c As Integer = 1 To 8
            cells.Add(Cell(main, c, r))
        Next
        Return String.Join("|", cells)
    End Function

    ''' <summary>A click on a grid row: the entry row shows it, and it becomes the selection.</summary>
    Private Shared Sub ClickRow(main As MainForm, r As Integer)
        SelectRows(main, r)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DataGridView1, {New DataGridViewCellEventArgs(1, r)})
    End Sub

    Private Shared Function Marks(main As MainForm) As String
        Dim cells As New List(Of String)
        For r As Integer = 0 To AppState.PageCount - 1
            cells.Add(Cell(main, 1, r))
        Next
        Return String.Join(" ", cells)
    End Function

#End Region

    <Fact>
    Public Sub SettingsTabsChangeTheInputManagementAndAreKeptAcrossARestart()
        Dim main = Start()
        ' The shipped settings: confirm without asking, half-up rounding, "/" marks a single part.
        Assert.True(main.RadioButton6.Checked)
        Assert.Equal("確認無し", AppState.LabelText06)
        Assert.False(main.TabControl1.Visible)

        main.Button9.PerformClick()
        Assert.True(main.TabControl1.Visible)
        main.RadioButton5.Checked = True
        main.RadioButton10.Checked = True
        main.ListRadioTwo.Checked = True
        main.DetailsRadioThree.Checked = True
        main.FilterRadioTwo.Checked = True
        main.Button9.PerformClick()
        Assert.False(main.TabControl1.Visible)
        Assert.Equal("都度確認", AppState.LabelText06)
        Assert.Equal("Jis準拠", AppState.LabelText04)
        Assert.Equal("-", AppState.LabelText07)
        Assert.Equal("ﾏｰｸを消去", AppState.NoteText06)
        Assert.Equal("常に消去", AppState.NoteText07)

        ' What the exit writes, then a new start reads it back.
        Run(main, "SaveHistoryData")
        Run(main, "SaveOptionData")
        main = Restart()
        Assert.True(main.RadioButton5.Checked)
        Assert.True(main.RadioButton10.Checked)
        Assert.True(main.ListRadioTwo.Checked)
        Assert.True(main.DetailsRadioThree.Checked)
        Assert.True(main.FilterRadioTwo.Checked)
        Assert.Equal("都度確認", AppState.LabelText06)
        Assert.Equal("-", AppState.LabelText07)

        ' 初期化 puts the layout and the input management back to the program's defaults.
        main.ToolStripButton12.PerformClick()
        Assert.Equal("行う", AppState.LabelText02)
        Assert.Equal("四捨五入", AppState.LabelText04)
        Assert.Equal("/", AppState.LabelText07)
        Assert.True(main.Visible)
    End Sub
    <Fact>
    Public Sub RowsEnteredOnANewFileGetTheirWeightsAndLandInTheGrid()
        Dim main = Start()
        NewFile(main, "T01")
        Assert.True(File.Exists(Path.Combine(AppState.BackupFolder, "T01.IND")))
        Assert.Equal("1", main.TextBox2.Text)
        Apply(main, main.RadioButton3)               ' 材質管理: the picked material goes with the row
        PickPart("H", 2)                             ' H 200x100x5.5x8, 21.3 kg/m
        PickMaterial(1)                              ' SM490A
        EnterRow(main, "G1", "6000", "2", "/"c)
        ' 21.3 kg/m x 6 m = 127.8 kg, three figures: 128; two pieces: 256. "/" is a single part.
        Assert.Equal("G1|H 200x100x5.5x8|6000|2|128|256|SM490A|○", Row(main, 0))
        Assert.Equal("2", main.TextBox2.Text)

        ' An empty length is refused with a message and nothing is stored.
        main.TextBox5.Text = ""
        Answer(Box(DialogResult.OK))
        Key(main.TextBox5, ChrW(13))
        Assert.Contains("製品長が範囲外", TestData.Messages.Last())
        Assert.Equal(1, AppState.PageCount)

        ' Asking each time: the row lands after "はい", and "はい" again goes on to the next row.
        Apply(main, main.RadioButton5)
        PickPart("H", 1)                             ' H 150x150x7x10, 31.5 kg/m
        Answer(Confirm(1), Confirm(1))
        EnterRow(main, "G2", "3000", "1", "-"c)
        Assert.Equal({"入力確認", "継続確認"}, TestData.Messages.Skip(TestData.Messages.Count - 2).ToArray())
        Assert.Equal("G2|H 150x150x7x10|3000|1|94.5|95|SM490A|●", Row(main, 1))
        Assert.Equal(2, AppState.PageCount)
        Assert.Equal("3", main.TextBox2.Text)

        ' JIS rounding from 100 kg up takes the first decimal: an exact half goes to the even
        ' whole kg (31.5 kg/m x 5 m = 157.5 -> 158), 66 kg/m x 15.6 m = 1029.6 -> 1030.
        Apply(main, main.RadioButton6, main.RadioButton10)
        PickPart("H", 1)
        EnterRow(main, "G3", "5000", "1", "-"c)
        PickPart("H", 5)                             ' H 400x200x8x13, 66 kg/m
        EnterRow(main, "G4", "15600", "1", "-"c)
        Assert.Equal("G3|H 150x150x7x10|5000|1|158|158|SM490A|●", Row(main, 2))
        Assert.Equal("G4|H 400x200x8x13|15600|1|1030|1030|SM490A|●", Row(main, 3))
    End Sub
    <Fact>
    Public Sub RowsAreAppendedInsertedEditedAndDeleted()
        Dim main = StartWithThreeRows("T02")

        ' 最後に追加: a fourth row at the end.
        main.Button1.PerformClick()
        Assert.Equal("4", main.TextBox2.Text)
        PickPart("H", 3)                             ' H 200x200x8x12, 49.9 kg/m
        EnterRow(main, "C1", "2000", "1", "/"c)
        Assert.Equal("C1|H 200x200x8x12|2000|1|99.8|100|non|○", Row(main, 3))

        ' 後ろに追加 after the first row: the new row becomes row 2, the others move down.
        ClickRow(main, 0)
        main.Button2.PerformClick()
        Assert.Equal("2", main.TextBox2.Text)
        PickPart("H", 4)                             ' H 300x150x6.5x9, 36.7 kg/m
        EnterRow(main, "C2", "1000", "2", "/"c)
        Assert.Equal(5, AppState.PageCount)
        Assert.Equal("C2|H 300x150x6.5x9|1000|2|36.7|73|non|○", Row(main, 1))
        Assert.Equal("G2", Cell(main, 1, 2))

        ' その行修正 (ｻｲｽﾞも変更): row 3 (G2) gets another size and is weighed again.
        ClickRow(main, 2)
        main.Button4.PerformClick()
        PickPart("H", 0)                             ' H 100x100x6x8, 17.2 kg/m
        EnterRow(main, "G2", "4000", "1", "/"c)
        Assert.Equal("G2|H 100x100x6x8|4000|1|68.8|69|non|○", Row(main, 2))

        ' その行修正 (ｻｲｽﾞ不変): row 4 (B1) keeps its size; the list windows find it again.
        ClickRow(main, 3)
        main.Button5.PerformClick()
        Assert.Equal("H 150x150x7x10", main.TextBox4.Text)
        EnterRow(main, "B1", "3000", "5", "-"c)
        Assert.Equal("B1|H 150x150x7x10|3000|5|94.5|473|non|●", Row(main, 3))
        Assert.Equal(5, AppState.PageCount)

        ' その行削除: "いいえ" keeps the rows, "はい" removes the two selected ones.
        SelectRows(main, 1, 3)
        Answer(Box(DialogResult.No))
        main.Button3.PerformClick()
        Assert.Equal(5, AppState.PageCount)
        Answer(Box(DialogResult.Yes))
        main.Button3.PerformClick()
        Assert.Contains("指定行の削除", TestData.Messages.Last())
        Assert.Equal(3, AppState.PageCount)
        Assert.Equal({"G1", "G2", "C1", ""}, {Cell(main, 1, 0), Cell(main, 1, 1), Cell(main, 1, 2), Cell(main, 1, 3)})

        ' その行削除 with the top-left cell (column 0 of row 1) selected: that row goes.
        main.DataGridView1.ClearSelection()
        main.DataGridView1.CurrentCell = main.DataGridView1(0, 0)
        GetType(DataGridView).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.DataGridView1, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
        Answer(Box(DialogResult.Yes))
        main.Button3.PerformClick()
        Assert.Equal("G2 C1", Marks(main))
    End Sub
    <Fact>
    Public Sub RowToolsCopyCutPasteAndChangeSelectedRowsTogether()
        Dim main = StartWithThreeRows("T03")

        ' コピー of rows 1-2, 後に貼付け after row 3.
        SelectRows(main, 0, 1)
        main.FileMenuPrint.PerformClick()
        SelectRows(main, 2)
        main.FileMenuClose.PerformClick()
        Assert.Equal("G1 G2 B1 G1 G2", Marks(main))
        ' One copy gives one paste: the next one is refused with a message.
        Answer(Box(DialogResult.OK))
        main.FileMenuClose.PerformClick()
        Assert.Contains("貼付けるﾃﾞｰﾀが無い", TestData.Messages.Last())
        Assert.Equal(5, AppState.PageCount)

        ' 切り取り of row 3, 前に貼付け before row 1.
        SelectRows(main, 2)
        Answer(Box(DialogResult.OK))
        main.FileMenuQuit.PerformClick()
        Assert.Equal("G1 G2 G1 G2", Marks(main))
        SelectRows(main, 0)
        main.FileMenuPageSetup.PerformClick()
        Assert.Equal("B1 G1 G2 G1 G2", Marks(main))
        Assert.Equal("B1|H 150x150x7x10|3000|3|94.5|284|non|●", Row(main, 0))

        ' ﾏｰｸの重複確認 lists each pair of rows with the same mark.
        Answer(Box(DialogResult.OK))
        main.HelpMenuAbout.PerformClick()
        Assert.Contains("ﾏｰｸの重複有り", TestData.Messages.Last())
        Assert.Contains("No,002 と  No,004  G1", TestData.Messages.Last())
        Assert.Contains("No,003 と  No,005  G2", TestData.Messages.Last())

        ' 一括変更 ﾏｰｸ: the head mark "G" of the selected rows becomes "K".
        main.TextBox1.Text = "G"
        SelectRows(main, 1, 2)
        Answer(Typed("K"))
        main.Button6.PerformClick()
        Assert.Equal("B1 K1 K2 G1 G2", Marks(main))

        ' 一括変更 ｻｲｽﾞ: rows of the same formula take the picked size and are weighed again.
        PickPart("H", 0)                             ' H 100x100x6x8, 17.2 kg/m
        SelectRows(main, 0)
        Answer(Box(DialogResult.Yes))
        main.Button7.PerformClick()
        Assert.Equal("B1|H 100x100x6x8|3000|3|51.6|155|non|●", Row(main, 0))

        ' 一括変更 材質, and 単組 of the selected rows.
        PickMaterial(4)                              ' SUS304
        SelectRows(main, 0, 1)
        Answer(Box(DialogResult.Yes))
        main.Button8.PerformClick()
        main.ToolMenuItemTwo.PerformClick()          ' 単独品に一括変更
        Assert.Equal("B1|H 100x100x6x8|3000|3|51.6|155|SUS304|○", Row(main, 0))
        Assert.Equal("SUS304", Cell(main, 7, 1))
        SelectRows(main, 4)
        main.ToolMenuItemThree.PerformClick()        ' 組立品に一括変更
        Assert.Equal("●", Cell(main, 8, 4))
        Assert.Equal("non", Cell(main, 7, 2))

        ' ﾏｰｸの重複確認 with 33 rows of one mark: all 528 pairs are listed.
        main.Button1.PerformClick()
        PickPart("H", 0)
        For i As Integer = 1 To 32
            EnterRow(main, "G1", "1000", "1", "/"c)
        Next
        Answer(Box(DialogResult.OK))
        main.HelpMenuAbout.PerformClick()
        Assert.Contains("528  No,036 と  No,037  G1", TestData.Messages.Last())
    End Sub
    <Fact>
    Public Sub MemberFilesAreSavedOpenedAddedAndRenamed()
        Dim main = StartWithThreeRows("T04")
        Dim folder = AppState.BackupFolder
        Dim rows = {Row(main, 0), Row(main, 1), Row(main, 2)}

        ' 保存: the .MEI beside the .IND that 新規 wrote.
        Answer(FileName(main.SaveFileDialog1, Path.Combine(folder, "T04.MEI")))
        main.ToolStripButton3.PerformClick()
        Assert.Equal(3 * Len(CuttingData.DetailRecord), New FileInfo(Path.Combine(folder, "T04.MEI")).Length)
        ' Saved under a new name, the index is made after a question (Yes: the current names).
        Answer(FileName(main.SaveFileDialog1, Path.Combine(folder, "T05.MEI")), Box(DialogResult.Yes))
        main.ToolStripButton3.PerformClick()
        Assert.Contains("物件名            =試験物件", File.ReadAllText(Path.Combine(folder, "T05.IND")))

        ' 開く in a new run of the program: the rows read back as saved.
        main = Restart()
        Assert.Equal("", Cell(main, 1, 0))
        Answer(Box(DialogResult.Cancel))
        main.ToolStripButton2.PerformClick()
        Assert.Equal(0, AppState.PageCount)
        Answer(FileName(main.OpenFileDialog1, Path.Combine(folder, "T04.MEI")))
        main.ToolStripButton2.PerformClick()
        Assert.Equal("T04", main.Label5.Text)
        Assert.Equal(rows, {Row(main, 0), Row(main, 1), Row(main, 2)})
        Assert.Equal(3, AppState.PageCount)

        ' 追加: a second file's rows follow the loaded ones.
        Answer(FileName(main.OpenFileDialog1, Path.Combine(folder, "T05.MEI")))
        main.ToolStripButton4.PerformClick()
        Assert.Equal(6, AppState.PageCount)
        Assert.Equal(rows(2), Row(main, 5))

        ' 名称: the project and category names change in the window and in the file's index.
        main.ToolbarButtonOne.PerformClick()
        Dim names = App.Printing.My.MyProject.Forms.ItemRegistrationForm
        names.ItemNameBox.Text = "改名物件"
        names.CategoryNameBox.Text = "2階"
        names.ConfirmButton.PerformClick()
        Assert.Equal("改名物件", main.Label2.Text)
        Dim index = File.ReadAllText(Path.Combine(folder, "T05.IND"))
        Assert.Contains("物件名            =改名物件", index)
        Assert.Contains("区分名称 2010_1201=2階", index)

        ' 保存 cancelled writes nothing, so 新規 still asks where to save the six rows (T06) before it
        ' clears them; its new name is cancelled.
        Answer(Box(DialogResult.Cancel))
        main.ToolStripButton3.PerformClick()
        Answer(FileName(main.SaveFileDialog1, Path.Combine(folder, "T06.MEI")), Box(DialogResult.Cancel))
        main.ToolStripButton1.PerformClick()
        Assert.Equal(6 * Len(CuttingData.DetailRecord), New FileInfo(Path.Combine(folder, "T06.MEI")).Length)

        ' 開く of a file of more than 1000 rows: T04's three rows 334 times read back as 1002 rows.
        File.WriteAllBytes(Path.Combine(folder, "T07.MEI"), Enumerable.Repeat(File.ReadAllBytes(Path.Combine(folder, "T04.MEI")), 334).SelectMany(Function(b) b).ToArray())
        File.Copy(Path.Combine(folder, "T04.IND"), Path.Combine(folder, "T07.IND"))
        Answer(FileName(main.OpenFileDialog1, Path.Combine(folder, "T07.MEI")))
        main.ToolStripButton2.PerformClick()
        Assert.Equal(1002, AppState.PageCount)
        Assert.Equal(rows(2), Row(main, 1001))
    End Sub

    ''' <summary>取合消去 on the opened A01 (the data folder's path holds a '.'): its plan files go, its .MEI and .IND stay.</summary>
    <Fact>
    Public Sub PlanFilesAreDeletedAndTheMemberFileKept()
        Dim main = Start()
        Dim folder = AppState.BackupFolder
        Answer(FileName(main.OpenFileDialog1, Path.Combine(folder, "A01.MEI")))
        main.ToolStripButton2.PerformClick()
        For Each ext In {"I01", "J01", "M01"}
            File.WriteAllText(Path.Combine(folder, "A01." & ext), "")
        Next
        main.ApplyButton.PerformClick()
        Assert.Equal({"A01.IND", "A01.MEI"}, Directory.GetFiles(folder, "A01.*").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))

        ' A member file whose name holds a dot, A01.2, opened: it and its index copy stay.
        File.Copy(Path.Combine(folder, "A01.MEI"), Path.Combine(folder, "A01.2.MEI"))
        File.Copy(Path.Combine(folder, "A01.IND"), Path.Combine(folder, "A01.2.IND"))
        File.WriteAllText(Path.Combine(folder, "A01.2.I01"), "")
        Answer(FileName(main.OpenFileDialog1, Path.Combine(folder, "A01.2.MEI")))
        main.ToolStripButton2.PerformClick()
        main.ApplyButton.PerformClick()
        Assert.Equal({"A01.2.IND", "A01.2.MEI", "A01.IND", "A01.MEI"}, Directory.GetFiles(folder, "A01.*").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub
End Class
