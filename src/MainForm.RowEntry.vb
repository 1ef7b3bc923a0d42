' Handles keyboard and mouse entry of one cutting-list row and stores it in the shared
' CuttingData.fes array. Pressing Enter in the length handler checks and rounds CuttingData.fej,
' then moves focus to the count box. Pressing Enter in the count handler checks CuttingData.fek,
' fills the total and calls RefreshOptionPanels. That method either waits for a '-' or '/' key in
' HandleBundleKeyPress or goes straight to ConfirmRowEntry. ConfirmRowEntry checks the work mode
' in AppState.OutputFolderName, asks for confirmation if that is configured, and calls CommitRow.
' CommitRow appends, inserts or overwrites the row, then RefreshRowGrid rebuilds the gag grid from
' the array.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters keys for the product length field. The keys accepted are digits, Enter, '*',
    ''' Backspace, 'B'/'b' and '.'; Enter commits the value, '*' clears it and 'B'/'b' opens
    ''' HistoryTextForm.
    ''' </summary>
    Private Sub HandleLengthKeyPress(ByVal sender As Object,
                  ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress

        'フォームロードの状態か、判定する
        If AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態" Then
            e.Handled = True   '入力された文字を残さない
            qn()     'フォーカス設定を除く、必要な初期設定
            qm()
            gbk.Hide()
            Beep()
            LogoPicture.Focus()
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If

        Dim KEY1, S1, S22 As String
        Dim n1 As Short
        Dim SM1, SM2 As Single
        Dim S2 As String

        ' Both bounds are inclusive and in millimetres, as the range message below reports.
        SM1 = 10            '製品長さの最小値
        SM2 = 30000         '製品長さの最高値

        S22 = ""
        ' S22 acts as an accept flag: it starts as rejecting and any of the three checks below can
        ' switch it to accepting.
        S22 = "受付けない"

        KEY1 = CStr(e.KeyChar)  '入力された文字

        'CRとアスタリスク以外は、半角数字だけを受け付ける
        If KEY1 = vbCr Or KEY1 = "*" Or KEY1 = vbBack Then
            S22 = "受付ける"
        End If

        ' KEY1 is a single character compared as a string, so only characters that order between
        ' "0" and "9" pass this check.
        If "0" <= KEY1 And KEY1 <= "9" Then
            S22 = "受付ける"
        End If

        ' The '.' key allows a decimal length, which fits the rounding to one decimal place on
        ' Enter.
        If KEY1 = "B" Or KEY1 = "b" Or KEY1 = "." Then
            S22 = "受付ける"
        End If

        ' A rejected key plays the exclamation sound and is marked handled, so the text box never
        ' receives it.
        If S22 = "受付けない" Then
            System.Media.SystemSounds.Exclamation.Play()
            e.Handled = True   '入力された文字を残さない
            Exit Sub      '切断
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

        KEY1 = CStr(e.KeyChar)  '入力された文字
        '連番を伴わない特殊キーの時の処理
        Select Case e.KeyChar
            ' On Enter, Val reads the leading number of gao.Text, so an empty box gives 0, which
            ' then fails the range check. The value is rounded to 0.1 before the check. For
            ' example, 1234.56 becomes Int(12345.6+0.5)/10 = 1234.6, and 9.96 becomes
            ' Int(100.1)/10 = 10, which passes the lower bound.
            Case ControlChars.Cr

                e.Handled = True   '入力された文字を残さない

                '数値 = val（文字列）
                CuttingData.fej = Val(gao.Text)
                'モジュール内で型を整える
                CuttingData.fej = Int(CuttingData.fej * 10 + 0.5) / 10

                '境界値チェック
                If SM1 <= CuttingData.fej And CuttingData.fej <= SM2 Then   '入力値が、規定値内にある場合
                    ' gaq is filled from CuttingData.fel only after the WeightCalculator call, so
                    ' that call must stay before the write to gaq.
                    gbk.Visible = False
                    WeightCalculator.ApplyRoundingMode()

                    gaq.Text = CStr(CuttingData.fel) 'フォームへの書き込みは、文字列

                    ' NoteText07 decides whether the count box keeps its earlier value. Only
                    ' "常に消去" clears it; "元のﾃﾞｰﾀを保持" and any other value leave it unchanged.
                    Select Case AppState.NoteText07
                        Case = "元のﾃﾞｰﾀを保持"
                        Case = "常に消去"
                            gap.Text = ""
                    End Select

                    qm()     'フォーカス設定を除く、必要な初期設定
                    'Focusは、テキストボックスをクリックして移動する
                    gap.BackColor = AppState.WarningColor
                    ' The caret is placed at the end of the count box so that new digits are
                    ' appended to any text that was kept.
                    gap.Focus()
                    gap.SelectionStart = gap.Text.Length

                Else    '上記以外の場合
                    S2 = Trim(Str(n1))
                    ' An out-of-range length is reported with the rounded value and both limits,
                    ' then the box is cleared and refocused. CuttingData.fej keeps the rejected
                    ' value until the next Enter.
                    S1 = "入力された製品長さ" & vbCrLf & vbCrLf
                    S1 &= Str(CuttingData.fej) & "　　←　は" & vbCrLf & vbCrLf
                    S1 &= "製品長さの限界値" & vbCrLf & vbCrLf
                    S1 &= Str(SM1) & " mm ～ " & Str(SM2) & " mm の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(S1, , "製品長が範囲外")
                    gao.Text = ""    '表示クリア
                    gao.Focus()     'Focusセット
                End If

            Case "*"c    'クリアキー

                ' The asterisk is replaced by Chr(0) instead of being marked handled, and the
                ' field is emptied.
                e.KeyChar = Chr(0)  '入力された文字
                gao.Text = ""    '表示クリア

            Case "B"c, "b"c
                'ヘルプ呼び出し
                e.KeyChar = Chr(0)  '入力された文字
                gao.Text = ""    '表示クリア
                ' HistoryTextForm is shown through its My.Forms default instance after the length
                ' box is cleared.
                My.Forms.HistoryTextForm.Show()
        End Select
    End Sub

    ''' <summary>
    ''' A mouse click on the length field resets the entry state through qm, highlights gao and puts
    ''' the caret at the end of its text.
    ''' </summary>
    Private Sub HandleLengthClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseClick
        '製品 長さ
        qm()     'フォーカス設定を除く、必要な初期設定
        'Focusは、テキストボックスをクリックして移動する
        gao.BackColor = AppState.WarningColor
        gao.Focus()
        gao.SelectionStart = gao.Text.Length
    End Sub

    Private Sub HandleLengthKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        ' Only the Left arrow key re-highlights and refocuses gao; every other key passes through
        ' unchanged.
        If e.KeyCode = Keys.Left Then
            qm()     'フォーカス設定を除く、必要な初期設定
            gao.BackColor = AppState.WarningColor
            gao.Focus()
        End If
    End Sub

    '*****************************************************************************************************************
    Private Sub HandleCountKeyPress(ByVal sender As Object,
                  ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress

        'フォームロードの状態か、判定する
        If AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態" Then
            e.Handled = True   '入力された文字を残さない
            qn()     'フォーカス設定を除く、必要な初期設定
            qm()
            gbk.Hide()
            Beep()
            LogoPicture.Focus()
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If

        ' The filter below accepts only digits, Enter, '*' and Backspace. Unlike the length field,
        ' it has no '.' and no 'B', so a count typed here is always a whole number.
        Dim KEY1, S1, S22 As String
        Dim SM1, SM2 As Short   '2015/5/22　製品本数の変数を整数型へ変更

        ' Both bounds are inclusive and are Short values, so they are compared directly with
        ' CuttingData.fek.
        SM1 = 1            '製品本数の最小値
        SM2 = 9999         '製品本数の最高値

        S22 = ""
        S22 = "受付けない"

        KEY1 = CStr(e.KeyChar)  '入力された文字

        'CRとアスタリスク以外は、半角数字だけを受け付ける
        If KEY1 = vbCr Or KEY1 = "*" Or KEY1 = vbBack Then
            S22 = "受付ける"
        End If

        If "0" <= KEY1 And KEY1 <= "9" Then
            S22 = "受付ける"
        End If

        If S22 = "受付けない" Then
            System.Media.SystemSounds.Exclamation.Play()
            e.Handled = True   '入力された文字を残さない
            Exit Sub      '切断
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

        Dim S8 As Single
        '連番を伴わない特殊キーの時の処理
        Select Case e.KeyChar
            ' Val(gap.Text) gives 0 for an empty box, which fails the lower bound of 1. For
            ' example, "12" passes, while "10000" fails and raises the message below.
            Case ControlChars.Cr

                e.Handled = True   '入力された文字を残さない

                '数値 = val（文字列）
                CuttingData.fek = Val(gap.Text)

                '境界値チェック
                If SM1 <= CuttingData.fek And CuttingData.fek <= SM2 Then   '入力個数が、規定値内にある場合

                    S8 = CuttingData.fel

                    ' gar is filled from CuttingData.fem only after WeightCalculator.ComputeTotal
                    ' has run.
                    WeightCalculator.ComputeTotal()

                    gar.Text = CStr(CuttingData.fem) 'フォームへの書き込みは、文字列

                    qm()     'フォーカス設定を除く、必要な初期設定
                    ' RefreshOptionPanels carries the row on to the material step and the
                    ' single/assembly step, and may go straight on to ConfirmRowEntry.
                    RefreshOptionPanels()

                Else    '上記以外の場合
                    S1 = "入力された製品本数" & vbCrLf & vbCrLf
                    S1 &= Str(CuttingData.fek) & "　　←　は" & vbCrLf & vbCrLf
                    S1 &= "製品本数の限界値" & vbCrLf & vbCrLf
                    S1 &= Str(SM1) & " 本 ～ " & Str(SM2) & " 本 の範囲外です" & vbCrLf & vbCrLf
                    MsgBox(S1, , "製品本数が範囲外")
                    ' A rejected count clears only the count box; the length and total already
                    ' entered stay as they are.
                    gap.Text = ""    '表示クリア
                    gap.Focus()     'Focusセット
                End If

            Case "*"c    'クリアキー
                e.KeyChar = Chr(0)  '入力された文字
                gap.Text = ""    '表示クリア

            Case "A"c To "z"c
                e.Handled = True   '入力された文字を残さない
        End Select
    End Sub

    '*****************************************************************************************************************
    Private Sub HandleCountClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseClick
        '製品 本数
        qm()     'フォーカス設定を除く、必要な初期設定
        'Focusは、テキストボックスをクリックして移動する
        gap.BackColor = AppState.WarningColor
        ' A mouse click on the count field mirrors HandleLengthClick: it resets through qm,
        ' highlights gap and puts the caret at the end.
        gap.Focus()
        gap.SelectionStart = gap.Text.Length
    End Sub

    '--------------------------------------------------------------------------------------------
    Private Sub RefreshOptionPanels()
        '入り口で、処理の区分けをする

        Select Case AppState.LabelText02     '材質情報データ表に、触れるのかどうか調べる
            ' With "行う", the placeholder "材質指定無し" is stored as "non" and the material is echoed in
            ' gas. With "行わない", fef is always forced to "non". Any other LabelText02 value leaves
            ' fef untouched.
            Case Is = "行う"
                If CuttingData.fef = "材質指定無し" Then
                    'データ保存の段階で、材質記号が空白だとエラー停止となるため
                    CuttingData.fef = "non" '文字列としての「non」
                End If

                '材質が入ることを、ユーザーに表示する
                gas.Text = CuttingData.fef

            Case Is = "行わない"
                '会社の決まりで、材質区分を使わない処理
                CuttingData.fef = "non" '文字列としての「non」
        End Select

        ' LabelText03 decides whether the single/assembly step is asked. With "行う", the hint in
        ' gbk shows which of '-' or '/' means single, as set by LabelText07. Focus then waits on
        ' gat for that key.
        Select Case AppState.LabelText03     '○=TN    ●=KM    などを入れるかの判定
            Case Is = "行う"
                gbk.Width = 130
                Select Case AppState.LabelText07
                    Case = "-"
                        gbk.Text = "単独品 [-] ・組立品 [/]"
                    Case = "/"
                        gbk.Text = "単独品 [/] ・組立品 [-]"
                    Case Else
                        Stop
                End Select
                ' The 130-wide hint is right-aligned to gat. For example, with gat.Left = 400 and
                ' gat.Width = 60, gbk.Left = 400 + 60 - 130 = 330.
                gbk.Left = gat.Left + gat.Width - gbk.Width
                gbk.Visible = True
                gbk.BackColor = AppState.WarningColor
                gat.BackColor = AppState.WarningColor
                gat.Focus()

            ' Without the single/assembly step, the row is marked "No" and goes straight to
            ' confirmation, so HandleBundleKeyPress is never involved.
            Case Is = "行わない"
                '会社の決まりで、単・組区分は使わない
                '単組区分は、行わない。として進める
                CuttingData.feg = "No"
                ConfirmRowEntry()

        End Select

    End Sub

    '--------------------------------------------------------------------------------------------
    Private Sub HandleCountKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.Left Then
            qm()     'フォーカス設定を除く、必要な初期設定
            gap.BackColor = AppState.WarningColor
            gap.Focus()
        End If
    End Sub

    '*****************************************************************************************************************
    Private Sub HandleBundleKeyPress(ByVal sender As Object,
                  ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        ' Each key is first echoed centred in gat. Then '-' or '/' is read against LabelText07:
        ' the key equal to LabelText07 means single (TN, ○ aligned left) and the other key means
        ' assembly (KM, ● aligned right). For example, with LabelText07 = "/", '-' gives KM.
        Dim KEY1 As String
        KEY1 = CStr(e.KeyChar)
        gat.TextAlign = HorizontalAlignment.Center
        gat.Text = KEY1
        Select Case e.KeyChar
            Case "-"c
                e.Handled = True   '入力された文字を残さない

                Select Case AppState.LabelText07     '単独品を表す文字の判定

                    Case = "-" '●許可されたデータ

                        gat.TextAlign = HorizontalAlignment.Left
                        gat.Text = "○"
                        CuttingData.feg = "TN"

                    Case = "/" '●許可されたデータ

                        gat.TextAlign = HorizontalAlignment.Right
                        gat.Text = "●"
                        CuttingData.feg = "KM"

                    Case Else
                        Stop
                End Select

                ' After a valid key, the hint is cleared and hidden before the row moves on to
                ' ConfirmRowEntry.
                gbk.BackColor = AppState.BackgroundColor
                gbk.Text = ""       '表示クリア
                gbk.Visible = False
                ConfirmRowEntry()       '次の処理へ

            Case "/"c
                e.Handled = True   '入力された文字を残さない

                Select Case AppState.LabelText07     '単独品を表す文字の判定

                    Case = "/" '●許可されたデータ

                        gat.TextAlign = HorizontalAlignment.Left
                        gat.Text = "○"
                        CuttingData.feg = "TN"

                    Case = "-" '●許可されたデータ

                        gat.TextAlign = HorizontalAlignment.Right
                        gat.Text = "●"
                        CuttingData.feg = "KM"

                    Case Else
                        Stop
                End Select

                gbk.BackColor = AppState.BackgroundColor
                gbk.Text = ""       '表示クリア
                gbk.Visible = False
                ConfirmRowEntry()       '次の処理へ
            Case Else
                ' Any other key is rejected with a message built from the same LabelText07
                ' mapping, then gat is cleared and refocused so the user can try again.
                e.Handled = True   '入力された文字を残さない

                Dim S1 As String
                S1 = "単組管理（２区分管理）を行っています。" & vbCrLf & vbCrLf
                S1 &= "入力された文字 → " & KEY1 & vbCrLf & vbCrLf
                Select Case AppState.LabelText07     '単独品を表す文字の判定

                    Case = "-"

                        S1 &= "単独品 → " & "『-』" & vbCrLf & vbCrLf
                        S1 &= "組立品 → " & "『/』" & vbCrLf & vbCrLf
                        S1 &= "『-』 or 『/』 いずれかの文字を" & vbCrLf & vbCrLf

                    Case = "/"

                        S1 &= "単独品 → " & "『/』" & vbCrLf & vbCrLf
                        S1 &= "組立品 → " & "『-』" & vbCrLf & vbCrLf
                        S1 &= "『/』 or 『-』 いずれかの文字を" & vbCrLf & vbCrLf

                    Case Else
                        Stop
                End Select

                S1 &= "      半角文字で入力して下さい。" & vbCrLf & vbCrLf
                MsgBox(S1, , "入力文字が違う")

                gat.Text = ""       '表示クリア
                gat.Focus()        'Focusセット

        End Select
    End Sub

    '*****************************************************************************************************************
    Private Sub ConfirmRowEntry()
        ' answer stays 0 unless the dialog reports one of its two buttons. 6 and 7 are the same
        ' values MsgBox uses for Yes and No. If the dialog is closed without OK, neither branch
        ' runs, so the row is neither committed nor reset.
        Dim answer As Integer

        '次の作業選択が決まっている状況か、判定する
        Select Case AppState.OutputFolderName

            ' Only these four work modes may register a row. Any other mode, including the
            ' form-load state, resets the fields, shows a message, moves focus to gau and stores
            ' nothing.
            Case = "新規物件入力中"
                GoTo jp
            Case = "最後に追加中"
                GoTo jp
            Case = "後ろに追加中"
                GoTo jp
            Case = "その行を修正"
                GoTo jp

            Case Else
                '作業選択をどれにするか、決定されていない場合
                AppState.CurrentProjectName = AppState.CurrentProjectName
                qm()
                qn()
                Dim S1 As String
                S1 = "作業内容を選択して下さい。" & vbCrLf & vbCrLf
                S1 &= "　(1).新規" & vbCrLf
                S1 &= "　(2).最後に追加" & vbCrLf
                S1 &= "　(3).後ろに追加" & vbCrLf & vbCrLf
                S1 &= "など、選択したい作業項目を選んで下さい。" & vbCrLf & vbCrLf
                S1 &= "入力内容は、登録されていません。" & vbCrLf & vbCrLf
                MsgBox(S1, , "M263_作業内容が不明")
                gau.Focus()
                Exit Sub        '切断
        End Select

' LabelText06 chooses between committing at once ("確認無し") and asking for each row ("都度確認"). Any
' other value does nothing.
jp:
        '入力された行を、確認無しで登録するか？
        Select Case AppState.LabelText06

            Case = "確認無し"
                ' CopyCount = 1 means this is the first row, so SaveNotRequired is marked as new
                ' input.
                If AppState.CopyCount = 1 Then   '最初の行（通し番号は１）
                    AppState.SaveNotRequired = "新規入力中"
                End If
                CommitRow()     'データをコピー

                ' Modify mode is one-shot. After the commit, the mode returns to the form-load
                ' state and LabelText06 is restored from _savedConfirmMode. Other modes prepare
                ' the next row through qn and ql.
                If AppState.OutputFolderName = "その行を修正" Then
                    LogoPicture.Focus()
                    AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態"
                    AppState.LabelText06 = _savedConfirmMode
                    Exit Sub
                End If
                qn()
                ql()

            Case = "都度確認"
                ' PathPart02 = "有り" turns on the prompt sound.
                If AppState.PathPart02 = "有り" Then
                    System.Media.SystemSounds.Asterisk.Play()
                End If

                '--------------------------------------------------------------------------------
                AppState.Text31 = "入力確認"
                ' ConfirmDialog receives its title, message and button captions through AppState.
                ' Text35 is cleared first, so a result left over from an earlier dialog is not
                ' read again.
                AppState.Text32 = "この行の入力内容は良いですか？。"
                AppState.Text33 = "はい(&Y)"
                AppState.Text34 = "いいえ(&N)"
                AppState.Count12 = 1
                AppState.Text35 = ""

                Dim dlg As New ConfirmDialog
                ' The dialog reports which button was pressed by writing Text35. Only an OK result
                ' is examined.
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Select Case AppState.Text35
                        Case = "ﾎﾞﾀﾝ1が押された"
                            answer = 6
                        Case = "ﾎﾞﾀﾝ2が押された"
                            answer = 7
                    End Select
                End If
                dlg.Dispose()

                '--------------------------------------------------------------------------------

                Select Case answer

                    ' "Yes" follows the same path as committing without confirmation, except that
                    ' it ends with PromptContinueInput instead of qn and ql.
                    Case 6  '「はい」

                        If AppState.CopyCount = 1 Then
                            AppState.SaveNotRequired = "新規入力中"
                        End If

                        CommitRow()      'データをコピー

                        If AppState.OutputFolderName = "その行を修正" Then
                            LogoPicture.Focus()
                            AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態"
                            AppState.LabelText06 = _savedConfirmMode
                            Exit Sub
                        End If
                        PromptContinueInput()

                    ' "No" throws the row away. CopyCount is reduced by one, but never below 0,
                    ' before ql runs; for example, 5 becomes 4.
                    Case 7  '「いいえ」

                        qn()

                        If AppState.CopyCount >= 1 Then
                            AppState.CopyCount = AppState.CopyCount - 1
                        End If
                        'データ無視時の、再処理
                        ql()

                End Select

        End Select

    End Sub

    '--------------------------------------------------------------------------------------------
    Private Sub CommitRow()
        '各作業選択毎に、1行分のデータを配列へセットする

        Dim s1 As String
        ' Writes the current entry into CuttingData.fes by work mode. Index 0 is never filled by
        ' this method; rows use indices 1 to PageCount, and fkc holds each row's position.
        s1 = ""
        Dim colIndex, rowIndex, firstRow As Integer
        Dim i8, insertRow, i As Integer
        Dim newFormula, newName As String

        CuttingData.fed = Trim(txtMarkName.Text)
        Select Case AppState.OutputFolderName
            ' New input and append both write at index CopyCount. In append mode, PaperHeight
            ' counts the added rows, and the first one marks SaveNotRequired.
            Case "新規物件入力中", "最後に追加中"

                If AppState.OutputFolderName = "最後に追加中" Then
                    AppState.PaperHeight = AppState.PaperHeight + 1   '追加した個数をカウント
                    If AppState.PaperHeight = 1 Then     '最初の1回だけ
                        AppState.SaveNotRequired = "最後に追加中"
                    End If
                End If

                AppState.PageCount = AppState.CopyCount
                gaj.Text = CStr(AppState.PageCount)
                ' ReDim Preserve resizes the array to exactly PageCount+1 elements, keeping the
                ' existing elements 0 to PageCount.
                ReDim Preserve CuttingData.fes(AppState.PageCount)

                CuttingData.fes(AppState.PageCount).fjv = CuttingData.fed
                '----------------------------------------------------------------------------
                CuttingData.fes(AppState.PageCount).fjw = Trim(gan.Text)  '製品名称（品名）
                AppState.CurrentProjectName = AppState.CurrentProjectName

                ' UpdateWeightFormula has to run before fej is copied, because for formulas that
                ' don't use length it sets fej to 0 and it also sets feh.
                UpdateWeightFormula()
                AppState.CurrentProjectName = AppState.CurrentProjectName

                CuttingData.fes(AppState.PageCount).fjx = CuttingData.fej  '製品長さ
                CuttingData.fes(AppState.PageCount).fjy = CuttingData.fek  '製品本数
                CuttingData.fes(AppState.PageCount).fjz = CuttingData.fel
                CuttingData.fes(AppState.PageCount).fka = CuttingData.fem
                CuttingData.fes(AppState.PageCount).fkb = CuttingData.fef     '材質

                '通し番号
                CuttingData.fes(AppState.PageCount).fkc = CShort(AppState.PageCount)

                CuttingData.fes(AppState.PageCount).fkd = CuttingData.fei
                CuttingData.fes(AppState.PageCount).fke = CuttingData.feg
                CuttingData.fes(AppState.PageCount).fkf = CuttingData.feh
                ' New rows start with fkg and fkh at 0, fki = "M" and fkj = "Mitei".
                CuttingData.fes(AppState.PageCount).fkg = 0
                CuttingData.fes(AppState.PageCount).fkh = 0
                CuttingData.fes(AppState.PageCount).fki = "M"
                CuttingData.fes(AppState.PageCount).fkj = "Mitei"

                ' Every row is renumbered so that fkc always equals its index.
                For i8 = 1 To AppState.PageCount
                    CuttingData.fes(i8).fkc = CShort(i8)
                Next i8

                ' The cursor and scroll position are saved, the grid is rebuilt, and the cursor
                ' moves one row down. MarginTop has been refreshed by RefreshRowGrid just before
                ' the test. For example, a height of 300 gives MarginTop = 12, so cursor rows 0 to
                ' 9 only move the cursor, and row 10 or later also scrolls by one row.
                colIndex = gag.CurrentCell.ColumnIndex
                rowIndex = gag.CurrentCell.RowIndex
                firstRow = gag.FirstDisplayedScrollingRowIndex
                RefreshRowGrid()   'datagridを、一度クリアし、再作成する
                If rowIndex <= AppState.MarginTop - 3 Then
                    gag.CurrentCell = gag(colIndex, rowIndex + 1)
                Else
                    gag.FirstDisplayedScrollingRowIndex = firstRow + 1
                    gag.CurrentCell = gag(colIndex, rowIndex + 1)
                End If

            ' Insert mode places each new row after row PaperWidth. PaperHeight counts the
            ' inserts, so with PaperWidth = 4 the first insert goes to row 5 and the second to row
            ' 6.
            Case = "後ろに追加中"

                AppState.PaperHeight = AppState.PaperHeight + 1   '追加した個数をカウント
                If AppState.PaperHeight = 1 Then '最初の1回だけ
                    AppState.SaveNotRequired = "後ろに追加中"
                End If
                '何行目へ追加するか
                insertRow = AppState.PaperWidth + AppState.PaperHeight

                AppState.PageCount = AppState.PageCount + 1
                ReDim Preserve CuttingData.fes(AppState.PageCount)
                '追加する位置から後ろの行を、1行ずつずらす
                For i = AppState.PageCount To insertRow Step -1
                    CuttingData.fes(i) = CuttingData.fes(i - 1)
                Next i

                CuttingData.fes(insertRow).fjv = CuttingData.fed
                '----------------------------------------------------------------------------
                CuttingData.fes(insertRow).fjw = Trim(gan.Text)  '製品名称（品名）
                AppState.CurrentProjectName = AppState.CurrentProjectName

                UpdateWeightFormula()

                CuttingData.fes(insertRow).fjx = CuttingData.fej  '製品長さ
                CuttingData.fes(insertRow).fjy = CuttingData.fek  '製品本数
                CuttingData.fes(insertRow).fjz = CuttingData.fel
                CuttingData.fes(insertRow).fka = CuttingData.fem
                CuttingData.fes(insertRow).fkb = CuttingData.fef     '材質

                '通し番号
                CuttingData.fes(insertRow).fkc = CShort(insertRow)
                CuttingData.fes(insertRow).fkd = CuttingData.fei
                CuttingData.fes(insertRow).fke = CuttingData.feg
                CuttingData.fes(insertRow).fkf = CuttingData.feh
                CuttingData.fes(insertRow).fkg = 0
                CuttingData.fes(insertRow).fkh = 0
                CuttingData.fes(insertRow).fki = "M"
                CuttingData.fes(insertRow).fkj = "Mitei"

                For i8 = 1 To AppState.PageCount
                    CuttingData.fes(i8).fkc = CShort(i8)
                Next i8

                colIndex = gag.CurrentCell.ColumnIndex
                rowIndex = gag.CurrentCell.RowIndex
                firstRow = gag.FirstDisplayedScrollingRowIndex
                RefreshRowGrid()   'datagridを、一度クリアし、再作成する
                ' Here the scroll test uses MarginBottom (half the capacity) offset by the first
                ' visible row. For example, with MarginBottom = 6 and first row 3, cursor rows up
                ' to 9 only move the cursor.
                If rowIndex <= AppState.MarginBottom + gag.FirstDisplayedScrollingRowIndex Then
                    gag.CurrentCell = gag(colIndex, rowIndex + 1)
                Else
                    gag.FirstDisplayedScrollingRowIndex = firstRow + 1
                    gag.CurrentCell = gag(colIndex, rowIndex + 1)
                End If

            ' Modify mode overwrites row CopyCount in place. The array size and the other rows are
            ' unchanged.
            Case = "その行を修正"

                CuttingData.fes(AppState.CopyCount).fjv = CuttingData.fed
                CuttingData.fes(AppState.CopyCount).fjw = Trim(gan.Text)  '製品名称（品名）

                newName = Trim(CuttingData.fes(AppState.CopyCount).fjw)  '品名記入欄での入力値

                newFormula = CuttingData.feh

                AppState.CurrentProjectName = AppState.CurrentProjectName

                UpdateWeightFormula()

                CuttingData.fes(AppState.CopyCount).fjx = CuttingData.fej  '製品長さ
                CuttingData.fes(AppState.CopyCount).fjy = CuttingData.fek  '製品本数
                CuttingData.fes(AppState.CopyCount).fjz = CuttingData.fel
                CuttingData.fes(AppState.CopyCount).fka = CuttingData.fem
                CuttingData.fes(AppState.CopyCount).fkb = CuttingData.fef     '材質

                '通し番号
                CuttingData.fes(AppState.CopyCount).fkc = CShort(AppState.CopyCount)
                CuttingData.fes(AppState.CopyCount).fkd = CuttingData.fei
                CuttingData.fes(AppState.CopyCount).fke = CuttingData.feg
                CuttingData.fes(AppState.CopyCount).fkf = CuttingData.feh

                AppState.CurrentProjectName = AppState.CurrentProjectName

                ' The extra fields fkg to fkj are kept only if the length equals _currentSize and
                ' the trimmed name equals _currentLabel. Any change to either value resets them to
                ' their defaults.
                If _currentSize = CuttingData.fej And _currentLabel = newName Then
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Else
                    '追加項目をクリア
                    CuttingData.fes(AppState.CopyCount).fkg = 0
                    CuttingData.fes(AppState.CopyCount).fkh = 0
                    CuttingData.fes(AppState.CopyCount).fki = "M"
                    CuttingData.fes(AppState.CopyCount).fkj = "Mitei"
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If

                colIndex = gag.CurrentCell.ColumnIndex
                rowIndex = gag.CurrentCell.RowIndex
                firstRow = gag.FirstDisplayedScrollingRowIndex
                '変更後データを、表に書き込み
                RefreshRowGrid()

                ' After the rebuild, the earlier scroll offset and cursor cell are restored
                ' exactly, not moved down as in the adding modes.
                gag.FirstDisplayedScrollingRowIndex = firstRow      '変更直前の見た目の、上から位置をセット

                gag.CurrentCell = gag(colIndex, rowIndex)                 '変更直前のカーソル位置をセット

                qm()
                qn()

                AppState.SaveNotRequired = "ｻｲｽﾞごとその行を修正中"

                Me.Focus()

            Case Else
                Stop
        End Select
        s1 = s1
    End Sub

    ''' <summary>
    ''' Turns the long formula description in ffx into the short code feh, which is saved in each
    ''' row and read by RefreshRowGrid. Only "(Kg/m)x長さ" keeps the length. The other three codes set
    ''' fej to 0, and the grid shows a blank length for them.
    ''' </summary>
    Private Sub UpdateWeightFormula()

        Select Case CuttingData.ffx
            Case = "単位重量(Kg/m)に、長さを掛ける"
                CuttingData.feh = "(Kg/m)x長さ"
            Case = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                CuttingData.feh = "縦x横x(Kg/㎡)"
            Case = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                CuttingData.feh = "(㎡)x(Kg/㎡)"
            Case = "本数（数量）に、重量(Kg/本)を掛ける"
                CuttingData.feh = "本数x(Kg/本)"
            Case Else
                Stop
        End Select

        Select Case CuttingData.feh
            Case = "(Kg/m)x長さ"
                '長さを、そのまま計算の物
            Case = "縦x横x(Kg/㎡)", "(㎡)x(Kg/㎡)", "本数x(Kg/本)"
                '長さが、発生しない計算
                CuttingData.fej = 0

            Case Else
                Stop
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from CuttingData.fes. It also recomputes the row capacities that
    ''' CommitRow uses for scrolling.
    ''' </summary>
    Public Sub RefreshRowGrid()
        Dim i As Integer
        Dim s1, s2, s3, s4, s5, s6 As String
        Dim i0, i1, i3 As Integer

        i0 = gag.Height

        'DataGridView内のみで、行の最大表示行数を計算する場合

        AppState.MarginTop = Int((i0 - 30) / 21)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        Select Case AppState.OutputFolderName
            Case Is = "ﾌｫｰﾑﾛｰﾄﾞ状態"
            Case Is = "最後に追加中"
            Case Is = "新規物件入力中"
            Case Is = "後ろに追加中"
            Case Is = "その行を修正"
            Case Else
                Stop
        End Select

        ' The grid stays hidden during the rebuild and is made visible again once at the end.
        gag.Visible = False

        ' At least 12 rows are always shown. Otherwise the grid has PageCount+1 rows, leaving one
        ' blank row after the data; for example, 25 data rows give 26.
        If AppState.PageCount <= 10 Then
            gag.RowCount = 12
        Else
            gag.RowCount = AppState.PageCount + 1
        End If

        gag.ColumnHeadersHeight = 30

        'DataGridView内のデータを消去します
        For i = 1 To gag.RowCount

            '行数を合わせる
            i3 = i - 1

            ' Every row is set to 21 pixels, the height the capacity formula assumes, and all nine
            ' columns (0 to 8) are emptied.
            gag.Rows(i3).Height = 21

            For i1 = 0 To 8
                gag(i1, i3).Value = ""
            Next
        Next

        ' s2 makes sure the warning about an unexpected type code is shown only once per rebuild.
        s2 = "最初"
        s1 = ""
        For i = 1 To AppState.PageCount

            '行数を合わせる
            i3 = i - 1

            ' Grid row i-1 shows array element i, so column 0 is the 1-based serial number.
            gag(0, i3).Value = i

            gag(1, i3).Value = Trim(CuttingData.fes(i).fjv)
            gag(2, i3).Value = Trim(CuttingData.fes(i).fjw)    '製品名称（品名）
            s1 = Trim(CuttingData.fes(i).fjw)

            s4 = Mid(Trim(CuttingData.fes(i).fjw), 1, 2)

            s5 = Trim(CuttingData.fes(i).fkf)  '重量の計算式

            Select Case s5
                ' The length is shown only for the length-based formula, which matches the zeroing
                ' in UpdateWeightFormula.
                Case = "(Kg/m)x長さ"
                    gag(3, i3).Value = CuttingData.fes(i).fjx  '製品長さ
                Case = "縦x横x(Kg/㎡)", "(㎡)x(Kg/㎡)", "本数x(Kg/本)"
                    gag(3, i3).Value = ""    '製品長さ
                Case Else
                    Stop    '想定外動作
            End Select

            AppState.CurrentProjectName = AppState.CurrentProjectName

            gag(4, i3).Value = CuttingData.fes(i).fjy  '製品本数
            gag(5, i3).Value = CuttingData.fes(i).fjz
            gag(6, i3).Value = CuttingData.fes(i).fka
            gag(7, i3).Value = Trim(CuttingData.fes(i).fkb)  '材質

            s3 = Trim(CuttingData.fes(i).fke)   '単・組品の文字
            ' TN, KM and No get their own symbols. Any other code is shown as raw text after a
            ' one-time warning, and the loop goes on.
            Select Case s3
                Case = "TN"
                    gag(8, i3).Value = "○　"
                Case = "KM"
                    gag(8, i3).Value = "　　●"
                Case = "No"
                    gag(8, i3).Value = "　--"
                Case Else
                    Select Case s2
                        Case = "最初"
                            s2 = "2回目以降"
                            s6 = "想定外の単組区分です。　→ " & "『 " & s3 & " 』" & vbCrLf & vbCrLf
                            s6 &= " 読み込み作業は、継続しています。"
                            MsgBox(s6, , "想定外の単組区分")
                        Case = "2回目以降"

                    End Select

                    gag(8, i3).Value = s3

            End Select
        Next
        gag.Visible = True

        ' gaj shows CopyCount, and focus ends on gau after every rebuild.
        gaj.Text = CStr(AppState.CopyCount)

        gau.Focus()

    End Sub

End Class
