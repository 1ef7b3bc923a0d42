' Handles this form's row commit, the loading of a row's saved cutting files, switching to the
' order sheet or main menu, and the automatic best-yield search. CommitSelectedRow takes the
' active row from AppState.Mode01, loads that row's records through LoadCuttingFiles when the row
' has a delivery count, and marks the row in grid column 5. RunAutoBestCutting times
' ExecuteBestCutting, which repeats RunNesting over a grid of yield-base and cut-allowance values,
' lists the trials after SortPlansByYield, reruns nesting with entry 1 and restores the AppState
' settings it overwrote. The number of yield-base steps reaches the search only through _sortOrder
' and _tagText, which the radio-button handlers set. State moves mostly through AppState and
' CuttingData rather than through parameters.
Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of yield-base steps for the best search, 30 or 60 from the radio buttons; it stays 0
    ''' until one of them fires, and ExecuteBestCutting multiplies it by 5 to get the trial count.
    ''' </summary>
    Dim _sortOrder As Short
    ''' <summary>
    ''' Suffix such as (30回) that RunAutoBestCutting appends to the AppState.Path11 label.
    ''' </summary>
    Dim _tagText As String

    ''' <summary>
    ''' Applies the row at AppState.Mode01. Grid rows are zero-based while PlanEntries is indexed
    ''' from 1, so plan entry n is MainGrid row n - 1. A row with no delivery count gets a message
    ''' instead of a file load, but the tally is still refreshed and the row is still marked.
    ''' </summary>
    Private Sub CommitSelectedRow()
        '----------------------------
        Dim comstr1, compos As String
        Dim keta As Short
        Dim ns As Short
        '----------------------------
        comstr1 = ""
        keta = 0
        ns = 0
        compos = ""
        '----------------------------
        _copyCount = AppState.Mode01   '2009/03/17 アクティブセルの行No取得
        '----------------------------
        comstr1 = MainGrid(5, _copyCount - 1).Value   '座標ｺｰﾄﾞを取得
        ' The delivery count decides the branch and is also the number that names the saved files
        ' in LoadCuttingFiles.
        ns = CuttingData.PlanEntries(_copyCount).DeliveryCount    '納品回数
        '----------------------------
        Dim corena, zaisitu As String
        corena = Trim(CuttingData.PlanEntries(_copyCount).PartName)
        zaisitu = Trim(CuttingData.PlanEntries(_copyCount).Material)
        '----------------------------
        If ns >= 1 Then

            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' LoadCuttingFiles sets Mode01 back to _copyCount, which equals it here, so the folder
            ' path built next points at the same row.
            LoadCuttingFiles(ns)    '取合データを表示

            AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.PlanEntries(AppState.Mode01).FolderName   '開くフォルダ名U
            If AppState.Count07 >= 1 Then
                ReadSummaryFile(AppState.Text01)     '2012/3/31+ ファイルチェック
            End If

            RefreshTally()    ' <<<<<<<<<<<<<あり   フォルダに取合データがあればデータグリッド取り込み>>>>>>>>>>>>

        Else

            compos = compos & "部材：→" & corena & vbCrLf & vbCrLf
            compos = compos & "材質：→" & zaisitu & vbCrLf & vbCrLf

            compos = compos & "その行は一度も、取合が行われていません。" & vbCrLf & vbCrLf
            compos = compos & "     取合を行った後、印刷は可能です。   " & vbCrLf & vbCrLf
            MsgBox(compos, vbOKOnly, "7788_取合が行われていない。")

            AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.PlanEntries(AppState.Mode01).FolderName   '開くフォルダ名U
            RefreshTally()    ' <<<<<<<<<<<<あり   フォルダに取合データがあればデータグリッド取り込み>>>>>>>>>>>>
            ' No files were loaded for this row, so the material-plan grid is reset along with the
            ' tally refresh.
            My.Forms.MaterialPlanForm.ResetGrid()

        End If

        '----------------------------
        MainGrid(5, AppState.Mode01 - 1).Value = "○"     '2008/07/1
        ' The current cell moves to column 2 of the same row after the marker is written into
        ' column 5.
        MainGrid.CurrentCell = MainGrid(2, AppState.Mode01 - 1)

        '----------------------------

        AppState.CurrentProjectName = AppState.CurrentProjectName
        '----------------------------


    End Sub
    ''' <summary>
    ''' Loads the saved cutting records of row _copyCount from its export folder. A file name is the
    ''' delivery count padded to four digits, a dot and letter, then the row number padded to two:
    ''' ns 3 and row 7 give 0003.J07, 0003.I07 and 0003.M07. The .I file fills CuttingData.Lines and
    ''' the .M file fills CuttingData.LinkRecords; the .J path is only stored in AppState.Option06.
    ''' Only ns.ToString is used.
    ''' </summary>
    Private Sub LoadCuttingFiles(ByVal ns As Object)

        _statusText = "表示中"

        AppState.Mode01 = _copyCount

        Dim FileNumP As Integer
        Dim lp As Short
        Dim fn, FM1, FM2, fn2, fn3 As String

        ' lp is the zero-based grid row for the one-based Mode01.
        lp = AppState.Mode01 - 1

        '-------------------------------------------- 

        AppState.Text17 = AppState.Lines(AppState.Mode01)
        AppState.Text18 = AppState.Text17

        AppState.CurrentProjectName = AppState.CurrentProjectName
        '-------------------------------------------- 
        AppState.Text19 = CuttingData.PlanEntries(AppState.Mode01).DeliveryDate   '納品回数の日付
        '-------------------------------------------- 
        AppState.CurrentProjectName = AppState.CurrentProjectName

        AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.PlanEntries(AppState.Mode01).FolderName   '開くフォルダ名

        AppState.CurrentProjectName = AppState.CurrentProjectName

        If AppState.Count07 >= 1 Then
            ReadSummaryFile(AppState.Text01)     '2012/3/31+ ファイルチェック
        End If

        '-------------------------------------------- 
        AppState.CurrentProjectName = AppState.CurrentProjectName       '2008/02/21++
        RefreshTally()                         '<<<<<<<<<<<<<あり   フォルダに取合データがあればデータグリッド取り込み>>>>>>>>>>>>
        '--------------------------------------------- 

        MainGrid.CurrentCell = MainGrid(1, lp)                '編集ボタンを選択に 20100127
        '---------------------------------------------------
        Dim rr, keta, zoko As String
        rr = ns.ToString.PadLeft(4, "0"c)
        keta = _copyCount.ToString.PadLeft(2, "0"c)

        zoko = AppState.ExportFolder & "\" & CuttingData.PlanEntries(_copyCount).FolderName 'パスU

        fn = rr & ".J" & keta    'ファイル名K
        AppState.Option06 = zoko & "\" & fn

        '---------------------------------------------------
        fn2 = rr & ".I" & keta    'ファイル名K

        FM1 = zoko & "\" & fn2

        '------------------------; 
        FileNumP = FreeFile()               '使用されていないファイルNo
        ' Random mode with the buffer's length as record length, so each FileGet reads one
        ' fixed-size record; the buffer's layout has to match the records in the file.
        FileOpen(FileNumP, FM1, OpenMode.Random, , , Len(CuttingData.LineBuffer))
        ' Record count is the file length divided by the record length with integer division, so a
        ' trailing partial record is ignored; 250 bytes with 100-byte records gives 2.
        CuttingData.LastLineIndex = LOF(FileNumP) \ Len(CuttingData.LineBuffer)

        ' Records go to indexes 1 to LastLineIndex, matching FileGet's one-based record numbers;
        ' index 0 stays unused, and an empty file leaves only that element.
        ReDim CuttingData.Lines(CuttingData.LastLineIndex)

        '---------------------------------------------------
        Dim HCC As Integer

        For HCC = 1 To CuttingData.LastLineIndex

            FileGet(FileNumP, CuttingData.LineBuffer, HCC)     'レコードの読込み
            CuttingData.Lines(HCC) = CuttingData.LineBuffer

        Next
        FileClose(FileNumP)

        '---------------------------------------------------
        fn3 = rr & ".M" & keta       'ファイル名M
        FM2 = zoko & "\" & fn3

        FileNumP = FreeFile()               '使用されていないファイルNo
        ' Same scheme as the .I file, with LinkRecordBuffer's length as the record size.
        FileOpen(FileNumP, FM2, OpenMode.Random, , , Len(CuttingData.LinkRecordBuffer))

        CuttingData.LastRowIndex = LOF(FileNumP) \ Len(CuttingData.LinkRecordBuffer)
        ReDim CuttingData.LinkRecords(CuttingData.LastRowIndex)
        '---------------------------------------------------
        Dim HCD As Integer

        For HCD = 1 To CuttingData.LastRowIndex

            FileGet(FileNumP, CuttingData.LinkRecordBuffer, HCD)     'レコードの読込み
            CuttingData.LinkRecords(HCD) = CuttingData.LinkRecordBuffer

        Next
        FileClose(FileNumP)

        '----------------------------

        CuttingData.LastLineIndex = CuttingData.LastLineIndex
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' FillDetailGrid is called only after both record arrays and these part and material
        ' fields are set.
        _currentCode = CuttingData.PlanEntries(AppState.Mode01).PartName
        _codeText = CuttingData.PlanEntries(AppState.Mode01).Material

        FillDetailGrid()   ' 20130924+設計間違い正誤表2

    End Sub  '

    ''' <summary>
    ''' _copyCount is taken from Mode01 before the switch, so the row chosen here is the one held
    ''' when the order sheet form opens.
    ''' </summary>
    Private Sub SyncSelectedRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConnectButton.Click
        '2009/03/03 (サブルーチン名)printForm1_Click

        _copyCount = AppState.Mode01
        ' 手配の印刷: OrderSheetForm shows this form and its companions again when it closes.
        Me.Hide()
        MaterialPlanForm.Hide()
        ResultListForm.Hide()
        OrderSheetForm.Show()
    End Sub

    ''' <summary>
    ''' Hides this form together with both companion forms and shows the main form.
    ''' </summary>
    Private Sub ReturnToMainMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        '2008/12/24 (サブルーチン名)Button4_Click
        '----------------------------------
        Me.Hide()
        My.Forms.MaterialPlanForm.Hide()
        My.Forms.ResultListForm.Hide()

        My.Forms.MainForm.Show()

    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        '----------------------------------------------------------------------------
        ' 20180426+ 
    End Sub

    Private Sub OnSelectionIdle(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnCellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MainGrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Times the search on the wall clock and shows the elapsed seconds in TextBoxFileName with two
    ''' decimals, so 12.345 s shows as 12.35 秒. The time is shown even when ExecuteBestCutting stops
    ''' early because the selection is refused.
    ''' </summary>
    Private Sub RunAutoBestCutting(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOpen.Click
        '----------------------------
        Dim start, finish As Date
        Dim resulttime As TimeSpan
        '----------------------------

        My.Forms.ResultListForm.ResultList.Items.Clear()
        TextBoxFileName.Text = ""

        start = System.DateTime.Now      '2014/5/30+

        ' The label ends with the chosen trial count from _tagText, for example (60回).
        AppState.Path11 = "材料計画画面よりのベストおまかせ自動取合い" & _tagText   '2013/08/22+

        ExecuteBestCutting()

        _statusText = "表示中"
        '-------------------------------------------------- 
        finish = System.DateTime.Now '2014/5/30+
        resulttime = finish - start
        TextBoxFileName.Text = resulttime.TotalSeconds.ToString("0.00 秒")
        '----------------------------- 
    End Sub

    ''' <summary>
    ''' Grid search for the best yield. For each of Count03 yield bases, starting at 0 and stepping
    ''' by Padding19, it tries five cut allowances starting at the saved Padding17 and rising by
    ''' 1.0, runs RunNesting and stores yield base, cut allowance and total yield in
    ''' CuttingData.Trials. With 30 steps, Padding19 0.5 and Padding17 3, trials cover bases 0 to
    ''' 14.5 and allowances 3 to 7, 150 runs in all.
    ''' </summary>
    Private Sub ExecuteBestCutting()
        '------------------------------------------------------
        Dim sn, s3, jj1, sof, sof0, ss As Single
        Dim o09 As Object = MessageLabel
        Dim o10 As Object = LoadProgressBar
        Dim rr0, IT As Integer
        Dim fami As Integer
        '------------------------------------------------------
        Dim moji1 As String
        '------------------------------------------------------
        moji1 = ""

        ' The verdict in moji1 is checked next; only 実施不可能 stops the search, and any other text,
        ' including an empty one, lets it run.
        ValidateSelection(moji1)

        Select Case moji1

            Case "実施可能"
                '-----------------------------------------------
            Case "実施不可能"
                '-----------------------------------------------

                If AppState.Count05 = 0 Then MainGrid.ClearSelection()    '取合いなし1の行選択解除 2009/12/28

                ' When the search is refused, nothing in AppState has been changed yet.
                ScanButton.Focus()
                Exit Sub
                '----------------------------
        End Select
        '-----------------------------------------------
        My.Forms.MaterialPlanForm.ResetGrid()      '取合表示エリアのタイトル文字列を消す
        '2008/11/11 

        My.Forms.MaterialPlanForm.DetailList.Items.Clear()

        AppState.Path08 = "ベストおまかせ取合い"
        '---
        AppState.Path09 = "ベストおまかせ取合い"
        '--------------------------------------------- 
        '2009/02/13++-------------- 
        ss = AppState.Padding18   '総合歩留り最小
        ' ss, sof, fami and s3 save what the loops overwrite; they are written back at the end so
        ' the search leaves Padding18, Padding17, Count03 and MaterialId as it found them.
        sof = AppState.Padding17

        fami = AppState.Count03 '「ナシ」がない場合用
        ' sof0 is the starting cut allowance for every yield base, while Padding17 itself is
        ' stepped in the inner loop.
        sof0 = AppState.Padding17
        ' Count03 temporarily holds the chosen step count, 30 or 60, or 0 if no radio button has
        ' fired yet.
        AppState.Count03 = _sortOrder    '2013/08/26 取合回数指定 20131023-
        '---------------------------------------------
        Dim lp, lp1, lp2, lp3, lp4, lp5, JB As Integer
        Dim atai, sl1 As Single
        '--------------------------------------------- 
        lp2 = 5         'Step

        ' Total trials are steps times five, for example 60 × 5 = 300, and Trials is sized so
        ' indexes 1 to lp4 exist.
        lp4 = AppState.Count03 * lp2    '計算回数

        ReDim CuttingData.Trials(lp4)     '2012/02/29+ 回数変更用

        s3 = CuttingData.MaterialId
        '--------------------------------------------- 
        o09.Text = ""     '何かを表示させないと混乱する場合あり 20100817+
        o09.Visible = True
        o10.Visible = True
        o10.Minimum = 1
        ' Progress runs from 1 to the trial count and is set directly from lp5 inside the loop.
        o10.Maximum = lp4
        o10.Step = 1 / lp4

        '-------------------------歩留基準毎－荒材毎-------------------------------------- 
        lp5 = 0
        For lp3 = 1 To AppState.Count03  '歩留基準回数
            '---------------------------------
            If lp3 = 1 Then
                '-------------------------------
                jj1 = 0     '1回目は0
                '-------------------------------
            Else

                ' jj1 grows by Padding19 per step unrounded; the displayed and stored value is
                ' rounded to two decimals, so 0.666 becomes 0.67.
                jj1 = jj1 + AppState.Padding19
                '-------------------------------
            End If
            '-------------------------------
            sn = Int(jj1 * 100 + 0.5) / 100    '1.00と表示
            '-------------------------------
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' Padding18 carries the current yield base into RunNesting and onto the screen.
            AppState.Padding18 = sn   '画面表示

            For lp1 = 1 To lp2    '荒材毎 
                If lp1 = 1 Then
                    ' Each yield base restarts at sof0 and then adds 1.0 per pass, giving sof0 to
                    ' sof0 + 4.
                    AppState.Padding17 = sof0
                Else
                    AppState.Padding17 = AppState.Padding17 + 1.0 ' 2012/02/27++
                End If
                '---------------------------------------
                lp5 = lp5 + 1
                o10.Value = lp5
                CuttingData.Trials(lp5).YieldBase = AppState.Padding18   '歩留基準
                ' lp5 counts across both loops, so this pair lands in trial (lp3 - 1) × 5 + lp1;
                ' step 3, pass 2 is trial 12.
                CuttingData.Trials(lp5).CutAllowance = AppState.Padding17   '荒材管理番号

                '------------------------------------------------
                RunNesting()   ' 20130924+設計間違い正誤表2 2019/09/01++
                '-----------------------------------------------

                AppState.Flag03 = 0                 '2013/08/24+ 袋数クリア
                ' Sums BagCount over every piece the nesting used, passing each length rounded to
                ' one decimal (123.46 becomes 123.5) and material Padding10 through
                ' WeightCalculator.
                For lp = 1 To AppState.Count06
                    '--------------------------------------------
                    If CuttingData.Pieces(lp).UsedCount >= 1 Then
                        '--------------------------------------------
                        atai = CuttingData.Pieces(lp).Length      '長さ
                        IT = CuttingData.Pieces(lp).UsedCount      '本数
                        CuttingData.PieceLength = Int(atai * 10 + 0.5) / 10

                        ' MaterialId is overwritten for every piece; the value saved in s3 is put
                        ' back after the search.
                        CuttingData.MaterialId = AppState.Padding10
                        WeightCalculator.ApplyRoundingMode()

                        sl1 = CuttingData.UnitWeight
                        CuttingData.PieceCount = IT

                        WeightCalculator.ComputeTotal()

                        AppState.Flag03 = CInt(AppState.Flag03 + CuttingData.BagCount)
                    End If

                Next

                ' The trial's total yield is Padding11 as a percentage of the summed bag count, so
                ' 45 over 50 gives 90.
                AppState.Padding20 = AppState.Padding11 / AppState.Flag03 * 100

                CuttingData.Trials(lp5).TotalYield = AppState.Padding20
                '---------------------------------------
                Application.DoEvents()
            Next
        Next
        '--------------------------------------------- 
        o10.Visible = False
        JB = lp4   'MAX数

        ' From here on Trials(1) is taken as the chosen plan, so the sort has to leave the
        ' preferred trial in entry 1.
        SortPlansByYield(JB) '20200508+

        Dim t01 As String

        t01 = "No,  総合歩留  歩留基準  切断代"

        My.Forms.ResultListForm.ResultList.Items.Clear()
        My.Forms.ResultListForm.ResultList.Items.Add(t01)
        My.Forms.ResultListForm.ResultList.Items.Add(" ")

        Dim tyst1, tyst2, tyst3 As Decimal
        Dim f1, st1, st2, st3, t1 As String

        For lp = 1 To JB
            '-----------小数点第1位 1行目
            tyst1 = Int(CuttingData.Trials(lp).YieldBase * 10 + 0.5) / 10   '2019/02/07小数点1位まで表示
            ' Each value is rounded to one decimal and gets .0 appended when its text has no
            ' point, so 92 prints as 92.0 and 87.46 as 87.5.
            st1 = tyst1.ToString
            rr0 = st1.IndexOf(".")
            If rr0 = -1 Then
                st1 = st1 & ".0"
            End If
            '---------
            tyst2 = Int(CuttingData.Trials(lp).TotalYield * 10 + 0.5) / 10   '2019/02/07小数点1位まで表示
            st2 = tyst2.ToString
            rr0 = st2.IndexOf(".")
            If rr0 = -1 Then
                st2 = st2 & ".0"
            End If
            '---------
            tyst3 = Int(CuttingData.Trials(lp).CutAllowance * 10 + 0.5) / 10   '2019/02/07小数点1位まで表示
            st3 = tyst3.ToString
            rr0 = st3.IndexOf(".")
            If rr0 = -1 Then
                st3 = st3 & ".0"
            End If
            st3 = st3.PadLeft(8, " "c)
            '-----------------------------------

            f1 = lp.ToString.PadLeft(3, "0"c) & "    " & st2 & "      "

            ' A row holds the trial number padded to three digits, total yield, yield base and the
            ' cut allowance right-aligned in eight characters, as in 007    91.3      0.5
            ' 4.0.
            t1 = f1 & st1 & " " & st3
            My.Forms.ResultListForm.ResultList.Items.Add(t1)
        Next

        ' The first trial's yield base and cut allowance are applied before the final nesting;
        ' Padding22 keeps a copy of the yield base.
        AppState.Padding18 = CuttingData.Trials(1).YieldBase   '総合歩留り最小がラベルに表示される
        AppState.Padding22 = CuttingData.Trials(1).YieldBase   '総合歩留り  一時保管用
        AppState.Padding17 = CuttingData.Trials(1).CutAllowance


        o09.Text = ""     '何かを表示させないと混乱する場合あり 20100817+
        o09.Visible = False
        o10.Visible = False

        '-------------------------------------------------- 
        AppState.Path08 = "一般取合い"
        ' Final nesting runs under the 一般取合い label with the chosen values; the saved Padding17 and
        ' Padding18 are restored only after it.
        RunNesting()
        '-------------------------------------------------- 
        o09.Text = CuttingData.Trials(1).YieldBase

        o09.Visible = True

        ImportButton.Visible = True   '最適計算ボタン表示
        '--------------------------------------------- 
        AppState.Count03 = fami   '「ナシ」がない場合用
        ' Restored step count and cut allowance are echoed into CodeTextBox and NameTextBox.
        CodeTextBox.Text = AppState.Count03
        '---------------------------------------
        AppState.Padding17 = sof
        NameTextBox.Text = AppState.Padding17
        '---------------------------------------
        AppState.Padding18 = ss   '総合歩留り最小が表示される
        CuttingData.MaterialId = s3   '材料IDを復元
        '--------------------------------------------- 

    End Sub

    ''' <summary>
    ''' The handler does not test Checked, so it also runs when this button is being cleared;
    ''' whichever handler runs last decides the count.
    ''' </summary>
    Private Sub Select30Trials(sender As Object, e As EventArgs) Handles RadioButtonThirtyPoints.CheckedChanged
        '----------------------------------------------------------------------------
        ' 取合い回数ラジオボタン
        '----------------------------------------------------------------------------
        _sortOrder = 30
        _tagText = "(30回)"

    End Sub

    ''' <summary>
    ''' Like the 30-step handler, this runs on both checking and clearing, so the last handler to
    ''' run wins.
    ''' </summary>
    Private Sub Select60Trials(sender As Object, e As EventArgs) Handles RadioButtonSixtyPoints.CheckedChanged
        '----------------------------------------------------------------------------
        ' 取合い回数ラジオボタン
        _sortOrder = 60
        _tagText = "(60回)"

    End Sub

    ''' <summary>
    ''' _printTitle is set on every CheckedChanged, including when this button is cleared, so its
    ''' value is whatever the last handler to run wrote.
    ''' </summary>
    Private Sub SetZeroPointExplicit(sender As Object, e As EventArgs) Handles RadioButtonExplicitPoint.CheckedChanged
        '----------------------------------------------------------------------------
        ' 0ﾎﾟｲﾝﾄ明示ラジオボタン
        _printTitle = "0ﾎﾟｲﾝﾄを明示"

    End Sub

    ''' <summary>
    ''' Like the explicit handler, this also runs when the button is cleared, so the last handler to
    ''' run wins.
    ''' </summary>
    Private Sub SetZeroPointImplicit(sender As Object, e As EventArgs) Handles RadioButtonNoExplicitPoint.CheckedChanged
        '----------------------------------------------------------------------------
        ' 0ﾎﾟｲﾝﾄ明示ラジオボタン
        _printTitle = "0ﾎﾟｲﾝﾄを明示しない"

    End Sub

    ''' <summary>
    ''' Fixed-layout record; VBFixedString(30) pads or truncates MaterialName to 30 characters when
    ''' the structure is written with FilePut or read with FileGet, keeping every record the same
    ''' length.
    ''' </summary>
    Structure ConditionItem
        <VBFixedString(30)> Dim MaterialName As String
        Dim Width As Single
        Dim Count As Integer
        Dim Kind As Integer
        Dim Depth As Single
        Dim Height As Single
        Dim Index As Integer

    End Structure
End Class
