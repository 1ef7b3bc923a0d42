
''' <summary>
''' Keeps a history of item names in F04_物件名称.DAT under AppState.MemoFolder, lets the user pick, add
''' or delete one, and writes the chosen item and category names to an .IND file. On load the
''' history is read into CuttingData.p_04 (1-based, count in CuttingData.p_cnt) and shown in
''' ItemList. AppState.NoteText05 selects the mode, which decides how the boxes are prefilled, which
''' IND routine runs on confirm, and which form opens next. Each entry pairs a timestamp in p_name
''' with a name in p_naiyou. Confirming refreshes or appends the entry's timestamp, sorts newest
''' first, and saves only the first 20. Enter in each box checks the text's width against
''' AppState.GridSize01 or GridSize02 before focus moves on.
''' </summary>
Public Class ItemRegistrationForm

    Private Sub Form04_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CenterToScreen()

        f_07_get_房屋名称() '物件名称を一覧表に取り込みます．

    End Sub
    ''' <summary>
    ''' Loads the list file into CuttingData.p_04 starting at index 1. Slot 0 is left unused, and
    ''' p_cnt ends up as the number of lines read.
    ''' </summary>
    Private Sub f_07_get_房屋名称()

        Dim fcn As String
        Dim ret As String
        Dim 内容 As String
        Dim jcnt As Integer
        Dim icnt As Short
        Dim buffer As String
        Dim vv() As String
        Dim fnum As Short
        Dim dmy1 As Object
        Dim dmy2 As Object
        Dim houshou As String

        '----------------------------------------------------------
        '   ファイルから物件名称を取り込みます．------------>>
        '---
        houshou = ""
        ReDim vv(2)
        fnum = FreeFile()
        ' Same path that f_31 overwrites, so entries saved on confirm or delete are read back here
        ' on the next load.
        fcn = AppState.MemoFolder & "\" & "F04_物件名称" & ".DAT"
        FileOpen(fnum, fcn, OpenMode.Input) ' ファイルオープン
        icnt = 0
        ' Each line must hold at least two comma-separated fields. f_31 writes them quoted with
        ' WriteLine, so both fields go through StripEnclosingQuotes, and the unquoted text is
        ' taken back from its second argument.
        Do While EOF(fnum) <> True
            icnt = icnt + 1
            ' ReDim Preserve keeps the entries already read as the array grows by one slot per
            ' line.
            ReDim Preserve CuttingData.p_04(icnt)
            buffer = LineInput(fnum) ' 1 行を文字列変数に読み込む
            vv = Split(buffer, ",")
            ret = vv(0)
            dmy1 = ret : dmy2 = houshou : RegistrationModule.StripEnclosingQuotes(dmy1, dmy2)
            houshou = dmy2 : ret = dmy1
            CuttingData.p_04(icnt).p_name = houshou
            ret = vv(1)
            dmy1 = ret : dmy2 = houshou : RegistrationModule.StripEnclosingQuotes(dmy1, dmy2)
            houshou = dmy2 : ret = dmy1
            CuttingData.p_04(icnt).p_naiyou = houshou
        Loop
        FileClose(fnum)   'ファイルCLOSE
        CuttingData.p_cnt = icnt
        ' Sizes the array to exactly p_cnt. An empty file leaves p_cnt at 0 and only slot 0 in the
        ' array.
        ReDim Preserve CuttingData.p_04(CuttingData.p_cnt)
        ItemList.Items.Clear()
        ' List row n-1 shows entry n, which is why the selection and delete handlers add 1 to
        ' SelectedIndex to get back to the array index.
        For jcnt = 1 To CuttingData.p_cnt
            内容 = CuttingData.p_04(jcnt).p_naiyou
            ItemList.Items.Add(内容)
        Next
        CountValueLabel.Text = CuttingData.p_cnt & "件"
        ' NoteText05 selects the mode. The new-file modes prefill the name with entry 1, the most
        ' recently used one, when the list has one; the rename mode prefills both boxes with the
        ' current names.
        Select Case AppState.NoteText05
            Case "ﾌｧｲﾙの新規作成", "ｲﾝﾃﾞｯｸｽだけの新規作成"
                ItemNameBox.BackColor = AppState.WarningColor
                If CuttingData.p_cnt >= 1 Then ItemNameBox.Text = CuttingData.p_04(1).p_naiyou
                ItemNameBox.Focus()
                ' Puts the caret at the end so typing appends to the prefilled name.
                ItemNameBox.SelectionStart = ItemNameBox.Text.Length
            Case "ﾌｧｲﾙの名称など変更"
                CategoryNameBox.Text = AppState.Checker
                ItemNameBox.BackColor = AppState.WarningColor
                ItemNameBox.Text = AppState.Designer
                ItemNameBox.Focus()
                ItemNameBox.SelectionStart = ItemNameBox.Text.Length
        End Select

    End Sub

    ''' <summary>
    ''' Overwrites the history file with at most the first 20 entries. After f_40 these are the
    ''' newest. With p_cnt 23, entries 21 to 23 are not written, though they stay in memory until
    ''' the next load.
    ''' </summary>
    Private Sub f_31_put_物件名称()

        Dim fcn As String
        Dim houshou As String
        Dim vv() As String
        Dim fnum As Short
        Dim kcnt As Short
        Dim hcnt As Integer
        Dim kk As Short
        Dim vri1 As String
        Dim vri2 As String

        houshou = ""
        ReDim vv(2)
        fnum = FreeFile()
        fcn = AppState.MemoFolder & "\" & "F04_物件名称" & ".DAT"
        FileOpen(fnum, fcn, OpenMode.Output) ' ファイルオープン
        kcnt = 0
        If CuttingData.p_cnt < 20 Then kk = CuttingData.p_cnt Else kk = 20
        For hcnt = 1 To kk
            vri1 = CuttingData.p_04(hcnt).p_name
            vri2 = CuttingData.p_04(hcnt).p_naiyou
            ' WriteLine quotes each string and separates them with a comma, which is the layout
            ' f_07 splits and unquotes.
            WriteLine(fnum, vri1, vri2)
        Next
        FileClose(fnum)   'ファイルCLOSE
    End Sub
    Private Sub ItemList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemList.SelectedIndexChanged

        Dim lcnt As Short
        Dim 内容 As String

        ' SelectedIndex is 0-based while p_04 starts at 1. With no selection it is -1, which maps
        ' to the unused slot 0.
        lcnt = ItemList.SelectedIndex
        lcnt = lcnt + 1
        内容 = CuttingData.p_04(lcnt).p_naiyou
        ItemNameBox.Text = 内容
        ItemNameBox.Focus()
        ItemNameBox.SelectionStart = ItemNameBox.Text.Length
    End Sub
    ''' <summary>
    ''' Builds a sortable timestamp from Now, converted to a string in the current culture's format
    ''' and split at the space between date and time. A 7-character time such as 9:05:07 becomes
    ''' 09:05:07, so f_40's string comparison ranks it below 10:00:00. Unpadded, the leading '9'
    ''' would compare above '1'. The split relies on a single space separating date and time.
    ''' </summary>
    Private Function f_Get_Now() As String

        Dim 日付 As String
        Dim 時刻 As String
        Dim vv(2) As String
        Dim II As Short
        Dim buffer As String
        Dim dum As String

        buffer = Now
        vv = Split(buffer, " ")      '時刻の前にスペースが入る
        日付 = vv(0)
        時刻 = vv(1)
        II = Len(時刻)
        If II = 7 Then
            時刻 = "0" & 時刻
        End If
        buffer = 日付 & " " & 時刻
        dum = buffer
        f_Get_Now = dum
    End Function

    ''' <summary>
    ''' Stores the trimmed names in AppState and on MainForm's labels, then writes the IND file for
    ''' the current mode: a fresh file for the two new-file modes and the clipboard mode, an
    ''' in-place update for rename. Any other mode breaks into the debugger.
    ''' </summary>
    Private Sub ConfirmButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        AppState.Designer = Trim(ItemNameBox.Text)              '物件名称更新
        AppState.Checker = Trim(CategoryNameBox.Text)              '区分名称更新

        My.Forms.MainForm.Label2.Text = AppState.Designer
        My.Forms.MainForm.Label3.Text = AppState.Checker

        Select Case AppState.NoteText05
            Case "ﾌｧｲﾙの新規作成", "ｲﾝﾃﾞｯｸｽだけの新規作成", "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりのﾃﾞｰﾀ読込み"
                f_30_put_IND()                      'ＩＮＤ書き込み
            Case "ﾌｧｲﾙの名称など変更"
                f_32_upd_IND()                           '更新された物件名称と区分名称をＩＮＤファイルに書き込みます．
            Case Else
                System.Diagnostics.Debugger.Break()
        End Select

        ' The order matters. f_12 must set the timestamp before f_40 sorts, and sorting must come
        ' before f_31 saves, so the 20-entry cap keeps the newest entries.
        f_12_get_表示順()
        f_40_bsort()            '表示順をソートします．
        f_31_put_物件名称()     '物件名称をディスクに書き込みます．

        Select Case AppState.NoteText05
            Case "ﾌｧｲﾙの新規作成"       '新規ﾌｧｲﾙ作成
                My.Forms.MainForm.ShowInputForm()
                Me.Close()
            Case "ｲﾝﾃﾞｯｸｽだけの新規作成", "ﾌｧｲﾙの名称など変更"          'インデックスだけ新規作成
                My.Forms.MainForm.Show()
                Me.Close()
            Case "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりのﾃﾞｰﾀ読込み"
                My.Forms.ClipboardImportForm.Show()
                Me.Close()
            Case Else
                System.Diagnostics.Debugger.Break()
        End Select

    End Sub

    ''' <summary>
    ''' Looks up the trimmed name by exact match, and only the first match is touched. Example: with
    ''' entries A and B, entering B gives B a new timestamp, while entering C appends it as entry 3
    ''' with p_cnt becoming 3. Either way the entry then sorts to index 1 in f_40.
    ''' </summary>
    Private Sub f_12_get_表示順()

        Dim jbcnt As Integer
        Dim meisho As String
        Dim vri1 As String
        Dim naiyou As String
        Dim riyoubi As String

        vri1 = Trim(ItemNameBox.Text)
        riyoubi = "不一致"
        For jbcnt = 1 To CuttingData.p_cnt
            naiyou = CuttingData.p_04(jbcnt).p_naiyou
            If vri1 = naiyou Then
                riyoubi = "一致"
                meisho = f_Get_Now()
                CuttingData.p_04(jbcnt).p_name = meisho
                Exit For
            End If
        Next jbcnt
        If riyoubi = "不一致" Then
            CuttingData.p_cnt = CuttingData.p_cnt + 1
            ReDim Preserve CuttingData.p_04(CuttingData.p_cnt)
            CuttingData.p_04(CuttingData.p_cnt).p_naiyou = Trim(ItemNameBox.Text)
            meisho = f_Get_Now()
            CuttingData.p_04(CuttingData.p_cnt).p_name = meisho
        End If
    End Sub

    ''' <summary>
    ''' Only Enter is acted on, and other keys reach the box normally. On Enter, the trimmed text's
    ''' width from MeasureDisplayWidth, counted in half-width units as the message states, is
    ''' compared with AppState.GridSize01. Over the limit it shows both lengths and keeps focus
    ''' here; otherwise the highlight moves to CategoryNameBox.
    ''' </summary>
    Private Sub ItemNameBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemNameBox.KeyPress

        Dim strkey As String
        Dim msg As String
        Dim strtmp As String
        Dim intx As Short
        Dim iii As Short
        Dim vri1 As String
        Dim vri2 As String
        Dim vri3 As String
        Dim dmy1 As Object
        Dim dmy2 As Object

        strtmp = Trim(Str(AppState.GridSize01))
        strkey = e.KeyChar
        Select Case e.KeyChar
            Case ControlChars.Cr
                e.Handled = True        'ヒットしたキーは捨てる
                vri1 = Trim(ItemNameBox.Text)
                iii = Len(vri1)
                vri2 = vri1
                ' The width comes back through the second argument, so it is read from dmy2 into
                ' intx.
                dmy1 = vri2 : dmy2 = intx : RegistrationModule.MeasureDisplayWidth(dmy1, dmy2)
                intx = dmy2 : vri2 = dmy1
                If intx > AppState.GridSize01 Then
                    vri3 = Trim(Str(intx))
                    msg = "入力された文字列" & vbCrLf & vbCrLf
                    msg = msg & vri1 & "　　←　は" & vbCrLf & vbCrLf
                    msg = msg & "入力された文字列長さ(半角換算) =　 " & vri3 & "　文字で" & vbCrLf & vbCrLf
                    msg = msg & "物件名称の許容文字長さ(半角換算) 『 " & strtmp
                    msg = msg & " 』 文字を超過しています。" & vbCrLf & vbCrLf
                    MsgBox(msg)
                    ItemNameBox.Focus()
                Else
                    ItemNameBox.BackColor = AppState.BackgroundColor
                    CategoryNameBox.BackColor = AppState.WarningColor
                    CategoryNameBox.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clicking back into the name box moves the highlight back from the category box.
    ''' </summary>
    Private Sub ItemNameBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ItemNameBox.MouseDown

        ItemNameBox.BackColor = AppState.WarningColor
        CategoryNameBox.BackColor = AppState.BackgroundColor

    End Sub

    ''' <summary>
    ''' Sorts p_04(1..p_cnt) in place by p_name in descending string order, so the newest timestamp
    ''' from f_Get_Now ends at index 1. The gap jm starts at half the count and halves until 0, and
    ''' at each gap, passes repeat until one makes no swap. p_tmp(1) is the swap scratch slot. With
    ''' p_cnt 0 or 1, jm starts at 0 and nothing runs.
    ''' </summary>
    Private Sub f_40_bsort()

        ReDim CuttingData.p_tmp(1)
        Dim jmax As Single
        Dim jj As Single
        Dim jn As Single
        Dim jm As Single
        Dim i As Single = 1
        Dim ix As Single

        jmax = CuttingData.p_cnt
        jn = jmax
        ' Example: p_cnt 5 gives gaps 2 then 1, and p_cnt 9 gives gaps 4, 2 and 1.
        jm = jn \ 2
        Do While jm > 0
            jj = jn - jm
            Do
                ix = 0
                For i = 1 To jj
                    ' Swapping when the earlier name is smaller moves larger strings toward the
                    ' front.
                    If CuttingData.p_04(i).p_name < CuttingData.p_04(i + jm).p_name Then
                        CuttingData.p_tmp(1) = CuttingData.p_04(i)
                        CuttingData.p_04(i) = CuttingData.p_04(i + jm)
                        CuttingData.p_04(i + jm) = CuttingData.p_tmp(1)
                        ix = i
                    End If
                Next
                ' ix is the last position swapped, so the next pass at this gap stops at ix - jm.
                ' A pass with no swap leaves ix at 0 and ends this gap.
                jj = ix - jm
            Loop Until ix = 0
            jm = jm \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Same Enter check as the name box, but against AppState.GridSize02. On success focus moves to
    ''' ConfirmButton, so a further Enter clicks it.
    ''' </summary>
    Private Sub CategoryNameBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CategoryNameBox.KeyPress

        Dim strkey As String
        Dim msg As String
        Dim strtmp As String
        Dim intx As Short
        Dim iii As Short
        Dim vri1 As String
        Dim vri2 As String
        Dim vri3 As String
        Dim dmy1 As Object
        Dim dmy2 As Object

        strtmp = Trim(Str(AppState.GridSize02))
        strkey = e.KeyChar
        Select Case e.KeyChar
            Case ControlChars.Cr
                e.Handled = True        'ヒットしたキーは捨てる
                vri1 = Trim(CategoryNameBox.Text)
                iii = Len(vri1)
                vri2 = vri1
                dmy1 = vri2 : dmy2 = intx : RegistrationModule.MeasureDisplayWidth(dmy1, dmy2)
                intx = dmy2 : vri2 = dmy1
                If intx > AppState.GridSize02 Then
                    vri3 = Trim(Str(intx))
                    msg = "入力された文字列" & vbCrLf & vbCrLf
                    msg = msg & vri1 & "　　←　は" & vbCrLf & vbCrLf
                    msg = msg & "入力された文字列長さ(半角換算) =　 " & vri3 & "　文字で" & vbCrLf & vbCrLf
                    msg = msg & "区分名称の許容文字長さ(半角換算) 『 " & strtmp
                    msg = msg & " 』 文字を超過しています。" & vbCrLf & vbCrLf
                    MsgBox(msg)
                    CategoryNameBox.Focus()
                Else
                    CategoryNameBox.BackColor = AppState.BackgroundColor
                    ConfirmButton.Focus()
                End If
        End Select
    End Sub

    Private Sub CategoryNameBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CategoryNameBox.TextChanged

    End Sub

    Private Sub ItemNameBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemNameBox.TextChanged

    End Sub

    ''' <summary>
    ''' Removes the selected entry after a Yes/No confirmation. Example: with p_cnt 4, deleting
    ''' entry 2 copies entries 1, 3 and 4 back to slots 1 to 3, and p_cnt becomes 3. The array keeps
    ''' its length, so the old last slot remains beyond p_cnt. With no selection jcnt is 0, which
    ''' matches no index in 1..p_cnt, so nothing is removed.
    ''' </summary>
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click

        Dim jcnt As Short
        Dim kk As Short
        Dim rcnt As Integer
        Dim prcnt As Integer
        Dim lcnt As Integer
        Dim meisho As String
        Dim vri0 As String
        Dim vri1 As String
        Dim vri2 As String
        Dim vri3() As CuttingData.ItemRecord

        jcnt = ItemList.SelectedIndex
        jcnt = jcnt + 1

        vri1 = CuttingData.p_04(jcnt).p_naiyou
        vri2 = "現在選択されている物件名称" & vbCrLf & vbCrLf
        vri2 = vri2 & vri1 & "　　←　を" & vbCrLf & vbCrLf
        vri2 = vri2 & "この一覧表から削除します．" & vbCrLf & vbCrLf
        vri0 = CStr(MsgBox(vri2, MsgBoxStyle.YesNo, "一覧から削除"))
        Select Case vri0
            Case vbNo
                System.Media.SystemSounds.Hand.Play()
            Case vbYes
                ' vri3 is a full copy so the compaction below can overwrite p_04 while still
                ' reading the original order.
                ReDim vri3(CuttingData.p_cnt)
                For rcnt = 1 To CuttingData.p_cnt
                    vri3(rcnt) = CuttingData.p_04(rcnt)
                Next rcnt
                kk = 0
                For prcnt = 1 To CuttingData.p_cnt
                    If prcnt <> jcnt Then
                        kk = kk + 1
                        CuttingData.p_04(kk) = vri3(prcnt)
                    End If
                Next prcnt
                ReDim vri3(0)
                CuttingData.p_cnt = kk                          '物件数を更新する．
                ' Saves the shortened list straight away, since deletion does not go through
                ' ConfirmButton_Click.
                f_31_put_物件名称()                 '物件名称をディスクに書き込みます．
                ItemList.Items.Clear()
                For lcnt = 1 To CuttingData.p_cnt
                    meisho = CuttingData.p_04(lcnt).p_naiyou
                    ItemList.Items.Add(meisho)
                Next
                CountValueLabel.Text = CuttingData.p_cnt & "件"
                ItemNameBox.BackColor = AppState.WarningColor
                ItemNameBox.Text = CuttingData.p_04(1).p_naiyou
                ItemNameBox.Focus()
        End Select

    End Sub

    Private Sub f_30_put_IND()

        Dim ind_fnum As Integer
        Dim ind_fcn As String

        Dim vri1 As String

        ind_fcn = AppState.ReportFolder & "\" & AppState.Option07 & ".IND"
        ind_fnum = FreeFile()
        FileOpen(ind_fnum, ind_fcn, OpenMode.Output)

        vri1 = "物件名            =" & AppState.Designer
        PrintLine(ind_fnum, """" & vri1 & """")
        vri1 = "区分名称 2010_1201=" & AppState.Checker
        PrintLine(ind_fnum, """" & vri1 & """")
        vri1 = "---------1---------2---------3---------4---------5---------6"
        PrintLine(ind_fnum, """" & vri1 & """")
        vri1 = "123456789012345678901234567890123456789012345678901234567890"
        PrintLine(ind_fnum, """" & vri1 & """")

        FileClose(ind_fnum)
    End Sub

    ''' <summary>
    ''' Replaces the item and category values in an existing IND file while keeping the other lines.
    ''' Each line is unquoted and stored in strs by its line number. Lines starting with ';' are
    ''' kept as they are. The first two other lines are cut back to their text up to and including
    ''' '=', and later lines are kept whole. strs holds indices 0 to 50, so the file can have at
    ''' most 50 lines.
    ''' </summary>
    Private Sub f_32_upd_IND()

        Dim scn As Integer
        Dim fnum As Integer                       ''フリーファイルの取り寄せ用ファイル番号
        Dim ret As String
        Dim scnx As String
        Dim lll As Integer
        Dim bun As String
        Dim vri3 As String
        Dim vri2 As String
        Dim sLine As String
        Dim buffer As String
        Dim vri1 As String
        Dim cmt As String
        Dim lcnt As Integer
        Dim ind_fcn As String
        Dim icnt As Integer
        Dim dmy1 As Object
        Dim dmy2 As Object

        buffer = ""
        Dim strs(50) As String
        ind_fcn = AppState.ReportFolder & "\" & AppState.Option07 & ".IND"
        fnum = FreeFile()
        ''初期ファイルをテキストモードでオープン
        FileOpen(fnum, ind_fcn, OpenMode.Input)
        scn = 0
        Do While EOF(fnum) <> True
            lcnt = lcnt + 1
            sLine = LineInput(fnum)

            dmy1 = sLine : dmy2 = buffer : RegistrationModule.StripEnclosingQuotes(dmy1, dmy2)
            buffer = dmy2 : sLine = dmy1

            ret = Mid(buffer, 1, 1)
            If ret = ";" Then
                strs(lcnt) = buffer
            Else
                lll = Len(buffer)
                scnx = InStr(buffer, "=")
                bun = Mid(buffer, scnx + 1, lll - scnx + 1)
                scn = scn + 1
                Select Case scn
                    Case 1      '物件名更新
                        vri2 = bun
                        ' Example: 物件名            =Old is cut to 物件名            = here, and the
                        ' write loop then appends AppState.Designer.
                        cmt = Mid(buffer, 1, scnx)
                    Case 2      '区分名更新
                        vri3 = bun
                        cmt = Mid(buffer, 1, scnx)
                    Case Else
                        cmt = buffer
                End Select
                strs(lcnt) = cmt
            End If
        Loop
        FileClose(fnum)   'ファイルCLOSE

        '     *****************************************
        '     *****************************************
        '
        '         一度捨てたﾃﾞｨｽｸﾌｧｲﾙを上書き保存する．
        '
        '     *****************************************
        '     *****************************************

        fnum = FreeFile()
        FileOpen(fnum, ind_fcn, OpenMode.Output) ' ファイルオープン
        For icnt = 1 To lcnt
            Select Case icnt
                Case 1
                    vri1 = strs(icnt) & AppState.Designer
                Case 2
                    vri1 = strs(icnt) & AppState.Checker
                Case Else
                    vri1 = strs(icnt)
            End Select
            ' Re-quotes every line as f_30 does, so the file can be read by this routine again.
            PrintLine(fnum, """" & vri1 & """")
        Next icnt
        FileClose(fnum)   'ファイルCLOSE

    End Sub

End Class
