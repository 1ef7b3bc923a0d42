' Runs the two automatic cutting-plan buttons on this form, and also handles the settings panel,
' the print hand-off and the material-length entry. Before a plan runs, ExecutePlan copies the
' current link records and lines aside with BackupPlanArrays. It then hands the remaining products
' to CuttingPlanForm. After the planner returns, MergeWorkingArrays appends the saved copies
' behind whatever the arrays then hold and checks the piece counts, and SavePlanFiles rewrites the
' plan files and the summary file. All work goes through the shared AppState and CuttingData
' objects, and _currentStep records the last checkpoint reached so that an error dialog can show
' how far the run got.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class CuttingForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Groups a position, a length and a quantity into one value type, so an assignment yields an
    ''' independent copy.
    ''' </summary>
    Public Structure CutRecord
        Public Position As Integer
        Public Length As Single
        Public Quantity As Integer
    End Structure
    ''' <summary>
    ''' Handles HelpButton.Click. It checks that automatic fitting is allowed, tags Path11, writes a
    ''' log line, and runs ExecutePlan with the one-time kind; any exception is logged, reported in
    ''' two dialogs and recorded in the history log.
    ''' </summary>
    Private Sub OnOneTimePlanClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        '『残本数の自動取合（１回）ﾎﾞﾀﾝ』がｸﾘｯｸされた時の処理
        '  (1) 一回限りの材料計画を行う
        Dim 状態 As String = ""
        ' CheckAutoJoinAvailable fills 状態 by reference; only the NG value stops here, and any
        ' other value falls through so the plan still runs.
        CheckAutoJoinAvailable(状態)
        Select Case 状態
            Case "自動取合ＯＫ"
                'そのまま
            Case "自動取合ＮＧ"
                Exit Sub
        End Select

        Dim 計画種別 As String = "一回限りの材料計画を行う"
        ' Only the three listed starting values gain a suffix; any other value, such as one
        ' already suffixed by an earlier click, is left unchanged.
        Select Case AppState.Path11
            Case "手動取合い" : AppState.Path11 = "手動取合い+複合取合画面よりの自動取合い"
            Case "取合いの再編集" : AppState.Path11 = "取合いの再編集+複合取合画面よりの自動取合い"
            Case "未実施" : AppState.Path11 = "複合取合画面よりの自動取合い"
        End Select

        Select Case AppState.Text40
            Case "記録しない"
            Case "記録する"
                ' Mode02 is a running step counter written as four zero-padded digits, so 7
                ' becomes "0007", followed by the button label in the Text41 log.
                AppState.Mode02 = AppState.Mode02 + 1S '#255 手順の通番
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                AppState.Text41 = AppState.Text41 & "  残本数の自動取合（1回）ﾎﾞﾀﾝ・ｸﾘｯｸ  vvvvvvvvvv" & vbCrLf
        End Select

        Try
            ExecutePlan(計画種別)
        Catch ex As Exception
            Select Case AppState.Text40
                Case "記録しない"
                Case "記録する"
                    AppState.Mode02 = AppState.Mode02 + 1S '#255 手順の通番
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                    AppState.Text41 = AppState.Text41 & "  『残本数の自動取合 (１回)』 でのｴﾗｰ発生" & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & ex.Message & vbCrLf
            End Select

            ' _currentStep holds the last checkpoint string set in ExecutePlan or
            ' MergeWorkingArrays, so this dialog tells the user how far the run got before the
            ' failure.
            MsgBox(_currentStep, , "残本数の自動取合過程でのｴﾗｰです")
            MessageBox.Show(ex.Message, "7433_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Text39 is set before WriteHistoryLog so the written entry records the error state.
            AppState.Text39 = "ｴﾗｰ発生" : WriteHistoryLog()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Handles CloseButton.Click and mirrors the one-time handler with the omakase kind; its error
    ''' path shows only the exception message, not _currentStep.
    ''' </summary>
    Private Sub OnOmakasePlanClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        '『残本数の自動取合 (おまかせ)ﾎﾞﾀﾝ』がｸﾘｯｸされた時の処理
        '  (4) おまかせの材料計画を行う
        Dim 状態 As String = ""
        CheckAutoJoinAvailable(状態)
        Select Case 状態
            Case "自動取合ＯＫ"
                'そのまま
            Case "自動取合ＮＧ"
                Exit Sub
        End Select

        Dim 計画種別 As String = "おまかせの材料計画を行う"
        Select Case AppState.Path11
            Case "手動取合い" : AppState.Path11 = "手動取合い+複合取合画面よりのおまかせ自動取合い"
            Case "取合いの再編集" : AppState.Path11 = "取合いの再編集+複合取合画面よりのおまかせ自動取合い"
            Case "未実施" : AppState.Path11 = "複合取合画面よりのおまかせ自動取合い"
        End Select
        Select Case AppState.Text40
            Case "記録しない"
            Case "記録する"
                AppState.Mode02 = AppState.Mode02 + 1S '#255 手順の通番
                AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                AppState.Text41 = AppState.Text41 & "  残本数の自動取合(おまかせ)ﾎﾞﾀﾝ・ｸﾘｯｸ  vvvvvvvvvv" & vbCrLf
        End Select
        Try
            ExecutePlan(計画種別)
        Catch ex As Exception
            Select Case AppState.Text40
                Case "記録しない"
                Case "記録する"
                    AppState.Mode02 = AppState.Mode02 + 1S '#255 手順の通番
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                    AppState.Text41 = AppState.Text41 & "  『残本数の自動取合(おまかせ)』 でのｴﾗｰ発生" & vbCrLf
                    AppState.Text41 = AppState.Text41 & "      " & ex.Message & vbCrLf
            End Select
            MessageBox.Show(ex.Message, "7414_ｴﾗｰが発生しました", MessageBoxButtons.OK, MessageBoxIcon.Error)
            AppState.Text39 = "ｴﾗｰ発生" : WriteHistoryLog()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' planKind is an Object compared with strings under Option Strict Off. A kind matching neither
    ''' case runs no planner, but the merge, file save and FinishCollation still run.
    ''' </summary>
    Private Sub ExecutePlan(ByVal planKind As System.Object)
        Dim 材料計画はあるのかないのか As String = ""
        ' The material check runs before any state changes, so an NG exit leaves the arrays and
        ' controls untouched.
        CheckMaterialSelected(材料計画はあるのかないのか)
        If 材料計画はあるのかないのか = "ＮＧ" Then Exit Sub

        ' Must run before the planner because MergeWorkingArrays later appends SavedLines and
        ' SavedRows behind whatever Lines and LinkRecords hold once the planner is done.
        BackupPlanArrays() '                      シートの一時叩き台（53行）の作成
        AppState.StatusNote = "選択済み"
        AppState.Text13 = "残数取合"

        ' The product grid and the other controls are disabled while the planner runs; ItemsGrid
        ' is re-enabled once the remaining items are released.
        ItemsGrid.Enabled = False
        Dim displayflag As Boolean = False
        SetControlsEnabled(displayflag)
        ' The remaining items are a fresh copy of product rows 1 to Count05 for the plan to work
        ' on. They are released right after the plan returns.
        ReDim CuttingData.RemainItems(AppState.Count05)
        ' Arrays here are 1-based and slot 0 is left unused; with Count05 = 0 the loop is skipped
        ' and the array has only slot 0.
        For ix As Integer = 1 To AppState.Count05
            CuttingData.RemainItems(ix) = CuttingData.DisplayRows(ix) '候補行配列
        Next ix

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Select Case planKind
            Case "一回限りの材料計画を行う"
                _currentStep = "一回限りの材料計画を行う"
                ' Each branch disables BrowseButton and the button for the other plan kind, so the
                ' other kind cannot be started from this form.
                BrowseButton.Enabled = False : CloseButton.Enabled = False
                My.Forms.CuttingPlanForm.RunAutoFit()
            Case "おまかせの材料計画を行う"
                _currentStep = "おまかせの材料計画を行う"
                BrowseButton.Enabled = False : HelpButton.Enabled = False
                My.Forms.CuttingPlanForm.RunArrangement()
        End Select

        CuttingData.RemainItems = Nothing '『複合取合画面』を利用する時点で代入，当処理で解放

        ItemsGrid.Enabled = True

        ' These two checkpoints bracket the merge, so an error message shows whether the merge was
        ' reached or had already finished.
        _currentStep = "5263_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブを実行する直前"
        MergeWorkingArrays()
        _currentStep = "5264_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブを実行した直後"

        ' A new plan saves under FileCount once. A copied plan saves under FileCount and then
        ' FileCount - 1, e.g. 5 then 4; the local is read before SavePlanFiles overwrites
        ' FileCount.
        Select Case _editState
            Case "新規取合を編集中"
                Dim 単独ﾌｧｲﾙno As Integer = CuttingData.Results(AppState.Mode01).FileCount
                SavePlanFiles(単独ﾌｧｲﾙno)
            Case "複写ﾌｧｲﾙを利用し編集中"
                Dim 複写ﾌｧｲﾙno As Integer = CuttingData.Results(AppState.Mode01).FileCount
                SavePlanFiles(複写ﾌｧｲﾙno)
                複写ﾌｧｲﾙno = 複写ﾌｧｲﾙno - 1
                SavePlanFiles(複写ﾌｧｲﾙno)
        End Select

        ItemsGrid.Visible = True '「残り」行の表示
        AppState.CurrentProjectName = AppState.CurrentProjectName
        FinishCollation()

    End Sub
    ''' <summary>
    ''' Builds the stem from fileNo padded to four digits plus Mode01 padded to two, so fileNo 5
    ''' with Mode01 3 gives "0005". It removes any .J03, .I03 and .M03 files of that stem in folder
    ''' Text01, then rebuilds the summary file and the record grid.
    ''' </summary>
    Private Sub SavePlanFiles(ByVal fileNo As System.Object)
        AppState.Text02 = fileNo.ToString.PadLeft(4, "0"c)
        Dim ﾌｧｲﾙ名 As String = AppState.Text02 & ".J" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 & "\" & ﾌｧｲﾙ名
        Dim idno As Boolean = My.Computer.FileSystem.FileExists(AppState.Option06)
        If idno = True Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        'ｊファイルと同じﾌｫﾙﾀﾞにあるはずの『ｊファイルの待避先の名前のﾌｧｲﾙ』を削除
        Dim ﾌｧｲﾙ名s As String
        ﾌｧｲﾙ名s = AppState.Text02 & ".I" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 & "\" & ﾌｧｲﾙ名s
        idno = My.Computer.FileSystem.FileExists(AppState.Option06)
        If idno = True Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        Dim ﾌｧｲﾙ名l As String
        ﾌｧｲﾙ名l = AppState.Text02 & ".M" & AppState.Mode01.ToString.PadLeft(2, "0"c)
        AppState.Option06 = AppState.Text01 & "\" & ﾌｧｲﾙ名l
        idno = My.Computer.FileSystem.FileExists(AppState.Option06)
        If idno = True Then
            My.Computer.FileSystem.DeleteFile(AppState.Option06)
        End If

        ' 取合い概要ﾌｧｲﾙ（取合いﾌｧｲﾙ一覧）
        Dim book As String
        book = AppState.Text01 & "\" & "取合い概要ﾌｧｲﾙ.txt"
        ' The summary text file is deleted here and then written again from the Summaries array by
        ' WriteSummaryFile.
        My.Computer.FileSystem.DeleteFile(book)

        '存在するファイルの「選択フラグ」を書き込みなし（初期状態）に
        CuttingData.SummaryCount = CuttingData.SummaryCount - 1
        For ix As Integer = 1 To CuttingData.SummaryCount
            CuttingData.Summaries(ix).StarMark = "  " '全て非選択状態にする
        Next ix
        CuttingData.Summaries(CuttingData.SummaryCount).StarMark = "☆" '今回新しくできた「取合い結果格納」ﾌｧｲﾙ
        My.Forms.CuttingPlanForm.WriteSummaryFile(AppState.Text01)
        ' Both Count07 and Count08 take the new summary count.
        AppState.Count07 = CuttingData.SummaryCount
        AppState.Count08 = CuttingData.SummaryCount

        ' 複写ﾌｧｲﾙである『単独ﾌｧｲﾙ』に１計画分を書き込む
        Dim 画面上の一時行バックアップ As String()
        ' Column 5 of every screen row is saved because LoadRecordGrid rebuilds MainGrid. Grid
        ' rows are 0-based while the backup is 1-based, hence ix - 1.
        ReDim 画面上の一時行バックアップ(CuttingData.ScreenRowCount)
        For ix As Integer = 1 To CuttingData.ScreenRowCount
            画面上の一時行バックアップ(ix) = CStr(My.Forms.CuttingPlanForm.MainGrid(5, ix - 1).Value)
        Next ix
        ' The current result now points at the last summary entry, which is the one just starred.
        CuttingData.Results(AppState.Mode01).FileCount = CuttingData.SummaryCount '全体のうち、単独編集ﾌｧｲﾙno.を設定
        CuttingData.Results(AppState.Mode01).SummaryCount = CuttingData.SummaryCount

        My.Forms.CuttingPlanForm.LoadRecordGrid()
        For jx As Integer = 1 To CuttingData.ScreenRowCount
            My.Forms.CuttingPlanForm.MainGrid(5, jx - 1).Value = 画面上の一時行バックアップ(jx)
        Next jx
        画面上の一時行バックアップ = Nothing
    End Sub
    Private Sub BackupPlanArrays()
        'ｼｰﾄの一時叩き台（53行）の作成
        CuttingData.SavedLastRowIndex = CuttingData.LastRowIndex
        ReDim Preserve CuttingData.SavedRows(CuttingData.SavedLastRowIndex)
        For ix As Integer = 1 To CuttingData.SavedLastRowIndex
            CuttingData.SavedRows(ix) = CuttingData.LinkRecords(ix)
        Next ix

        CuttingData.SavedLastLineIndex = CuttingData.LastLineIndex
        ReDim Preserve CuttingData.SavedLines(CuttingData.SavedLastLineIndex)
        For ix As Integer = 1 To CuttingData.SavedLastLineIndex
            CuttingData.SavedLines(ix) = CuttingData.Lines(ix)
        Next ix
    End Sub
    ''' <summary>
    ''' Builds merged arrays sized for both sets: the current lines and rows go first, then each
    ''' saved line is appended with its rows renumbered to follow. Each line's FirstRow..LastRow is
    ''' an inclusive range into the row array. The merged arrays then replace Lines and LinkRecords,
    ''' and piece counts are validated.
    ''' </summary>
    Private Sub MergeWorkingArrays()
        _currentStep = "5211_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(1)"
        ReDim CuttingData.MergedRows(CuttingData.SavedLastRowIndex + CuttingData.LastRowIndex)
        _currentStep = "5212_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(2)"
        ReDim CuttingData.MergedLines(CuttingData.SavedLastLineIndex + CuttingData.LastLineIndex)
        _currentStep = "5213_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(3)"
        Dim idx As Integer
        Dim jdx As Integer
        Dim kdx As Integer
        Dim d1f As Integer
        Dim d2t As Integer
        Dim ld2t As Integer
        ' The current lines and rows keep their indices, so their FirstRow/LastRow ranges stay
        ' valid unchanged.
        For id As Integer = 1 To CuttingData.LastLineIndex
            CuttingData.MergedLines(id) = CuttingData.Lines(id)
        Next id
        For id As Integer = 1 To CuttingData.LastRowIndex
            CuttingData.MergedRows(id) = CuttingData.LinkRecords(id)
        Next id
        _currentStep = "5214_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(4)"
        idx = CuttingData.LastLineIndex
        jdx = CuttingData.LastRowIndex
        For id As Integer = 1 To CuttingData.SavedLastLineIndex
            idx = idx + 1
            CuttingData.MergedLines(idx) = CuttingData.SavedLines(id)
            d1f = CuttingData.SavedLines(id).FirstRow
            d2t = CuttingData.SavedLines(id).LastRow
            ' Only saved rows inside some saved line's range are carried over, so jdx can end
            ' below the allocated size. A line whose FirstRow exceeds LastRow skips this loop and
            ' keeps the range values left from the previous line.
            For jd As Integer = d1f To d2t
                jdx = jdx + 1
                If jd = d1f Then
                    kdx = jdx
                    ld2t = jdx
                Else
                    ld2t = jdx
                End If
                CuttingData.MergedRows(jdx) = CuttingData.SavedRows(jd)
            Next jd
            CuttingData.MergedLines(idx).FirstRow = kdx
            CuttingData.MergedLines(idx).LastRow = ld2t
        Next id
        _currentStep = "5215_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(5)"
        ' idx now equals the current line count plus the saved line count.
        CuttingData.LastLineIndex = idx
        ReDim CuttingData.Lines(CuttingData.LastLineIndex)
        For id As Integer = 1 To CuttingData.LastLineIndex
            CuttingData.Lines(id) = CuttingData.MergedLines(id)
        Next id
        Erase CuttingData.MergedLines
        _currentStep = "5216_残製品の自動取合を行ったﾌｧｲﾙと待避させたﾌｧｲﾙを結合するサブの(6)"
        ' jdx is the number of rows actually copied, which becomes the new LastRowIndex.
        CuttingData.LastRowIndex = jdx
        ReDim CuttingData.LinkRecords(CuttingData.LastRowIndex)
        For id As Integer = 1 To CuttingData.LastRowIndex
            CuttingData.LinkRecords(id) = CuttingData.MergedRows(id)
        Next id
        Erase CuttingData.MergedRows

        _currentStep = "5217_素材で取合った製品明細と製品明細ｵﾘｼﾞﾅﾙとの比較を行うサブの直前"
        Dim 比較結果 As String = ""
        ' ValidatePieceCounts fills 比較結果 by reference. NG shows an internal-contradiction message
        ' and leaves the grids as they are; OK resets MarkCount on product rows 1..Count05, clears
        ' the result grid and drops its selection.
        ValidatePieceCounts("自動取合直後", 比較結果)
        Dim message As String
        Select Case 比較結果
            Case "NG"
                message = ""
                message = message & "内部矛盾です、ﾌﾟﾛｸﾞﾗﾑの確認が必要。" & vbCrLf & vbCrLf
                message = message & "『素材で取合った製品明細と製品明細ｵﾘｼﾞﾅﾙとの比較を行うサブ』で発生" & vbCrLf & vbCrLf
                MsgBox(message, , "4151_内部矛盾です、ﾌﾟﾛｸﾞﾗﾑの確認が必要。")
                AppState.CurrentProjectName = AppState.CurrentProjectName
                _currentStep = "4152_素材で取合った製品明細と製品明細ｵﾘｼﾞﾅﾙとの比較を行うサブの比較結果　NG"
            Case "OK"
                For ix As Integer = 1 To AppState.Count05
                    CuttingData.DisplayRows(ix).MarkCount = 0
                Next ix
                _currentStep = "4153_素材で取合った製品明細と製品明細ｵﾘｼﾞﾅﾙとの比較を行うサブの比較結果　OK"
                ClearResultGrid()
                PrimaryGrid.ClearSelection()
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
    ''' <summary>
    ''' Shrinks PrimaryGrid to a single row of height 19 and blanks columns 0–3 of that row; the
    ''' counter c is not used in the body, so only those four columns are touched.
    ''' </summary>
    Private Sub ClearResultGrid()
        Dim rowheight As Integer = 19
        Dim gridheight As Integer = PrimaryGrid.Height
        PrimaryGrid.RowCount = 1

        Dim a, r As Integer

        For a = 1 To PrimaryGrid.RowCount
            r = a - 1
            PrimaryGrid.Rows(r).Height = rowheight
            For c As Integer = 0 To 11
                PrimaryGrid(0, r).Value = "" '手順no.
                PrimaryGrid(1, r).Value = ""
                PrimaryGrid(2, r).Value = ""
                PrimaryGrid(3, r).Value = "" '材料納入順no.
            Next c
        Next a
    End Sub
    ''' <summary>
    ''' Shrinks ItemsGrid to one row of height 19 and blanks columns 0 to 11, so the grid must have
    ''' at least 12 columns.
    ''' </summary>
    Private Sub ClearInputGrid()
        Dim rowheight As Integer = 19
        Dim gridheight As Integer = ItemsGrid.Height
        ItemsGrid.RowCount = 1

        Dim a, r As Integer

        For a = 1 To ItemsGrid.RowCount
            r = a - 1
            ItemsGrid.Rows(r).Height = rowheight
            For c As Integer = 0 To 11
                ItemsGrid(c, r).Value = ""
            Next c
        Next a
        ItemsGrid.ClearSelection()
    End Sub
    ''' <summary>
    ''' _filterText holds the panel state. Showing the panel disables the main controls through
    ''' SetControlsEnabled2, re-enables LoginButton as the exit button, and moves MainTabs into
    ''' view; hiding reverses this. Any other value does nothing.
    ''' </summary>
    Private Sub OnSettingsToggleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginButton.Click
        Select Case _filterText
            Case "非表示"
                LoginButton.Text = "終了" : LoginButton.BackColor = Color.Yellow
                Dim displayflag As Boolean = False
                SetControlsEnabled2(displayflag)
                LoginButton.Enabled = True
                MainTabs.Location = New System.Drawing.Point(300, 100)
                _filterText = "表示中"
                MainTabs.Visible = True
            Case "表示中"
                LoginButton.Text = "設定" : LoginButton.BackColor = Color.WhiteSmoke
                _filterText = "非表示"
                MainTabs.Visible = False
                Dim displayflag As Boolean = True
                SetControlsEnabled2(displayflag)
        End Select
    End Sub
    ''' <summary>
    ''' enabled is an Object converted to Boolean on each assignment under Option Strict Off.
    ''' </summary>
    Private Sub SetControlsEnabled2(ByVal enabled As System.Object)
        AddButton.Enabled = enabled
        RemoveButton.Enabled = enabled
        PrintButton.Enabled = enabled
        CancelButton.Enabled = enabled
        SaveButton.Enabled = enabled
        HelpButton.Enabled = enabled  '残本数の自動取合（１回）ﾎﾞﾀﾝ
        CloseButton.Enabled = enabled  '残本数の自動取合（おまかせ)ﾎﾞﾀﾝ
        ItemsGrid.Enabled = enabled  '残本数入力する行
        HistoryGrid.Enabled = enabled
    End Sub
    ''' <summary>
    ''' These radio handlers do not test Checked, so each one runs both when its button is checked
    ''' and when it is cleared.
    ''' </summary>
    Private Sub OnTopRowDisplaySelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstGroupTopRadio.CheckedChanged
        _formatText = "最上段を表示"
    End Sub
    Private Sub OnBottomRowDisplaySelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstGroupBottomRadio.CheckedChanged
        _formatText = "最下段を表示"
    End Sub
    Private Sub OnFreePositionSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstGroupFreeRadio.CheckedChanged
        _formatText = "不定位置"
    End Sub
    Private Sub OnBalanceRowsOnlySelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstGroupRemainingRadio.CheckedChanged
        _outputPath = "残本数行のみ"
    End Sub
    Private Sub OnAllRowsSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstGroupAllRowsRadio.CheckedChanged
        _outputPath = "全ての行を表示"
    End Sub
    Private Sub OnScrollTopSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondGroupTopRadio.CheckedChanged
        _inputPath = "最上段を表示"
    End Sub
    Private Sub OnScrollBottomSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondGroupBottomRadio.CheckedChanged
        _inputPath = "最下段を表示"
    End Sub
    ''' <summary>
    ''' Text40 decides whether the handlers in this form append numbered step lines to the Text41
    ''' log.
    ''' </summary>
    Private Sub OnRecordLogEnabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordYesRadio.CheckedChanged
        AppState.Text40 = "記録する"
    End Sub
    Private Sub OnRecordLogDisabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordNoRadio.CheckedChanged
        AppState.Text40 = "記録しない"
    End Sub
    ''' <summary>
    ''' Before any check, Stage and Padding11 are overwritten with the current result's Quantity and
    ''' TotalLength, and they stay changed even when the method exits early. Printing requires a
    ''' selected plan (_selectedIndex not 0) and the not-editing state; the form then hides itself
    ''' and shows ReportForm.
    ''' </summary>
    Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton2.Click
        AppState.Text19 = CuttingData.Results(AppState.Mode01).GroupKey '一旦退避しておく、最初に戻すための値（複数回早取り固有変数）#174v-

        Dim lineno As Integer = AppState.Stage

        Dim save As Integer = AppState.Padding11

        AppState.Stage = CuttingData.Results(AppState.Mode01).Quantity '複合分解番号（00001）  #249
        AppState.Padding11 = CuttingData.Results(AppState.Mode01).TotalLength '枝番（01～99）      #249

        Dim areano As Integer
        Dim thisjno As Integer
        areano = AppState.Stage
        thisjno = AppState.Padding11
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Select Case _selectedIndex
            Case 0
                Dim message As String = "印刷するためには、印刷対象の" & vbCrLf & vbCrLf
                message = message & "取り合いを選択して下さい。" & vbCrLf & vbCrLf
                message = message & "(下の欄内をｸﾘｯｸして下さい)" & vbCrLf & vbCrLf
                MsgBox(message, , "印刷対象の取合いが未選択")
                AppState.CurrentProjectName = AppState.CurrentProjectName
                Exit Sub
        End Select
        Select Case _editState
            Case "編集中ではない"

            Case Else
                Dim message As String = "編集中は印刷は不可能です。" & vbCrLf & vbCrLf
                MsgBox(message, , "編集中は印刷不可")
                Exit Sub

        End Select
        '作業中（最終化前）であることを引き継ぐ
        AppState.Text17 = AppState.Lines(AppState.Mode01)
        AppState.Text18 = AppState.Text17
        Me.Hide() ' 画面１　を　不可視にする
        AppState.Text15 = "未完了" '処理中
        AppState.Text16 = "Form12" '起動元の情報を格納

        My.Forms.ReportForm.Show()
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    Private Sub OnLengthEnterClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton2.Click

        ValidateMaterialLength()

    End Sub
    ''' <summary>
    ''' Val reads the leading number of the text, giving 0 when there is none. The value is rounded
    ''' to one decimal: 1234.56 becomes Int(12346.1) / 10 = 1234.6. Values from 99 to 30000
    ''' inclusive are stored after RestoreSelectedRows; anything else, including empty text, shows a
    ''' range message and clears the box.
    ''' </summary>
    Private Sub ValidateMaterialLength()

        Dim widthoflower As Single
        Dim minimum_materialwidth As Single = 99.0!
        Dim maximum_materialwidth As Single = 30000.0!

        widthoflower = CSng(Val(InputTextBox.Text))
        widthoflower = CSng(Int(widthoflower * 10.0! + 0.5) / 10.0#)

        Dim meeage As String
        If minimum_materialwidth <= widthoflower And widthoflower <= maximum_materialwidth Then
            RestoreSelectedRows()
            _materialLength = widthoflower
            Select Case AppState.Text40
                Case "記録しない"
                Case "記録する"
                    AppState.Mode02 = AppState.Mode02 + 1S '#255 手順の通番
                    AppState.Text41 = AppState.Text41 & AppState.Mode02.ToString.PadLeft(4, "0"c)
                    AppState.Text41 = AppState.Text41 & "　秘密のﾎﾟｹｯﾄBn・ｸﾘｯｸ  選択素材は次行" & vbCrLf
            End Select

            UpdateSelectionLabels()

        Else

            meeage = "入力された素材長さ" & vbCrLf & vbCrLf
            meeage = meeage + widthoflower.ToString + "　　←　は" & vbCrLf & vbCrLf
            meeage = meeage + "製品長さの限界値" & vbCrLf & vbCrLf
            meeage = meeage & Str(minimum_materialwidth) & " mm ～ " & Str(maximum_materialwidth) & " mm の範囲外です" & vbCrLf & vbCrLf
            MsgBox(meeage, , "素材長が範囲外")
            InputTextBox.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Setting KeyChar to ChrW(0) swallows the key so it never reaches the text box. Enter restores
    ''' the normal colour and validates, C or c clears the box, and every other key passes through.
    ''' </summary>
    Private Sub OnLengthKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InputTextBox.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                e.KeyChar = ChrW(0)
                InputTextBox.BackColor = AppState.BackgroundColor
                ValidateMaterialLength()
            Case "C"c, "c"c
                e.KeyChar = ChrW(0)
                InputTextBox.Text = ""
                InputTextBox.BackColor = AppState.BackgroundColor
        End Select
    End Sub
    ''' <summary>
    ''' The warning colour marks the box as being edited until Enter or C restores
    ''' AppState.BackgroundColor.
    ''' </summary>
    Private Sub OnLengthMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InputTextBox.MouseClick
        InputTextBox.BackColor = AppState.WarningColor
        InputTextBox.Focus()
    End Sub
    Private Sub OnResultCellClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellContentClick

    End Sub
    Private Sub OnResultCellDoubleClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles HistoryGrid.CellContentClick

    End Sub
    Private Sub OnPlanGridLoaded(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputTextBox.TextChanged

    End Sub
    Private Sub OnInputCellClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PrimaryGrid.CellContentClick

    End Sub
End Class
