''' <summary>
''' Shows cutting-plan details for one material in a grid, header labels and a product list. On load
''' it restores the saved position, optionally clears the labels and the grid, places the form under
''' CuttingPlanForm the first time, then sizes the grid. Clicking a grid row, or calling SelectRow,
''' sends a 1-based row number to ShowPieceDetails, which reads CuttingData.Lines and
''' CuttingData.LinkRecords. fs状態 holds back resize layout and detail-window toggling until Load has
''' finished. The radio buttons and ToggleDetailWindow write string flags into AppState, which other
''' forms share.
''' </summary>
Public Class MaterialPlanForm
    ''' <summary>
    ''' Starts as "非表示" and becomes "表示完了" only at the end of Load; ResizeEnd, the AutoSelectLabel
    ''' click and ToggleDetailWindow do nothing until then.
    ''' </summary>
    Private fs状態 As String = "非表示"

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '----- F11のﾗﾍﾞﾙ文字を設定する -----
        Me.ShortcutHintLabel.Text = "F11"

        ' After "初期化実施" the saved values are skipped and the designer position is kept; otherwise
        ' only Top, Left and Height are restored, never Width.
        If AppState.LastSelectedItem = "初期化実施" Then
        Else
            '----- [メモリ]から位置を取得する -----
            Me.Top = CInt(AppState.Padding14)
            Me.Left = CInt(AppState.Padding15)
            Me.Height = CInt(AppState.Padding16)
        End If

        Dim 作業フラグ As String
        作業フラグ = AppState.Text06
        ' Only "行う" clears the labels and the grid; "行わない" or any other value leaves the earlier
        ' contents in place.
        Select Case 作業フラグ
            Case "行う"
                '----- 明細部分などのテキストを消す -----
                Me.SelectedPieceTitle.Text = ""
                Me.MaterialLengthText.Text = ""
                Me.MaterialCountText.Text = ""
                Me.ProductCountText.Text = ""
                Me.ProductCountValue.Text = ""
                Me.ProductWeightValue.Text = ""
                Me.MaterialCountValue.Text = ""
                Me.MaterialWeightValue.Text = ""
                Me.OverallYieldValue.Text = ""
                Me.ConvertedYieldValue.Text = ""
                Me.YieldText.Text = ""

                ResetGrid()

            Case "行わない"
        End Select

        Me.DetailList.Visible = False '----- 詳細表示(0ﾎﾟｲﾝﾄ)は非表示にする(ﾃﾞｨﾌｫﾙﾄ) -----

        '----- 行数を決める -----
        GetRow()

        ' Setting this can raise SummaryRadio_CheckedChanged, which writes "概要表示" into
        ' AppState.Path10.
        Me.SummaryRadio.Checked = True

        fs状態 = "表示完了"

        LayoutGrid()

    End Sub

    Private Sub GetRow()
        '----- 行数を決める -----

        If AppState.DetailText05 = "未実施" Then
            ' While DetailText05 is still "未実施", the first-time placement below is skipped.
            Exit Sub
        End If

        ' First-time placement: the form goes 2 px below CuttingPlanForm, so with Top 100 and
        ' Height 400 it lands at Top 502. Writing the current time into DetailText10 then keeps
        ' this branch from running again.
        If AppState.DetailText10 = "未実施" Then

            Me.Top = (My.Forms.CuttingPlanForm.Top _
                           + My.Forms.CuttingPlanForm.Height + 2)
            Me.Height = 320
            Me.Left = My.Forms.CuttingPlanForm.Left
            ' Checking this raises its handler, so AppState.Path07 becomes "最初の行を表示".
            Me.ShowFirstRowRadio.Checked = True

            AppState.DetailText10 = System.DateTime.Now.ToString

            '----- 製品名文字列を取得 -----
            My.Forms.MainForm.SaveInitData()
        End If
    End Sub
    Private Sub MaterialGrid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MaterialGrid.CellClick
        '----- マウスクリックした明細行にあたる素材の情報を
        '----- 上部に表示する -----
        Dim clickしたrow位置 As Int32
        Dim row位置 As Int32

        ' A click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        clickしたrow位置 = e.RowIndex
        '----- 最上位行を０行として-1の位置にある -----
        row位置 = clickしたrow位置 + 1

        ' Grid row 0 maps to CuttingData.Lines(1), so Lines is read from index 1. Clicking the
        ' third row (index 2) shows Lines(3) as " 3本目の素材".
        ShowPieceDetails(row位置)
    End Sub

    '-----◆----- 上部表示内容を現在の行にあったものに書き換える -----◆-----◆-----◆-----
    Public Sub ShowPieceDetails(ByVal sender As Object)
        ' sender is a 1-based row number: it is converted with CInt to index CuttingData.Lines and
        ' printed as-is in the title.
        Dim w製品行数 As Int32
        Dim 製品行位置 As Int32
        Dim 計画内容 As String = ""

        '----- 明細部分などのテキストに値を設定する -----
        Me.SelectedPieceTitle.Text = sender.ToString.PadLeft(2, " "c) & "本目の素材"
        Me.MaterialLengthText.Text = "素材 " & CuttingData.Lines(CInt(sender)).f長さ.ToString & " mm"
        Me.MaterialCountText.Text = "素材 " & CuttingData.Lines(CInt(sender)).f本数.ToString.PadLeft(2, " "c) & " 本"
        Me.ProductCountText.Text = "製品 " & CuttingData.Lines(CInt(sender)).f製品本数.ToString.PadLeft(2, " "c) & " 本"
        Dim 歩留計算単位数 As Single
        歩留計算単位数 = (CuttingData.Lines(CInt(sender)).f歩留 / CuttingData.Lines(CInt(sender)).f長さ) * 100
        ' Yield is f歩留 / f長さ × 100; for example 5400 / 6000 gives 90, shown as "歩留 90.0 %".
        Me.YieldText.Text = "歩留 " & 歩留計算単位数.ToString("##.0") + " %"

        '----- 素材の情報をﾘｽﾄﾎﾞｯｸスに表示する -----
        Dim 作業製品長 As Single
        Dim 作業描画情報 As String
        Dim ﾎﾟｲﾝﾄ単位数 As Int32
        Dim 保持_製品行Start As Int32
        Dim 保持_製品行End As Int32
        Dim 作業ﾎﾟｲﾝﾄ文字列 As String

        ' Cleared first so the list holds only the products of the selected material.
        PieceList.Items.Clear()

        保持_製品行Start = CuttingData.Lines(CInt(sender)).f製品行Start
        保持_製品行End = CuttingData.Lines(CInt(sender)).f製品行End
        w製品行数 = 0
        ' The product rows are the inclusive LinkRecords range f製品行Start..f製品行End; if End is below
        ' Start the list stays empty.
        For i As Int32 = 保持_製品行Start To 保持_製品行End
            w製品行数 = w製品行数 + 1
            作業製品長 = CuttingData.LinkRecords(i).f製品長さ
            製品行位置 = 7
            歩留計算単位数 = 作業製品長
            ' 歩留計算単位数 is reused here as scratch for the product length; the text that
            ' FormatOneDecimal leaves in 計画内容, using width 7, becomes the length part.
            My.Forms.CuttingPlanForm.FormatOneDecimal(歩留計算単位数, 製品行位置, 計画内容)
            作業描画情報 = 計画内容

            ﾎﾟｲﾝﾄ単位数 = CuttingData.LinkRecords(i).f最大ポイント
            '---- 描画順に[ﾎﾟｲﾝﾄ数]情報を表示する -----
            作業ﾎﾟｲﾝﾄ文字列 = w製品行数.ToString.PadLeft(3, "0"c) _
                        + 作業描画情報 + " mm"
            作業ﾎﾟｲﾝﾄ文字列 = 作業ﾎﾟｲﾝﾄ文字列 + ﾎﾟｲﾝﾄ単位数.ToString.PadLeft(3, " "c) + "P"

            ' Each entry is a 3-digit sequence, the length, " mm", then the points padded to 3 and
            ' "P"; the third product with 12 points reads "003" + length + " mm 12P".
            PieceList.Items.Add(作業ﾎﾟｲﾝﾄ文字列)
        Next
    End Sub
    ''' <summary>
    ''' Runs on both checking and unchecking, so the string is written either way.
    ''' </summary>
    Private Sub ShowFirstRowRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFirstRowRadio.CheckedChanged
        AppState.Path07 = "最初の行を表示"
    End Sub

    Private Sub ShowLastRowRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowLastRowRadio.CheckedChanged
        AppState.Path07 = "最後の行を表示"
    End Sub

    Public Sub ResetGrid()
        ' Hidden while it is rebuilt as a blank 12×10 grid with 21 px rows.
        MaterialGrid.Visible = False
        Me.MaterialGrid.ColumnCount = 12
        Me.MaterialGrid.RowCount = 10

        Me.MaterialGrid.ColumnHeadersHeight = 30

        For row As Int32 = 0 To 9
            MaterialGrid.Rows(row).Height = 21
            For col As Int32 = 0 To 11
                MaterialGrid.Item(col, row).Value = ""
            Next
        Next

        MaterialGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

        '----- MaterialGridの選択状態をすべて解除する -----
        MaterialGrid.ClearSelection()

        ' Ends at 36, the same header height that ApplyGridStyle sets.
        Me.MaterialGrid.ColumnHeadersHeight = 36
        MaterialGrid.Visible = True
    End Sub
    '----- 指定行(1から)を選択し、その素材の情報を上部に表示する -----
    Public Sub SelectRow(ByVal rowNo As Int32)
        MaterialGrid.ClearSelection()
        ' rowNo 1 selects grid row 0 and shows Lines(1), the same mapping as a click.
        MaterialGrid.Rows(rowNo - 1).Selected = True
        ShowPieceDetails(rowNo)
    End Sub

    '----- 書き終えたMaterialGridの表示形式を整える -----
    Public Sub ApplyGridStyle(ByVal styleMode As Int32)
        ' styleMode does not change the result; selection is cleared and the header height goes
        ' back to 36.
        MaterialGrid.ClearSelection()
        Me.MaterialGrid.ColumnHeadersHeight = 36
    End Sub

    Private Sub AutoSelectLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoSelectLabel.Click
        If fs状態 = "表示完了" Then
            ToggleDetailWindow()
        Else
            Exit Sub
        End If
    End Sub

    '-----◆----- ﾎﾟｲﾝﾄの詳細表示処理を行い表示する -----◆-----◆-----◆-----◆-----
    Public Sub ToggleDetailWindow()
        ' Text46 acts as a two-state switch; any value other than the two cases leaves
        ' ResultListForm as it is.
        If fs状態 = "表示完了" Then
            Select Case AppState.Text46
                '----- [開いたor閉じた状態]欄に書かれている文字列で場合分けする -----
                '----- 状態により表示エリアの位置を変える -----
                Case "開いた状態"
                    ' The position and height are saved into Count17–19 before hiding, so the
                    ' "閉じた状態" branch can bring them back.
                    AppState.Count18 = My.Forms.ResultListForm.Top
                    AppState.Count17 = My.Forms.ResultListForm.Left
                    AppState.Count19 = My.Forms.ResultListForm.Height
                    My.Forms.ResultListForm.Hide()
                    AppState.Text46 = "閉じた状態"
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                Case "閉じた状態"
                    ' Shown first, then moved to Left Count17, Top Count18 and given its saved
                    ' height before LayoutControls runs.
                    My.Forms.ResultListForm.Show()
                    My.Forms.ResultListForm.Location = New System.Drawing.Point(AppState.Count17, _
                                                            AppState.Count18)
                    My.Forms.ResultListForm.Height = AppState.Count19

                    My.Forms.ResultListForm.LayoutControls()
                    AppState.Text46 = "開いた状態"
                    AppState.CurrentProjectName = AppState.CurrentProjectName
            End Select
        End If
    End Sub
    Private Sub SummaryRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryRadio.CheckedChanged
        '----- 概要 -----
        AppState.Path10 = "概要表示"
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Private Sub PinpointRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PinpointRadio.CheckedChanged
        AppState.Path10 = "ﾋﾟﾝﾎﾟｲﾝﾄで表示"
    End Sub

    Private Sub Form11_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ResizeEnd
        ' Layout waits until Load has set "表示完了".
        If fs状態 = "表示完了" Then
            LayoutGrid()
        Else
            '----- DoNothing -----
        End If
    End Sub

    Public Sub LayoutGrid()
        Dim Form11に表示するgｸﾞﾘｯﾄﾞview_Top As Single
        Dim Form11に表示するgｸﾞﾘｯﾄﾞview_Height As Single
        Dim w製品詳細_明細部分 As Single
        Dim Form11の配置可能な高さ As Single
        Dim w製品詳細_明細部分_下側隙間 As Single

        Form11の配置可能な高さ = Me.Height
        ' The grid starts half a label-height below YieldText; for example Top 100 and Height 20
        ' give 130.
        Form11に表示するgｸﾞﾘｯﾄﾞview_Top = CSng(YieldText.Top + YieldText.Height * 1.5)
        w製品詳細_明細部分 = Form11の配置可能な高さ - Form11に表示するgｸﾞﾘｯﾄﾞview_Top
        w製品詳細_明細部分_下側隙間 = 8
        ' Continuing that example with Me.Height 320: 320 − 130 = 190, minus 2 × 20 and the 8 px
        ' gap, gives a grid height of 142.
        Form11に表示するgｸﾞﾘｯﾄﾞview_Height = w製品詳細_明細部分 - YieldText.Height * 2 - w製品詳細_明細部分_下側隙間

        Me.MaterialGrid.Top = CInt(Form11に表示するgｸﾞﾘｯﾄﾞview_Top)
        Me.MaterialGrid.Height = CInt(Form11に表示するgｸﾞﾘｯﾄﾞview_Height)

        AppState.CurrentProjectName = AppState.CurrentProjectName 'ﾀﾞﾐｰ
    End Sub
End Class
