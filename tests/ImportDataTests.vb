''' <summary>
''' Import, data-folder and detail-print screens (issue 13): clipboard import, data folder,
''' detail printout, BH/BT entry, project/category names, past-data copy.
''' </summary>
Public Class ImportDataTests

    ''' <summary>
    ''' Cached once, since the default form instances are the same objects for every test.
    ''' </summary>
    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    ' ---- job 1: clipboard import ----

    <Fact>
    Public Sub ClipboardRowsLandInTheMainGridWithWeightsAfterTheUnknownCodeGetsItsMethodAndExportIsRefused()
        Dim main = Start()
        ' Three tab-separated rows of seven fields; the third leaves its length empty.
        ' ToolStripButton11 opens the clipboard import window.
        Clipboard.SetText("A1" & vbTab & "H-200x100" & vbTab & "6000" & vbTab & "2" & vbTab & "SS400" & vbTab & "20.9" & vbTab & "○" & vbCrLf &
                          "A2" & vbTab & "ZZ 50x50" & vbTab & "3000" & vbTab & "1" & vbTab & "SS400" & vbTab & "3.5" & vbTab & "●" & vbCrLf &
                          "A3" & vbTab & "KP 12x100x100" & vbTab & "" & vbTab & "16" & vbTab & "SS400" & vbTab & "0.94" & vbTab & "○" & vbCrLf)
        main.ToolStripButton11.PerformClick()
        TestData.Pump()
        Dim f = Forms.ClipboardImportForm

        ' one row without a line feed, and rows of 7, 7 and 6 fields (7 on average), are refused
        Dim sheet As String = Clipboard.GetText()
        Dim zz As String = "A2" & vbTab & "ZZ 50x50" & vbTab & "3000" & vbTab & "1" & vbTab & "SS400" & vbTab & "3.5"
        ' One OK is queued before each paste's load, so each refusal box closes and the count of
        ' refusals can be checked.
        For Each pasted As String In {zz & vbTab & "●", zz & vbTab & "●" & vbCrLf & zz & vbTab & "●" & vbCrLf & zz & vbCrLf}
            Clipboard.SetText(pasted)
            TestData.Answer(DialogResult.OK)
            f.LoadDataButton.PerformClick()
        Next
        Assert.Equal(2, TestData.Messages.Where(Function(m) m.StartsWith("ﾃﾞｰﾀの数量に矛盾がある")).Count())
        ' The good sheet is put back so the next load reads all three rows.
        Clipboard.SetText(sheet)

        ' The load finds two codes missing from the master and disables itself until each gets a
        ' method. ZZ is set to weight per metre times length, the other to weight per piece, and
        ' FinishCodeCheckButton writes them to the F18 file.
        f.LoadDataButton.PerformClick()
        Assert.Equal(2, f.UnknownCodeList.Items.Count)
        Assert.Contains("ZZ", CStr(f.UnknownCodeList.Items(0)))
        Assert.False(f.LoadDataButton.Enabled)
        f.UnknownCodeList.SelectedIndex = 0
        f.UnknownUnitLengthRadio.Checked = True
        f.ChangeMethodLowerButton.PerformClick()
        f.UnknownCodeList.SelectedIndex = 1
        f.UnknownWeightPerPieceRadio.Checked = True
        f.ChangeMethodLowerButton.PerformClick()
        f.FinishCodeCheckButton.PerformClick()
        Assert.Contains(File.ReadAllLines(AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ_計算方法.DAT"), Function(l) l.StartsWith("ZZ ") AndAlso l.Contains("(Kg/m)x長さ"))

        ' The second load now goes through: the save dialog is answered by a timer, then the names
        ' window takes the project and category names. The import window stays open afterwards.
        AnswerFileDialog(main.SaveFileDialog1, Path.Combine(Path.GetFullPath(AppState.ReportFolder), "取込B.MEI"))
        f.LoadDataButton.PerformClick()
        TestData.Pump()
        Dim names = Forms.ItemRegistrationForm
        names.ItemNameBox.Text = "見本ビル新築工事"
        names.CategoryNameBox.Text = "鉄骨"
        names.ConfirmButton.PerformClick()
        TestData.Pump()

        ' H 200x100: 20.9 kg/m x 6 m = 125.4 -> 125 kg, x2 = 250; ZZ: 3.5 x 3 = 10.5 kg, row 11 kg;
        ' KP: its own 0.94 kg a piece, x16 = 15.04 -> 15 kg
        Assert.Equal("3", main.Label10.Text)
        Assert.Equal({"A1", "H 200x100", "6000", "2", "125", "250", "SS400"}, GridRow(main, 0))
        Assert.Equal({"A2", "ZZ 50x50", "3000", "1", "10.5", "11", "SS400"}, GridRow(main, 1))
        Assert.Equal({"A3", "KP 12x100x100", "", "16", "0.94", "15", "SS400"}, GridRow(main, 2))
        Assert.True(f.Visible)

        TestData.Answer(DialogResult.OK)
        ' Copying the details is refused with this message, and ExitButton returns to the main
        ' window.
        f.CopyDetailsButton.PerformClick()
        Assert.Contains(TestData.Messages, Function(m) m.StartsWith("7452_未登録ﾕｰｻﾞｰは利用不可能"))
        f.ExitButton.PerformClick()
        TestData.Pump()
        Assert.True(main.Visible)

        ' 材質 moved to the last column: a CRLF row's material keeps no CR
        main.ToolStripButton11.PerformClick()
        TestData.Pump()
        f = Forms.ClipboardImportForm
        ' Column 4 of the column list is 材質; two moves down make it the last column, matching the
        ' B1 row.
        f.ColumnCheckList.SelectedIndex = 4
        f.MoveDownButton.PerformClick()
        f.MoveDownButton.PerformClick()
        Clipboard.SetText("B1" & vbTab & "H-200x100" & vbTab & "6000" & vbTab & "2" & vbTab & "20.9" & vbTab & "○" & vbTab & "SS400" & vbCrLf)
        AnswerFileDialog(main.SaveFileDialog1, Path.Combine(Path.GetFullPath(AppState.ReportFolder), "取込C.MEI"))
        TestData.Answer(DialogResult.Yes)
        f.LoadDataButton.PerformClick()
        TestData.Pump()
        Assert.Equal("SS400", CuttingData.DetailRows(1).Material)
    End Sub

    ' ---- job 2: data folder ----

    <Fact>
    Public Sub DataFolderListsSortsDeletesAPairChangesFolderAndOpensAFileIntoTheEditor()
        Dim main = Start()
        Dim folder As String = Path.GetFullPath("ﾃﾞｰﾀ")
        For Each ext In {".MEI", ".IND"}
            ' B02's pair is a copy of A01's, given a later write time so the two sort orders
            ' differ. ToolbarButtonFive opens the data folder window.
            File.Copy(Path.Combine(folder, "A01" & ext), Path.Combine(folder, "B02" & ext))
            File.SetLastWriteTime(Path.Combine(folder, "A01" & ext), New Date(2024, 12, 1))
            File.SetLastWriteTime(Path.Combine(folder, "B02" & ext), New Date(2024, 12, 2))
        Next
        File.WriteAllText(Path.Combine(folder, "README"), "")   ' a file without any "." is passed over
        main.ToolbarButtonFive.PerformClick()
        TestData.Pump()
        Dim f = Forms.DataFolderForm
        Assert.True(f.Visible)
        Assert.False(main.Visible)
        Assert.Equal({"A01", "B02"}, ListedFiles(f))
        ' A01's first row reads number, name, date, project, category and row count.
        Assert.Equal({"1", "A01", "2024/12/01", "試験物件", "1階", "2"}, Enumerable.Range(0, 6).Select(Function(c) CStr(f.FileGrid(c, 0).Value)).ToArray())

        ' the blank last row selected: 削除 asks nothing and 開く opens nothing
        SelectFileRow(f, 2)
        f.DeleteSelectedButton.PerformClick()
        f.OpenRowButton.PerformClick()
        ' Neither click raised a box, and the window and list stay as they were.
        Assert.Empty(TestData.Messages)
        Assert.True(f.Visible)
        Assert.Equal({"A01", "B02"}, ListedFiles(f))

        ' Newest first orders by write time, so B02 leads.
        f.NewestFirstRadio.Checked = True
        Assert.Equal({"B02", "A01"}, ListedFiles(f))

        SelectFileRow(f, 0)
        TestData.Answer(DialogResult.Yes)
        ' Deleting a row removes both the .MEI and its .IND.
        f.DeleteSelectedButton.PerformClick()
        Assert.Equal({"A01"}, ListedFiles(f))
        Assert.False(File.Exists(Path.Combine(folder, "B02.MEI")))
        Assert.False(File.Exists(Path.Combine(folder, "B02.IND")))

        Dim other As String = Directory.CreateDirectory(Path.Combine(folder, "..", "別ﾌｫﾙﾀﾞｰ")).FullName
        ' The folder dialog is answered by a timer; changing folders moves AppState.ReportFolder
        ' and empties the list, and RestoreFolderButton goes back to the original folder.
        AnswerFolderDialog(f.FolderBrowser, other)
        f.ChangeFolderButton.PerformClick()
        TestData.Pump()
        Assert.Equal(other, AppState.ReportFolder)
        Assert.Empty(ListedFiles(f))
        f.RestoreFolderButton.PerformClick()
        Assert.Equal({"A01"}, ListedFiles(f))

        SelectFileRow(f, 0)
        ' Opening a row returns to the main window with A01's five rows and its name in Label5.
        f.OpenRowButton.PerformClick()
        TestData.Pump()
        Assert.True(main.Visible)
        Assert.Equal("5", main.Label10.Text)
        Assert.Equal("G1", CStr(main.DataGridView1(1, 0).Value))
        Assert.Equal("A01", main.Label5.Text)
    End Sub

    ' ---- job 3: detail printout ----

    <Fact>
    Public Sub DetailPrintoutPreviewsAndPrintsInBothFormatsWithSubtotals()
        Dim main = Start()
        main.ToolbarButtonFive.PerformClick()
        TestData.Pump()
        SelectFileRow(Forms.DataFolderForm, 0)
        Forms.DataFolderForm.OpenRowButton.PerformClick()
        TestData.Pump()
        Assert.Equal("5", main.Label10.Text)

        ' ToolbarButtonTwo opens the detail print window, set to the PDF printer; a cancelled
        ' preview leaves that window open.
        main.ToolbarButtonTwo.PerformClick()
        TestData.Pump()
        Dim f = Forms.DetailPrintForm
        Assert.True(f.Visible)
        Assert.False(main.Visible)
        Assert.Equal("PDF", f.PrinterNameTextBox.Text)
        TestData.Answer(DialogResult.Cancel)
        f.PreviewButton.PerformClick()
        TestData.Pump()
        Assert.True(f.Visible)

        ' A layout line past the general format's 24 is not read.
        File.AppendAllText(Path.Combine(AppState.MemoFolder, "F07_明細印刷条件.DAT"), """小計07=備考,10""" & vbCrLf)
        ' Printing returns to the main window, so the window is reopened before the QF format is
        ' printed.
        Dim general As String = PrintToPdf(Sub() f.PrintButton.PerformClick(), "印刷用紙の様式 = 一般様式")
        Assert.True(main.Visible)
        main.ToolbarButtonTwo.PerformClick()
        TestData.Pump()
        Forms.DetailPrintForm.QfFormatRadio.Checked = True
        Dim qf As String = PrintToPdf(Sub() Forms.DetailPrintForm.PrintButton.PerformClick(), "印刷用紙の様式 = ＱＦ様式")

        For Each page In {general, qf}
            Assert.Contains("加工明細書", page)
            Assert.Contains("試験物件", page)
            Assert.Contains("H 300x150x6.5x9", page)
            Assert.Contains("SM490A", page)
            Assert.Contains("区分毎合計", page)
        Next
        ' Only the QF page must carry 組品重量.
        Assert.Contains("組品重量", qf)
    End Sub

    ' ---- job 4: BH / BT entry ----

    <Fact>
    Public Sub BhSizeWithinLimitsIsRegisteredWithItsKgPerMetreAndShowsInTheList()
        Start()
        Dim f = OpenBhBtEntry()

        EnterSize(f, "H"c, "500", "250", "9", "16")

        ' web 500-2x16=468 mm of PL9 (70.65 kg/m2): 33.1 kg/m; flanges 2 x 250 mm of PL16 (125.6): 2 x 31.4
        Assert.Equal(95.9, CDbl(f.ResultWeightLabel.Text), 3)
        ' No such size was registered before, and the master window already selects the new BH
        ' size.
        Assert.Equal("無かった", f.DuplicateStatusLabel.Text)
        Dim parts = Forms.MaterialMasterForm.MaterialListBox
        Assert.StartsWith("BH 500x250x9x16", CStr(parts.SelectedItem))
        ' Confirm writes the record to BH.DAT and enables the main window again.
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.MainForm.Enabled)
        Assert.Contains(ReadBhDat(), Function(r) r = "BH 500x250x9x16 95.9")
    End Sub

    <Fact>
    Public Sub BtSizeTypedWithStarsCountsAsCompleteAndStaysPicked()
        Start()
        Dim f = OpenBhBtEntry()
        ' In star mode the whole size is typed in one box with "*", and Enter completes it.
        f.StarModeRadio.Checked = True
        Raise(f.TypeInputBox, "OnKeyPress", New KeyPressEventArgs("T"c))
        f.StarSizeBox.Text = "300*200*6*9"
        Raise(f.StarSizeBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        TestData.Pump()

        ' After confirm the master selects the new BT size and BH.DAT holds it.
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.StartsWith("BT 300x200x6x9", CStr(Forms.MaterialMasterForm.MaterialListBox.SelectedItem))
        Assert.Contains(ReadBhDat(), Function(r) r.StartsWith("BT 300x200x6x9 "))
    End Sub

    <Fact>
    Public Sub BhSizeAtTheMinimumWebHeightIsRefusedAndNothingIsWritten()
        Start()
        Dim before = ReadBhDat()
        Dim f = OpenBhBtEntry()

        TestData.Answer(DialogResult.OK)
        EnterSize(f, "H"c, "100", "250", "9", "16")

        ' The web height of 100 raises this box, and both the web box and the weight are cleared.
        Assert.Contains(TestData.Messages, Function(m) m.StartsWith("ｳｪﾌﾞ寸法が不適切"))
        Assert.Equal("", f.WebHeightBox.Text)
        Assert.Equal("", f.ResultWeightLabel.Text)
        ' A confirm with no accepted size leaves BH.DAT byte for byte as read before.
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.Equal(before, ReadBhDat())
    End Sub

    <Fact>
    Public Sub BhBtEntryCancelledWithoutMarkManagementLeavesBhDatAsItWas()
        Dim main = Start()
        ' RadioButton2 with Button9 switches mark management off, as the shared label text shows.
        main.RadioButton2.Checked = True
        main.Button9.PerformClick()
        Assert.Equal("行わない", AppState.LabelText01)
        Dim before = ReadBhDat()
        Dim f = OpenBhBtEntry()

        ' Cancelling returns to an enabled main window, and BH.DAT is unchanged.
        f.CancelButton.PerformClick()
        TestData.Pump()

        Assert.Equal(before, ReadBhDat())
        Assert.True(main.Enabled)
    End Sub

    <Fact>
    Public Sub BhBulkDeleteKeepsTheSmallestBhAndEveryBt()
        Start()
        Dim f = OpenBhBtEntry()

        TestData.Answer(DialogResult.Yes)
        ' With Yes queued, bulk delete keeps the smallest BH and the BT.
        f.DeleteBhButton.PerformClick()
        TestData.Pump()

        ' The weight after the last space is cut off, so only category and size are compared.
        Assert.Equal({"BH 300x150x6x9", "BT 200x200x9x12"}, ReadBhDat().Select(Function(r) r.Substring(0, r.LastIndexOf(" "c))).ToArray())
        Assert.True(Forms.MainForm.Enabled)
    End Sub

    ' ---- job 5: project / category names ----

    <Fact>
    Public Sub NewFileAndRenameWriteTheNamesToTheIndexAndTheRecentListKeepsTwenty()
        Dim main = Start()
        Dim recent As String = AppState.MemoFolder & "\F04_物件名称.DAT"
        ' Twenty entries, written newest first by Reverse, so 物件20 leads the list.
        File.WriteAllLines(recent, Enumerable.Range(1, 20).Select(Function(i) $"""2024/11/{i:00} 09:00:00"",""物件{i:00}""").Reverse())

        AnswerFileDialog(main.SaveFileDialog1, Path.Combine(Path.GetFullPath(AppState.ReportFolder), "新規A.MEI"))
        ' ToolStripButton1 starts a new file, named 新規A.MEI through the save dialog; the names
        ' window opens with the newest name and the count of entries.
        main.ToolStripButton1.PerformClick()
        TestData.Pump()
        Dim f = Forms.ItemRegistrationForm
        Assert.True(f.Visible)
        Assert.Equal("物件20", f.ItemNameBox.Text)
        Assert.Equal("20件", f.CountValueLabel.Text)
        f.ItemNameBox.Text = "第二倉庫新築工事"
        f.CategoryNameBox.Text = "1F 柱"
        f.ConfirmButton.PerformClick()
        TestData.Pump()

        Dim index As String = AppState.ReportFolder & "\新規A.IND"
        ' The index's first two lines hold the project and category names; the recent list stays
        ' at twenty, the new name first and the oldest entry dropped.
        Assert.Equal({"物件名            =第二倉庫新築工事", "区分名称 2010_1201=1F 柱"}, IndexNames(index))
        Assert.Equal("第二倉庫新築工事", main.Label2.Text)
        Dim lines = File.ReadAllLines(recent)
        Assert.Equal(20, lines.Length)
        Assert.EndsWith(",""第二倉庫新築工事""", lines(0))
        Assert.DoesNotContain(lines, Function(l) l.Contains("物件01"))

        ' ToolbarButtonOne reopens the names of the open file with its current values, and the
        ' changed category is written over the old one.
        main.ToolbarButtonOne.PerformClick()
        TestData.Pump()
        f = Forms.ItemRegistrationForm
        Assert.Equal("第二倉庫新築工事", f.ItemNameBox.Text)
        Assert.Equal("1F 柱", f.CategoryNameBox.Text)
        f.CategoryNameBox.Text = "2F 梁"
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"物件名            =第二倉庫新築工事", "区分名称 2010_1201=2F 梁"}, IndexNames(index))

        ' On first use the list is empty: 新規 opens the names with an empty name box.
        File.WriteAllText(recent, "")
        AnswerFileDialog(main.SaveFileDialog1, Path.Combine(Path.GetFullPath(AppState.ReportFolder), "新規B.MEI"))
        main.ToolStripButton1.PerformClick()
        TestData.Pump()
        f = Forms.ItemRegistrationForm
        Assert.Equal("", f.ItemNameBox.Text)
        Assert.Equal("0件", f.CountValueLabel.Text)
        f.ItemNameBox.Text = "第三倉庫新築工事"
        f.CategoryNameBox.Text = "1F 柱"
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"物件名            =第三倉庫新築工事", "区分名称 2010_1201=1F 柱"}, IndexNames(AppState.ReportFolder & "\新規B.IND"))
        ' The name goes into the empty list as its only line.
        Assert.Single(File.ReadAllLines(recent))
    End Sub

    <Fact>
    Public Sub OpeningAFileWithoutIndexAsksTheNamesAndWritesTheIndexOnly()
        Dim main = Start()
        Dim index As String = Path.GetFullPath(Path.Combine("ﾃﾞｰﾀ", "A01.IND"))
        ' With A01's index gone, opening A01 shows the names window, and confirming it writes the
        ' index while the five rows still load.
        File.Delete(index)
        main.ToolbarButtonFive.PerformClick()
        TestData.Pump()
        SelectFileRow(Forms.DataFolderForm, 0)
        Forms.DataFolderForm.OpenRowButton.PerformClick()
        TestData.Pump()

        Dim f = Forms.ItemRegistrationForm
        Assert.True(f.Visible)
        Assert.Equal("見本ビル新築工事", f.ItemNameBox.Text)
        f.CategoryNameBox.Text = "2階"
        f.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.Equal({"物件名            =見本ビル新築工事", "区分名称 2010_1201=2階"}, IndexNames(index))
        Assert.Equal("5", main.Label10.Text)
    End Sub

    ' ---- job 6: past-data copy ----

    <Fact>
    Public Sub PastDataCopyIsRefusedUnregisteredAndCopiesNothing()
        Dim main = Start()
        ' A sibling folder named 旧 plus the current folder's name stands for a past install,
        ' holding one master file.
        Dim oldInstall As String = Directory.CreateDirectory(Path.Combine("..", "旧" & Path.GetFileName(Directory.GetCurrentDirectory()))).FullName
        Directory.CreateDirectory(Path.Combine(oldInstall, "MSTDR"))
        File.WriteAllText(Path.Combine(oldInstall, "MSTDR", "H.DAT"), "old")
        ' Each master file's path joined with its byte length, so any copy that changed a file
        ' would show.
        Dim before = Directory.GetFiles("部材ﾏｽﾀｰ").Select(Function(p) p & File.ReadAllBytes(p).Length).ToArray()
        main.ToolMenuItemThirteen.PerformClick()
        TestData.Pump()
        Dim f = Forms.DataCopyForm
        Assert.True(f.Visible)
        f.PathTextBox.Text = oldInstall

        ' Three OKs for the three refusal boxes; only the text before the first ":" of each
        ' message is compared.
        TestData.Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        f.CopyPartsButton.PerformClick()
        f.CopyOrderButton.PerformClick()
        f.CopyOrderSheetButton.PerformClick()

        Assert.Equal(Enumerable.Repeat("4152_未登録ﾕｰｻﾞｰは利用不可能", 3), TestData.Messages.Select(Function(m) m.Split(":"c)(0)))
        Assert.Equal(before, Directory.GetFiles("部材ﾏｽﾀｰ").Select(Function(p) p & File.ReadAllBytes(p).Length).ToArray())
        ' Closing returns to the main window with the master window still visible.
        f.CloseButton.PerformClick()
        TestData.Pump()
        Assert.True(main.Visible)
        Assert.True(Forms.MaterialMasterForm.Visible)
    End Sub

    ' ---- plumbing ----

    ''' <summary>The program started afresh (globals as a new process has them) on a new copy of the data folder.</summary>
    Private Shared Function Start() As App.Printing.MainForm
        ' Tests share one process, so the shared counters, the save text and the detail rows are
        ' put back as a new process starts with them.
        AppState.PageCount = 0 : AppState.CopyCount = 0 : AppState.ChangeCount = 0
        AppState.SaveNotRequired = "保存は不必要"
        CuttingData.DetailRows = Nothing
        Return TestData.StartProgram()
    End Function

    ''' <summary>Picks the BH group in the list window with the mouse, as the user opens the BH/BT entry.</summary>
    Private Shared Function OpenBhBtEntry() As App.Printing.InputForm
        ' Finds BH by trimmed name; the mouse click, not the selection, opens the entry, which
        ' disables the main window.
        Dim groups = Forms.MaterialMasterForm.GroupListBox
        For i As Integer = 0 To groups.Items.Count - 1
            If Trim(CStr(groups.Items(i))) = "BH" Then groups.SelectedIndex = i
        Next
        Raise(groups, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        TestData.Pump()
        Assert.True(Forms.InputForm.Visible)
        Assert.False(Forms.MainForm.Enabled)
        Return Forms.InputForm
    End Function

    Private Shared Sub EnterSize(f As App.Printing.InputForm, kind As Char, ParamArray sizes() As String)
        ' The kind letter picks BH or BT; then each size goes into its box with Enter. The loop
        ' stops at the first box already filled or hidden, so sizes left after a refusal are not
        ' typed.
        Raise(f.TypeInputBox, "OnKeyPress", New KeyPressEventArgs(kind))
        Dim boxes() As TextBox = {f.WebHeightBox, f.FlangeWidthBox, f.WebThicknessBox, f.FlangeThicknessBox}
        For i As Integer = 0 To 3
            If boxes(i).Text <> "" OrElse Not boxes(i).Visible Then Exit For
            boxes(i).Text = sizes(i)
            Raise(boxes(i), "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            TestData.Pump()
        Next
    End Sub

    ''' <summary>BH.DAT as "category size kg/m" lines, read with the program's own record.</summary>
    Private Shared Function ReadBhDat() As List(Of String)
        Dim result As New List(Of String)
        Dim n As Integer = FreeFile()
        ' BH.DAT is a random-access file of fixed-length records; integer division gives the count
        ' of whole records, read from 1. The "0.0##" format keeps at least one decimal, so 95.9
        ' prints "95.9" and 36 prints "36.0".
        FileOpen(n, AppState.TemplateFolder & "\BH.DAT", OpenMode.Random, , , Len(CuttingData.CurrentRecord))
        For i As Integer = 1 To CInt(LOF(n) \ Len(CuttingData.CurrentRecord))
            Dim r As New CuttingData.PartRecord()
            FileGet(n, r, i)
            result.Add(Trim(r.Category) & " " & Trim(r.PartName) & " " & r.StandardUnitWeight.ToString("0.0##"))
        Next
        FileClose(n)
        Return result
    End Function

    ''' <summary>The first two lines of an index file, unquoted.</summary>
    Private Shared Function IndexNames(index As String) As String()
        ' Quotes are trimmed from both ends of each line.
        Return File.ReadAllLines(index).Take(2).Select(Function(l) l.Trim(""""c)).ToArray()
    End Function

    ''' <summary>Answers the next showing of a file dialog with a path (mono's dialog: its name box and Save/Open button).</summary>
    Private Shared Sub AnswerFileDialog(dialog As FileDialog, fullPath As String)
        ' The timer must start before the action that shows the dialog; it ticks on the UI thread
        ' every 50 ms until the dialog's form is visible, then stops, types the path and presses
        ' the button.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                Dim form = CType(Field(dialog, "form"), Form)
                If form Is Nothing OrElse Not form.Visible Then Return
                t.Stop()
                CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = fullPath
                CType(Field(dialog, "openSaveButton"), Button).PerformClick()
            End Sub
        t.Start()
    End Sub

    Private Shared Function Field(o As Object, name As String) As Object
        ' Reads a private instance field declared on FileDialog by reflection.
        Return GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    Private Shared Function ListedFiles(f As App.Printing.DataFolderForm) As String()
        ' The row count comes from CuttingData.EntryCount rather than the grid, so the blank last
        ' row is not listed; column 1 holds the file name.
        Return Enumerable.Range(0, CuttingData.EntryCount).Select(Function(r) CStr(f.FileGrid(1, r).Value)).ToArray()
    End Function

    ''' <summary>Selects a row of the file list with the mouse, as the delete and open buttons read it.</summary>
    Private Shared Sub SelectFileRow(f As App.Printing.DataFolderForm, row As Integer)
        ' The selection is cleared first so one cell is selected; the raised MouseUp makes the
        ' form read that row.
        f.FileGrid.ClearSelection()
        f.FileGrid(1, row).Selected = True
        Raise(f.FileGrid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>Answers the next showing of a folder dialog with a folder (mono's dialog keeps its selectedPath on OK).</summary>
    Private Shared Sub AnswerFolderDialog(dialog As FolderBrowserDialog, folder As String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                Dim form = CType(GetType(FolderBrowserDialog).GetField("form", flags).GetValue(dialog), Form)
                If form Is Nothing OrElse Not form.Visible Then Return
                t.Stop()
                ' The path is set directly on the private field, and DialogResult OK closes the
                ' modal form as a click on OK would.
                GetType(FolderBrowserDialog).GetField("selectedPath", flags).SetValue(dialog, folder)
                form.DialogResult = DialogResult.OK
            End Sub
        t.Start()
    End Sub

    ''' <summary>Runs a print to the PDF printer (CUPS queue "PDF", files in ~/PDF) and returns the new file's text.</summary>
    Private Shared Function PrintToPdf(print As Action, marker As String) As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Creating the folder first keeps GetFiles from throwing, and the snapshot keeps older
        ' PDFs out of the search.
        Directory.CreateDirectory(folder)
        Dim before As New HashSet(Of String)(Directory.GetFiles(folder))
        print()
        TestData.Pump()
        ' Polls up to 300 times at 100 ms, about thirty seconds, taking the first new PDF whose
        ' text holds the marker; the test fails when none does.
        For i As Integer = 1 To 300
            For Each pdf In Directory.GetFiles(folder, "*.pdf").Where(Function(p) Not before.Contains(p))
                Dim text As String = PdfText(pdf)
                If text.Contains(marker) Then Return text
            Next
            Threading.Thread.Sleep(100)
        Next
        Throw New Xunit.Sdk.XunitException("no PDF with " & marker & " in " & folder)
    End Function

    Private Shared Function PdfText(pdf As String) As String
        ' -q silences pdftotext's messages and "-" sends the text to standard output, which is
        ' read to the end before waiting for exit.
        Dim text As New Process With {.StartInfo = New ProcessStartInfo("pdftotext", $"-q ""{pdf}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        text.Start()
        Dim result As String = text.StandardOutput.ReadToEnd()
        text.WaitForExit()
        Return result
    End Function

    Private Shared Function GridRow(main As App.Printing.MainForm, row As Integer) As String()
        ' Columns 1 to 7 of a main grid row; column 0 is not read.
        Return Enumerable.Range(1, 7).Select(Function(c) CStr(main.DataGridView1(c, row).Value)).ToArray()
    End Function

    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Calls the control's protected OnXxx method by reflection, raising the event as real
        ' input would.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub
End Class
