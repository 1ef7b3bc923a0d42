''' <summary>
''' Shows a print preview kept at a fixed aspect ratio, and restores and saves its window position,
''' size and zoom factor across sessions. On load the bounds and factor are read from a DAT file in
''' MemoFolder, and a first-run check may reset them. The width is then derived from the height, and
''' the controls are laid out from the bottom-right corner; ResizeEnd repeats this sizing and
''' layout. The zoom scroll bar multiplies the stored factor. Both exit buttons write the five
''' values back, in the order the reader expects, before closing.
''' </summary>
Public Class PrintPreviewForm3

    'ﾌﾟﾚﾋﾞｭｰ画面での座標変数
    Dim tPrev設定t座標座標 As Short
    Dim bPrev設定t座標座標 As Short
    Dim 右座標 As Short
    Dim 下座標 As Short
    Dim プレビュー倍率 As Single

    ''' <summary>
    ''' Set by the two buttons just before closing; the close routine picks its ReportForm handling
    ''' by matching this exact text.
    ''' </summary>
    Dim 印刷機能 As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ReportForm.Show()
        ReportForm.PrintAll()
        印刷機能 = "印刷して終了"
        Form14閉じる動作()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        印刷機能 = "ﾌﾟﾚﾋﾞｭｰだけで終了"
        Form14閉じる動作()
    End Sub

    Private Sub Form14閉じる動作()
        プレビュー時座標書込()

        Text15 = "未完了"

        Select Case 印刷機能
            Case "印刷して終了"
            Case "ﾌﾟﾚﾋﾞｭｰだけで終了"

                ReportForm.Show()
                ReportForm.GradeTextBox.Focus()

        End Select

        ' ControlBox is off, so these two buttons are the only way to leave the form. Close ends the
        ' ShowDialog loop first: Mono leaves ReportForm disabled when a modal form is only disposed.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub プレビュー時座標書込()

        Dim wｻｲｽﾞ As Short
        wｻｲｽﾞ = 5

        Dim w座標ﾌｧｲﾙ名 As String
        w座標ﾌｧｲﾙ名 = MemoFolder & "\F14_取合_ﾌﾟﾚﾋﾞｭｰ.DAT"
        ' Slots 1 to 5 hold Top, Left, Width, Height and factor, the same order Form14ﾌｧｲﾙ読込み
        ' assigns by counting lines; slot 0 is unused.
        ReDim SheetNames(wｻｲｽﾞ)

        SheetNames(1) = tPrev設定t座標座標
        SheetNames(2) = bPrev設定t座標座標
        SheetNames(3) = 右座標
        SheetNames(4) = 下座標
        SheetNames(5) = プレビュー倍率

        WriteFormattedFile(wｻｲｽﾞ, w座標ﾌｧｲﾙ名)
        ' Shrinks the shared array back to indices 0 and 1 once the file is written.
        ReDim SheetNames(1)
    End Sub



    '画面サイズ
    Private Sub Form14_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        Form14幅高()
        Form14座標復元処理時変数()

    End Sub
    Private Sub Form14座標復元処理時変数()

        ' Controls hang off the bottom-right. The preview leaves 50 px across and 122 px down for
        ' the button rows, and the print button sits 30 px from the right and 44 px from the
        ' bottom. Each other control is placed left of its neighbour with an 11 px gap, the page
        ' buttons 28 px lower.
        PrintPreviewControl.Size = New System.Drawing.Size(Width - 50, Height - 122)
        PrintPreviewControl.Left = 21
        PrintPreviewControl.Top = 16
        PrintButton.Left = Width - PrintButton.Width - 30
        PrintButton.Top = Height - PrintButton.Height - 44

        Dim 横間隔 As Single
        Dim 縦間隔 As Single
        横間隔 = 11
        縦間隔 = 28

        ExitButton.Left = PrintButton.Left - ExitButton.Width - 横間隔
        ExitButton.Top = PrintButton.Top

        NextPageButton.Left = ExitButton.Left - NextPageButton.Width - 横間隔
        NextPageButton.Top = PrintButton.Top + 縦間隔

        ShowAllButton.Left = NextPageButton.Left
        ShowAllButton.Top = PrintButton.Top

        PreviousPageButton.Left = NextPageButton.Left - PreviousPageButton.Width - 横間隔
        PreviousPageButton.Top = PrintButton.Top + 縦間隔

        PercentLabel.Left = PreviousPageButton.Left - PercentLabel.Width - 2
        PercentLabel.Top = PrintButton.Top + 32

        ZoomTextBox.Left = PercentLabel.Left - ZoomTextBox.Width - 3
        ZoomTextBox.Top = PrintButton.Top + 30

        ZoomScrollBar.Width = ZoomTextBox.Left - 横間隔 - PrintPreviewControl.Left
        ZoomScrollBar.Height = 19
        ZoomScrollBar.Top = PrintButton.Top + 30
    End Sub
    Private Sub Form14幅高()

        Dim Form14高 As Single
        Dim Form14幅 As Single
        Dim Form14Ctl高 As Single
        Form14高 = 1.3327645
        Form14Ctl高 = 586

        ' Width follows height at a fixed ratio, e.g. Height 612 gives 612 × 1.3327645 ≈ 815.6, so
        ' Width becomes 816.
        Form14幅 = Height * Form14高
        Width = Form14幅

        Dim Form14ZoomAdd As Double
        ' The factor scales with height relative to 586 px: Height 612 gives 0.55 × 612 / 586 ≈
        ' 0.574. At scroll value 10 the zoom is 10 × 0.574 / 10 = 0.574, and the text shows 57.4.
        Form14ZoomAdd = 0.55 * Height / Form14Ctl高

        Padding06 = Form14ZoomAdd
        PrintPreviewControl.Zoom = ZoomScrollBar.Value * (Padding06 / 10)

        'ﾌﾟﾚﾋﾞｭｰ倍率をﾌﾚｰﾑの幅に比例して小さくする

        Dim TextBox1設定t座標座標 As Single
        TextBox1設定t座標座標 = ZoomScrollBar.Value * (Padding06 * 10)
        ZoomTextBox.Text = Int(TextBox1設定t座標座標 * 10 + 0.5) / 10

        ' tPrev holds Top and bPrev holds Left; these, plus the factor rounded to three decimals,
        ' are what the close routine saves.
        tPrev設定t座標座標 = Top
        bPrev設定t座標座標 = Left
        右座標 = Width
        下座標 = Height

        プレビュー倍率 = Int(Padding06 * 1000 + 0.5) / 1000
        CurrentProjectName = CurrentProjectName
    End Sub

    Private Sub Form14座標()

        ' Form14幅高 replaces Padding06, so afterwards the shared value is the height-derived factor
        ' plus 10, while プレビュー倍率 keeps the unshifted factor.
        Me.Hide()
        Padding06 = Padding06 - 10
        Form14幅高()
        Padding06 = Padding06 + 10
        Me.Show()

    End Sub


    'ﾌｫｰﾑﾛｰﾄﾞ時
    Private Sub Form14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormIdLabel.Text = "F14"
        PrintPreviewControl.AutoZoom = False

        ' Caps both the bounds restored from the file and the derived width at 1000 × 850.
        Me.MaximumSize = New Size(1000, 850)

        ' Saved bounds and factor are read first; the scroll bar is then reset to 10, the point
        ' where zoom equals the factor.
        Form14ﾌｧｲﾙ読込み()
        '倍率ｽｸﾛｰﾙ幅合せ
        ZoomScrollBar.Maximum = 60
        ZoomScrollBar.Minimum = 10
        ZoomScrollBar.Value = 10
        ZoomScrollBar.SmallChange = 1
        ZoomScrollBar.LargeChange = 5

        Dim TextBox1設定t座標座標 As Single
        TextBox1設定t座標座標 = ZoomScrollBar.Value * (Padding06 * 10)
        ZoomTextBox.Text = TextBox1設定t座標座標

        Form14初期実行処理時変数()

        Form14座標()

        Form14座標復元処理時変数()
    End Sub
    '初期実行
    Private Sub Form14初期実行処理時変数()

        'ﾌﾟﾚﾋﾞｭｰ時座標実行処理時チェック
        If DetailText05 = "未実施" Then
        ElseIf DetailText13 = "未実施" Then

            ' Runs only when DetailText05 is not "未実施" but DetailText13 is. The form gets default
            ' bounds and zoom, and DetailText13 is stamped with the current time and saved, so
            ' this reset happens once.
            Me.Top = 0
            Me.Left = 0
            Me.Width = 781
            Me.Height = 612
            PrintPreviewControl.Zoom = 0.3
            CurrentProjectName = CurrentProjectName
            '実行処理時ﾌﾟﾚﾋﾞｭｰのｾｯﾄｽﾀｰﾄをｾｯﾄする
            DetailText13 = Now.ToString

            Call MainForm.SaveInitData()
        End If
        CurrentProjectName = CurrentProjectName

    End Sub


    ' Form14ﾌｧｲﾙから実行処理時読込み
    Private Sub Form14ﾌｧｲﾙ読込み()

        Dim log_r As String
        Dim log_value As String
        Dim read_code As String
        Dim mojiretsu As String
        Dim log_len As Object
        Dim log_int As Object

        mojiretsu = ""

        Dim 試験番号 As Object
        試験番号 = FreeFile()
        Dim FileName As String
        FileName = MemoFolder & "\F14_取合_ﾌﾟﾚﾋﾞｭｰ.DAT"
        Dim vｶｳﾝﾀｰ As Object


        'チェックファイルオープン
        FileOpen(試験番号, FileName, OpenMode.Input)
        vｶｳﾝﾀｰ = 0
        Do While Not EOF(試験番号)
            log_r = LineInput(試験番号)
            StripEnclosingQuotes(log_r, mojiretsu)

            ' Lines starting with ';' are skipped and not counted. Every other line fills the next
            ' field, so line order, not key names, decides where a value goes, and lines past the
            ' fifth are ignored.
            read_code = Mid(mojiretsu, 1, 1)

            Select Case read_code

                Case ";"
                Case Else

                    log_len = Len(mojiretsu)
                    log_int = InStr(mojiretsu, "=")
                    ' Takes everything after the first '='; with no '=', InStr gives 0 and the
                    ' whole line is used.
                    log_value = Mid(mojiretsu, log_int + 1, log_len - log_int + 1)

                    vｶｳﾝﾀｰ = vｶｳﾝﾀｰ + 1

                    Select Case vｶｳﾝﾀｰ
                        Case 1

                            tPrev設定t座標座標 = log_value

                        Case 2

                            bPrev設定t座標座標 = log_value

                        Case 3

                            右座標 = log_value

                        Case 4

                            下座標 = log_value

                        Case 5

                            プレビュー倍率 = log_value

                    End Select

            End Select
        Loop

        FileClose(試験番号)
        ' Fields the file did not supply keep their prior values, which are 0 on first load.
        Top = tPrev設定t座標座標
        Left = bPrev設定t座標座標
        Width = 右座標
        Height = 下座標
        Padding06 = プレビュー倍率
        CurrentProjectName = CurrentProjectName
    End Sub

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ZoomScrollBar.Scroll

        ' Uses the rounded saved factor. Value 10 gives zoom equal to the factor, and the maximum
        ' 60 gives six times it; with factor 0.574, value 20 gives zoom 1.148 and text 114.8.
        PrintPreviewControl.Zoom = e.NewValue * (プレビュー倍率 / 10)
        Dim TextBox1設定t座標座標 As Single
        TextBox1設定t座標座標 = e.NewValue * (プレビュー倍率 * 10)
        ZoomTextBox.Text = TextBox1設定t座標座標
        CurrentProjectName = CurrentProjectName

    End Sub

    Private Sub Form14_Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextPageButton.Click
        PrintPreviewControl.StartPage += 1
    End Sub

    Private Sub Form14_Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousPageButton.Click

        ' Keeps StartPage from going below the first page.
        If PrintPreviewControl.StartPage > 0 Then
            PrintPreviewControl.StartPage -= 1
        End If
    End Sub

    Private Sub Form14_Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllButton.Click
        ' Gives the same zoom and text the scroll handler produces at value 10.
        PrintPreviewControl.Zoom = プレビュー倍率
        ZoomScrollBar.Value = 10
        Dim TextBox1設定t座標座標 As Single
        TextBox1設定t座標座標 = ZoomScrollBar.Value * (プレビュー倍率 * 10)
        ZoomTextBox.Text = TextBox1設定t座標座標
    End Sub

End Class
