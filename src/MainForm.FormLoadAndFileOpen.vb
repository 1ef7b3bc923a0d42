' Sets up the main form and loads or appends record data files. On load it reads the condition
' table file into CuttingData.GridColumns, sizes RecordGrid and the label row above it from that
' table, loads the other settings and starts a timer whose tick marks startup complete. After that
' mark, the width handlers keep each column within its stored limits and save the new width back
' into GridColumns, and RewriteConditionFile can write those widths back in the same line order
' that LoadConditionTable reads. The New and Add buttons run BrowseDataFile, then
' HandleImportResult, then LoadRecordsFromFile, which fills CuttingData.DetailRows and counts the
' records in AppState.PageCount. F9 deletes the files in BackupFolder that carry the last chosen
' file's base name and flashes LogoPicture red through RefreshTimer.
Imports System.IO

Partial Public Class MainForm
    Inherits Form



#Region "*** の処理 ***"


    '-------------------------------------------------------------------------
    Public Sub SaveInitData()

        ' nl is both the upper bound of SheetNames and the count passed to WriteFormattedFile, so
        ' the two always match. Slots 1 to 20 hold DetailText03 to DetailText22, and slot 0 is
        ' left empty.
        Dim nl As Short
        Dim by$

        '--------------- 各ﾌｫｰﾑ初期化.DAT ---------------
        nl = 20
        ' Same folder and "F01_" prefix as the condition table file, but a separate file.
        by$ = AppState.MemoFolder & "\F01_" & "各ﾌｫｰﾑ初期化.DAT"

        '配列の大きさを変える場合 必要
        ReDim AppState.SheetNames(nl)
        'INIファイルに書く変数 代入
        AppState.SheetNames(1) = AppState.DetailText03
        AppState.SheetNames(2) = AppState.DetailText04
        AppState.SheetNames(3) = AppState.DetailText05
        AppState.SheetNames(4) = AppState.DetailText06
        AppState.SheetNames(5) = AppState.DetailText07
        AppState.SheetNames(6) = AppState.DetailText08
        AppState.SheetNames(7) = AppState.DetailText09
        AppState.SheetNames(8) = AppState.DetailText10
        AppState.SheetNames(9) = AppState.DetailText11
        AppState.SheetNames(10) = AppState.DetailText12
        AppState.SheetNames(11) = AppState.DetailText13
        AppState.SheetNames(12) = AppState.DetailText14
        AppState.SheetNames(13) = AppState.DetailText15
        AppState.SheetNames(14) = AppState.DetailText16
        AppState.SheetNames(15) = AppState.DetailText17
        AppState.SheetNames(16) = AppState.DetailText18
        AppState.SheetNames(17) = AppState.DetailText19
        AppState.SheetNames(18) = AppState.DetailText20
        AppState.SheetNames(19) = AppState.DetailText21
        AppState.SheetNames(20) = AppState.DetailText22
        AppState.CurrentProjectName = AppState.CurrentProjectName

        'INIファイルを書く
        Call RegistrationModule.WriteFormattedFile(nl, by$)
        'INIファイルに書く為 空にする
        ReDim AppState.SheetNames(1)

    End Sub

    '-------------------------------------------------------------------------
    Private Sub RewriteConditionFile()

        ' Rewrites the condition table file in place with the current column settings. Every line
        ' is read into memory first, because reopening the file in Output mode truncates it.
        Dim nl%
        Dim seq As Object
        Dim jlno%
        Dim rowNo%
        Dim mm$
        Dim by As Object
        Dim hh As Object
        Dim f As Object
        Dim dd$
        Dim yy$, i$
        Dim moto As String
        Dim koko As String
        Dim jj() As String
        Dim sssx As Single
        Dim file As String
        Dim ii As Object

        dd$ = ""
        mm$ = ""
        koko = ""
        '------------------------------
        ReDim jj(50)

        '------------------ ファイル ---------------------------
        f = FreeFile()
        file = AppState.MemoFolder & "\F01_" & "表条件.DAT"
        Call FileOpen(CInt(f), file, OpenMode.Input)
        seq = 0
        Do While Not EOF(CInt(f))
            moto = LineInput(CInt(f))
            Call RegistrationModule.StripEnclosingQuotes(moto, koko)
            '----------------
            jj(seq) = koko
            '-----------------------------------------------
            seq = seq + 1
        Loop
        ' After the loop, seq is one past the last line read, so it is stepped back to the last
        ' index. For an empty file it becomes -1, and the write loop below then writes nothing.
        seq = seq - 1
        '---------------------------------------------------
        FileClose(CInt(f))

        '----------------------------------------------------------------

        f = FreeFile()
        ' Output mode truncates the file. From here on, jj is the only copy of its contents.
        Call FileOpen(CInt(f), file, OpenMode.Output)
        '-----------------------------
        jlno% = 0
        For ii = 0 To seq

            moto = jj(ii)
            mm$ = Mid(moto, 1, 1)

            ' Comment lines starting with ";" are written back unchanged, wrapped in quotes again
            ' because StripEnclosingQuotes removed them on input.
            If mm$ = ";" Then

                PrintLine(CInt(f), Chr(34) & moto & Chr(34))

            Else
                hh = Len(moto)
                ' The text up to and including the first "=" is kept. If the line has no "=",
                ' InStr gives 0 and Mid gives an empty prefix.
                by = InStr(moto, "=")
                '--------------------------------------
                i$ = Mid(moto, 1, CInt(by))
                '-----------------------------
                jlno% = jlno% + 1
                ' The Nth non-comment line takes GridColumns(N - 1), so the order of data lines in
                ' the file decides which column each line stores. LoadConditionTable relies on the
                ' same order.
                rowNo% = jlno% - 1
                dd$ = Trim(CuttingData.GridColumns(rowNo%).ColumnKey) & ","
                dd$ = dd$ & Trim(CuttingData.GridColumns(rowNo%).HeaderText) & ","
                ' Str puts a leading space before non-negative numbers, and Trim removes it, so
                ' the field holds only the digits.
                dd$ = dd$ & Trim(Str(CuttingData.GridColumns(rowNo%).BaseWidth)) & ","
                dd$ = dd$ & Trim(Str(CuttingData.GridColumns(rowNo%).MinWidth)) & ","
                dd$ = dd$ & Trim(Str(CuttingData.GridColumns(rowNo%).MaxWidth)) & ","
                '-------------------------------------------
                sssx = CuttingData.GridColumns(rowNo%).ColumnWidth
                dd$ = dd$ & Trim(Str(sssx))
                '-----------------------------------------------
                yy$ = Chr(34) & i$ & dd$ & Chr(34)
                PrintLine(CInt(f), yy$)
                '--------------------------------------------------------------
                nl% = nl%

            End If

        Next ii
        '-------------------------------
        Call FileClose(CInt(f))

    End Sub


    '-------------------------------------------------------------------------
    Private Sub LoadConditionTable()

        ' Reads the condition table into GridColumns(0) to GridColumns(9). Lines starting with ";"
        ' are skipped, and only the first ten data lines are used. Data lines past the tenth are
        ' read but ignored.
        Dim jlno As Object
        Dim mm$
        Dim nl%
        Dim cc As Object
        Dim hh As Object
        Dim f As Object
        Dim neww$
        Dim kk() As String
        Dim lines() As String
        Dim moto As String
        Dim koko As String = ""
        Dim file As String
        Dim ii%

        mm$ = ""

        '-------------------------

        '読み込んでDim の取得
        ReDim kk(10)
        ReDim lines(11)
        '------------------ ファイル ---------------------------
        f = FreeFile()
        file = AppState.MemoFolder & "\F01_" & "表条件.DAT"

        Call FileOpen(CInt(f), file, OpenMode.Input)

        jlno = 0
        Do Until EOF(CInt(f))
            moto = LineInput(CInt(f))
            Call RegistrationModule.StripEnclosingQuotes(moto, koko)

            mm$ = Mid(koko, 1, 1)

            If mm$ = ";" Then
            Else
                hh = Len(koko)
                cc = InStr(koko, "=")
                '-----------------------------
                neww$ = Mid(koko, cc + 1, hh - cc + 1)
                '-----------------------------
                jlno = jlno + 1
                Select Case jlno
                    Case 1
                        lines(0) = neww$
                    Case 2
                        lines(1) = neww$
                    Case 3
                        lines(2) = neww$
                    Case 4
                        lines(3) = neww$
                    Case 5
                        lines(4) = neww$
                    Case 6
                        lines(5) = neww$
                    Case 7
                        lines(6) = neww$
                    Case 8
                        lines(7) = neww$
                    Case 9
                        lines(8) = neww$
                    Case 10
                        lines(9) = neww$
                End Select
            End If
        Loop
        '-----------------------------
        Call FileClose(CInt(f))

        ' Each of the ten entries needs at least six comma-separated fields. A missing line or a
        ' missing field leaves kk too short for kk(1) to kk(5), and reading it raises an
        ' exception.
        For ii% = 0 To 9
            kk = Split(lines(ii%), ",")
            nl% = UBound(kk)
            CuttingData.GridColumns(ii%).ColumnKey = kk(0)
            CuttingData.GridColumns(ii%).HeaderText = kk(1)
            ' Fields 2 to 5 must convert with CSng. Text that is not a number raises an
            ' InvalidCastException.
            CuttingData.GridColumns(ii%).BaseWidth = CSng(kk(2))
            CuttingData.GridColumns(ii%).MinWidth = CSng(kk(3))
            CuttingData.GridColumns(ii%).MaxWidth = CSng(kk(4))
            CuttingData.GridColumns(ii%).ColumnWidth = CSng(kk(5))
        Next ii%

    End Sub

    '-------------------------------------------------------------------------
    Private Sub ConfigureGrid()

        ' Must run after LoadConditionTable, because headers and widths come from GridColumns. The
        ' grid shows nine columns, so GridColumns(9) is not used here.
        Dim nl%

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Me.RecordGrid.ColumnCount = 9
        Me.RecordGrid.RowCount = 11
        Me.RecordGrid.ColumnHeadersHeight = 30
        ' Only rows 0 to 9 get height 21, and the eleventh row keeps the default height.
        For nl% = 0 To 9
            Me.RecordGrid.Rows(nl%).Height = 21
        Next nl%
        For nl% = 0 To 8
            Me.RecordGrid.Columns(nl%).HeaderText = Trim(CuttingData.GridColumns(nl%).HeaderText)
            ' Width is an Integer, so the Single ColumnWidth is rounded when it is assigned.
            Me.RecordGrid.Columns(nl%).Width = CuttingData.GridColumns(nl%).ColumnWidth
        Next nl%

    End Sub

    '-------------------------------------------------------------------------
    Private Sub OnKeyDownF9(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F9
                ' Option07 holds the base name of the last file chosen in BrowseDataFile, and
                ' OnFormLoad clears it. Until a file has been chosen, F9 deletes nothing.
                If AppState.Option07 = "" Then
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Else
                    '----------------
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    Call DeleteStaleFiles()
                End If
            Case Else
                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select

    End Sub

    '-------------------------------------------------------------------------
    Private Sub DeleteStaleFiles()

        ' Deletes every top-level file in BackupFolder named after Option07 with any extension,
        ' except those whose first or last extension is MEI or IND in any letter case.
        Dim cc$, dd$, ww$, ss$
        Dim nl As Short
        Dim moto As String, kiroku$
        Dim data() As String

        '--------------------------------------------------
        ss$ = "ﾌｧｲﾙ無し"
        '---------------
        '
        kiroku$ = AppState.Option07 & ".*"
        ' Full folder path with a trailing separator. Removing it from each full path returned by
        ' GetFiles leaves only the file name.
        dd$ = Path.GetFullPath(AppState.BackupFolder) & Path.DirectorySeparatorChar
        ww$ = ""
        nl = 0
        ReDim data(2)
        moto = ""
        '
        For Each moto In My.Computer.FileSystem.GetFiles(AppState.BackupFolder, FileIO.SearchOption.SearchTopLevelOnly, kiroku$)

            cc$ = moto.Replace(dd$, "")
            ' data(1) is the text after the first dot, so "A01.mei" and "A01.MEI.bak" are both
            ' kept, while "A01.tmp" is deleted. A file whose last extension is MEI or IND, such as
            ' the member file "A01.2.MEI", is kept too.
            data = Split(cc$, ".")
            '------------------------
            ww$ = UCase(data(1))
            '------------------
            If ww$ = "MEI" Or ww$ = "IND" Or UCase(Path.GetExtension(cc$)) = ".MEI" Or UCase(Path.GetExtension(cc$)) = ".IND" Then

                AppState.CurrentProjectName = AppState.CurrentProjectName

            Else

                ' nl counts the files actually deleted. It decides below whether the warning flash
                ' is shown.
                nl = nl + 1
                '-----------------------------
                Call My.Computer.FileSystem.DeleteFile(moto)
                '-----------------------------
                AppState.CurrentProjectName = AppState.CurrentProjectName
                '------------------------------------------------------------------------------
            End If

            AppState.CurrentProjectName = AppState.CurrentProjectName
            '------------------------------------------------------------------------------

        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName
        '-----------------------
        If nl <> 0 Then

            '--------------
            LogoPicture.BackColor = Color.Red
            RefreshTimer.Interval = 30
            RefreshTimer.Enabled = True

        End If


    End Sub

    '-------------------------------------------------------------------------
    Private Sub OnWarningTimerTick(sender As Object, e As System.EventArgs) Handles RefreshTimer.Tick

        ' Disabling the timer makes each red flash last one tick.
        LogoPicture.BackColor = SystemColors.Control
        RefreshTimer.Enabled = False
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    '------------------------------------------
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' ExitApplication runs only while _closingState holds "終了No", which OnFormLoad sets. Any
        ' other value lets the form close without calling it.
        Select Case _closingState
            Case "終了No"
                Call ExitApplication()
        End Select

    End Sub


    '-------------------------------------------------------------------------
    Private Sub OnFormLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '-----------------------
        _closingState = "終了No"
        '------------------------------------------------------------
        Me.InfoLabel.Text = "F01"
        '------------------------------------------------------------
        AppState.ProjectFolder = My.Computer.FileSystem.CurrentDirectory
        ' ProjectFolder is set to the current directory before LoadDriveSettings runs.
        Call LoadDriveSettings()
        '------------------------------
        Call RegistrationModule.ExportDriveFile()
        AppState.CustomerName = "2019_0524"
        Me.Text = "  よろずや 2019     ( " & AppState.CustomerName & " ) "

        '-----------------------------------------------
        My.Forms.MaterialMasterForm.Owner = Me
        ' Making this form the owner keeps both forms above it and closes them together with it.
        My.Forms.MaterialForm.Owner = Me

        '-----------------
        Call LoadConditionTable()
        Call ConfigureGrid()
        '-----------------
        Call AlignColumnLabels()
        '-------------------------------------------------------------------

        '-------------------
        WaitPanel.Visible = False


        ' The tick sets StartupStatus to "起動完了". Until then the width handlers leave column widths
        ' unchecked.
        StartupTimer.Interval = 10
        StartupTimer.Enabled = True


        Call LoadSettingsFile()
        '----------------------
        Call LoadPrintSettings()
        Call LoadInputManagement()
        '-----------------
        Call LoadMaterialMaster()
        Call LoadMaterials()
        Call LoadInitFile()
        '--------------------------------
        SubPanel.Hide()
        '-------------------------------------------
        AppState.DetailText01 = "隠す"
        ' These values mark the form as freshly loaded. Clearing Option07 disables F9 deletion
        ' until a file is chosen.
        AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態"
        AppState.DetailText02 = "戻り指示ではない"
        AppState.LastSelectedItem = "未実施"
        AppState.Option07 = ""
        '---------------------------
        Select Case AppState.NoneOption
            Case "行わない"
            Case "初期化実施"
                ' RestoreLayout runs only when NoneOption is "初期化実施". "行わない" or any other value
                ' skips it.
                Call RestoreLayout()
                '-----------------------------
        End Select

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        NoteBox.Text = ""
        TitleBox.Text = ""
        FileNameBox.Text = ""
        RowCountLabel.Text = ""
        MessageLabel.Text = ""

        '----------------
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


    '-------------------------------------------------------------------------
    Private Sub ShowHelpTooltip()
        'ToolTip
        Me.HintToolTip.SetToolTip(Me.DataIcon, "qqqqqqqqqqqqq")

        Dim s As String
        ' The button tooltip is two lines joined by vbCrLf.
        s = "よろずやデータ群の編集 （データの削除、複写）" & vbCrLf
        s = s & "データフォルダーの変更(などAA)"
        Me.ToolbarButtonFive.ToolTipText = s


    End Sub

    '-------------------------------------------------------------------------
    Private Sub HideHelpTooltip()
        'ToolTip
        Me.HintToolTip.SetToolTip(Me.DataIcon, "")

        Dim s As String
        s = "よろずやデータ群の編集 （データの削除、複写）" & vbCrLf
        s = s & "データフォルダーの変更(などAA)"

        ' Hiding clears both the icon tooltip and the toolbar button tooltip.
        Me.ToolbarButtonFive.ToolTipText = ""


    End Sub

    '------------------------------------------------------------------------
    Private Sub OnStartupTimerTick(sender As Object, e As System.EventArgs) Handles Timer1.Tick

        '----------------------------------------------
        StartupTimer.Enabled = False
        '-------------------------
        AppState.StartupStatus = "起動完了"
        '------------
        If AppState.LabelText02 = "行わない" Then CuttingData.ModeText = "non" : ModeBox.Text = CuttingData.ModeText


    End Sub

    '------------------------------------------------------------------------
    Private Sub OnNewClick(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click

        '+++++++++++++++++++++++++++++++++++++++++++++
        AppState.DrawingNumber = "新規"
        Dim stt As String = ""
        ' stt is passed by reference and comes back as "ＯＫ" or "ＮＧ".
        Call BrowseDataFile(stt)
        HandleImportResult(stt)

    End Sub

    '------------------------------------------------------------------------
    Private Sub OnAddClick(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click

        '+++++++++++++++++++++++++++++++++++++++++++++
        AppState.DrawingNumber = "追加"
        AppState.SaveNotRequired = "ﾃﾞｰﾀの追加を行った"
        Dim stt As String = ""
        Call BrowseDataFile(stt)
        HandleImportResult(stt)

    End Sub


    ''' <summary>
    ''' ConvertData runs first, even when ssx is "ＮＧ". Records load only if the converter's flags
    ''' allow it and ssx is "ＯＫ".
    ''' </summary>
    Sub HandleImportResult(ByVal ssx As Object)

        Dim nl%
        Dim ii As Object

        '----------------------------
        Call DataConverter.ConvertData(ssx)
        '--------------

        Select Case AppState.NoteText01
            Case "新ﾊﾞｰｼﾞｮﾝ"
            ' "旧ﾊﾞｰｼﾞｮﾝ" ends the import here. "新ﾊﾞｰｼﾞｮﾝ" or any other value continues.
            Case "旧ﾊﾞｰｼﾞｮﾝ"
                '----------------
                AppState.CurrentProjectName = AppState.CurrentProjectName
                '--------------------------------------------
                Exit Sub

        End Select

        '----------------------
        nl% = 0
        '-------------------------------------
        Select Case AppState.NoteText04
            Case "データの変換確認ＯＫ"
            ' Stops when the conversion was cancelled. Any other value of NoteText04 continues.
            Case "データの変換作業は中止"
                Exit Sub
                '----------------------------
        End Select


        ii = ssx
        '----------
        Select Case ii

            Case "ＯＫ"

                '--- 読み込み 追加 -----------------------
                Call LoadRecordsFromFile()
                '-------------------
                Call RefreshRowGrid()
                '-----------------------------------

                '----下へスクロールする-------------
                If AppState.PageCount > AppState.MarginTop Then
                    ' Scrolls near the end once there are more records than MarginTop. For
                    ' example, PageCount 50 and MarginTop 20 make row 32 the first row shown.
                    nl% = AppState.PageCount - AppState.MarginTop + 2
                    Me.RecordGrid.FirstDisplayedScrollingRowIndex = nl%
                End If
                '--------------------
                AppState.CurrentProjectName = AppState.CurrentProjectName
                '------------------------------
                If AppState.Approver = "ｲﾝﾃﾞｯｸｽﾌｧｲﾙ無し" Then
                    AppState.NoteText05 = "ｲﾝﾃﾞｯｸｽだけの新規作成"
                    My.Forms.ItemRegistrationForm.Show()
                End If
                '--------------

            Case "ＮＧ"

                '----------


        End Select


    End Sub

    '------------------------------------------------------------------------
    Private Sub BrowseDataFile(ByRef ssx As Object)

        Dim nl%
        Dim data(30) As String

        '-----------------------------------
        OpenDataDialog.InitialDirectory = AppState.ReportFolder
        ' Only *.MEI files are offered, and the dialog opens in the folder used last.
        OpenDataDialog.Filter = "よろずやﾌｧｲﾙ(*.MEI)|*.MEI"
        '-----------------
        OpenDataDialog.FilterIndex = 2
        '-----------------------
        OpenDataDialog.FileName = ""
        '-----------------
        Dim dr As DialogResult = OpenDataDialog.ShowDialog()
        Dim nl2 As Integer
        '----------------------
        Select Case dr
            Case Windows.Forms.DialogResult.OK
                '-----------
                AppState.Option06 = OpenDataDialog.FileName.Replace("/", "\")
                '-----------
                data = Split(AppState.Option06, "\")
                nl% = UBound(data)
                '------------
                Dim path2 As String
                Dim lenAll, lenName As Short
                Dim moto As String
                Dim baseCode As Short
                Dim hen As String
                Dim sw2 As String
                '-------------
                moto = data(nl%)
                lenAll = Len(AppState.Option06)
                lenName = Len(moto)
                ' Cuts the file name and its separator off the path. For "C:\D\A01.MEI", lenAll is
                ' 12 and lenName is 7, so Mid(…, 1, 4) gives "C:\D", the next starting folder.
                path2 = Mid(AppState.Option06, 1, lenAll - lenName - 1)
                '-------------------------------------
                AppState.ReportFolder = path2
                '--------------------------------------------
                data = Split(moto, ".")
                ' The base name is the text before the first dot. "A01.2.MEI" gives "A01", which
                ' DeleteStaleFiles later uses as its file name pattern.
                AppState.Option07 = data(0)
                '------------
                FileNameBox.Text = AppState.Option07
                '------------------------------

                Dim asdf As String
                Dim sw As String

                ' Only a path starting with a drive letter from A: to Z: (or a local "/" path) gets "ＯＫ". A path
                ' starting with "\\" never matches and returns "ＮＧ" after the message.
                asdf = UCase(AppState.Option06.Substring(0, 2))
                baseCode = Asc("A")
                hen = ""
                ' The "/" test uses the dialog's FileName, because Option06 has already had its
                ' slashes converted.
                If OpenDataDialog.FileName.StartsWith("/") Then sw = "一致" Else sw = "不一致"
                For nl2 = 1 To 27
                    hen = CStr(Chr(baseCode - 1 + nl2)) & ":"
                    If hen = asdf Then
                        sw = "一致"
                        Exit For
                    End If
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Next nl2
                '--------------

                Select Case sw
                    Case "一致"
                        ssx = "ＯＫ"
                        '--------------
                    Case "不一致"

                        sw2 = ""
                        sw2 = "読めるﾃﾞｰﾀは、『Mycomputer』 内だけです。" & vbCrLf & vbCrLf
                        MsgBox(sw2, MsgBoxStyle.OkOnly, "7485_不明のﾌｫﾙﾀﾞ経由のﾃﾞｰﾀ")

                        ' After a rejected path, the next dialog opens in BackupFolder.
                        AppState.ReportFolder = AppState.BackupFolder
                        ssx = "ＮＧ"

                End Select
                '----------------------------------------
                AppState.CurrentProjectName = AppState.CurrentProjectName

                '-----------------------------------------------------
            Case Else
                ' When the dialog is cancelled, ssx becomes "ＮＧ", and the chosen paths and names
                ' are left unchanged.
                ssx = "ＮＧ"
        End Select


    End Sub

    '-------------------------------------------------------------------------
    Sub LoadRecordsFromFile()

        Dim seq%, lastlinno%, nl%, by%
        Dim aaa As String
        Dim of2%

        '-----------------------------------------------
        aaa = AppState.DrawingNumber
        '------
        Select Case aaa

            ' DetailRows slot 0 is never filled. Record numbers in the file (1-based) equal the
            ' array indexes.
            Case "新規"

                ' Records is 1-based with index 0 unused. A new load has room for 1000 records, is
                ' sized to the file's record count once that is known, and is trimmed to PageCount
                ' below.
                ReDim CuttingData.DetailRows(1000)
                '------------------
                of2% = FreeFile()
                FileOpen(of2%, AppState.Option06, OpenMode.Random, , , Len(CuttingData.DetailRecord))
                '-----------------------------------------
                lastlinno% = LOF(of2%) \ Len(CuttingData.DetailRecord)
                ReDim Preserve CuttingData.DetailRows(lastlinno%)
                '-----------------------------------------
                For seq% = 1 To lastlinno%
                    '--------------------------------
                    FileGet(of2%, CuttingData.DetailRecord, seq%)
                    CuttingData.DetailRows(seq%) = CuttingData.DetailRecord
                    '---------------------
                Next seq%

                '---------------
                FileClose(CInt(of2%))
                ' CopyCount is kept equal to PageCount after each load.
                AppState.PageCount = lastlinno%
                '-------------------------
                AppState.CopyCount = AppState.PageCount
                '--------------
            Case "追加"
                '------------------
                of2% = FreeFile()
                FileOpen(of2%, AppState.Option06, OpenMode.Random, , , Len(CuttingData.DetailRecord))
                '-----------------------------------------
                lastlinno% = LOF(of2%) \ Len(CuttingData.DetailRecord)
                '-------------
                nl% = AppState.PageCount + lastlinno%
                ' Grows the array by the file's record count and keeps the existing records. With
                ' PageCount 20 and a 5-record file, the new records go into indexes 21 to 25.
                ReDim Preserve CuttingData.DetailRows(nl%)
                '-------------
                by% = AppState.PageCount
                For seq% = 1 To lastlinno%
                    '--------------------------------
                    FileGet(of2%, CuttingData.DetailRecord, seq%)
                    by% = by% + 1
                    CuttingData.DetailRows(by%) = CuttingData.DetailRecord
                Next seq%

                '---------------
                FileClose(CInt(of2%))
                AppState.PageCount = by%
                '--------------------
                AppState.CopyCount = AppState.PageCount

        End Select
        ' Trims the array to exactly PageCount. For a DrawingNumber other than "新規" or "追加", only
        ' this trim and the label update run.
        ReDim Preserve CuttingData.DetailRows(AppState.PageCount)

        '-----------------------
        RowCountLabel.Text = CStr(Str(AppState.PageCount)) & " 件"

    End Sub


    '------------------------------------------------------------------------
    Private Sub OnColumnWidthChanged(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged

        ' Once startup is complete, every change checks all nine columns, not only the resized
        ' one.
        Dim by%, nl!, ssx$
        '------
        ssx = AppState.StartupStatus
        '-----------------------
        Select Case ssx
            Case "起動途中"
            Case "起動完了"
                '------------
                For by% = 0 To 8
                    '-----------------------------
                    nl! = RecordGrid.Columns(by%).Width
                    '-----------------------------
                    If nl! < CuttingData.GridColumns(by%).MinWidth Then nl! = CuttingData.GridColumns(by%).MinWidth + 1 : RecordGrid.Columns(by%).Width = nl! : System.Media.SystemSounds.Asterisk.Play()
                    ' Out-of-range widths are pulled just inside the limits, with a beep. With
                    ' MinWidth 40 and MaxWidth 200, a width of 30 becomes 41 and a width of 250
                    ' becomes 199.
                    If nl! > CuttingData.GridColumns(by%).MaxWidth Then nl! = CuttingData.GridColumns(by%).MaxWidth - 1 : RecordGrid.Columns(by%).Width = nl! : System.Media.SystemSounds.Asterisk.Play()
                    '-----------------------------
                    CuttingData.GridColumns(by%).ColumnWidth = nl!
                    '-----------------------------
                Next by%
                '------------------
                Call AlignColumnLabels()
                '----------------------
            Case Else
                ' A StartupStatus other than the two known values breaks into an attached
                ' debugger.
                System.Diagnostics.Debugger.Break()

        End Select

    End Sub

    '------------------------------------------------------------------------
    Private Sub OnRowHeaderWidthChanged(sender As System.Object, e As System.EventArgs) Handles DataGridView1.RowHeadersWidthChanged

        ' The row header width is checked against GridColumns(8), the same entry that stores
        ' column 8's width. Each handler overwrites ColumnWidth of that entry with its own value.
        Dim by%, nl!, ssx$

        '------
        ssx = AppState.StartupStatus
        '-----------------------
        Select Case ssx
            Case "起動途中"
            Case "起動完了"
                '------------

                '------------------------------
                by% = 8
                '------------------------------
                nl! = RecordGrid.RowHeadersWidth
                '-----------------------------
                If nl! < CuttingData.GridColumns(by%).MinWidth Then nl! = CuttingData.GridColumns(by%).MinWidth + 1 : RecordGrid.RowHeadersWidth = nl! : System.Media.SystemSounds.Asterisk.Play()
                If nl! > CuttingData.GridColumns(by%).MaxWidth Then nl! = CuttingData.GridColumns(by%).MaxWidth - 1 : RecordGrid.RowHeadersWidth = nl! : System.Media.SystemSounds.Asterisk.Play()
                '-----------------------------
                CuttingData.GridColumns(by%).ColumnWidth = nl!
                '-----------------------------
                Call AlignColumnLabels()
                '----------------------
            Case Else
                System.Diagnostics.Debugger.Break()

        End Select

    End Sub

    '-----------------------------------------------------------------------------
    Private Sub AlignColumnLabels()

        ' Each label sits over one grid column. It starts 1.5 past the column's left edge and is 3
        ' narrower than the column, so a small gap shows at each column border.
        Dim vs As Single, hs As Single
        Dim ai As Single = 1.5

        '------------------------------------
        '------------------------------------------------------------
        vs = RecordGrid.Left + RecordGrid.RowHeadersWidth
        hs = vs
        '-------
        ColumnLabel1.Left = vs + ai
        ColumnLabel1.Width = RecordGrid.Columns(0).Width - ai * 2
        hs = hs + RecordGrid.Columns(0).Width
        '----------------------------------------------------------------------------

        ColumnLabel2.Left = hs + ai
        ColumnLabel2.Width = RecordGrid.Columns(1).Width - ai * 2
        hs = hs + RecordGrid.Columns(1).Width
        '-------
        ColumnLabel3.Left = hs + ai
        ColumnLabel3.Width = RecordGrid.Columns(2).Width - ai * 2
        hs = hs + RecordGrid.Columns(2).Width
        '-------
        ColumnLabel4.Left = hs + ai
        ColumnLabel4.Width = RecordGrid.Columns(3).Width - ai * 2
        hs = hs + RecordGrid.Columns(3).Width
        '-------
        ColumnLabel5.Left = hs + ai
        ColumnLabel5.Width = RecordGrid.Columns(4).Width - ai * 2
        hs = hs + RecordGrid.Columns(4).Width

        '-------
        ColumnLabel6.Left = hs + ai
        ColumnLabel6.Width = RecordGrid.Columns(5).Width - ai * 2
        hs = hs + RecordGrid.Columns(5).Width
        '-------
        ColumnLabel7.Left = hs + ai
        ColumnLabel7.Width = RecordGrid.Columns(6).Width - ai * 2
        hs = hs + RecordGrid.Columns(6).Width
        '-------
        ColumnLabel8.Left = hs + ai
        ColumnLabel8.Width = RecordGrid.Columns(7).Width - ai * 2
        hs = hs + RecordGrid.Columns(7).Width
        '-------
        ColumnLabel9.Left = hs + ai
        ColumnLabel9.Width = RecordGrid.Columns(8).Width - ai * 2
        '-----------------------------------------------------------------------------

    End Sub


#End Region


End Class
