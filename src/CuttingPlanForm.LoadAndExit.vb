' Loads and saves this form's conditions and runs its opening and closing. On Load, two
' CuttingData values are kept in fields, nineteen condition values are read by line position from
' F10_BM条件.DAT in the memo folder into AppState and fields, the window is positioned, groups and
' grids are built, and the result list window is reopened if it was left open. On exit, the result
' list geometry is captured, the same nineteen values are written back in the same order, the kept
' CuttingData values are put back, the other forms are shown again and this form is disposed.
' _searchText decides whether a FormClosing event still needs to run the exit steps.
Partial Public Class CuttingPlanForm
    Inherits Form

    Friend WithEvents ColumnSeq As DataGridViewTextBoxColumn
    Friend WithEvents ButtonOk As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelHeader1 As Label
    Friend WithEvents LabelHeader2 As Label
    Friend WithEvents ButtonPrevious As Button
    Friend WithEvents ButtonNext As Button
    Friend WithEvents ButtonAdd As Button
    Friend WithEvents ButtonRemove As Button
    Friend WithEvents ButtonApply As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents TextBoxFactor As TextBox
    Friend WithEvents TextBoxLength As TextBox
    Friend WithEvents TextBoxWeight As TextBox
    Friend WithEvents ButtonUnitSelect As Button
    Friend WithEvents ButtonRefresh As Button
    Friend WithEvents TextBoxPitch As TextBox
    Friend WithEvents ButtonEdit As Button
    Friend WithEvents ButtonDelete As Button
    Friend WithEvents TextBoxCount As TextBox
    Friend WithEvents LabelUnit As Label
    Friend WithEvents LabelCaption As Label
    Friend WithEvents LabelNote As Label
    Friend WithEvents PanelMain As Panel
    Friend WithEvents ButtonStart As Button
    Friend WithEvents ButtonStop As Button
    Friend WithEvents LabelStatus As Label
    Friend WithEvents LabelValue As Label
    Friend WithEvents LabelFunctionKey As Label
    Friend WithEvents TextBoxInput As TextBox
    Friend WithEvents ButtonSearch As Button
    Friend WithEvents LabelTitle As Label
    Friend WithEvents ButtonOpen As Button
    Friend WithEvents ColumnFactor As DataGridViewTextBoxColumn
    Friend WithEvents ColumnLength As DataGridViewTextBoxColumn
    Friend WithEvents ColumnWeight As DataGridViewTextBoxColumn
    Friend WithEvents ColumnPitch As DataGridViewTextBoxColumn
    Friend WithEvents ColumnCount As DataGridViewTextBoxColumn
    Friend WithEvents ColumnUnit As DataGridViewTextBoxColumn
    Friend WithEvents ColumnName As DataGridViewTextBoxColumn
    Friend WithEvents TextBoxFileName As TextBox
    Friend WithEvents GroupBoxDisplay As GroupBox
    Friend WithEvents RadioButtonSixtyPoints As RadioButton
    Friend WithEvents RadioButtonThirtyPoints As RadioButton
    Friend WithEvents TabPageMain As TabPage
    Friend WithEvents GroupBoxPosition As GroupBox
    Friend WithEvents RadioButtonNoExplicitPoint As RadioButton
    Friend WithEvents RadioButtonExplicitPoint As RadioButton

    ''' <summary>
    ''' Set to 終了No on Load and to 終了OK when ExitForm starts; OnFormClosing runs ExitForm only while
    ''' it still holds 終了No.
    ''' </summary>
    Dim _searchText As String    ' 終了No / 終了OK
    ''' <summary>
    ''' _nameText and _weight are copies of CuttingData.f10_ba_nyuryoku_kado_rnk_keisan and
    ''' f10_ba_nyuryoku_loadPara taken on Load; ExitForm writes them back, undoing the text OnLoad
    ''' assigns to the first.
    ''' </summary>
    Dim _nameText As String
    Dim _weight As Object
    Dim _memoText As String

    ''' <summary>
    ''' Runs the full exit sequence when RefreshButton is clicked.
    ''' </summary>
    Private Sub OnExitClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ExitForm()
    End Sub
    ''' <summary>
    ''' 閉じるボタン押し時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExitForm()

        ' Marked first so that a FormClosing raised during or after these steps does not start
        ' ExitForm a second time.
        _searchText = "終了OK"

        RenameAndCopyCutFiles()

        ' The result list's position and height are taken only while it is visible; when hidden,
        ' Count17, Count18 and Count19 keep their earlier values. This must come before
        ' SaveConditions, which writes them as items 13 to 15 and Text46 as item 16.
        If My.Forms.ResultListForm.ResultList.Visible = True Then
            AppState.Count18 = My.Forms.ResultListForm.Top
            AppState.Count17 = My.Forms.ResultListForm.Left
            AppState.Count19 = My.Forms.ResultListForm.Height
            AppState.Text46 = "開いた状態"
            My.Forms.ResultListForm.Hide()
        Else
            AppState.Text46 = "閉じた状態"
        End If

        ''BM条件ﾌｧｲﾙ書込
        SaveConditions()

        RewriteConditionFile()

        CuttingData.Records = Nothing
        Items = Nothing
        AppState.LastSelectedItem = "未実施"
        ' Puts back the values OnLoad kept, replacing the text OnLoad put in
        ' f10_ba_nyuryoku_kado_rnk_keisan.
        CuttingData.f10_ba_nyuryoku_kado_rnk_keisan = _nameText
        CuttingData.f10_ba_nyuryoku_loadPara = _weight

        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.DataGridView1.Focus()

        ' Disposes this form and then MaterialPlanForm, whose owner OnLoad set to this form.
        Me.Dispose()
        My.Forms.MaterialPlanForm.Dispose()

    End Sub

    ''BM条件ﾌｧｲﾙ書込
    Private Sub SaveConditions()

        ' Writes nineteen items whose order matches the line positions LoadConditions reads back:
        ' slot n here becomes case n there, so a slot must be added or moved in both places
        ' together.
        Dim intKomokuSu As Short '項目数
        Dim sFile As String '書込ﾌｧｲﾙ名（フルパス)

        'BM条件ﾌｧｲﾙ(F10_BM条件.DAT)
        intKomokuSu = 19
        sFile = AppState.MemoFolder & "\F10_BM条件.DAT"
        ' ReDim to 19 gives indices 0 to 19; index 0 stays unused so slot numbers equal item
        ' numbers. Slot 6 takes Count04, which LoadConditions sets equal to Count03 read from item
        ' 6.
        ReDim AppState.SheetNames(intKomokuSu)
        AppState.SheetNames(1) = AppState.Padding17.ToString
        AppState.SheetNames(2) = AppState.Count01.ToString
        AppState.SheetNames(3) = AppState.Count02.ToString
        AppState.SheetNames(4) = AppState.Padding18.ToString
        AppState.SheetNames(5) = AppState.Padding19.ToString
        AppState.SheetNames(6) = AppState.Count04.ToString
        AppState.SheetNames(7) = CStr(_quantity)
        ' Items 8 to 12 hold this form's and MaterialPlanForm's current position; on the next load
        ' items 8 and 9 go to Padding12 and Padding13, which OnLoad applies as Top and Left.
        AppState.SheetNames(8) = Top.ToString
        AppState.SheetNames(9) = Left.ToString
        AppState.SheetNames(10) = My.Forms.MaterialPlanForm.Top.ToString
        AppState.SheetNames(11) = My.Forms.MaterialPlanForm.Left.ToString
        AppState.SheetNames(12) = My.Forms.MaterialPlanForm.Height.ToString
        AppState.SheetNames(13) = AppState.Count18.ToString
        AppState.SheetNames(14) = AppState.Count17.ToString
        AppState.SheetNames(15) = AppState.Count19.ToString
        AppState.SheetNames(16) = AppState.Text46
        AppState.SheetNames(17) = _sortOrder.ToString
        AppState.SheetNames(18) = AppState.Path07
        AppState.SheetNames(19) = _printTitle
        RegistrationModule.WriteFormattedFile(intKomokuSu, sFile)

        ' Shrinks the shared array back to two elements once the file is written, dropping the
        ' nineteen values.
        ReDim AppState.SheetNames(1)
    End Sub

    Private Sub OnFormClosing(ByVal sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Still 終了No means ExitForm has not run, as when the form is closed with Esc; after
        ' ExitForm the marker is 終了OK and nothing repeats.
        If _searchText = "終了No" Then
            'ESCキーの場合
            ExitForm()
        End If
    End Sub

    Private Sub OnLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both CuttingData values are kept before the next steps overwrite one of them; ExitForm
        ' restores both.
        _weight = CuttingData.f10_ba_nyuryoku_loadPara
        _nameText = CuttingData.f10_ba_nyuryoku_kado_rnk_keisan

        CuttingData.f10_ba_nyuryoku_kado_rnk_keisan = "単位重量(Kg/m)に、長さを掛ける"

        _searchText = "終了No"

        LabelFunctionKey.Text = "F10" '使用画面

        ' Making this form the owner keeps MaterialPlanForm and ResultListForm displayed above it.
        My.Forms.MaterialPlanForm.Owner = Me

        My.Forms.ResultListForm.Owner = Me

        ClearResultDisplay()

        StatusLabel.Text = AppState.Option07
        FooterLabel.Text = ""
        LabelOne.Text = ""
        LabelTwo.Text = ""
        TimeLabel.Text = ""
        TotalLabel.Text = ""
        LabelHeader1.Text = ""
        TextBoxFileName.Text = ""

        _headerText = "非表示"
        MainTabs.Hide()

        ' LoadConditions must run before Top and Left are set below, since it fills Padding12 and
        ' Padding13 from items 8 and 9 of the conditions file.
        Call LoadConditions()

        '書名の設定
        Dim w_bf_shomeiHon As String = "F10"
        My.Forms.LogWindow.SetScreenId(w_bf_shomeiHon)

        Call LoadConditionFile()

        Top = CInt(AppState.Padding12)
        Left = CInt(AppState.Padding13)
        AppState.Text01 = ""
        Call BuildGroups()

        Call CopyGroupsToResults()
        Call ExportRelatedFiles()

        LoadRecordGrid()
        InitializeSelection()

        AppState.Mode01 = 1
        ' With Mode01 fixed at 1, CurrentBase is taken from the BaseValue of ModeTable entry 1.
        CuttingData.CurrentBase = CuttingData.ModeTable(AppState.Mode01).BaseValue

        MessageLabel.Text = ""
        MessageLabel.Visible = False
        LoadProgressBar.Visible = False
        AppState.StatusNote = "未選択"
        ImportButton.Visible = False

        ' Reopens the result list at the position and height read from items 13 to 15 when item 16
        ' recorded it as open.
        If AppState.Text46 = "開いた状態" Then
            My.Forms.ResultListForm.Show()
            My.Forms.ResultListForm.Location = New Point(AppState.Count17, AppState.Count18)
            My.Forms.ResultListForm.Height = AppState.Count19
            My.Forms.ResultListForm.LayoutControls()
        End If

        ' ApplyDefaults runs after the saved values are applied, so on a first run its defaults
        ' replace them, including Top and Left set to 0.
        ApplyDefaults()

        AppState.Path06 = "Form10"

        AppState.Count06 = 0
        _copyCount = 0
        _statusText = "非表示"

        OptionsGroup.Enabled = False
        FilterGroup.Enabled = False

    End Sub

    '初期値設定
    Private Sub ApplyDefaults()
        ' Nothing is set while DetailText05 is 未実施.
        If AppState.DetailText05 = "未実施" Then
            Exit Sub
        End If

        ' This block runs while DetailText09 is 未実施; it ends by stamping DetailText09 with the
        ' current time and saving through MainForm.SaveInitData, so later loads skip it as long as
        ' that saved value holds.
        If AppState.DetailText09 = "未実施" Then

            '画面のウィンドウ位置を設定
            Top = 0
            Left = 0
            'デフォルトの値設定
            AppState.Padding17 = 3
            NameTextBox.Text = CStr(AppState.Padding17)
            AppState.Count01 = 0
            AddressTextBox.Text = CStr(AppState.Count01)
            AppState.Count02 = 0
            EmailTextBox.Text = CStr(AppState.Count02)
            AppState.Padding18 = 1.5
            CityTextBox.Text = CStr(AppState.Padding18)
            AppState.Padding19 = 0.1
            CountryTextBox.Text = CStr(AppState.Padding19)
            AppState.Count03 = 30
            CodeTextBox.Text = CStr(AppState.Count03)
            ' Count04 mirrors Count03, as LoadConditions also does, since SaveConditions writes
            ' Count04 as item 6.
            AppState.Count04 = AppState.Count03

            _memoText = "材料計画書"

            'ウィンドウで分離時サイズ
            AppState.Count18 = 0
            ' Default result list placement: left 785, top 0, height 408, used for the Location
            ' and Height set below.
            AppState.Count17 = 785
            AppState.Count19 = 408

            '結果一覧の表示及び位置設定
            My.Forms.ResultListForm.Show()
            My.Forms.ResultListForm.Location = New Point(AppState.Count17, AppState.Count18)
            My.Forms.ResultListForm.Height = AppState.Count19
            My.Forms.ResultListForm.LayoutControls()

            AppState.Text46 = "閉じた状態"
            My.Forms.ResultListForm.Hide()

            RadioButtonSixtyPoints.Checked = True
            RadioButtonExplicitPoint.Checked = True

            AppState.DetailText09 = Date.Now.ToString
            My.Forms.MainForm.SaveInitData()
        End If

    End Sub

    'BM条件ファイル読込
    Private Sub LoadConditions()
        Dim sValue As String
        Dim gyoSu, fileNo, eqPos As Integer
        Dim key As String '「=」位置の左側
        Dim sLine As String = ""
        Dim iniStr As String
        Dim w_hiritu As String = ""

        'ファイルを開く
        fileNo = FreeFile()
        ' The file must exist: FileOpen in Input mode raises an error otherwise and nothing here
        ' handles it.
        Dim iniFileName As String = AppState.MemoFolder & "\F10_BM条件.DAT"
        FileOpen(fileNo, iniFileName, OpenMode.Input)
        gyoSu = 0
        '1行読み込み
        While Not EOF(fileNo)
            iniStr = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(iniStr, w_hiritu)
            sLine = Mid(w_hiritu, 1, 1)
            '行の先頭文字列が;なら不要な行
            If sLine = ";" Then
                Continue While
            End If
            ' A line that is not a comment and has no "=" gives an empty key and the whole line as
            ' the value.
            eqPos = w_hiritu.IndexOf("=") '「=」の位置
            key = w_hiritu.Substring(0, Math.Max(eqPos, 0))
            ' For example, if the fourth counted line is a=1.5, eqPos is 1, sValue is 1.5 and case
            ' 4 sets Padding18 to 1.5. Val reads the leading number, so a non-numeric value gives
            ' 0.
            sValue = w_hiritu.Substring(eqPos + 1) '「=」の右から後を格納

            gyoSu = gyoSu + 1

            Select Case gyoSu
                Case 1
                    AppState.Padding17 = Val(sValue)
                Case 2
                    AppState.Count01 = Val(sValue)
                Case 3
                    AppState.Count02 = Val(sValue)
                Case 4
                    AppState.Padding18 = Val(sValue)
                Case 5
                    AppState.Padding19 = Val(sValue)
                Case 6
                    AppState.Count03 = Val(sValue)
                Case 7
                    _quantity = Val(sValue)
                Case 8
                    '本画面位置
                    AppState.Padding12 = Val(sValue)
                Case 9
                    '本画面位置
                    AppState.Padding13 = Val(sValue)
                Case 10
                    AppState.Padding14 = Val(sValue)
                Case 11
                    AppState.Padding15 = Val(sValue)
                Case 12
                    AppState.Padding16 = Val(sValue)
                Case 13
                    AppState.Count18 = Val(sValue)
                Case 14
                    AppState.Count17 = Val(sValue)
                Case 15
                    AppState.Count19 = Val(sValue)
                Case 16
                    '結果一覧の表示状態
                    AppState.Text46 = sValue
                Case 17
                    _sortOrder = Val(sValue)
                Case 18
                    AppState.Path07 = sValue
                Case 19
                    _printTitle = sValue
            End Select

        End While

        FileClose(fileNo)
        ' Text boxes are filled from the values just read, and Count04 is kept equal to Count03.
        NameTextBox.Text = CStr(AppState.Padding17)
        AddressTextBox.Text = CStr(AppState.Count01)
        EmailTextBox.Text = CStr(AppState.Count02)
        CityTextBox.Text = CStr(AppState.Padding18)
        CountryTextBox.Text = CStr(AppState.Padding19)
        CodeTextBox.Text = CStr(AppState.Count03)
        AppState.Count04 = AppState.Count03


        ' Only the two marker strings select a radio button on MaterialPlanForm; any other item 18
        ' leaves both as they were. The same holds for item 17 values other than 30 or 60 and item
        ' 19 text other than the two markers.
        Select Case AppState.Path07
            Case "最初の行を表示"
                My.Forms.MaterialPlanForm.ShowFirstRowRadio.Checked = True
            Case "最後の行を表示"
                My.Forms.MaterialPlanForm.ShowLastRowRadio.Checked = True
        End Select

        Select Case _sortOrder
            Case 30
                RadioButtonThirtyPoints.Checked = True
            Case 60
                RadioButtonSixtyPoints.Checked = True
        End Select
        Select Case _printTitle
            Case "0ﾎﾟｲﾝﾄを明示"
                RadioButtonExplicitPoint.Checked = True
            Case "0ﾎﾟｲﾝﾄを明示しない"
                RadioButtonNoExplicitPoint.Checked = True

        End Select
    End Sub


End Class
