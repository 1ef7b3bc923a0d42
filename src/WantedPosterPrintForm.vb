''' <summary>
''' Preview window for printing the order sheet. On load it reads its saved position, size and zoom
''' base from a DAT file in MemoFolder, sets up the zoom scroll bar, applies first-run defaults,
''' lays out the controls and reshapes itself to portrait. Each resize keeps width at 502/750 of
''' height and rederives the zoom base from the height, which the scroll bar and show-all button
''' then use. Closing writes the same five values back, in the order the loader reads them. Printing
''' goes to OrderSheetForm.PrintSheet when Text44 is "Form19".
''' </summary>
Public Class WantedPosterPrintForm

#Region "変数 & 定数"
    '変数
    Private m_top As Short
    ''' <summary>
    ''' Window bounds set by Form_Size_Change or read from the DAT file; ファイル更新 saves them back.
    ''' </summary>
    Private m_left As Short
    Private m_width As Short
    Private m_height As Short
    ''' <summary>
    ''' Zoom base, rounded to three decimals. Preview zoom is the scroll value × doubleWk / 10, so
    ''' scroll value 10 shows exactly doubleWk.
    ''' </summary>
    Private doubleWk As Single
#End Region

#Region "フォームサイズ変更"


    ''' <summary>
    ''' フォームのサイズを変える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form20_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Sizing runs first because Control_Align_Adjust places everything from the final Width
        ' and Height.
        Call Form_Size_Change()
        Call Control_Align_Adjust()            'コントロールの位置修正
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
    ''' <summary>
    ''' コントロールの位置修正
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Control_Align_Adjust()
        ' Controls hang off the bottom-right corner. Print sits 25 px from the right and 45 px
        ' from the bottom, exit and show-all follow leftwards with 8 px gaps, and the scroll bar
        ' fills the space back to the preview's left edge.
        Dim F_Pos As Single
        '表示枠
        PrintPreviewControl.Size = New Size(Me.Width - 47, Me.Height - 125)
        PrintPreviewControl.Left = 20
        PrintPreviewControl.Top = 12
        '印刷ボタン
        PrintButton.Left = Me.Width - PrintButton.Width - 25
        PrintButton.Top = Me.Height - PrintButton.Height - 45
        '終了&全表示ボタン
        F_Pos = 8
        ExitButton.Left = PrintButton.Left - ExitButton.Width - F_Pos
        ExitButton.Top = PrintButton.Top
        ShowAllButton.Left = ExitButton.Left - ShowAllButton.Width - F_Pos
        ShowAllButton.Top = PrintButton.Top
        'テキスト量
        ZoomTextBox.Left = ShowAllButton.Left - 40
        ZoomTextBox.Top = PrintButton.Top + PrintButton.Height - ZoomTextBox.Height - 2
        PercentLabel.Left = ZoomTextBox.Left + 20
        PercentLabel.Top = ZoomTextBox.Top - 20
        'スクロールバー
        ZoomScrollBar.Width = ZoomTextBox.Left - PrintPreviewControl.Left - F_Pos
        ZoomScrollBar.Height = ZoomTextBox.Height
        ZoomScrollBar.Top = ZoomTextBox.Top
    End Sub
    Private Sub Form_Size_Change()
        Dim Doubleing As Single
        Dim F_x As Double
        Dim F_Zoom As Single
        '縦画面へ変更
        Doubleing = 502 / 750
        ' Portrait ratio: a height of 750 gives a width of 502.
        Me.Width = Me.Height * Doubleing

        'ズーム値の設定
        F_x = Me.Height * 0.54 / 750
        AppState.Padding06 = F_x
        PrintPreviewControl.Zoom = ZoomScrollBar.Value * (AppState.Padding06 / 10)
        'スクロールバーの値の設定
        F_Zoom = ZoomScrollBar.Value * (AppState.Padding06 * 10)
        ' Rounds the percentage to one decimal.
        ZoomTextBox.Text = Int(F_Zoom * 10 + 0.5) / 10
        ' Records the new bounds so ファイル更新 saves them on close.
        m_top = Me.Top
        m_left = Me.Left
        m_width = Me.Width
        m_height = Me.Height
        doubleWk = Int(AppState.Padding06 * 1000 + 0.5) / 1000
    End Sub
    Private Sub FORM_Show()
        ' Hidden while Form_Size_Change recomputes size and zoom, then shown again.
        Me.Hide()
        AppState.Padding06 = AppState.Padding06 - 10
        Call Form_Size_Change() '2009/05/24
        AppState.Padding06 = AppState.Padding06 + 10
        Me.Show()
    End Sub
#End Region

#Region "Formイベント"

    ''' <summary>
    ''' Form読込み
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form20_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '画面の項目設定
        Call F20_データロード()
        PageLabel.Text = "F20"
        'スクロールバーの設定
        ZoomScrollBar.Maximum = 60
        ZoomScrollBar.Minimum = 10
        ZoomScrollBar.Value = 10
        ZoomScrollBar.SmallChange = 1
        ZoomScrollBar.LargeChange = 5
        ' Uses Padding06 as loaded from the DAT file, before any resize.
        ZoomTextBox.Text = ZoomScrollBar.Value * (AppState.Padding06 * 10)
        'プリンター設定
        Call Printer_Set()
        ' Printer_Set may replace the bounds, so layout runs after it and FORM_Show then reshapes.
        Call Control_Align_Adjust()            'コントロールの位置修正
        Call FORM_Show()            'フォーム全体を見せる
    End Sub

    ''' <summary>
    ''' 印刷レイアウト初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Printer_Set()
        ' Nothing changes when DetailText05 is "未実施". Otherwise, if DetailText17 is still "未実施",
        ' bounds become 475×700 at the top-left with zoom 0.5, and DetailText17 is stamped with
        ' the current time and saved, so this runs only once.
        If AppState.DetailText05 = "未実施" Then
        ElseIf AppState.DetailText17 = "未実施" Then
            '縦画面へ変更
            Me.Top = 0
            Me.Left = 0
            Me.Width = 475
            Me.Height = 700
            PrintPreviewControl.Zoom = 0.5
            AppState.CurrentProjectName = AppState.CurrentProjectName
            AppState.DetailText17 = Date.Now.ToString
            Call MainForm.SaveInitData()
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Private Sub F20_データロード()
        Dim tmp As String = ""

        Dim sa As Integer
        Dim FileNumber As Short
        Dim line_inputString As String
        Dim Out_String As String = ""
        Dim wp As Object
        Dim Pos1 As Integer
        Dim len1 As Long

        FileNumber = FreeFile()

        Dim filePath As String = AppState.MemoFolder & "\F20_手配書_ﾌﾟﾚﾋﾞｭｰ.DAT"
        FileOpen(FileNumber, filePath, OpenMode.Input)

        sa = 0
        While Not (EOF(FileNumber))
            line_inputString = LineInput(FileNumber)
            Call StripEnclosingQuotes(line_inputString, Out_String)

            ' Lines starting with ";" are skipped and do not advance the position count.
            tmp = Mid(Out_String, 1, 1)             '先頭が;の場合スキップする
            If tmp = ";" Then
                Continue While
            End If
            len1 = Len(Out_String)
            ' The value is the text after the first "=", so "TOP=120" yields "120". With no "=",
            ' Pos1 is 0 and the whole line is taken.
            Pos1 = InStr(Out_String, "=")                          '「=」の位置を求める
            wp = Mid(Out_String, Pos1 + 1, len1 - Pos1 + 1)     '項目情報を得る
            sa = sa + 1
            ' Values are assigned by position: top, left, width, height, then zoom base. Lines
            ' after the fifth are ignored, and a non-numeric value fails the Short or Single
            ' conversion.
            Select Case sa
                Case 1

                    m_top = wp


                Case 2

                    m_left = wp


                Case 3

                    m_width = wp


                Case 4

                    m_height = wp


                Case 5

                    doubleWk = wp

            End Select

        End While
        FileClose(FileNumber)
        ' Bounds are applied only after the file is closed, and Padding06 takes the stored zoom
        ' base.
        Me.Top = m_top
        Me.Left = m_left
        Me.Width = m_width
        Me.Height = m_height
        AppState.Padding06 = doubleWk
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    ''' <summary>
    ''' フォームの閉じる前処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Call FORM_END()        'フォームの終了処理
    End Sub
    Private Sub FORM_END()
        ' Settings are saved before returning to OrderSheetForm and disposing.
        Call ファイル更新()     ''情報の保管
        Select Case AppState.Text44
            Case "Form19"
                OrderSheetForm.Show()
                OrderSheetForm.ThirdButton.Focus()
        End Select
        Me.Dispose()        '終了
    End Sub
    ''' <summary>
    ''' フォームの設定値をファイルに更新する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ファイル更新()
        ' Slots 1 to 5 are used, and their order must match the loader's Select Case.
        Const csv_cnt As Short = 5                                  '該当の設定値での項目数
        '設定値の項目数
        Dim Recording_file As String = AppState.MemoFolder & "\F20_手配書_ﾌﾟﾚﾋﾞｭｰ.DAT"
        ReDim AppState.SheetNames(csv_cnt)

        '入力値格納
        AppState.SheetNames(1) = m_top
        AppState.SheetNames(2) = m_left
        AppState.SheetNames(3) = m_width
        AppState.SheetNames(4) = m_height
        AppState.SheetNames(5) = doubleWk

        'ファイル書き込み
        Call WriteFormattedFile(csv_cnt, Recording_file)
        ' Shrinks the shared array back once the file is written.
        ReDim AppState.SheetNames(1)
    End Sub
    Private Sub ZoomScrollBar_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ZoomScrollBar.Scroll
        ' For example, doubleWk 0.504 and NewValue 20 give zoom 1.008 and text 100.8.
        PrintPreviewControl.Zoom = e.NewValue * (doubleWk / 10)
        ZoomTextBox.Text = Int(e.NewValue * (doubleWk * 10) * 10 + 0.5) / 10
    End Sub

    Private Sub ShowAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllButton.Click
        ' Resets to the zoom base and moves the scroll bar back to its matching value of 10.
        PrintPreviewControl.Zoom = doubleWk
        ZoomScrollBar.Value = 10

        ZoomTextBox.Text = ZoomScrollBar.Value * (doubleWk * 10)
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' PreviewLabel is set before PrintSheet runs.
        AppState.PreviewLabel = "印刷"
        Select Case AppState.Text44
            Case "Form19"
                Call OrderSheetForm.PrintSheet()
                ' Both choices close this preview, and "そのままの画面" also shows OrderSheetForm; any
                ' other Text36 value leaves the preview open.
                Select Case AppState.Text36
                    Case "そのままの画面"
                        OrderSheetForm.Show()
                        Me.Hide()           '画像イメージ非表示
                        Me.Dispose()
                    Case "直ちに戻る"
                        Me.Hide()           '画像イメージ非表示
                        Me.Dispose()
                End Select
        End Select

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage

    End Sub


#End Region

End Class
