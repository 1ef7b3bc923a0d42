''' <summary>
''' The list windows beside the main window (groups and parts, material grades), the plate entry,
''' the old-format conversion, the sort settings and the registration screen, each driven as the
''' user does it, on the shipped master (data/諸設定/F02_部材ﾏｽﾀｰNew.DAT, data/部材ﾏｽﾀｰ).
''' </summary>
Public Class MastersTests

#Region "plumbing"

    Private Shared ReadOnly Property Forms As App.Printing.My.MyProject.MyForms
        Get
            Return App.Printing.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program started afresh on a new copy of the data folder, its list windows settled.</summary>
    Private Shared Function Start() As MainForm
        AppState.Caption01 = "ﾌｫｰﾑ非表示中"
        AppState.PathPart03 = Nothing   ' the last group picked (kept only while the program runs)
        AppState.SaveNotRequired = "保存は不必要"
        Dim main As MainForm = TestData.StartProgram()
        Wait(Function() Forms.MaterialMasterForm.MaterialListBox.Items.Count > 0)
        Return main
    End Function

    ''' <summary>Runs a Private routine of a form, as the program's own code calls it.</summary>
    Private Shared Sub Run(target As Object, routine As String)
        target.GetType().GetMethod(routine, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(target, Nothing)
        TestData.Pump()
    End Sub

    Private Shared Sub Type(box As Control, text As String)
        For Each ch As Char In text
            Key(box, ch)
        Next
    End Sub

    ''' <summary>The group of that name picked in the group list.</summary>
    Private Shared Sub PickGroup(name As String)
        Dim list = Forms.MaterialMasterForm.GroupListBox
        list.SelectedIndex = list.Items.Cast(Of Object)().Select(Function(o) Trim(CStr(o))).ToList().IndexOf(name)
        TestData.Pump()
    End Sub

    Private Shared Function PartLines() As List(Of String)
        Return Forms.MaterialMasterForm.MaterialListBox.Items.Cast(Of Object)().Select(Function(o) CStr(o).TrimEnd()).ToList()
    End Function

    ''' <summary>The next file dialog of the main window answered with the given full path.</summary>
    Private Shared Function AnswerFileDialog(dialog As FileDialog, path As String) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                                   Dim combo As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
                                   If combo Is Nothing OrElse combo.FindForm() Is Nothing OrElse Not combo.FindForm().Visible Then Return
                                   timer.Stop()
                                   combo.Text = path
                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>A new member file begun from the toolbar (新規), its name given in the save dialog.</summary>
    Private Shared Sub NewMemberFile(main As MainForm, name As String)
        Using AnswerFileDialog(main.SaveFileDialog1, IO.Path.Combine(AppState.ReportFolder, name))
            main.ToolStripButton1.PerformClick()
        End Using
        Forms.ItemRegistrationForm.Hide()
        TestData.Pump()
    End Sub

    ''' <summary>A folder the program names with "\" (and relative to its folder), as a full local path.</summary>
    Private Shared Function Local(folder As String) As String
        Return IO.Path.GetFullPath(folder.Replace("\"c, "/"c))
    End Function

    Private Shared Function DataFile(folder As String, name As String) As String
        Return IO.Path.Combine(AppState.ProjectFolder, folder, name)
    End Function

#End Region

    <Fact>
    Public Sub PickingAGroupListsItsPartsAndAPartFillsTheEntryRow()
        Dim main = Start()
        Assert.Equal({"H", "C", "L", "FB", "丸鋼", "PL", "BH", "MyGp"}, Forms.MaterialMasterForm.GroupListBox.Items.Cast(Of Object)().Select(Function(o) Trim(CStr(o))))

        PickGroup("L")
        Assert.Equal(5, PartLines().Count)
        Assert.StartsWith("L 50x50x6 ", PartLines()(0))
        Assert.EndsWith(" 4.43", PartLines()(0))
        Assert.Equal("単位重量(Kg/m)に、長さを掛ける", Forms.MaterialMasterForm.CalcMethodLabel.Text)

        Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 1
        Assert.Equal("L 65x65x6", main.TextBox4.Text)
        Assert.Equal("5.91", main.Label8.Text)
        Assert.Equal("(2/5)", Forms.MaterialMasterForm.CountLabel.Text)

        ' Digits typed over the list and Enter pick the first size that starts with them.
        Type(Forms.MaterialMasterForm, "90" & vbCr)
        Assert.Equal("L 90x90x10", main.TextBox4.Text)
        Assert.Equal("13.3", main.Label8.Text)

        ' The group remembers its row: back to L after another group, the same size is picked.
        PickGroup("H")
        Assert.Equal("H 100x100x6x8", main.TextBox4.Text)
        PickGroup("L")
        Assert.Equal("L 90x90x10", main.TextBox4.Text)
    End Sub

    <Fact>
    Public Sub APartAddedToTheSpecialGroupGoesToItsTopOnceAndOnlyFromAKgPerMetreGroup()
        Start()
        PickGroup("FB")
        Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 2
        Forms.MaterialMasterForm.AddSpecialGroupMenuItem.PerformClick()
        TestData.Pump()
        Assert.Equal("MyGp", Trim(CStr(Forms.MaterialMasterForm.GroupListBox.SelectedItem)))
        Assert.Equal({"FB 12x100", "H 300x150x6.5x9", "C 100x50x20x2.3(ｶﾗｰ)"}, PartLines().Select(Function(l) l.Substring(0, 25).TrimEnd()))

        ' Added again, the part moves to the top instead of being listed twice.
        PickGroup("H")
        Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 4
        Forms.MaterialMasterForm.AddSpecialGroupMenuItem.PerformClick()
        TestData.Pump()
        Assert.Equal({"H 300x150x6.5x9", "FB 12x100", "C 100x50x20x2.3(ｶﾗｰ)"}, PartLines().Select(Function(l) l.Substring(0, 25).TrimEnd()))

        ' A plate (縦・横 method) is refused, and the special group's file stays as it was.
        Dim before As Byte() = IO.File.ReadAllBytes(DataFile("部材ﾏｽﾀｰ", "MyGp.DAT"))
        PickGroup("PL")
        TestData.Answer(DialogResult.OK)
        Forms.MaterialMasterForm.AddSpecialGroupMenuItem.PerformClick()
        Assert.Contains("指定外の計算方法です。", TestData.Messages.Last())
        Assert.Equal(before, IO.File.ReadAllBytes(DataFile("部材ﾏｽﾀｰ", "MyGp.DAT")))
    End Sub

    <Fact>
    Public Sub MaterialGradesArePickedAddedDeletedReorderedAndKeptAtExit()
        Dim main = Start()
        Dim mf = Forms.MaterialForm
        mf.MaterialList.SelectedIndex = 2
        Assert.Equal("STKR400", main.TextBox9.Text)

        ' A new grade goes before the picked one; a delete asks and removes the picked one.
        mf.NameTextBox.Text = "SN400B"
        TestData.Answer(DialogResult.Yes)
        mf.AddButton.PerformClick()
        Assert.Equal(" 3  SN400B", CStr(mf.MaterialList.Items(2)))
        mf.MaterialList.SelectedIndex = 0
        TestData.Answer(DialogResult.Yes)
        mf.DeleteButton.PerformClick()
        mf.MaterialList.SelectedIndex = 3
        mf.UpButton.PerformClick()
        Assert.Equal({"SM490A", "SN400B", "STK400", "STKR400", "SUS304"},
                     mf.MaterialList.Items.Cast(Of Object)().Select(Function(o) CStr(o).Substring(4)))
        mf.NoMaterialButton.PerformClick()
        Assert.Equal("材質指定無し", main.TextBox9.Text)
        ' With no grade picked, a delete removes none and an added grade goes last.
        TestData.Answer(DialogResult.Yes)
        mf.DeleteButton.PerformClick()
        Assert.Equal(5, mf.MaterialList.Items.Count)
        mf.NoMaterialButton.PerformClick()
        mf.NameTextBox.Text = "SS400"
        TestData.Answer(DialogResult.Yes)
        mf.AddButton.PerformClick()
        Assert.Equal(" 6  SS400", CStr(mf.MaterialList.Items(5)))
        TestData.Answer(DialogResult.Yes)
        mf.DeleteButton.PerformClick()

        ' What the exit writes is what the next start lists.
        Run(main, "SaveMaterials")
        Assert.Equal({"""SM490A""", """SN400B""", """STK400""", """STKR400""", """SUS304"""},
                     IO.File.ReadAllLines(DataFile("諸設定", "F03_材質.DAT")))
    End Sub

    <Theory>
    <InlineData("四捨五入", "9.66")>
    <InlineData("Jis準拠", "9.65")>
    Public Sub APlatePartOpensThePlateEntryWhoseSizeAndWeightLandInTheEntryRow(mode As String, weight As String)
        ' 150 x 683 mm = 0.10245 m²: half-up keeps 0.1025, JIS drops the exact 5 after an even 4
        ' (0.1024); at 94.2 kg/m² that is 9.6555 -> 9.66 kg and 9.64608 -> 9.65 kg.
        Dim main = Start()
        main.Button9.PerformClick()
        main.RadioButton10.Checked = (mode = "Jis準拠")
        main.RadioButton9.Checked = (mode = "四捨五入")
        main.Button9.PerformClick()
        Assert.Equal(mode, AppState.LabelText04)
        NewMemberFile(main, "PLATE.MEI")
        Assert.Equal("新規物件入力中", AppState.OutputFolderName)

        PickGroup("PL")
        Dim plate = Forms.PlateEntryForm
        Assert.True(plate.Visible)
        Assert.False(main.Enabled)
        Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 2
        Assert.Equal("PL 12", plate.PartNameLabel.Text)
        Assert.Equal("94.2", plate.QuantityLabel.Text)

        ' A whole 1 m² keeps its area in either mode: 1000 x 1000 weighs the unit weight.
        plate.PlateWidthBox.Text = "1000"
        Key(plate.PlateWidthBox, ChrW(Keys.Enter))
        plate.PlateHeightBox.Text = "1000"
        Key(plate.PlateHeightBox, ChrW(Keys.Enter))
        Assert.Equal("94.2", plate.ResultLabel.Text)

        plate.PlateWidthBox.Text = "150"
        Key(plate.PlateWidthBox, ChrW(Keys.Enter))
        plate.PlateHeightBox.Text = "683"
        Key(plate.PlateHeightBox, ChrW(Keys.Enter))
        Assert.Equal("PL 12x150x683", plate.CalculatedSizeLabel.Text)
        Assert.Equal(weight, plate.ResultLabel.Text)

        plate.ConfirmButton.PerformClick()
        TestData.Pump()
        Assert.False(plate.Visible)
        Assert.True(main.Enabled)
        Assert.Equal("PL 12x150x683", main.TextBox4.Text)
        Assert.Equal(weight, main.TextBox7.Text)
    End Sub
    <Theory>
    <InlineData("一般用ﾌｧｲﾙ")>
    <InlineData("ﾏﾙC専用ﾌｧｲﾙ")>
    Public Sub AnOldFormatMemberFileIsConvertedAfterItsUnknownCodeGetsAMethod(layout As String)
        Dim main = Start()
        ' An old member file and its old index (nine spaces before "=" on line 2), as the old
        ' program left them: rows of the general or the MaruC record layout.
        Dim folder As String = Local(AppState.ReportFolder)
        Dim rows = {({"A", "1", "L 65x65x6", "3000", "2", "SS400", "5.91"}),
                    ({"B", "2", "H 200x100x5.5x8", "6000", "1", "SS400", "21.3"}),
                    ({"C", "3", "ｱﾝｶｰ M16x400", "400", "8", "SS400", "0.85"})}
        FileOpen(1, folder & "/OLD.MEI", OpenMode.Random, , , If(layout = "一般用ﾌｧｲﾙ", Len(CuttingData.LegacyRecord), Len(CuttingData.SourceRecord)))
        For i As Integer = 0 To 2
            Dim r = rows(i)
            If layout = "一般用ﾌｧｲﾙ" Then
                Dim g As New CuttingData.LegacyRecordsRec With {.Mark = r(0) & "-" & r(1), .MemberSize = r(2), .Length = CSng(r(3)), .Quantity = CInt(r(4)), .Material = r(5), .Note = CShort(i + 1), .UnitWeight = CSng(r(6))}
                FilePut(1, g, i + 1)
            Else
                Dim m As New CuttingData.MaruCRecordRec With {.MarkPrefix = r(0), .MarkNumber = r(1), .MemberSize = r(2), .Length = CSng(r(3)), .Quantity = CInt(r(4)), .Material = r(5), .Note = CShort(i + 1), .UnitWeight = CSng(r(6)), .WorkMark = "No", .UnitCode = "M", .Status = "Mitei"}
                FilePut(1, m, i + 1)
            End If
        Next
        FileClose(1)
        IO.File.WriteAllLines(folder & "/OLD.IND", {"""設計者=山田""", """区分名称         =佐藤"""})

        Using AnswerFileDialog(main.OpenFileDialog1, folder & "/OLD.MEI")
            main.ToolStripButton2.PerformClick()
        End Using
        Dim conv = Forms.MemberConversionForm
        Assert.True(conv.Visible)
        Assert.False(main.Visible)
        Assert.Equal(If(layout = "一般用ﾌｧｲﾙ", conv.OldFormatCheck, conv.CompatibleCheck).Checked, True)
        Assert.Equal("ｱﾝｶｰ M16x400", conv.DetailGrid(2, 2).Value)
        ' Only the code that neither the master nor the user's list knows waits for a method.
        Assert.Equal(1, conv.UnknownCodeList.Items.Count)
        Assert.False(conv.ContinueImportButton.Enabled)

        conv.UnknownCodeList.SelectedIndex = 0
        TestData.Answer(DialogResult.OK)
        conv.ChangeMethodButton.PerformClick()
        Assert.Contains("7996_計算方法が不適当", TestData.Messages.Last())
        conv.WeightPerPieceRadio.Checked = True
        conv.ChangeMethodButton.PerformClick()
        conv.FinishCodeButton.PerformClick()
        Assert.Contains("ｱﾝｶｰ", IO.File.ReadAllLines(DataFile("諸設定", "F26_計算方法_新略号.DAT")).Last())
        Assert.EndsWith(",本数x(Kg/本)", IO.File.ReadAllLines(DataFile("諸設定", "F26_計算方法_新略号.DAT")).Last().TrimEnd())

        TestData.Answer(DialogResult.OK)
        conv.ContinueImportButton.PerformClick()
        TestData.Pump()
        Assert.Contains("Old88_新旧データ形式変換済み", TestData.Messages.Last())
        Assert.True(main.Visible)
        ' The rows are in the main window, each with its formula; the file is in the current
        ' layout now, the old one kept in the import folder, the index marked new.
        Assert.Equal(3, AppState.PageCount)
        Assert.Equal({"A-1", "L 65x65x6", "(Kg/m)x長さ"}, {Trim(CuttingData.DetailRows(1).Mark), Trim(CuttingData.DetailRows(1).MemberSize), Trim(CuttingData.DetailRows(1).CalcMethod)})
        Assert.Equal("本数x(Kg/本)", Trim(CuttingData.DetailRows(3).CalcMethod))
        Assert.Equal(3 * Len(CuttingData.DetailRecord), New IO.FileInfo(folder & "/OLD.MEI").Length)
        Assert.True(IO.File.Exists(Local(AppState.ImportFolder) & "/OLD.MEI"))
        Assert.Equal("""区分名称 2010_1201=佐藤""", IO.File.ReadAllLines(folder & "/OLD.IND")(1))
    End Sub
    <Fact>
    Public Sub SortSettingsReorderTheListsWhichTheDetailPrintFollowsAndPreviewTheList()
        Dim main = Start()
        main.ToolbarButtonSix.PerformClick()
        Dim sort = Forms.PartMaterialSortForm
        Assert.True(sort.Visible)
        Assert.False(main.Visible)
        Assert.True(sort.SortKeyH500Ss400Radio.Checked)
        Assert.True(sort.LargestFirstRadio.Checked)

        sort.PartList.SelectedIndex = 3
        sort.PartUpButton.PerformClick()
        sort.MaterialList.SelectedIndex = 1
        sort.MaterialUpButton.PerformClick()
        sort.CalcMethodList.SelectedIndex = 3
        sort.CalcUpButton.PerformClick()
        ' The first entry cannot go higher: a message, and the order stays.
        sort.PartList.SelectedIndex = 0
        TestData.Answer(DialogResult.OK)
        sort.PartUpButton.PerformClick()
        Assert.Contains("移動不可能", TestData.Messages.Last())
        Assert.Equal({"001   H", "002   C", "003   FB", "004   L"}, sort.PartList.Items.Cast(Of String)())
        sort.SortKeySs400H500Radio.Checked = True
        sort.SmallestFirstRadio.Checked = True

        ' The part list previewed in the shared preview, and back.
        sort.PartPreviewButton.PerformClick()
        Assert.False(sort.Visible)
        Assert.Same(sort.PrintDocument, Forms.PrintPreviewForm.PreviewControl.Document)
        Forms.PrintPreviewForm.Close()
        TestData.Pump()
        Assert.True(sort.Visible)

        sort.ExitButton.PerformClick()
        TestData.Pump()
        Assert.True(main.Visible)
        Dim memo As String = Local(AppState.MemoFolder)
        Assert.Equal({"H", "C", "FB", "L"}, IO.File.ReadAllLines(memo & "/F27_部材並順.DAT").Skip(10).Select(Function(l) l.Trim(""""c)))
        Assert.Equal({"SM490A", "SS400"}, IO.File.ReadAllLines(memo & "/F27_材質並順.DAT").Skip(10).Take(2).Select(Function(l) l.Trim(""""c)))
        Assert.StartsWith("ﾎﾞﾙﾄ", IO.File.ReadAllLines(memo & "/F27_計算方法_並び順.DAT")(2))
        Assert.Equal({"""ｿｰﾄｷｰ=材質・部材・ｻｲｽﾞ""", """並び順=小さい順"""}, IO.File.ReadAllLines(memo & "/F27_部材_材質並替え管理.DAT").Skip(1).Take(2))

        ' The detail print ranks parts and materials by these files: FB now before L.
        RowPrinter.LoadPartSequence()
        RowPrinter.LoadMaterialSequence()
        RowPrinter.RegisterCodes("FB 6x50", "SM490A")
        Assert.Equal({"898", "900"}, {AppState.Label01, AppState.Label02})
    End Sub
    <Fact>
    Public Sub RegistrationShowsTheMachineCodesAndAWrongPinIsRefusedLeavingTheProgramUnregistered()
        Dim main = Start()
        Dim driveFile As String = DataFile("諸設定", "F01_ﾄﾞﾗｲﾌﾞ.DAT")
        Dim drive As Byte() = IO.File.ReadAllBytes(driveFile)
        main.ToolMenuItemEight.PerformClick()
        Dim reg = Forms.RegistrationForm
        Assert.True(reg.Visible)
        Assert.False(main.Visible)
        Assert.Contains(Net.Dns.GetHostName(), reg.TextBox9.Text)
        Assert.NotEqual("", reg.TextBox5.Text)
        Assert.True(reg.Button3.Visible)

        ' The form derives the expected PIN from capitals, digits and "-" only, so this one is
        ' wrong whatever the code tables hold.
        reg.TextBox2.Text = "wrong-pin"
        reg.TextBox3.Text = "aikotoba"
        TestData.Answer(DialogResult.OK)
        reg.Button3.PerformClick()
        Assert.Contains("暗証番号がちがいます。", TestData.Messages.Last())
        Assert.Equal("未登録ﾕｰｻﾞｰ", AppState.TitleText)
        Assert.True(reg.Button3.Visible)
        Assert.Equal(drive, IO.File.ReadAllBytes(driveFile))

        reg.Button1.PerformClick()
        TestData.Pump()
        Assert.True(main.Visible)
    End Sub
End Class
