' Loads the main form's plain-text settings files into AppState, saves the material list, resets
' the layout, and tracks which grid rows are selected. Each loader opens a file with
' FreeFile/FileOpen and passes every line through RegistrationModule.StripEnclosingQuotes. The
' keyed loaders skip lines starting with ";", keep the text after the first "=", and assign values
' by record position rather than by key name. LoadDriveSettings sets MemoFolder, and the
' initialisation, materials and input-management files are all read from that folder.
' TrackSelectedRows collects distinct selected row indices into AppState.PageBreakPositions, and
' SortRowIndices sorts them ascending.
Partial Public Class MainForm
    Inherits Form

    '各フォームの初期化をするため　F01_各フォーム初期化.DATを読込む

    Private Sub LoadInitFile()

        Dim DelBuf As String = ""

        Dim IO_FILEPASS As String

        Dim RecNO As Integer

        Dim KeyP As Integer
        Dim Key_Name As String
        Dim KeyData As String
        Dim wkINLINE As String
        Dim INCode As String = ""

        'フォルパス

        Dim IO_FNO As Integer

        IO_FNO = FreeFile() '次に利用できるファイル番号（トリック)

        ' The path is built from AppState.MemoFolder, so that folder must already be set, as
        ' LoadDriveSettings does, before this runs.
        IO_FILEPASS = AppState.MemoFolder & "\F01_各ﾌｫｰﾑ初期化.DAT"

        ' FileOpen sits outside the Try, so if the open fails, nothing is closed and
        ' CompleteInitialization is not reached.
        FileOpen(IO_FNO, IO_FILEPASS, OpenMode.Input)
        Try

        RecNO = 0


        Do Until EOF(IO_FNO)


            wkINLINE = LineInput(IO_FNO)

            '行イメージをスペースでトリムする(無効文字を削除)
            Call RegistrationModule.StripEnclosingQuotes(wkINLINE, DelBuf)

            '行の１バイト目を取り出す
            INCode = Mid(DelBuf, 1, 1)

            '『;』コメントなので、次の行を読込む
            If INCode = ";" Then
                '次の行を読込む
                Continue Do
            End If


            '=で分割
            KeyP = DelBuf.IndexOf("=")
            ' A non-comment line without "=" is a value line, as WriteFormattedFile writes it. A
            ' blank line makes StripEnclosingQuotes throw above.
            Key_Name = DelBuf.Substring(0, Math.Max(KeyP, 0))


            '=から後ろのデータを取り出す
            KeyData = DelBuf.Substring(KeyP + 1)

            ' RecNO counts only non-comment lines, so a value's position among those lines decides
            ' its target slot and Key_Name plays no part.
            RecNO = RecNO + 1

            ' Record n goes to DetailText(n+2): record 1 goes to DetailText03 and record 7 to
            ' DetailText09. Lines past the 20th are read but dropped. A shorter file leaves the
            ' remaining slots with whatever they held before.
            Select Case RecNO


                Case 1
                    AppState.DetailText03 = KeyData
                Case 2
                    AppState.DetailText04 = KeyData
                Case 3
                    AppState.DetailText05 = KeyData
                Case 4
                    AppState.DetailText06 = KeyData
                Case 5
                    AppState.DetailText07 = KeyData
                Case 6
                    AppState.DetailText08 = KeyData
                Case 7
                    AppState.DetailText09 = KeyData
                Case 8
                    AppState.DetailText10 = KeyData
                Case 9
                    AppState.DetailText11 = KeyData
                Case 10
                    AppState.DetailText12 = KeyData
                Case 11
                    AppState.DetailText13 = KeyData
                Case 12
                    AppState.DetailText14 = KeyData
                Case 13
                    AppState.DetailText15 = KeyData
                Case 14
                    AppState.DetailText16 = KeyData
                Case 15
                    AppState.DetailText17 = KeyData
                Case 16
                    AppState.DetailText18 = KeyData
                Case 17
                    AppState.DetailText19 = KeyData
                Case 18
                    AppState.DetailText20 = KeyData
                Case 19
                    AppState.DetailText21 = KeyData
                Case 20
                    AppState.DetailText22 = KeyData


            End Select
        Loop

        Finally
            ' The file number is released even when StripEnclosingQuotes or Substring throws
            ' partway through the file.
            FileClose(IO_FNO)
        End Try

        ' This runs only after every line has been read without an exception.
        Call CompleteInitialization()


    End Sub

    ''' <summary>
    ''' Treats the cycle as complete only when none of DetailText05 to DetailText22 equals "未実施"
    ''' exactly. DetailText03 and DetailText04 are not checked. CHK_MSG is used only as an internal
    ''' flag.
    ''' </summary>
    Public Sub CompleteInitialization()

        Dim CHK_MSG As String

        CHK_MSG = "初期化完了"

        If AppState.DetailText05 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText06 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText07 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText08 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText09 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText10 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText11 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText12 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText13 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText14 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText15 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText16 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText17 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText18 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText19 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText20 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText21 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If
        If AppState.DetailText22 = "未実施" Then
            CHK_MSG = "初期化未完了"
        End If


        ' When the cycle is complete, DetailText04 gets the current time and all eighteen slots go
        ' back to "未実施". For example, if every slot holds a timestamp, the next check finds all of
        ' them unfinished again.
        If CHK_MSG = "初期化完了" Then
            AppState.DetailText04 = DateTime.Now.ToString()
            AppState.DetailText05 = "未実施"
            AppState.DetailText06 = "未実施"
            AppState.DetailText07 = "未実施"
            AppState.DetailText08 = "未実施"
            AppState.DetailText09 = "未実施"
            AppState.DetailText10 = "未実施"
            AppState.DetailText11 = "未実施"
            AppState.DetailText12 = "未実施"
            AppState.DetailText13 = "未実施"
            AppState.DetailText14 = "未実施"
            AppState.DetailText15 = "未実施"
            AppState.DetailText16 = "未実施"
            AppState.DetailText17 = "未実施"
            AppState.DetailText18 = "未実施"
            AppState.DetailText19 = "未実施"
            AppState.DetailText20 = "未実施"
            AppState.DetailText21 = "未実施"
            AppState.DetailText22 = "未実施"
        End If

    End Sub

    ''' <summary>
    ''' Reads F03_材質.DAT one material per line into CuttingData.vbF03_材質 and sets CuttingData.gl_材質数
    ''' to the line count. Nothing is skipped here, including lines starting with ";".
    ''' </summary>
    Public Sub LoadMaterials()

        Dim DelBuf As String = ""

        Dim IO_FNO As Short

        Dim wkINLINE As String


        'フォルパス

        ReDim CuttingData.vbF03_材質(200)

        IO_FNO = FreeFile() '次に利用できるファイル番号（トリック)

        CuttingData.IO_FILEPASS = AppState.MemoFolder & "\F03_材質.DAT"

        FileOpen(IO_FNO, CuttingData.IO_FILEPASS, OpenMode.Input)

        ' v_RecNo is a Short, so the file can hold at most 32767 lines.
        Dim v_RecNo As Short = 0


        Do Until EOF(IO_FNO)


            wkINLINE = LineInput(IO_FNO)

            '行イメージをスペースでトリムする(無効文字を削除)
            Call RegistrationModule.StripEnclosingQuotes(wkINLINE, DelBuf)

            ' Entries are 1-based, so slot 0 is never filled.
            v_RecNo = v_RecNo + 1

            ' The 201 preallocated slots cover the first 200 lines; after that, the array grows by
            ' one slot per line.
            If v_RecNo > UBound(CuttingData.vbF03_材質) Then
                ReDim Preserve CuttingData.vbF03_材質(v_RecNo)
            End If

            CuttingData.vbF03_材質(v_RecNo) = DelBuf

        Loop

        FileClose(IO_FNO)

        CuttingData.gl_材質数 = v_RecNo

        ' Trims the array so its upper bound equals the count. For example, 3 lines leave slots 0
        ' to 3 with slot 0 unused.
        ReDim Preserve CuttingData.vbF03_材質(CuttingData.gl_材質数)


        ' PathPart05 reads "許可しない" only while SelectCurrentMaterial runs. If that call throws, the
        ' value is not set back to "許可する".
        AppState.PathPart05 = "許可しない"

        My.Forms.MaterialForm.SelectCurrentMaterial()

        AppState.PathPart05 = "許可する"

    End Sub

    ''' <summary>
    ''' Rewrites F03_材質.DAT from slots 1 to gl_材質数. OpenMode.Output truncates the file first, so a
    ''' count of 0 leaves it empty.
    ''' </summary>
    Private Sub SaveMaterials()

        Dim VbF03_Line As String = ""

        Dim IO_FNO As Short

        Dim Ln_NO As Integer

        'フォルパス

        IO_FNO = FreeFile() '次に利用できるファイル番号（トリック)

        CuttingData.IO_FILEPASS = AppState.MemoFolder & "\F03_材質.DAT"

        '出力ファイルオープン
        FileOpen(IO_FNO, CuttingData.IO_FILEPASS, OpenMode.Output)

        For Ln_NO = 1 To CuttingData.gl_材質数

            VbF03_Line = CuttingData.vbF03_材質(Ln_NO)

            ' Each material is written wrapped in double quotes, one per line.
            PrintLine(IO_FNO, """" & VbF03_Line & """")

        Next

        '出力ファイルクローズ
        FileClose(IO_FNO)

        ' The list is emptied but gl_材質数 keeps its old count. LoadMaterials must refill the array
        ' before anything indexes it or saves again.
        ReDim CuttingData.vbF03_材質(0)


    End Sub

    ''' <summary>
    ''' Both this menu item and the toolbar button below run the same RestoreLayout.
    ''' </summary>
    Private Sub OnResetRequested(sender As Object, e As EventArgs) Handles 各設定値の初期化FDﾄﾞﾗｲﾌﾞの変更ToolStripMenuItem.Click
        Call RestoreLayout()
    End Sub

    Private Sub OnRestartRequested(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Call RestoreLayout()
    End Sub

    ''' <summary>
    ''' Hides the main, master and material forms while their layout settings are rewritten, then
    ''' shows them again. This way ApplyWindowLayout and the two form layout calls run on hidden
    ''' windows.
    ''' </summary>
    Private Sub RestoreLayout()

        Me.Hide()
        My.Forms.MaterialMasterForm.Hide()
        My.Forms.MaterialForm.Hide()

        ' Copies each of the three setting triples (01–03, 07–09, 13–15) into its working triple
        ' (04–06, 10–12, 16–18) before the layout is applied from them.
        AppState.ShortSetting04 = AppState.ShortSetting01
        AppState.ShortSetting05 = AppState.ShortSetting02
        AppState.ShortSetting06 = AppState.ShortSetting03
        AppState.ShortSetting10 = AppState.ShortSetting07
        AppState.ShortSetting11 = AppState.ShortSetting08
        AppState.ShortSetting12 = AppState.ShortSetting09
        AppState.ShortSetting16 = AppState.ShortSetting13
        AppState.ShortSetting17 = AppState.ShortSetting14
        AppState.ShortSetting18 = AppState.ShortSetting15

        Call ApplyWindowLayout()
        My.Forms.MaterialMasterForm.LayoutControls()
        My.Forms.MaterialForm.ResizeMaterialList()

        ' The report folder returns to the backup folder, the same fallback LoadDriveSettings uses
        ' when the report folder is missing.
        AppState.ReportFolder = AppState.BackupFolder

        OrientRadioOne.Checked = True
        PaperRadioOne.Checked = True
        MarginRadioOne.Checked = True
        ScaleRadioOne.Checked = True
        PrintRadioOne.Checked = True
        ModeRadioOne.Checked = True
        ListRadioOne.Checked = True
        ViewRadioTwo.Checked = True
        SecondRadioTwo.Checked = True

        ' Calls the settings button's click handler directly so that the radio defaults just set
        ' take effect, as if the user had clicked it.
        Call SettingsButton_Click(SettingsButton, New EventArgs())

        Me.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()

        My.Forms.CuttingPlanForm.Top = 100
        My.Forms.CuttingPlanForm.Left = 100
        ' MaterialPlanForm is stacked 5 pixels below CuttingPlanForm. For example, a height of 400
        ' places it at Top 505.
        My.Forms.MaterialPlanForm.Top = My.Forms.CuttingPlanForm.Top + My.Forms.CuttingPlanForm.Height + 5
        My.Forms.MaterialPlanForm.Left = My.Forms.CuttingPlanForm.Left
        My.Forms.MaterialPlanForm.Height = 358

        ' Restarts the cycle: DetailText04 becomes "未完了" and slots 05 to 22 become "未実施".
        ' DetailText05 is then overwritten with the current time, so only slots 06 to 22 stay
        ' "未実施".
        AppState.DetailText03 = DateTime.Now.ToString()
        AppState.DetailText04 = "未完了"
        AppState.DetailText05 = "未実施"
        AppState.DetailText06 = "未実施"
        AppState.DetailText07 = "未実施"
        AppState.DetailText08 = "未実施"
        AppState.DetailText09 = "未実施"
        AppState.DetailText10 = "未実施"
        AppState.DetailText11 = "未実施"
        AppState.DetailText12 = "未実施"
        AppState.DetailText13 = "未実施"
        AppState.DetailText14 = "未実施"
        AppState.DetailText15 = "未実施"
        AppState.DetailText16 = "未実施"
        AppState.DetailText17 = "未実施"
        AppState.DetailText18 = "未実施"
        AppState.DetailText19 = "未実施"
        AppState.DetailText20 = "未実施"
        AppState.DetailText21 = "未実施"
        AppState.DetailText22 = "未実施"
        AppState.DetailText05 = DateTime.Now.ToString()

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' For every selected row of DGVF03, flips the mark in column 9 between empty and "X". Any
    ''' other value is left as it is.
    ''' </summary>
    Private Sub ToggleSelectedMarks()


        Dim LineMax As Integer

        Dim Row As Short

        LineMax = DGVF03.Rows.GetRowCount(DataGridViewElementStates.Selected)

        '選択行がある場合
        If LineMax > 0 Then

            Dim strbuf As String

            For x As Integer = 0 To LineMax - 1
                Row = Me.DGVF03.SelectedRows.Item(x).Index()

                ' Trim turns an empty or Nothing cell into "", so such a cell becomes "X".
                strbuf = Trim(DGVF03.Item(9, Row).Value)

                Select Case strbuf

                    Case ""
                        DGVF03.Item(9, Row).Value = "X"

                    Case "X"
                        DGVF03.Item(9, Row).Value = ""

                End Select

            Next x
        End If

    End Sub

    Private Sub TrackSelectedRows(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp  'ソートキー作成、シェルソートモジュールの呼び出し

        Dim strbuf As String
        Dim j, i, egol, egor As Integer
        Dim buf4 As String

        ' Nothing is tracked until AppState.PageCount is at least 1.
        If AppState.PageCount >= 1 Then

        Else
            Exit Sub '何も選択されてない場合は何もしない

        End If

        j = 0
        AppState.ChangeCount = 0

        ' Resets the list to a single unused slot 0. Row indices are stored from slot 1 up to
        ' AppState.ChangeCount.
        ReDim AppState.PageBreakPositions(AppState.ChangeCount)
        ' SelectedCells yields several cells per row and in no row order. Duplicates are filtered
        ' here, and the order is fixed by the sort below.
        For Each スc As DataGridViewCell In Me.DGVF03.SelectedCells
            With スc
                egol = スc.ColumnIndex
                egor = スc.RowIndex
            End With
            j = j + 1
            '1つ目をとり
            If j = 1 Then
                AppState.ChangeCount = AppState.ChangeCount + 1
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)


                AppState.PageBreakPositions(AppState.ChangeCount) = egor
            Else
                buf4 = "不一致"
                ' This linear search runs once per cell, so a selection costs about cells ×
                ' distinct rows comparisons.
                For i = 1 To AppState.ChangeCount
                    If egor = AppState.PageBreakPositions(i) Then
                        buf4 = "一致"
                        Exit For
                    End If

                Next
                Select Case buf4
                    Case "一致"

                        Continue For
                    Case "不一致"

                        AppState.ChangeCount = AppState.ChangeCount + 1
                        ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)


                        AppState.PageBreakPositions(AppState.ChangeCount) = egor
                End Select
            End If
        Next
        ' For example, cells in rows 5, 2, 5, 7 give slots 5, 2, 7 with ChangeCount 3, which the
        ' sort turns into 2, 5, 7.
        Call SortRowIndices()

        strbuf = ""
        ' With no selected cells j stays 0 and the list is cleared after sorting.
        If j = 0 Then
            AppState.ChangeCount = 0
            ReDim AppState.PageBreakPositions(AppState.ChangeCount)
            strbuf = strbuf
        End If

    End Sub

    ''' <summary>
    ''' Sorts PageBreakPositions(1 .. ChangeCount) ascending with a shell sort. Slot 0 is not
    ''' touched.
    ''' </summary>
    Public Sub SortRowIndices()

        Dim KOMA As Single
        Dim 選択行 As Single
        Dim gyo As Single
        Dim gyo0 As Single
        Dim i, j As Single

        ' AppState.RowHeights is replaced by a two-slot array and slot 1 serves as the swap
        ' temporary, so anything it held before is lost.
        ReDim AppState.RowHeights(1)

        選択行 = AppState.ChangeCount
        gyo = 選択行
        ' The gap starts at half the count and halves each round. A count of 0 or 1 gives a gap of
        ' 0, so nothing is sorted.
        KOMA = gyo \ 2
        Do While KOMA > 0
            gyo0 = gyo - KOMA '個数 - KOMA
            Do
                j = 0
                For i = 1 To gyo0
                    '行が大行ならば大きい値は下に入れる
                    If AppState.PageBreakPositions(i) > AppState.PageBreakPositions(i + KOMA) Then
                        AppState.RowHeights(1) = AppState.PageBreakPositions(i)
                        AppState.PageBreakPositions(i) = AppState.PageBreakPositions(i + KOMA)
                        AppState.PageBreakPositions(i + KOMA) = AppState.RowHeights(1)

                        j = i
                    End If

                Next i
                ' The next pass stops at the last swap position minus the gap, because nothing
                ' beyond that moved. For example, with 5, 2, 7 and gap 1, one swap at i=1 makes
                ' the next pass empty.
                gyo0 = j - KOMA
            Loop While j <> 0
            KOMA = KOMA \ 2
        Loop

    End Sub

    ''' <summary>
    ''' Reads the drive settings file under the project folder into AppState options and folder
    ''' paths, then builds the derived folder paths from them.
    ''' </summary>
    Private Sub LoadDriveSettings()

        Dim RecNO
        Dim Ln_NO As Integer
        Dim INCode As String = ""
        Dim x, LineLen, IO_FNO
        Dim KeyData, wkINLINE As String
        Dim DelBuf As String = ""
        Dim CHK_DIR As String

        IO_FNO = FreeFile() '次に利用できるファイル番号（トリック)

        Dim IO_FILEPASS As String = AppState.ProjectFolder & "\諸設定\F01_ﾄﾞﾗｲﾌﾞ.DAT"

        FileOpen(IO_FNO, IO_FILEPASS, OpenMode.Input)

        Ln_NO = 0
        RecNO = 0

        Do Until EOF(IO_FNO)

            ' Ln_NO counts every physical line, including ";" comment lines. That total is what
            ' gets passed to CheckUserRegistration.
            Ln_NO = Ln_NO + 1

            wkINLINE = LineInput(IO_FNO)

            '行イメージをスペースでトリムする(無効文字を削除)
            Call RegistrationModule.StripEnclosingQuotes(wkINLINE, DelBuf)

            '行の１バイト目を取り出す
            INCode = Mid(DelBuf, 1, 1)

            '『;』コメントなので、次の行を読込む
            If INCode = ";" Then
                Continue Do
            End If

            '=から後ろのデータを取り出す
            LineLen = Len(DelBuf)
            x = InStr(DelBuf, "=")
            ' For "A=xyz", x is 2 and Mid starts at 3, giving "xyz". The length asked for is one
            ' more than remains, and Mid clamps it. With no "=", x is 0 and the whole line is
            ' kept.
            KeyData = Mid(DelBuf, x + 1, LineLen - x + 1)

            RecNO = RecNO + 1

            ' Records 1 to 5 fill Option01 to Option05, and records 6 to 10 fill the log, report
            ' and archive folders, the title and the customer name. Any further records are
            ' ignored.
            Select Case RecNO
                Case 1
                    AppState.Option01 = KeyData
                Case 2
                    AppState.Option02 = KeyData
                Case 3
                    AppState.Option03 = KeyData
                Case 4
                    AppState.Option04 = KeyData
                Case 5
                    AppState.Option05 = KeyData
                Case 6
                    AppState.LogFolder = KeyData
                Case 7
                    AppState.ReportFolder = KeyData
                Case 8
                    AppState.ArchiveFolder = KeyData
                Case 9
                    AppState.TitleText = KeyData
                Case 10
                    AppState.CustomerName = KeyData
            End Select
        Loop

        FileClose(IO_FNO)

        ' Options 01 to 04 are subfolder names joined under the project folder. MemoFolder, set
        ' here, is where the other loaders read from.
        AppState.BackupFolder = AppState.ProjectFolder & "\" & AppState.Option01
        AppState.TemplateFolder = AppState.ProjectFolder & "\" & AppState.Option02
        AppState.MemoFolder = AppState.ProjectFolder & "\" & AppState.Option03
        AppState.ExportFolder = AppState.ProjectFolder & "\" & AppState.Option04
        AppState.LogFolder = AppState.LogFolder

        ' The Boolean result is stored as the text "True" or "False" and converted back by the If.
        CHK_DIR = My.Computer.FileSystem.DirectoryExists(AppState.ReportFolder)
        If CHK_DIR Then

        Else
            AppState.ReportFolder = AppState.BackupFolder
        End If

        ' The import folder is built after the fallback, so it sits under the backup folder
        ' whenever the configured report folder is missing.
        AppState.ImportFolder = AppState.ReportFolder & "\" & AppState.Option05

        AppState.CurrentProjectName = AppState.CurrentProjectName
        AppState.ReportFolder = AppState.ReportFolder
        AppState.ArchiveFolder = AppState.ArchiveFolder
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Call RegistrationModule.CheckUserRegistration(Ln_NO)

    End Sub

    ''' <summary>
    ''' Reads two records, the mark handling and the filter handling, and selects the matching radio
    ''' buttons.
    ''' </summary>
    Private Sub LoadInputManagement()

        Dim RecNO
        Dim INCode As String = ""
        Dim x, LineLen, IO_FNO
        Dim KeyData, wkINLINE As String
        Dim DelBuf As String = ""

        IO_FNO = FreeFile() '次に利用できるファイル番号（トリック)

        Dim IO_FILEPASS As String = AppState.MemoFolder & "\F01_入力時の管理.DAT"

        FileOpen(IO_FNO, IO_FILEPASS, OpenMode.Input)

        RecNO = 0

        Do Until EOF(IO_FNO)

            wkINLINE = LineInput(IO_FNO)

            '行イメージをスペースでトリムする(無効文字を削除)
            Call RegistrationModule.StripEnclosingQuotes(wkINLINE, DelBuf)

            '行の１バイト目を取り出す
            INCode = Mid(DelBuf, 1, 1)

            '『;』コメントなので、次の行を読込む
            If INCode = ";" Then
                Continue Do
            End If

            '=から後ろのデータを取り出す
            LineLen = Len(DelBuf)
            x = InStr(DelBuf, "=")
            KeyData = Mid(DelBuf, x + 1, LineLen - x + 1)

            RecNO = RecNO + 1

            ' Record 1 goes to NoteText06 and record 2 to NoteText07. Further records are ignored,
            ' and a missing record leaves the earlier value in place.
            Select Case RecNO
                Case 1
                    AppState.NoteText06 = KeyData
                Case 2
                    AppState.NoteText07 = KeyData
            End Select
        Loop

        FileClose(IO_FNO)

        ' A value matching none of the cases leaves every radio button in the group as it was.
        Select Case AppState.NoteText06
            Case "全ﾏｰｸを保持"
                DetailsRadioTwo.Checked = True
            Case "ﾏｰｸを消去"
                DetailsRadioThree.Checked = True
            Case "頭ﾏｰｸを保持"
                DetailsRadioOne.Checked = True
        End Select

        Select Case AppState.NoteText07
            Case "元のﾃﾞｰﾀを保持"
                FilterRadioOne.Checked = True
            Case "常に消去"
                FilterRadioTwo.Checked = True
        End Select

    End Sub
End Class
