''' <summary>
''' The member master editor (部材ﾏｽﾀｰ管理, GroupEditorForm, F16), opened from the main window's
''' toolbar 辞書, and its manual reorder window (ReorderForm, F24), driven as the user does it on
''' the shipped master (data/諸設定/F02_部材ﾏｽﾀｰNew.DAT, data/部材ﾏｽﾀｰ/*.DAT) and F16 files.
''' </summary>
Public Class GroupEditorTests

#Region "plumbing"

    ''' <summary>
    ''' Shorthand for the application's default form instances, so every helper and test reaches the
    ''' same windows the program itself shows and hides.
    ''' </summary>
    Private Shared ReadOnly Property Forms As App.Printing.My.MyProject.MyForms
        Get
            Return App.Printing.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program started afresh on a new copy of the data folder; 辞書 opens the editor.</summary>
    Private Shared Function Open(Optional outsideFolder As String = Nothing) As GroupEditorForm
        ' The wait holds until the material master window has filled its part list, so the editor
        ' is never opened before the master has been read.
        Dim main = TestData.StartProgram()
        Wait(Function() Forms.MaterialMasterForm.MaterialListBox.Items.Count > 0)
        ' The outside folder chosen in an earlier session (F16_部材管理_諸条件.DAT).
        If outsideFolder IsNot Nothing Then
            ' Written before 辞書 is pressed so the editor's first read of its conditions file sees
            ' the given folder; line one is a quoted comment line and line two a quoted key=value
            ' line. With no folder passed, the copied file stays as shipped.
            File.WriteAllLines(DataFile("諸設定", "F16_部材管理_諸条件.DAT"), {""";F16_部材管理_諸条件.DAT""", """外部ﾃﾞｰﾀ保存場所=" & outsideFolder & """"})
        End If
        ' ToolbarButtonFour is the main window's 辞書 button; the pump lets the editor run its load
        ' before its instance is returned.
        main.ToolbarButtonFour.PerformClick()
        TestData.Pump()
        Return Forms.GroupEditorForm
    End Function

    ''' <summary>終了 back to the main window, then 辞書 again: the editor reads its files afresh.</summary>
    Private Shared Function Reopen(f As GroupEditorForm) As GroupEditorForm
        ' ImportButton is the editor's 終了; the main window must be visible again before 辞書 is
        ' pressed a second time. Callers must use the returned instance in place of the old
        ' reference.
        f.ImportButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.MainForm.Visible)
        Forms.MainForm.ToolbarButtonFour.PerformClick()
        TestData.Pump()
        Return Forms.GroupEditorForm
    End Function

    Private Shared Function Groups(f As GroupEditorForm) As String()
        ' List items carry padding, so each is trimmed before the tests compare it with a plain
        ' group name.
        Return f.ItemsList.Items.Cast(Of Object)().Select(Function(o) Trim(CStr(o))).ToArray()
    End Function

    Private Shared Sub SelectGroup(f As GroupEditorForm, name As String)
        ' An unknown name gives index -1, which clears the selection rather than throwing; the
        ' pump lets the selection handler fill the grid and the group boxes.
        f.ItemsList.SelectedIndex = Array.IndexOf(Groups(f), name)
        TestData.Pump()
    End Sub

    ''' <summary>The grid's parts: "display name = unit weight".</summary>
    Private Shared Function Parts(f As GroupEditorForm) As String()
        Dim list As New List(Of String)
        For r As Integer = 0 To f.ResultsGrid.RowCount - 1
            ' Column 1 holds the display name and column 2 the unit weight; column 0 is not read.
            ' A row "C 150x65x20x3.2" weighing 7.51 becomes "C 150x65x20x3.2=7.51".
            list.Add(CStr(f.ResultsGrid.Rows(r).Cells(1).Value) & "=" & CStr(f.ResultsGrid.Rows(r).Cells(2).Value))
        Next
        Return list.ToArray()
    End Function

    Private Shared Sub SelectPart(f As GroupEditorForm, row As Integer)
        ' Moving CurrentCell changes the grid's current row, which is what fills the four part
        ' boxes that Boxes reads.
        f.ResultsGrid.CurrentCell = f.ResultsGrid(1, row)
        TestData.Pump()
    End Sub

    Private Shared Function Boxes(f As GroupEditorForm) As String()
        ' Code and size are trimmed, but weight and mark are taken as they stand, so a part
        ' without a mark reads as "".
        Return {Trim(f.PrintHeightBox.Text), Trim(f.TitleBox.Text), f.AuthorBox.Text, f.SourceBox.Text}
    End Function

    Private Shared Sub Fill(f As GroupEditorForm, code As String, size As String, weight As String, mark As String)
        ' The four boxes are set in the order Boxes reads them: code, size, weight, mark.
        f.PrintHeightBox.Text = code : f.TitleBox.Text = size : f.AuthorBox.Text = weight : f.SourceBox.Text = mark
    End Sub

    ''' <summary>Clicks a button with the next message box answered OK; returns that box's caption and text.</summary>
    Private Shared Function Refused(button As Button) As String
        ' The count is taken first so the assert proves the click raised exactly one message box;
        ' OK is queued before the click so the modal box closes without blocking the test.
        Dim before As Integer = TestData.Messages.Count
        TestData.Answer(DialogResult.OK)
        button.PerformClick()
        TestData.Pump()
        Assert.Equal(before + 1, TestData.Messages.Count)
        Return TestData.Messages.Last()
    End Function

    Private Shared Function DataFile(ParamArray parts() As String) As String
        ' Paths are rooted at the current directory, where the fresh data copy lives;
        ' DataFile("諸設定", "F16_部材管理_諸条件.DAT") gives <current>\諸設定\F16_部材管理_諸条件.DAT.
        Return Path.Combine({Directory.GetCurrentDirectory()}.Concat(parts).ToArray())
    End Function

#End Region

    <Fact>
    Public Sub OpensFromTheMainWindowListingGroupsThenPartsThenThePartsBoxes()
        Dim f = Open()
        ' Opening the editor hides the main window; the eight groups come back in the master
        ' file's order.
        Assert.True(f.Visible)
        Assert.False(Forms.MainForm.Visible)
        Assert.Equal({"H", "C", "L", "FB", "丸鋼", "PL", "BH", "MyGp"}, Groups(f))

        SelectGroup(f, "C")
        ' FirstBox shows the selected group's place as (position/count), so C, second of eight,
        ' reads "( 2/8)".
        Assert.Equal("( 2/8)", f.FirstBox.Text)
        Assert.Equal({"C 100x50x20x2.3=4.06", "C 125x50x20x2.3=4.51", "C 150x65x20x3.2=7.51"}, Parts(f))
        Assert.Equal("単位重量(Kg/m)に、長さを掛ける", f.DetailBox.Text)
        SelectPart(f, 2)
        Assert.Equal({"C", "150x65x20x3.2", "7.51", ""}, Boxes(f))

        ' The special group (MySpGr) keeps its parts in hand order; a part's 付加記号 fills its box.
        SelectGroup(f, "MyGp")
        ' ScaleBox shows the group's sort keyword and PaperNameBox its wording; the special group
        ' keeps hand order.
        Assert.Equal({"MySpGr", "並替しない"}, {f.ScaleBox.Text, f.PaperNameBox.Text})
        SelectPart(f, 1)
        Assert.Equal({"C", "100x50x20x2.3", "4.06", "ｶﾗｰ"}, Boxes(f))
    End Sub

    <Fact>
    Public Sub PartsAreAddedUpdatedAndDeletedAndTheGroupFileKeepsThem()
        Dim f = Open()
        SelectGroup(f, "C")
        ' The size is typed with "*" but listed with "x", as the assert shows; BrowseButton
        ' appends the new part at the end of the grid.
        Fill(f, "C", "200*80x25x4.5", "11.3", "")
        f.BrowseButton.PerformClick()
        Assert.Equal({"C 100x50x20x2.3=4.06", "C 125x50x20x2.3=4.51", "C 150x65x20x3.2=7.51", "C 200x80x25x4.5=11.3"}, Parts(f))

        SelectPart(f, 3)
        ' CloseButton updates the current part in place; the new mark appears in parentheses in
        ' its display name.
        Fill(f, "C", "200x80x25x4.5", "11.5", "ﾒｯｷ")
        f.CloseButton.PerformClick()
        ' OpenButton deletes the selected first row; the reopen proves the add, update and delete
        ' all reached the group file.
        SelectPart(f, 0)
        f.OpenButton.PerformClick()

        f = Reopen(f)
        SelectGroup(f, "C")
        Assert.Equal({"C 125x50x20x2.3=4.51", "C 150x65x20x3.2=7.51", "C 200x80x25x4.5(ﾒｯｷ)=11.5"}, Parts(f))
    End Sub

    <Fact>
    Public Sub APartWithABadCodeOrSizeIsRefusedAndAGroupKeepsItsLastPart()
        Dim f = Open()
        SelectGroup(f, "C")
        ' Each of the four inputs is refused with its own caption, and the grid still holds three
        ' parts, so none of them was added or written over the current part.
        Fill(f, "ABCDEF", "200x80", "11", "")
        Assert.StartsWith("一般注意", Refused(f.BrowseButton))
        Fill(f, "PL", "200x80", "11", "")
        Assert.StartsWith("予約語確認", Refused(f.CloseButton))
        Fill(f, "C", "0.5x25", "11", "")
        Assert.StartsWith("文字の制限", Refused(f.BrowseButton))
        Fill(f, "C", "20x80ｍｍ", "11", "")
        Assert.StartsWith("文字の制限", Refused(f.CloseButton))
        Assert.Equal(3, Parts(f).Length)

        SelectGroup(f, "MyGp")
        ' MyGp starts with two parts: the first delete goes through, and the second, aimed at the
        ' group's last part, is refused and leaves one.
        f.OpenButton.PerformClick()
        Assert.StartsWith("削除不可能", Refused(f.OpenButton))
        Assert.Single(Parts(f))
    End Sub

    <Fact>
    Public Sub PartsAreReorderedByHandInTheReorderWindowAndBack()
        Dim f = Open()
        SelectGroup(f, "MyGp")
        ' SaveSettingsButton on the main tab opens the reorder window and hides the editor until
        ' ExitButton brings it back.
        f.MainTabs.SelectedTab = f.MainTabPage
        f.SaveSettingsButton.PerformClick()
        TestData.Pump()
        Dim r = Forms.ReorderForm
        Assert.True(r.Visible)
        Assert.False(f.Visible)
        Assert.Equal(2, r.ItemListBox.Items.Count)
        r.ItemListBox.SelectedIndex = 0
        ' H starts first; moving it down puts the C part at index 0, and the selection follows the
        ' moved item to index 1. The list pads code and size with two spaces, unlike the grid.
        r.MoveDownButton.PerformClick()
        Assert.Contains("C  100x50x20x2.3(ｶﾗｰ)", CStr(r.ItemListBox.Items(0)))
        Assert.Equal(1, r.ItemListBox.SelectedIndex)
        ' On exit the editor still has MyGp selected and shows the new order; the reopen proves
        ' the order was written.
        r.ExitButton.PerformClick()
        TestData.Pump()
        Assert.True(f.Visible)
        Assert.Equal("MyGp", Trim(CStr(f.ItemsList.SelectedItem)))
        Assert.Equal({"C 100x50x20x2.3(ｶﾗｰ)=4.06", "H 300x150x6.5x9=36.7"}, Parts(f))

        f = Reopen(f)
        SelectGroup(f, "MyGp")
        Assert.Equal({"C 100x50x20x2.3(ｶﾗｰ)=4.06", "H 300x150x6.5x9=36.7"}, Parts(f))
    End Sub

    <Fact>
    Public Sub AGroupIsCreatedRenamedAndDeletedAndTheMasterKeepsIt()
        Dim f = Open()
        ' ExportButton starts a new group and hides the tabs. The first attempt is refused until a
        ' calculation method is chosen; the new group is appended last, holding its first part.
        f.ExportButton.PerformClick()
        Assert.False(f.MainTabs.Visible)
        f.PrintTitleBox.Text = "角ﾊﾟｲ"
        Fill(f, "□", "100*100x3.2", "9.52", "")
        Assert.StartsWith("計算方法が未定", Refused(f.PrintButton))
        f.SingleSidedRadio.Checked = True
        f.PrintButton.PerformClick()
        Assert.True(f.MainTabs.Visible)
        Assert.Equal("角ﾊﾟｲ", Groups(f).Last())
        Assert.Equal({"□ 100x100x3.2=9.52"}, Parts(f))

        ' RefreshButton starts a rename and LoadButton commits it. After the reopen both the
        ' editor and the master window list the new name ninth, and no file remains under the old
        ' name.
        f.RefreshButton.PerformClick()
        f.LeftBox.Text = "角P"
        f.LoadButton.PerformClick()
        f = Reopen(f)
        Assert.Equal({"H", "C", "L", "FB", "丸鋼", "PL", "BH", "MyGp", "角P"}, Groups(f))
        Assert.Equal("角P", Trim(CStr(Forms.MaterialMasterForm.GroupListBox.Items(8))))
        SelectGroup(f, "角P")
        Assert.Equal({"□ 100x100x3.2=9.52"}, Parts(f))
        Assert.Equal("単位重量(Kg/m)に、長さを掛ける", f.DetailBox.Text)
        Assert.False(File.Exists(DataFile("部材ﾏｽﾀｰ", "角ﾊﾟｲ.DAT")))

        ' ResetButton then SaveButton delete the selected group, and its file goes with it.
        f.ResetButton.PerformClick()
        f.SaveButton.PerformClick()
        f = Reopen(f)
        Assert.Equal({"H", "C", "L", "FB", "丸鋼", "PL", "BH", "MyGp"}, Groups(f))
        Assert.False(File.Exists(DataFile("部材ﾏｽﾀｰ", "角P.DAT")))
    End Sub

    <Fact>
    Public Sub AGroupWithAReservedTakenOrLongNameOrATakenCodeIsRefused()
        Dim f = Open()
        f.ExportButton.PerformClick()
        f.SingleSidedRadio.Checked = True
        Fill(f, "□", "100x100x3.2", "9.52", "")
        ' Refused in turn: a reserved name, "h" clashing with H regardless of case, a name refused
        ' under 一般注意, and a code clashing with another group's FB. SetupButton abandons the new
        ' group, so eight remain.
        f.PrintTitleBox.Text = "BH"
        Assert.StartsWith("予約語確認", Refused(f.PrintButton))
        f.PrintTitleBox.Text = "h"
        Assert.StartsWith("名称重複", Refused(f.PrintButton))
        f.PrintTitleBox.Text = "角パイプ"
        Assert.StartsWith("一般注意", Refused(f.PrintButton))
        f.PrintTitleBox.Text = "角P"
        f.PrintHeightBox.Text = "fb"
        Assert.StartsWith("名称重複", Refused(f.PrintButton))
        f.SetupButton.PerformClick()
        Assert.Equal(8, Groups(f).Length)

        ' The reserved groups keep their name.
        SelectGroup(f, "PL")
        ' Renaming a reserved group is refused, and the editor stays on its tabs.
        Assert.StartsWith("予約語は変更不可能", Refused(f.RefreshButton))
        Assert.True(f.MainTabs.Visible)
    End Sub

    <Fact>
    Public Sub GroupsMoveAndChangeCodesMethodAndSortModeAndTheMasterKeepsThem()
        Dim f = Open()
        SelectGroup(f, "C")
        ' AddButton moves the selected group up, so C passes H; RemoveButton moves L down past FB.
        ' The selection follows the moved group.
        f.AddButton.PerformClick()
        SelectGroup(f, "L")
        f.RemoveButton.PerformClick()
        Assert.Equal({"C", "H", "FB", "L", "丸鋼", "PL", "BH", "MyGp"}, Groups(f))
        Assert.Equal("L", Trim(CStr(f.ItemsList.SelectedItem)))

        ' 略号の一括変更: every part of the group with the shown code gets the new one.
        SelectGroup(f, "C")
        ' CancelButton starts the bulk code change, and DeleteButton applies LeftBox's code to
        ' every part of the group.
        f.CancelButton.PerformClick()
        f.LeftBox.Text = "CC"
        f.DeleteButton.PerformClick()
        Assert.Equal({"CC 100x50x20x2.3=4.06", "CC 125x50x20x2.3=4.51", "CC 150x65x20x3.2=7.51"}, Parts(f))

        SelectGroup(f, "FB")
        ' CalcAreaButton opens the method choice with FB's current method checked; choosing
        ' ActualSizeRadio and committing with CalcSheetButton makes FB per piece, as its detail
        ' text shows after the reopen.
        f.CalcAreaButton.PerformClick()
        Assert.True(f.SingleSidedRadio.Checked)
        f.ActualSizeRadio.Checked = True
        f.CalcSheetButton.PerformClick()

        SelectGroup(f, "L")
        ' PrintPreviewButton opens the sort choice with L's automatic sort checked;
        ' LeftPrintRadio, committed by ResetMarginsButton, switches L to no sorting.
        f.PrintPreviewButton.PerformClick()
        Assert.True(f.TopPrintRadio.Checked)
        f.LeftPrintRadio.Checked = True
        f.ResetMarginsButton.PerformClick()

        f = Reopen(f)
        Assert.Equal({"C", "H", "FB", "L", "丸鋼", "PL", "BH", "MyGp"}, Groups(f))
        SelectGroup(f, "C")
        Assert.Equal("CC 100x50x20x2.3=4.06", Parts(f)(0))
        SelectGroup(f, "FB")
        Assert.Equal("本数（数量）に、重量(Kg/本)を掛ける", f.DetailBox.Text)
        SelectGroup(f, "L")
        Assert.Equal("並替しない", f.PaperNameBox.Text)
    End Sub

    <Fact>
    Public Sub TheSpecialGroupMovesToAKgPerMetreGroupAndIsMadeAnewWhenDeleted()
        Dim f = Open()
        SelectGroup(f, "PL")
        ' CalcCountButton starts moving the special role and shows its current holder, MyGp.
        ' Committing on PL leaves the master record still marked MySpGr; committing on L moves the
        ' role, and SetupButton ends the mode.
        f.CalcCountButton.PerformClick()
        Assert.Equal("MyGp", f.HeightInputBox.Text)
        f.CalcLengthButton.PerformClick()
        Assert.Equal("MySpGr", Trim(CuttingData.Masters(8).ScaleMode))
        SelectGroup(f, "L")
        f.CalcLengthButton.PerformClick()
        Assert.Equal("L", f.HeightInputBox.Text)
        f.SetupButton.PerformClick()
        Assert.True(f.MainTabs.Visible)

        f = Reopen(f)
        SelectGroup(f, "MyGp")
        ' After the move MyGp falls back to Non99, and L carries MySpGr with hand order.
        Assert.Equal("Non99", f.ScaleBox.Text)
        SelectGroup(f, "L")
        Assert.Equal({"MySpGr", "並替しない"}, {f.ScaleBox.Text, f.PaperNameBox.Text})

        f.ResetButton.PerformClick()
        ' Deleting L, the role's holder, raises this box and creates MyGp1 as the new special
        ' group, holding the special parts in the order shown.
        Assert.StartsWith("『ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟ』暫定作成", Refused(f.SaveButton))
        Assert.Equal({"H", "C", "FB", "丸鋼", "PL", "BH", "MyGp", "MyGp1"}, Groups(f))
        SelectGroup(f, "MyGp1")
        Assert.Equal("MySpGr", f.ScaleBox.Text)
        Assert.Equal({"H 300x150x6.5x9=36.7", "C 100x50x20x2.3(ｶﾗｰ)=4.06"}, Parts(f))
    End Sub

    <Fact>
    Public Sub AddedSymbolsAreListedAndSavedDeletedOnesGoAndImportBringsBackTheSavedList()
        Dim outside As String = Path.Combine(Path.GetTempPath(), "j-outside-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(outside)
        Dim f = Open(outside)
        ' Reads the symbol list afresh on each call, so each assert sees its current items.
        Dim symbols = Function() f.ItemListBox.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
        ' The first backup to the outside folder saves the shipped symbol list, which the later
        ' restore brings back.
        f.ApplyButton.PerformClick()
        Assert.StartsWith("外部保存正常終了", Refused(f.OkButton))
        f.CloseButton2.PerformClick()

        ' The shipped list holds four symbols. Remove with nothing selected is refused, and a
        ' six-character entry is refused while a five-character one is appended at the end.
        f.ClearInputsButton.PerformClick()
        Assert.Equal({"ｶﾗｰ", "ﾒｯｷ", "SS400", "塗装"}, symbols())
        Assert.StartsWith("削除対象が不明", Refused(f.RemoveItemButton))
        f.SizeValueBox.Text = "SN490B"
        Assert.StartsWith("付加記号は半角5文字以内", Refused(f.AddItemButton))
        f.SizeValueBox.Text = "SN490"
        f.AddItemButton.PerformClick()
        ' Removing index 1 drops ﾒｯｷ, and TotalBox shows the remaining count of four.
        f.ItemListBox.SelectedIndex = 1
        f.RemoveItemButton.PerformClick()
        Assert.Equal({"ｶﾗｰ", "SS400", "塗装", "SN490"}, symbols())
        Assert.Equal("4", f.TotalBox.Text)
        ' SetupButton saves the list to the part boxes and to the 備考 file, whose quoted lines the
        ' assert unquotes, skipping lines that start with ";".
        f.SetupButton.PerformClick()
        Assert.Equal({"ｶﾗｰ", "SS400", "塗装", "SN490"}, f.SourceList.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
        Assert.Equal({"ｶﾗｰ", "SS400", "塗装", "SN490"}, File.ReadAllLines(DataFile("諸設定", "F16_部材管理_備考.DAT")).Select(Function(l) l.Trim(""""c)).Where(Function(l) Not l.StartsWith(";")))

        ' Restoring from the outside folder brings back the four symbols saved at the start,
        ' undoing the add and delete.
        f.ApplyButton.PerformClick()
        f.HelpButton.PerformClick()
        f.CloseButton2.PerformClick()
        Assert.Equal({"ｶﾗｰ", "ﾒｯｷ", "SS400", "塗装"}, f.SourceList.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
    End Sub

    <Fact>
    Public Sub TheRegisteredPartsArePrintedToThePrinterAndPreviewedThenBack()
        Dim f = Open()
        Dim pdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' Returns an empty array while the PDF folder does not exist, so the snapshot before
        ' printing never throws.
        Dim pdfs = Function() If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder, "*.pdf"), New String() {})
        Dim before = pdfs()
        SelectGroup(f, "L")
        f.MainTabs.SelectedTab = f.PrintTab
        ' On the print tab MoveUpButton prints the selected group to the printer named PDF; the
        ' test waits for one new file and takes it.
        f.MoveUpButton.PerformClick()
        Assert.Equal("PDF", f.Document.PrinterSettings.PrinterName)
        Wait(Function() pdfs().Length > before.Length, 30)
        Dim printed = pdfs().Except(before).Single()
        ' The pause gives the printer time to finish writing the file before pdftotext reads it;
        ' -raw keeps the text in content order.
        Threading.Thread.Sleep(500)
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-raw """ & printed & """ -") With {
                                          .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        For Each expected In {"登録部材明細書", "グループ名称：L", "『自動並替え』を行う", "1 L 50x50x6", "4.43", "5 L 100x100x10", "14.9"}
            Assert.Contains(expected, text)
        Next

        ' The preview window hides the editor, and closing it shows the editor again.
        f.PreviewButton.PerformClick()
        TestData.Pump()
        Assert.True(Forms.PrintPreviewForm.Visible)
        Assert.False(f.Visible)
        Forms.PrintPreviewForm.CloseButton.PerformClick()
        TestData.Pump()
        Assert.True(f.Visible)
    End Sub

    <Fact>
    Public Sub TheMastersAreBackedUpToTheOutsideFolderAndRestoredFromIt()
        Dim outside As String = Path.Combine(Path.GetTempPath(), "j-outside-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(outside)
        Dim f = Open(outside)
        f.ApplyButton.PerformClick()
        Assert.False(f.MainTabs.Visible)
        Assert.Equal(outside, f.SaveLocationBox.Text)
        ' With nothing backed up yet, restore is refused. Each of the two backups succeeds,
        ' leaving eight files in MSTDR, one for each group, and the two settings files under 諸設定.
        Assert.StartsWith("部材ﾌｧｲﾙ保存ﾌｫﾙﾀﾞｰが存在しません", Refused(f.BrowseSaveButton))
        Assert.StartsWith("外部保存正常終了", Refused(f.OpenFolderButton))
        Assert.StartsWith("外部保存正常終了", Refused(f.PreviewButton2))
        Assert.Equal(8, Directory.GetFiles(Path.Combine(outside, "MSTDR")).Length)
        Assert.True(File.Exists(Path.Combine(outside, "諸設定", "F02_部材ﾏｽﾀｰNew.DAT")))
        Assert.True(File.Exists(Path.Combine(outside, "諸設定", "F03_材質.DAT")))
        f.CloseButton2.PerformClick()
        Assert.True(f.MainTabs.Visible)

        SelectGroup(f, "FB")
        ' Deleting FB leaves seven groups; the restore then brings back all eight groups and FB's
        ' three parts.
        f.ResetButton.PerformClick()
        f.SaveButton.PerformClick()
        Assert.Equal(7, Groups(f).Length)

        f.ApplyButton.PerformClick()
        Assert.StartsWith("外部保存場所よりの読込→正常終了", Refused(f.BrowseSaveButton))
        f.CloseButton2.PerformClick()
        Assert.Equal({"H", "C", "L", "FB", "丸鋼", "PL", "BH", "MyGp"}, Groups(f))
        SelectGroup(f, "FB")
        Assert.Equal({"FB 6x50=2.36", "FB 9x75=5.3", "FB 12x100=9.42"}, Parts(f))
    End Sub

    <Fact>
    Public Sub BackupAndRestoreAreRefusedWithoutAnOutsideFolder()
        Dim f = Open()
        f.ApplyButton.PerformClick()
        ' Without a saved folder the panel shows 保存場所未指定, both backup and restore are refused, and
        ' the eight groups stay.
        Assert.Equal("保存場所未指定", f.SaveLocationBox.Text)
        Assert.StartsWith("保存場所が指定されていない", Refused(f.OpenFolderButton))
        Assert.StartsWith("保存場所が指定されていない", Refused(f.BrowseSaveButton))
        f.CloseButton2.PerformClick()
        Assert.Equal(8, Groups(f).Length)
    End Sub

End Class
