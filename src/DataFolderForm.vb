' Lists the .mei files of the data folder in a grid and lets the user sort them, change or restore
' the folder, delete the files behind selected rows, or open one row in MainForm. On load the
' form's position, height, sort order and delete mode come from F09_ﾃﾞｰﾀ管理.DAT in
' AppState.MemoFolder, and F9_syuuryou writes them back on exit. F9_M700_INDEX_DATA_READ rebuilds
' CuttingData.Entries from a folder scan, sorts it and hands it to F9_M400_SET_LIST; folder
' changes, sort changes while files are listed, and deletions all go through it. Grid selections
' become ascending zero-based row indices in AppState.PageBreakPositions(1..ChangeCount), and the
' delete and open buttons add 1 to reach the 1-based entries.
Option Explicit On
Option Infer Off

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class DataFolderForm
    ''' <summary>
    ''' Number of files of any extension found by the last F9_M700_INDEX_DATA_READ scan; the sort
    ''' handlers re-scan only when it is above 0, and grid selection, delete and open act only when
    ''' it is at least 1.
    ''' </summary>
    Dim pa_jun As Integer = 0
    ''' <summary>
    ''' Data folder as it was when ChangeFolderButton was last pressed; RestoreFolderButton switches
    ''' back to it.
    ''' </summary>
    Dim hokan_edpath As String = ""
    ''' <summary>
    ''' Closing state: Load sets "終了No" and F9_syuuryou sets "終了OK" before it closes, so FormClosing
    ''' runs the exit steps only when the form is closed some other way.
    ''' </summary>
    Dim end_taiou As String

    Private Sub ExitEditButton_Click(sender As Object, e As EventArgs) Handles ExitEditButton.Click
        F9_syuuryou()
    End Sub

    ''' <summary>
    ''' Saves the form settings, closes this form and shows the other forms again. The flag is set
    ''' first because Me.Close raises FormClosing, which would otherwise call this method a second
    ''' time.
    ''' </summary>
    Private Sub F9_syuuryou()
        end_taiou = "終了OK"

        '画面位置共通変数 保存
        Call F9_M360_SET_TEST_DATA_FOLDER_EXIT()

        Me.Close()
        MainForm.Show()
        MaterialMasterForm.Show()
        MaterialForm.Show()
        MainForm.TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Closing with the window's close box arrives here with "終了No", so the settings are still
    ''' saved and the other forms shown again.
    ''' </summary>
    Private Sub Form09_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If end_taiou = "終了No" Then
            F9_syuuryou()
        End If

    End Sub

    ''' <summary>
    ''' The order matters: the settings file is read before the first scan, so the radio buttons it
    ''' checks find pa_jun at 0 and start no scan of their own; the scan then sorts by the loaded
    ''' order before the start-up step may switch folders.
    ''' </summary>
    Private Sub Form09_Load(sender As Object, e As EventArgs) Handles Me.Load

        end_taiou = "終了No"

        HintLabel.Text = "F09"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.CenterToScreen()

        ' The automatic-delete choice and the restore button start hidden; the restore button
        ' appears after a folder is picked with ChangeFolderButton.
        AutoDeleteRadio.Visible = False
        RestoreFolderButton.Visible = False

        'データフォルダー
        FolderPathLabel.Text = AppState.ReportFolder

        '変数_取込テストデータフォルダー
        Call F9_M360_SET_TEST_DATA_FOLDER()

        'INDEXファイル読込み
        Call F9_M700_INDEX_DATA_READ()

        '起動時実行_自動削除
        Call F9_S380_Jikkou_AUTO()

    End Sub

    ''' <summary>
    ''' Start-up step: it does nothing while DetailText05 is "未実施", and otherwise acts only while
    ''' DetailText08 is "未実施". It then forces file-name order and manual delete, moves the form to
    ''' the top-left corner at height 730, lists AppState.BackupFolder as the data folder and
    ''' replaces DetailText08 with the current time, so the branch does not run again while that
    ''' value stays.
    ''' </summary>
    Private Sub F9_S380_Jikkou_AUTO()
        'PMやスタートパスが未実施の場合処理を実施しない
        If AppState.DetailText05 = "未実施" Then
            Exit Sub
        ElseIf AppState.DetailText08 = "未実施" Then

            ' Checking these buttons runs their CheckedChanged handlers, which store the choice in
            ' AppState.Path02 and Path03 and may re-scan the current folder before the switch
            ' below.
            FileNameOrderRadio.Checked = True
            ManualDeleteRadio.Checked = True
            Me.Top = 0
            Me.Left = 0
            Me.Height = 730

            'データフォルダー変更_CLICK
            '変数_取込テストデータフォルダー
            AppState.ReportFolder = AppState.BackupFolder
            FolderPathLabel.Text = AppState.ReportFolder
            Call F9_M700_INDEX_DATA_READ()

            AppState.DetailText08 = Date.Now.ToString

            'F02_手配           変更
            Call MainForm.SaveInitData()
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick another data folder. The folder in use is kept in hokan_edpath before the
    ''' dialog opens; on Cancel nothing else changes, and on OK the new folder is scanned and shown.
    ''' </summary>
    Private Sub ChangeFolderButton_Click(sender As Object, e As EventArgs) Handles ChangeFolderButton.Click

        RestoreFolderButton.Visible = False

        'ボタン１押した時点のデータフォルダー
        hokan_edpath = AppState.ReportFolder

        '                  'in_folderの情報をsystem_init_folderに渡し、フォルダダイアログ開く
        Dim in_folder As String = AppState.ReportFolder
        FolderBrowser.SelectedPath = in_folder
        Dim in_msg1 As String
        in_msg1 = "ﾃﾞｰﾀﾌｫﾙﾀﾞｰを選択するか、新規のﾃﾞｰﾀﾌｫﾙﾀﾞｰを作成したのち" & vbCrLf & vbCrLf
        in_msg1 = in_msg1 & "『OK』ﾎﾞﾀﾝを押して下さい。そこが新しいﾃﾞｰﾀﾌｫﾙﾀﾞｰになります。" & vbCrLf & vbCrLf
        FolderBrowser.Description = in_msg1

        Dim DialogResult As System.Windows.Forms.DialogResult
        DialogResult = FolderBrowser.ShowDialog
        If DialogResult = System.Windows.Forms.DialogResult.OK Then

            AppState.ReportFolder = FolderBrowser.SelectedPath
            FolderPathLabel.Text = AppState.ReportFolder

            '                   'データフォルダー変更_CLICK
            RestoreFolderButton.Visible = True

            'INDEXファイル読込み
            Call F9_M700_INDEX_DATA_READ()
            ' Selected rows referred to the old list, so the selection count is cleared after the
            ' re-scan.
            AppState.ChangeCount = 0
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reads the settings file line by line. Lines whose first character is ";" are skipped; every
    ''' other line counts toward a position 1 to 6, and only the text after the first "=" is used,
    ''' the key before it being ignored. Example: a third counted line "H=600" sets Padding09 to 600
    ''' and so the form height. A line with no "=" gives IndexOf -1, so the whole line becomes the
    ''' value; counted lines after the sixth are read but not used.
    ''' </summary>
    Private Sub F9_M360_SET_TEST_DATA_FOLDER()

        Dim FileNum As Integer
        Dim l_line As String
        Dim l_cell_hairetu_jihan As String = ""
        Dim l_kugiri_char As String = ""
        Dim l_1d_code As String
        Dim l_1d_data As String
        Dim l_pos As Integer
        Dim l_sheet_kenn_jun As Integer

        FileNum = FreeFile()
        Dim l_test_file_path As String = AppState.MemoFolder & "\F09_ﾃﾞｰﾀ管理.DAT"

        FileOpen(FileNum, l_test_file_path, OpenMode.Input)

        l_sheet_kenn_jun = 0
        While Not EOF(FileNum)
            l_line = LineInput(FileNum)

            '自ｼｰﾄの内容をセット
            Call RegistrationModule.StripEnclosingQuotes(l_line, l_cell_hairetu_jihan)

            ' The ";" test is made on the text the call returns in l_cell_hairetu_jihan, not on
            ' the raw line.
            l_kugiri_char = Mid(l_cell_hairetu_jihan, 1, 1)
            If l_kugiri_char = ";" Then
                Continue While
            Else

                ' =の位置を探す
                l_pos = l_cell_hairetu_jihan.IndexOf("=")

                ' 部分文字列の取得
                l_1d_code = l_cell_hairetu_jihan.Substring(0, Math.Max(l_pos, 0))
                l_1d_data = l_cell_hairetu_jihan.Substring(l_pos + 1)

                l_sheet_kenn_jun = l_sheet_kenn_jun + 1
                'アイテム所在情報の設定
                'ｼｰﾄ別,項目別に指定
                Select Case l_sheet_kenn_jun
                    Case 1
                        ' Val returns 0 for text that does not start with a number, so a bad value
                        ' gives position or height 0.
                        AppState.Padding07 = CSng(Val(l_1d_data))

                    Case 2
                        AppState.Padding08 = CSng(Val(l_1d_data))

                    Case 3
                        AppState.Padding09 = CSng(Val(l_1d_data))

                    Case 4
                        ' Path02 must be one of the three texts matched below for a sort button to
                        ' be checked; any other text leaves all three unchecked and the scan lists
                        ' files unsorted.
                        AppState.Path02 = l_1d_data

                    Case 5
                        AppState.Path03 = l_1d_data

                    Case 6
                        AppState.Level = CInt(Val(l_1d_data))
                End Select


            End If
        End While

        'ファイルを閉じる
        Dim N As Integer
        ' FileClose takes a list of file numbers, so the single number is passed as a one-element
        ' array.
        Dim FileNumber() As Integer
        ReDim FileNumber(0)    'この行を入れないとエラー

        FileNumber(0) = FileNum
        FileClose(FileNumber)

        'Ｆ０9の形状
        Me.Location = New System.Drawing.Point(CInt(AppState.Padding08), CInt(AppState.Padding07))
        ' With the location set just before, this restores the three saved values: Padding08 is
        ' the x (left) coordinate, Padding07 the y (top) and Padding09 the height, matching the
        ' Top, Left, Height order the exit routine writes.
        Me.Height = CInt(AppState.Padding09)

        'データの並び順
        Select Case AppState.Path02
            Case "古→新"
                OldestFirstRadio.Checked = True
            Case "新→古"
                NewestFirstRadio.Checked = True
            Case "ﾌｧｲﾙ名順"
                FileNameOrderRadio.Checked = True
        End Select

        'データの削除方法
        Select Case AppState.Path03
            Case "自動削除"
                AutoDeleteRadio.Checked = True
            Case "手動削除"
                ManualDeleteRadio.Checked = True
        End Select

        '起動時のSAVE DLG OPEN
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Stores the delete mode whenever this button's state changes; the value is written to the
    ''' settings file on exit.
    ''' </summary>
    Private Sub AutoDeleteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles AutoDeleteRadio.CheckedChanged

        AppState.Path03 = "自動削除"
    End Sub

    Private Sub ManualDeleteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles ManualDeleteRadio.CheckedChanged

        AppState.Path03 = "手動削除"
    End Sub
    ''' <summary>
    ''' Writes the six settings in the same order F9_M360_SET_TEST_DATA_FOLDER reads them: top,
    ''' left, height, sort order, delete mode, Level. SheetNames is resized without Preserve to hold
    ''' indices 1 to 6, so its earlier contents are lost, and is handed with the count to
    ''' RegistrationModule.WriteFormattedFile.
    ''' </summary>
    Private Sub F9_M360_SET_TEST_DATA_FOLDER_EXIT()

        'タイトル名
        Dim N As Short = 6

        Dim l_file_path As String = AppState.MemoFolder & "\F09_ﾃﾞｰﾀ管理.DAT"
        'データの数を指定
        ReDim AppState.SheetNames(N)

        '変数_項目所在位置セット
        AppState.SheetNames(1) = Me.Top.ToString
        'Form09.Left
        AppState.SheetNames(2) = Me.Left.ToString
        'Form09.Hegth
        AppState.SheetNames(3) = Me.Height.ToString
        'データの並び順
        AppState.SheetNames(4) = AppState.Path02
        'データの削除方法
        AppState.SheetNames(5) = AppState.Path03
        'DLG出現
        AppState.SheetNames(6) = AppState.Level.ToString

        'データをファイルに書く
        Call RegistrationModule.WriteFormattedFile(N, l_file_path)

        ' Shrinks SheetNames again once the file is written.
        ReDim AppState.SheetNames(1)
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the data folder. Every file path goes into a 1-based array, and the
    ''' .mei files become CuttingData.Entries(1..EntryCount) by name without extension. Each entry
    ''' then gets RelatedCount, the date part of the .MEI file's last write time and the first two
    ''' values of a matching .IND file, before being sorted by Path02 and written to the grid.
    ''' </summary>
    Private Sub F9_M700_INDEX_DATA_READ()
        'データフォルダー内のファイル数とファイル名を配列に格納
        '最大10000件まで取り込める
        Const MEI_STRING As String = ".mei"
        Const Zero_2KEN As Integer = 2
        ' Indices 1 to 10000 hold paths and index 0 stays empty; pa_jun ends as the count and the
        ' array is trimmed to it.
        Dim data_folder_mei_file(10000) As String
        ' Reset so that a re-scan counts from zero instead of adding to the previous total.
        pa_jun = 0
        Dim data_folder As String = AppState.ReportFolder

        ' Fla_meiファイル取り込み志位処理実施判定(0:未実施,1:実施済み)
        Dim SHIJI_FILE_SHORI_JISSI_HANTEI As Integer

        'データフォルダーのファイルをセット
        For Each namePictureFile As String In My.Computer.FileSystem.GetFiles(data_folder)
            pa_jun = pa_jun + 1
            data_folder_mei_file(pa_jun) = namePictureFile

        Next namePictureFile
        'ファイル数だけ添字を再定義し直す
        ReDim Preserve data_folder_mei_file(pa_jun)

        'ファイル総数表示
        Me.FileCountLabel.Text = "ﾌｧｲﾙ総数 " + pa_jun.ToString + "個"

        ' An empty folder still redraws the grid, so rows from a previous folder disappear and
        ' only the blank row remains.
        If pa_jun = 0 Then
            CuttingData.EntryCount = 0
            Call F9_M400_SET_LIST()
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If

        ' Skips the folder path and the separator after it. Example: "C:\data" has length 7, so
        ' "C:\data\a.mei".Substring(8) gives "a.mei". A trailing separator on the folder path, as
        ' on a drive root, is not counted twice.
        Dim slash_jihi_katayose_lng As Integer = Len(data_folder.TrimEnd("\"c)) + 1
        'fla_mei取込み(data_folderに格納されているmeiファイルを取り込む)
        Dim fla_mei_list(pa_jun) As Object
        ' ReDim without Preserve discards the previous scan's entries; there is room even if every
        ' file is .mei, and the array is trimmed to EntryCount afterward.
        ReDim CuttingData.Entries(pa_jun)
        CuttingData.EntryCount = 0

        Dim bbb As Integer
        For bbb = 1 To pa_jun

            Dim jihi_slash_nozoi As String = data_folder_mei_file(bbb).Substring(slash_jihi_katayose_lng)
            ' fla_meiに格納
            fla_mei_list(bbb) = jihi_slash_nozoi

            Dim kannma_lng As Integer
            ' The name is split at the first period, so "a.b.mei" gives the extension "b.mei" and
            ' is not listed. A file name with no period is taken whole with an empty extension.
            kannma_lng = jihi_slash_nozoi.IndexOf(".")
            ' A name with no period gives IndexOf -1, and Substring(0, -1) would throw.
            If kannma_lng < 0 Then kannma_lng = jihi_slash_nozoi.Length

            Dim hanntei_file_MEI As String

            ' 文字列をピリオドの位置で分割
            Dim file_name As String = jihi_slash_nozoi.Substring(0, kannma_lng)
            Dim fla_kaku As String = Mid(jihi_slash_nozoi, kannma_lng + 2)

            '字比カタヨセテストファイル
            If fla_kaku.ToLower = "mei" Then
                ' The extension was lowered before the test, so both a.mei and a.MEI are listed as
                ' "a".
                CuttingData.EntryCount = CuttingData.EntryCount + 1
                CuttingData.Entries(CuttingData.EntryCount).FileName = file_name
            End If

        Next

        'ファイル数だけ添字を再定義し直す
        ReDim Preserve CuttingData.Entries(CuttingData.EntryCount)

        'meiファイルに対するindファイルの有無判定
        '  特別なファイルはリストアップする
        Dim tokubetsu_count As Integer = 0

        'ACCESSテストデータファイル数分実施
        '  meiファイルに対するindファイルの有無判定
        Dim cccc As Integer

        ' For each listed name, every file in the folder whose part before the first period equals
        ' it adds 1 to RelatedCount, the .mei file itself included; for example a.MEI and a.IND
        ' give 2.
        For cccc = 1 To CuttingData.EntryCount

            Dim mei_file_name As String = CuttingData.Entries(cccc).FileName
            Dim string_ichi As String = "不一致"

            Dim dddd As Integer
            For dddd = 1 To pa_jun
                Dim file_ddd As String = CStr(fla_mei_list(dddd))
                Dim kannma_lng As Integer = file_ddd.IndexOf(".")
                If kannma_lng < 0 Then kannma_lng = file_ddd.Length
                ' 文字列をピリオドの位置で分割
                Dim file_name_ddd As String = file_ddd.Substring(0, kannma_lng)
                Dim fla_kaku_ddd As String = Mid(file_ddd, kannma_lng + 2)

                If file_name_ddd = mei_file_name Then
                    CuttingData.Entries(cccc).RelatedCount = CuttingData.Entries(cccc).RelatedCount + 1
                    string_ichi = "一致"
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If
                AppState.CurrentProjectName = AppState.CurrentProjectName

            Next

            If string_ichi = "不一致" Then
                tokubetsu_count = tokubetsu_count + 1
            End If
        Next

        '特殊ﾌｧｲﾙ数表示
        Me.SpecialFileCountLabel.Text = "特殊ﾌｧｲﾙ数 " + tokubetsu_count.ToString + "個"

        Dim ddd As Integer
        Dim fla_mei_file_name As String

        For ddd = 1 To CuttingData.EntryCount
            fla_mei_file_name = CuttingData.Entries(ddd).FileName
            Dim all_file_name As String = AppState.ReportFolder + "\" + fla_mei_file_name + ".MEI"

            'ファイルの更新日時の取得
            Dim myFileInfo1 As New System.IO.FileInfo(all_file_name)
            ' CreatedDate keeps only the text before the first space of LastWriteTime.ToString(),
            ' the date part in the current culture's format; the time part is split off but not
            ' stored.
            Dim dtDate As DateTime = myFileInfo1.LastWriteTime

            Dim sakusei_bi_jihan As String = dtDate.ToString
            Dim kannma_lng As Integer

            kannma_lng = sakusei_bi_jihan.IndexOf(" ")
            Dim hiduke As String = sakusei_bi_jihan.Substring(0, kannma_lng)
            Dim zikan As String = sakusei_bi_jihan.Substring(kannma_lng + 1)


            CuttingData.Entries(ddd).CreatedDate = hiduke

            Dim puro_ind_file_name As String = AppState.ReportFolder + "\" + fla_mei_file_name + ".IND"
            ' When no .IND file of the same name exists, the object and division columns show
            ' "---".
            Dim myFileInfo As Boolean = My.Computer.FileSystem.FileExists(puro_ind_file_name)

            'ファイルの存在チェック
            If myFileInfo = True Then
                ' ファイル内容読み込み
                Call F9_S200_MEI_INP_SUB(puro_ind_file_name)
                ' F9_S200_MEI_INP_SUB leaves the file's two values in AppState.Path04 and Path05
                ' and they are copied from there, so the call must come first.
                CuttingData.Entries(ddd).ObjectName = AppState.Path04
                CuttingData.Entries(ddd).DivisionName = AppState.Path05
            Else
                CuttingData.Entries(ddd).ObjectName = "---"
                CuttingData.Entries(ddd).DivisionName = "---"
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName

        'ラジオボタンの状況により選別_並べ替え
        Select Case AppState.Path02
            ' Each sort reorders Entries(1..EntryCount) in place; a Path02 text matching no case
            ' keeps the scan order.
            Case "古→新"
                Call F9_KOSN_SORT()

            Case "新→古"
                Call F9_SINK_SORT()

            Case "ﾌｧｲﾙ名順"
                Call F9_MEI_SORT()

        End Select

        '変数のファイル数分リストアップ
        Call F9_M400_SET_LIST()
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub F9_S200_MEI_INP_SUB(ByVal lp_ind_file_fullpath As Object)

        Dim l_kugiri_char As String
        Dim FileNum As Integer
        Dim l_line As String
        Dim l_1d_code As String
        Dim l_1d_code2 As String = ""
        Dim l_1d_data As String
        Dim l_cell_hairetu_jihan As String = ""
        Dim l_pos As Integer

        FileNum = FreeFile()

        FileOpen(FileNum, CStr(lp_ind_file_fullpath), OpenMode.Input)

        Dim l_sheet_kenn_jun As Integer = 0

        For l_sheet_kenn_jun = 1 To 2
            l_line = LineInput(FileNum)

            Call RegistrationModule.StripEnclosingQuotes(l_line, l_cell_hairetu_jihan)

            ' =の位置を探す
            l_pos = l_cell_hairetu_jihan.IndexOf("=")

            ' 部分文字列の取得
            l_1d_code = l_cell_hairetu_jihan.Substring(0, Math.Max(l_pos, 0))
            l_1d_data = l_cell_hairetu_jihan.Substring(l_pos + 1)

            'アイテム所在情報の設定
            'ｼｰﾄ別,項目別に指定
            Select Case l_sheet_kenn_jun
                Case 1
                    AppState.Path04 = l_1d_data
                Case 2
                    AppState.Path05 = l_1d_data
            End Select

        Next

        Dim N As Integer
        Dim FileNumber() As Integer
        ReDim FileNumber(0)    'この行を入れないとエラー

        FileNumber(0) = FileNum
        FileClose(FileNumber)


    End Sub

    ''' <summary>
    ''' Redraws the grid from CuttingData.Entries. RowCount is EntryCount + 1, so one blank row
    ''' follows the data; each row gets height 19 and its six cells are cleared, then row r
    ''' (0-based) gets entry r + 1 with its 1-based number, name, date, object name, division name
    ''' and RelatedCount.
    ''' </summary>
    Private Sub F9_M400_SET_LIST()

        'FileGrid

        ''2.データの反映個所指定
        '項目の表示間隔指定
        Dim linkan_nen As Integer = 19
        Dim star_meyasu_nen As Integer = FileGrid.Height
        ' Derives AppState margins from the grid height: a height of 450 gives MarginTop = Int(420
        ' / 21) = 20, MarginBottom = 10 and MarginLeft = 19.
        AppState.MarginTop = CInt(Int((star_meyasu_nen - 30) / 21))
        AppState.MarginBottom = CInt(Int(AppState.MarginTop / 2))
        AppState.MarginLeft = AppState.MarginTop - 1
        FileGrid.Visible = False

        'データの行数指定
        FileGrid.RowCount = CuttingData.EntryCount + 1

        'ヘッダの行高さを変更する
        FileGrid.ColumnHeadersHeight = 30
        'データ行の高さを変更する
        For ununo_cnt As Integer = 1 To FileGrid.RowCount
            Dim lin_cntr1 As Integer = ununo_cnt - 1
            FileGrid.Rows(lin_cntr1).Height = linkan_nen

            For clm_cnt1 As Integer = 0 To 5
                FileGrid.Item(clm_cnt1, lin_cntr1).Value = ""
            Next

        Next

        '一覧にデータをセット_ファイル数分行う
        For ununo_cnt As Integer = 1 To CuttingData.EntryCount
            Dim lin_cntr1 As Integer = ununo_cnt - 1

            FileGrid.Item(0, lin_cntr1).Value = ununo_cnt
            FileGrid.Item(1, lin_cntr1).Value = Trim(CuttingData.Entries(ununo_cnt).FileName)
            FileGrid.Item(2, lin_cntr1).Value = Trim(CuttingData.Entries(ununo_cnt).CreatedDate)
            FileGrid.Item(3, lin_cntr1).Value = Trim(CuttingData.Entries(ununo_cnt).ObjectName)
            FileGrid.Item(4, lin_cntr1).Value = Trim(CuttingData.Entries(ununo_cnt).DivisionName)
            FileGrid.Item(5, lin_cntr1).Value = CuttingData.Entries(ununo_cnt).RelatedCount
        Next
        FileGrid.Visible = True

    End Sub
    ''' <summary>
    ''' Sorts Entries(1..EntryCount) by CreatedDate ascending, comparing the date texts as strings.
    ''' Entries a gap apart are compared and swapped, the gap starting at EntryCount \ 2 and halving
    ''' down to 1; for each gap, passes repeat until one makes no swap, and each new pass ends at
    ''' the last swap position minus the gap. Example with 5 entries: gap 2 compares 1-3, 2-4 and
    ''' 3-5, then gap 1 compares neighbours. SwapEntries(1) is the temporary slot for a swap.
    ''' </summary>
    Private Sub F9_KOSN_SORT()

        'Form09.Command10_3で選択されたデータの更新日の設定を初期化
        ReDim CuttingData.SwapEntries(1)

        Dim ind_count As Single
        Dim kao_ownari_count As Single
        Dim bbb As Single
        Dim step_count As Single
        Dim kao_siji_count As Single = 1
        Dim yosiki As Single
        ind_count = CuttingData.EntryCount
        ' With 0 or 1 entries the gap is 0 and the loop is skipped.
        bbb = ind_count

        'Stepを指定
        step_count = CLng(bbb) \ 2
        Do While step_count > 0
            ' 終わり顔指定
            kao_ownari_count = bbb - step_count
            Do
                yosiki = 0
                ' 開始顔指定
                For kao_siji_count = 1 To kao_ownari_count

                    '指定顔の年月 > 指定顔+ステップ数の顔の年月
                    If CuttingData.Entries(CInt(kao_siji_count)).CreatedDate > _
                        CuttingData.Entries(CInt(kao_siji_count + step_count)).CreatedDate Then

                        CuttingData.SwapEntries(1) = CuttingData.Entries(CInt(kao_siji_count))

                        CuttingData.Entries(CInt(kao_siji_count)) = CuttingData.Entries(CInt(kao_siji_count + step_count))

                        CuttingData.Entries(CInt(kao_siji_count + step_count)) = CuttingData.SwapEntries(1)

                        yosiki = kao_siji_count
                    End If
                Next kao_siji_count
                kao_ownari_count = yosiki - step_count
            Loop Until yosiki = 0
            step_count = CLng(step_count) \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Same gap sort as F9_KOSN_SORT with the comparison reversed, so the largest CreatedDate text
    ''' comes first.
    ''' </summary>
    Private Sub F9_SINK_SORT()

        'Form09.Command10_3で選択されたデータの更新日の設定を初期化
        ReDim CuttingData.SwapEntries(1)

        Dim ind_count As Single
        Dim kao_ownari_count As Single
        Dim bbb As Single
        Dim step_count As Single
        Dim kao_siji_count As Single = 1
        Dim yosiki As Single
        ind_count = CuttingData.EntryCount
        bbb = ind_count

        'Stepを指定
        step_count = CLng(bbb) \ 2
        Do While step_count > 0
            ' 終わり顔指定
            kao_ownari_count = bbb - step_count
            Do
                yosiki = 0
                ' 開始顔指定
                For kao_siji_count = 1 To kao_ownari_count

                    '指定顔の年月 < 指定顔+ステップ数の顔の年月
                    If CuttingData.Entries(CInt(kao_siji_count)).CreatedDate < _
                        CuttingData.Entries(CInt(kao_siji_count + step_count)).CreatedDate Then

                        CuttingData.SwapEntries(1) = CuttingData.Entries(CInt(kao_siji_count))

                        CuttingData.Entries(CInt(kao_siji_count)) = CuttingData.Entries(CInt(kao_siji_count + step_count))

                        CuttingData.Entries(CInt(kao_siji_count + step_count)) = CuttingData.SwapEntries(1)

                        yosiki = kao_siji_count
                    End If
                Next kao_siji_count
                kao_ownari_count = yosiki - step_count
            Loop Until yosiki = 0
            step_count = CLng(step_count) \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Same gap sort, ordering by FileName text with the smallest first.
    ''' </summary>
    Private Sub F9_MEI_SORT()
        'Form09.Command10_3で選択されたデータの更新日の設定を初期化
        ReDim CuttingData.SwapEntries(1)

        Dim ind_count As Single
        Dim kao_ownari_count As Single
        Dim bbb As Single
        Dim step_count As Single
        Dim kao_siji_count As Single = 1
        Dim yosiki As Single
        ind_count = CuttingData.EntryCount
        bbb = ind_count

        'Stepを指定
        step_count = CLng(bbb) \ 2
        Do While step_count > 0
            ' 終わり顔指定
            kao_ownari_count = bbb - step_count
            Do
                yosiki = 0
                ' 開始顔指定
                For kao_siji_count = 1 To kao_ownari_count

                    '指定顔のﾌｧｲﾙ名 > 指定顔+ステップ数の顔のﾌｧｲﾙ名
                    If CuttingData.Entries(CInt(kao_siji_count)).FileName > _
                        CuttingData.Entries(CInt(kao_siji_count + step_count)).FileName Then

                        CuttingData.SwapEntries(1) = CuttingData.Entries(CInt(kao_siji_count))

                        CuttingData.Entries(CInt(kao_siji_count)) = CuttingData.Entries(CInt(kao_siji_count + step_count))

                        CuttingData.Entries(CInt(kao_siji_count + step_count)) = CuttingData.SwapEntries(1)

                        yosiki = kao_siji_count
                    End If
                Next kao_siji_count
                kao_ownari_count = yosiki - step_count
            Loop Until yosiki = 0
            step_count = CLng(step_count) \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Changing the order re-scans only when files were found; otherwise the new order takes effect
    ''' on the next scan and is saved on exit.
    ''' </summary>
    Private Sub OldestFirstRadio_CheckedChanged(sender As Object, e As EventArgs) Handles OldestFirstRadio.CheckedChanged

        AppState.Path02 = "古→新"
        If pa_jun > 0 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Call F9_M700_INDEX_DATA_READ()
        End If

    End Sub

    Private Sub NewestFirstRadio_CheckedChanged(sender As Object, e As EventArgs) Handles NewestFirstRadio.CheckedChanged

        AppState.Path02 = "新→古"
        If pa_jun > 0 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Call F9_M700_INDEX_DATA_READ()
        End If

    End Sub


    Private Sub FileNameOrderRadio_CheckedChanged(sender As Object, e As EventArgs) Handles FileNameOrderRadio.CheckedChanged

        AppState.Path02 = "ﾌｧｲﾙ名順"
        If pa_jun > 0 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Call F9_M700_INDEX_DATA_READ()

        End If

    End Sub
    Private Sub FileGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles FileGrid.CellClick

    End Sub
    ''' <summary>
    ''' Turns the grid selection into the list the delete and open buttons use: the distinct
    ''' zero-based row indices of the selected cells go into
    ''' AppState.PageBreakPositions(1..ChangeCount) and are then sorted ascending. Cells in the
    ''' trailing blank row (index EntryCount) are skipped. Example: cells in rows 3, 1 and 3 give
    ''' ChangeCount 2 and positions 1, 3, meaning entries 2 and 4.
    ''' </summary>
    Private Sub FileGrid_MouseUp(sender As Object, e As MouseEventArgs) Handles FileGrid.MouseUp

        Dim gyo_hanrei As String
        Dim lin_count As Integer
        Dim gassan_fla_count As Integer
        Dim i As Integer
        Dim j As Integer
        Dim cell As DataGridViewCell
        Dim fla_onazi As String

        If pa_jun >= 1 Then
            lin_count = 0
            AppState.ChangeCount = 0
            ReDim AppState.PageBreakPositions(AppState.ChangeCount)

            For Each cell In FileGrid.SelectedCells
                i = cell.ColumnIndex   '列インデックスの取得
                j = cell.RowIndex      '行インデックスの取得
                If j >= CuttingData.EntryCount Then Continue For

                lin_count = lin_count + 1

                If lin_count = 1 Then
                    'この時点で選定した行を次の行から突合し異なっていたら配列を1件ふやす
                    AppState.ChangeCount = AppState.ChangeCount + 1
                    ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                    AppState.PageBreakPositions(AppState.ChangeCount) = j
                Else


                    ' A linear search of the rows already collected keeps each row once, however
                    ' many of its cells are selected.
                    fla_onazi = "不一致"
                    For gassan_fla_count = 1 To AppState.ChangeCount
                        If j = AppState.PageBreakPositions(gassan_fla_count) Then
                            fla_onazi = "一致"
                            Exit For
                        End If
                    Next gassan_fla_count

                    Select Case fla_onazi
                        Case "一致"
                        Case "不一致"
                            AppState.ChangeCount = AppState.ChangeCount + 1
                            ReDim Preserve AppState.PageBreakPositions(AppState.ChangeCount)
                            AppState.PageBreakPositions(AppState.ChangeCount) = j
                    End Select
                End If
            Next

            'データ行の小さい順に並び換える
            Call F9_S500_SIT_KOSN_SORT()

            gyo_hanrei = ""

            ' When nothing is selected the list is emptied, so neither delete nor open acts.
            If lin_count = 0 Then
                'この時点でⅮG０行目指定
                AppState.ChangeCount = 0
                ReDim AppState.PageBreakPositions(AppState.ChangeCount)
                gyo_hanrei = gyo_hanrei
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sorts PageBreakPositions(1..ChangeCount) ascending with the same gap method as the entry
    ''' sorts, using RowHeights(1) as the temporary slot; the ReDim empties RowHeights first.
    ''' </summary>
    Private Sub F9_S500_SIT_KOSN_SORT()

        'Form09.Command10_3で選択されたデータの更新日の設定を初期化
        ReDim AppState.RowHeights(1)

        Dim ind_count As Single
        Dim kao_ownari_count As Single
        Dim bbb As Single
        Dim step_count As Single
        Dim kao_siji_count As Single = 1
        Dim yosiki As Single
        ind_count = AppState.ChangeCount
        bbb = ind_count

        'Stepを指定
        step_count = CLng(bbb) \ 2
        Do While step_count > 0
            ' 終わり顔指定
            kao_ownari_count = bbb - step_count
            Do
                yosiki = 0
                ' 開始顔指定
                For kao_siji_count = 1 To kao_ownari_count

                    If AppState.PageBreakPositions(CInt(kao_siji_count)) > _
                        AppState.PageBreakPositions(CInt(kao_siji_count + step_count)) Then

                        AppState.RowHeights(1) = AppState.PageBreakPositions(CInt(kao_siji_count))

                        AppState.PageBreakPositions(CInt(kao_siji_count)) = AppState.PageBreakPositions(CInt(kao_siji_count + step_count))

                        AppState.PageBreakPositions(CInt(kao_siji_count + step_count)) = AppState.RowHeights(1)

                        yosiki = kao_siji_count
                    End If
                Next kao_siji_count
                kao_ownari_count = yosiki - step_count
            Loop Until yosiki = 0
            step_count = CLng(step_count) \ 2
        Loop
    End Sub

    Private Sub DeleteSelectedButton_Click(sender As Object, e As EventArgs) Handles DeleteSelectedButton.Click

        Call F9_S250_CHOKUSETU_KOUSN()
    End Sub

    ''' <summary>
    ''' Deletes every file whose part before the first period equals the name of a selected entry,
    ''' so a.MEI, a.IND and any other a.* file all go. It runs only with files listed and at least
    ''' one row selected, and only after the user answers Yes to a message listing the entry
    ''' numbers.
    ''' </summary>
    Private Sub F9_S250_CHOKUSETU_KOUSN()

        Dim del_cmp As Integer = 0

        If pa_jun >= 1 And AppState.ChangeCount >= 1 Then
            AppState.RefreshCount = 0

            Dim msgbox_msg1 As String
            Dim kakunin As Integer

            Dim gy1_dayo As String = ""
            Dim line_no As Integer
            Dim gyo_hanrei As String

            'メッセージボックス
            msgbox_msg1 = "以下の" + Str(AppState.ChangeCount) + " 行を削除します。よろしいですか！！。" & vbCrLf & vbCrLf
            Dim jun_ind_count As Integer
            For jun_ind_count = 1 To AppState.ChangeCount
                gyo_hanrei = Str(AppState.PageBreakPositions(jun_ind_count))
                ' gyo_hanrei holds Str of the zero-based row, such as " 3"; adding 1 turns it back
                ' into a number, so the message shows 4, the 1-based number in the grid's first
                ' column.
                msgbox_msg1 = msgbox_msg1 & Str(jun_ind_count) & " 件目     ﾃﾞｰﾀの番号 → " & (gyo_hanrei + 1) & vbCrLf
            Next jun_ind_count

            line_no = AppState.PageBreakPositions(AppState.ChangeCount) + 1

            msgbox_msg1 = msgbox_msg1 & vbCrLf
            kakunin = MsgBox(msgbox_msg1, vbYesNo, "指定行の削除")

            Select Case kakunin
                Case vbYes


                    'セルの選択をクリアする
                    FileGrid.ClearSelection()

                    '指定ﾃﾞｰﾀフォルダーのファイル数だけ格納
                    Const MEI_STRING As String = ".mei"
                    Const Zero_2KEN As Integer = 2
                    Dim data_folder_mei_file(10000) As String
                    Dim file_count As Integer = 0
                    Dim data_folder As String = AppState.ReportFolder

                    ' The folder is scanned again at the moment of deletion, so the files removed
                    ' are those present now, not those of the last listing.
                    For Each namePictureFile As String In My.Computer.FileSystem.GetFiles(data_folder)
                        file_count = file_count + 1
                        data_folder_mei_file(file_count) = namePictureFile

                    Next namePictureFile


                    'ファイル数だけ添字を再定義し直す
                    ReDim Preserve data_folder_mei_file(file_count)
                    'データフォルダー内のファイル数と指定件数を比較しmeiファイルだけ集大成

                    '新しいデータ内で、削除予定のデータと同一のデータは削除
                    Dim slash_jihi_katayose_lng As Integer = Len(data_folder.TrimEnd("\"c)) + 1
                    '比較用ファイル名
                    Dim ind_file_slash_nozoi(file_count) As Object

                    CuttingData.EntryCount = 0
                    Dim aaa As Integer
                    For aaa = 1 To file_count
                        Dim jihi_slash_nozoi As String = data_folder_mei_file(aaa).Substring(slash_jihi_katayose_lng)
                        Dim kannma_lng As Integer = jihi_slash_nozoi.IndexOf(".")
                        If kannma_lng < 0 Then kannma_lng = jihi_slash_nozoi.Length
                        ' 文字列をピリオドの位置で分割
                        Dim file_name_aaa As String = jihi_slash_nozoi.Substring(0, kannma_lng)
                        Dim fla_kaku_aaa As String = Mid(jihi_slash_nozoi, kannma_lng + 2)
                        ind_file_slash_nozoi(aaa) = file_name_aaa
                    Next aaa

                    Dim ununo_count As Integer = 0
                    Dim ccc As Integer
                    Dim mei_file_name As String
                    Dim file_name As String

                    'ind_file_slash_nozoiファイル名が一致するファイルを配列に格納されている行分削除
                    Dim bbb As Integer
                    ' Entries keeps the listing the selection was made on until the re-scan after
                    ' all deletions, so every PageBreakPositions value + 1 still points at the
                    ' intended entry while files are removed.
                    For bbb = 1 To AppState.ChangeCount
                        line_no = AppState.PageBreakPositions(bbb) + 1
                        mei_file_name = Trim(CuttingData.Entries(line_no).FileName)
                        For ccc = 1 To file_count
                            Dim jihak As String
                            file_name = data_folder_mei_file(ccc)
                            jihak = CStr(ind_file_slash_nozoi(ccc))

                            If mei_file_name = jihak Then
                                My.Computer.FileSystem.DeleteFile(file_name)
                                ununo_count = ununo_count + 1
                                AppState.CurrentProjectName = AppState.CurrentProjectName

                            End If
                        Next ccc
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                    Next bbb

                    'データフォルダーの再設定

                    Call F9_M700_INDEX_DATA_READ()
                    ' The re-scan rebuilt Entries, so the old row indices are dropped by clearing
                    ' the count.
                    AppState.ChangeCount = 0

                Case vbNo
                    del_cmp = del_cmp

            End Select
        End If
        del_cmp = del_cmp

    End Sub
    ''' <summary>
    ''' Returns to the folder saved when ChangeFolderButton was pressed, hides the button again and
    ''' re-scans; the selection count is cleared because its row indices belong to the other
    ''' folder's list.
    ''' </summary>
    Private Sub RestoreFolderButton_Click(sender As Object, e As EventArgs) Handles RestoreFolderButton.Click
        'ボタン１押した時点のデータフォルダー
        AppState.ReportFolder = hokan_edpath
        FolderPathLabel.Text = AppState.ReportFolder

        'データフォルダー変更_CLICK
        '                変更ﾎﾞﾀﾝを押下のため
        RestoreFolderButton.Visible = False
        Me.Focus()

        'INDEXファイル読込み
        Call F9_M700_INDEX_DATA_READ()
        AppState.ChangeCount = 0


    End Sub

    Private Sub FileGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles FileGrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the first selected row; PageBreakPositions is sorted, so that is the entry with the
    ''' lowest row number, and other selected rows are ignored. The name goes to AppState.Option07
    ''' and MainForm.Label5, the full path with the .MEI extension to Option06, DrawingNumber
    ''' becomes "新規", MainForm.HandleImportResult gets "ＯＫ", and the form closes through F9_syuuryou
    ''' so the settings are saved.
    ''' </summary>
    Private Sub OpenRowButton_Click(sender As Object, e As EventArgs) Handles OpenRowButton.Click

        If pa_jun >= 1 And AppState.ChangeCount >= 1 Then

            Dim line_no As Integer
            Dim jyusyo As String
            Dim bbbokan As String
            Dim mei_file_mei As String = ""
            jyusyo = ""
            Dim kurikaesi_count As Integer
            For kurikaesi_count = 1 To AppState.ChangeCount
                line_no = AppState.PageBreakPositions(kurikaesi_count) + 1
                jyusyo = Trim(CuttingData.Entries(line_no).FileName)

                If kurikaesi_count = 1 Then
                    mei_file_mei = jyusyo
                Else

                End If
            Next kurikaesi_count

            AppState.Option07 = mei_file_mei
            AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"
            MainForm.Label5.Text = AppState.Option07
            AppState.DrawingNumber = "新規"


            bbbokan = "ＯＫ"
            Call MainForm.HandleImportResult(bbbokan)

            Call F9_syuuryou()
        End If

    End Sub

    Private Sub SpecialFileCountLabel_Click(sender As Object, e As EventArgs) Handles SpecialFileCountLabel.Click

    End Sub
End Class
