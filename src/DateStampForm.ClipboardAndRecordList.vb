' Builds two outputs for the form: a tab-separated parts report placed on the clipboard, and a
' merged member list in CuttingData.gr_tasho_col. The clipboard routine first runs BuildPrintData
' and then walks CuttingData.PrintRows up to PrintRowCount, blanking a value when it repeats the
' row above. PrintMode chooses the title columns and PrintOption chooses the last column.
' LoadRecords copies the parts of AllParts whose calculation method has its check box ticked into
' SelectedParts, merges parts that share a BuildMemberKey key, records totals in AppState and
' sorts the result by AppState.Text09. The four check box handlers only keep the target-state
' strings in step with the boxes, while LoadRecords reads the boxes' Checked values directly.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class DateStampForm
    Inherits System.Windows.Forms.Form

#Region "クリップボード"
    '全コピーへコード
    Private Sub CopyToClipboard(
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ResetButton.Click
        ' Runs on the ResetButton click and builds the whole report as one string before handing
        ' it to the clipboard. CellText is a form-level field used as scratch space here, not a
        ' local.
        Dim rowNo As Short
        Dim kubun_name As String
        Dim buzai_name As String
        Dim buzaisize As Single
        Dim msgratio As String = ""
        Dim dt As System.DateTime
        Dim buzai_old As String
        Dim zairyou_old As String
        Dim hinmei_old As String
        Dim fmat As String
        Dim ii As Short
        Dim kaid_old As Short
        Dim k As Integer

        ' Only the unregistered-user title stops the copy; any other TitleText value falls
        ' through, not just the registered one.
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"

            Case "未登録ﾕｰｻﾞｰ"

                msgratio = ""
                msgratio = msgratio & "     未登録ﾕｰｻﾞｰは利用できないﾒﾆｭｰです。" & vbCrLf
                msgratio = msgratio & "送れる項目に関しては、作者に問い合わせ下さい。" & vbCrLf
                MsgBox(msgratio, MsgBoxStyle.OkOnly, "7453_未登録ﾕｰｻﾞｰは利用不可能")
                Exit Sub

        End Select

        ' Runs before the rows are read, since the loop below takes its rows and PrintRowCount
        ' from CuttingData.PrintRows.
        Call BuildPrintData()
        Clipboard.Clear()
        ' Header block: report title, title box text, data folder, then creation date and time,
        ' each followed by a blank line. ChrW(12288) is an ideographic space and ChrW(9) is a tab.
        fmat = ""
        fmat = fmat & AppState.Text37 & vbCrLf
        fmat = fmat & "" & vbCrLf
        fmat = fmat & Me.TitleTextBox.Text & vbCrLf
        fmat = fmat & "" & vbCrLf
        fmat = fmat & "現在のﾃﾞｰﾀﾌｫﾙﾀﾞｰ" & " → " & AppState.ReportFolder & vbCrLf
        fmat = fmat & "" & vbCrLf
        dt = DateTime.Now
        fmat = fmat & "作成日：" & ChrW(12288) & ChrW(9) & dt.ToShortDateString() & ChrW(9)
        fmat = fmat & dt.ToLongTimeString() & vbCrLf
        fmat = fmat & "" & vbCrLf

        ' In "両方印刷" the header row has 11 columns, with title and section separate. The other
        ' three modes merge those two into one column, giving 10. Any other PrintMode writes no
        ' header row and no title columns in the rows. The 備考 heading is written even when
        ' PrintOption leaves that column out.
        Select Case PrintMode
            Case "両方印刷"
                fmat = fmat & "No" & ChrW(9) & "ﾌｧｲﾙ名" & ChrW(9) & "物" & ChrW(12288) & "件" & ChrW(12288) & "名" & ChrW(12288) & "称" & ChrW(9) & "区" & ChrW(12288) & "分" & ChrW(12288) & "名" & ChrW(12288) & "称" & ChrW(9)
                fmat = fmat & "No" & ChrW(9) & "材" & ChrW(12288) & "質" & ChrW(9) & "部" & ChrW(12288) & "材" & ChrW(12288) & "サ" & ChrW(12288) & "イ" & ChrW(12288) & "ズ" & ChrW(9) & "製品重量" & ChrW(9)
                fmat = fmat & "歩留" & ChrW(9) & "材料重量" & ChrW(9) & "備" & ChrW(12288) & "考" & vbCrLf
            Case "両方（）", "物件名のみ", "区分名のみ"
                Select Case PrintMode
                    Case "両方（）" : CellText = "物" & ChrW(12288) & "件" & ChrW(12288) & "名" & ChrW(12288) & "称" & " " & "(区分名称)"
                    Case "物件名のみ" : CellText = "物" & ChrW(12288) & ChrW(12288) & "件" & ChrW(12288) & ChrW(12288) & "名" & ChrW(12288) & ChrW(12288) & "称"
                    Case "区分名のみ" : CellText = "区" & ChrW(12288) & ChrW(12288) & "分" & ChrW(12288) & ChrW(12288) & "名" & ChrW(12288) & ChrW(12288) & "称"
                End Select
                fmat = fmat & "No" & ChrW(9) & "ﾌｧｲﾙ名" & vbTab
                fmat = fmat & CellText & vbTab
                fmat = fmat & "No" & ChrW(9) & "材" & ChrW(12288) & "質" & ChrW(9) & "部" & ChrW(12288) & "材" & ChrW(12288) & "サ" & ChrW(12288) & "イ" & ChrW(12288) & "ズ" & ChrW(9) & "製品重量" & ChrW(9)
                fmat = fmat & "歩留" & ChrW(9) & "材料重量" & ChrW(9) & "備" & ChrW(12288) & "考" & vbCrLf
        End Select

        ' Each *_old value holds the previous row's value for one column, so a repeat prints as an
        ' empty cell. The start values only have to differ from the first row's values so that row
        ' prints in full.
        rowNo = 0
        buzaisize = 0
        kaid_old = 9876

        hinmei_old = "iuhhhygt"
        zairyou_old = "8974jhgf"
        buzai_old = "esrf874t"
        kubun_name = ""
        buzai_name = ""
        For k = 1 To PrintRowCount
            ii = CShort(k)

            rowNo = rowNo + 1

            ' RecordNo passes through the Single buzaisize. If it equals the previous row's number
            ' it becomes 0, and 0 prints as an empty cell, so a RecordNo of 0 never shows.
            ' Example: numbers 3, 3, 4 print as "3", "", "4".
            buzaisize = CuttingData.PrintRows(ii).RecordNo

            If kaid_old = buzaisize Then
                buzaisize = 0
            Else
                kaid_old = CShort(buzaisize)
            End If

            If buzaisize = 0 Then
                fmat = fmat & ChrW(9)
            Else
                fmat = fmat & buzaisize.ToString & ChrW(9)
            End If


            ' FileName is suppressed separately from the number column, so a new record with the
            ' same file name still shows a blank name.
            CellText = CuttingData.PrintRows(ii).FileName
            If hinmei_old = CellText Then
                CellText = ""
            Else
                hinmei_old = CellText
            End If

            If CellText = "" Then
                fmat = fmat & ChrW(9)
            Else
                fmat = fmat & CellText & ChrW(9)
            End If


            Select Case PrintMode

                ' Title and Note keep separate previous values, so either one can be blanked
                ' without the other.
                Case "両方印刷"
                    '区分名称
                    CellText = CuttingData.PrintRows(ii).Title
                    If zairyou_old = CellText Then
                        CellText = ""
                    Else
                        zairyou_old = CellText
                    End If

                    If CellText = "" Then
                        fmat = fmat & ChrW(9)
                    Else
                        fmat = fmat & CellText & ChrW(9)
                    End If
                    '材質
                    CellText = CuttingData.PrintRows(ii).Note
                    If buzai_old = CellText Then
                        CellText = ""
                    Else
                        buzai_old = CellText
                    End If

                    If CellText = "" Then
                        fmat = fmat & ChrW(9)
                    Else
                        fmat = fmat & CellText & ChrW(9)
                    End If

                Case "両方（）", "物件名のみ", "区分名のみ"
                    Select Case PrintMode
                        ' Title and Note are joined as "Title（Note）", and only both empty gives an
                        ' empty cell. For example, Title "A" with an empty Note gives "A（）".
                        Case "両方（）"
                            kubun_name = CuttingData.PrintRows(ii).Title
                            buzai_name = CuttingData.PrintRows(ii).Note
                            If kubun_name = "" And buzai_name = "" Then
                                CellText = ""
                            Else
                                CellText = kubun_name & "（" & buzai_name & "）"
                            End If
                        Case "物件名のみ"
                            CellText = CuttingData.PrintRows(ii).Title
                        Case "区分名のみ"
                            CellText = CuttingData.PrintRows(ii).Note
                    End Select

                    ' In these modes zairyou_old tracks the single cell just built, so the
                    ' combined text is compared as a whole.
                    If zairyou_old = CellText Then
                        CellText = ""
                    Else
                        zairyou_old = CellText
                    End If

                    If CellText = "" Then
                        fmat = fmat & ChrW(9)
                    Else
                        fmat = fmat & CellText & ChrW(9)
                    End If

            End Select


            ' From here on, columns are written for every row without repeat suppression, and a
            ' numeric zero prints as an empty cell.
            buzaisize = CuttingData.PrintRows(ii).ItemNo
            If buzaisize = 0 Then
                fmat = fmat & ChrW(9)
            Else
                fmat = fmat & buzaisize.ToString & ChrW(9)
            End If

            CellText = CuttingData.PrintRows(ii).Material
            If CellText = "" Then
                fmat = fmat & ChrW(9)
            Else
                fmat = fmat & CellText & ChrW(9)
            End If
            CellText = CuttingData.PrintRows(ii).ItemName
            If CellText = "" Then
                fmat = fmat & ChrW(9)
            Else
                fmat = fmat & CellText & ChrW(9)
            End If

            buzaisize = CuttingData.PrintRows(ii).Amount
            If buzaisize = 0 Then
                fmat = fmat & ChrW(9)
            Else
                ' "#,###" groups thousands with no decimals, e.g. 12345 gives "12,345".
                CellText = Format(buzaisize, "#,###")
                fmat = fmat & CellText & ChrW(9)
            End If

            buzaisize = CuttingData.PrintRows(ii).Rate
            If buzaisize = 0 Then
                fmat = fmat & ChrW(9)
            Else
                ' "###.0" keeps one decimal but no leading zero, so 95 gives "95.0" and 0.5 gives
                ' ".5".
                CellText = Format(buzaisize, "###.0")
                fmat = fmat & CellText & ChrW(9)
            End If

            buzaisize = CuttingData.PrintRows(ii).Total
            If buzaisize = 0 Then
                fmat = fmat & ChrW(9)
            Else
                CellText = Format(buzaisize, "#,###")
                fmat = fmat & CellText & ChrW(9)
            End If

            ' The Ratio column is added only for "印刷する"; "印刷しない" or any other value leaves it out.
            ' Its "#,##0.0" format keeps the leading zero, e.g. 1234.56 gives "1,234.6" and 0.5
            ' gives "0.5".
            Select Case PrintOption
                Case "印刷しない"

                Case "印刷する"
                    buzaisize = CuttingData.PrintRows(ii).Ratio
                    If buzaisize = 0 Then
                        fmat = fmat & ChrW(9)
                    Else
                        CellText = Format(buzaisize, "#,##0.0")
                        fmat = fmat & CellText & ChrW(9)
                    End If

            End Select

            ' Each row ends with a tab before the line break, because every cell writes its own
            ' trailing tab.
            fmat = fmat & vbCrLf

        Next

        ' Replaces the clipboard contents with the finished string; the Clear above had already
        ' emptied it before the build.
        Clipboard.SetText(fmat)

    End Sub
#End Region

#Region "　印刷項目ラジオボタン"

    ''' <summary>
    ''' Mirrors ShowGridCheck into FirstTargetState as "対象" or "非対象". The same box decides in
    ''' LoadRecords whether parts computed as "(Kg/m)x長さ" are listed.
    ''' </summary>
    Private Sub UpdateFirstTargetState(
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ShowGridCheck.CheckedChanged
        If ShowGridCheck.Checked Then
            FirstTargetState = "対象"
        Else
            FirstTargetState = "非対象"
        End If

    End Sub


    ''' <summary>
    ''' Mirrors ShowHeadersCheck into SecondTargetState; in LoadRecords that box gates parts
    ''' computed as "縦x横x(Kg/㎡)".
    ''' </summary>
    Private Sub UpdateSecondTargetState(
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ShowHeadersCheck.CheckedChanged
        If ShowHeadersCheck.Checked Then
            SecondTargetState = "対象"
        Else
            SecondTargetState = "非対象"
        End If

    End Sub

    ''' <summary>
    ''' Mirrors WrapTextCheck into ThirdTargetState; in LoadRecords that box gates parts computed as
    ''' "(㎡)x(Kg/㎡)".
    ''' </summary>
    Private Sub UpdateThirdTargetState(
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles WrapTextCheck.CheckedChanged
        If WrapTextCheck.Checked Then
            ThirdTargetState = "対象"
        Else
            ThirdTargetState = "非対象"
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ShowTotalsCheck into FourthTargetState; in LoadRecords that box gates parts computed
    ''' as "本数x(Kg/本)".
    ''' </summary>
    Private Sub UpdateFourthTargetState(
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ShowTotalsCheck.CheckedChanged
        If ShowTotalsCheck.Checked Then
            FourthTargetState = "対象"
        Else
            FourthTargetState = "非対象"
        End If

    End Sub
#End Region


#Region "一覧表作成"
    ''' <summary>
    ''' Works in two passes: first filter AllParts (indices 1 to AppState.PageCount) into
    ''' SelectedParts, then merge the selected parts into gr_tasho_col by sort key. Index 0 of each
    ''' array is left unused.
    ''' </summary>
    Private Sub LoadRecords()
        Dim buhinmax As Integer
        Dim i As Integer, j As Integer
        Dim cnt As Integer
        Dim rows As Integer
        Dim pos As Integer

        Dim wkcbox As String
        Dim wkbuhin As String
        Dim wkinc As String
        Dim n4 As Integer
        Dim len As Integer
        Dim n6 As String
        Dim wkstr As String

        Dim flag As String
        Dim n As Integer


        buhinmax = AppState.PageCount
        ReDim CuttingData.SelectedParts(buhinmax)
        '　上んとこで定義済み、ここで初期化
        cnt = 0
        '　件数クリア
        For i = 1 To buhinmax
            '　以下にチェックにある部品を抜き出して必要項目を書き写す
            wkinc = Trim(CuttingData.AllParts(i).CalcMethod)
            ' CalcMethod is trimmed before matching, and each of the four formulas is gated by one
            ' check box. A formula outside these four reaches Stop, which suspends execution as a
            ' breakpoint would.
            Select Case wkinc
                Case "(Kg/m)x長さ"
                    If Me.ShowGridCheck.Checked = True Then
                        cnt = cnt + 1
                        CuttingData.SelectedParts(cnt) = CuttingData.AllParts(i)
                    End If
                    '　配列から配列へまとめて代入する
                Case "縦x横x(Kg/㎡)"
                    If Me.ShowHeadersCheck.Checked = True Then
                        cnt = cnt + 1
                        CuttingData.SelectedParts(cnt) = CuttingData.AllParts(i)
                    End If
                Case "(㎡)x(Kg/㎡)"
                    If Me.WrapTextCheck.Checked = True Then
                        cnt = cnt + 1
                        CuttingData.SelectedParts(cnt) = CuttingData.AllParts(i)
                    End If
                Case "本数x(Kg/本)"
                    If Me.ShowTotalsCheck.Checked = True Then
                        cnt = cnt + 1
                        CuttingData.SelectedParts(cnt) = CuttingData.AllParts(i)
                    End If
                Case Else
                    Stop

            End Select


        Next

        ' From here buhinmax is the number of selected parts, so the arrays below are sized to the
        ' selection, not to PageCount.
        buhinmax = cnt
        AppState.Title01 = ""
        AppState.Title02 = ""
        AppState.Title03 = ""

        Call RowPrinter.LoadPartSequence()
        Call RowPrinter.LoadMaterialSequence()
        ' The formulas' sort codes (CalcMethods = gr_ml), which BuildMemberKey puts first in each key.
        My.Forms.PartMaterialSortForm.LoadCalcMethodRecords()

        ' There is room for one member key per selected part at indices 1 to buhinmax. Index 0 is
        ' never used.
        ReDim CuttingData.gr_tasho_col(buhinmax)
        ReDim AppState.Lines(buhinmax)

        ' Flag02 and Flag03 accumulate total quantity and total weight over every selected part,
        ' whether merged or not.
        n = 0
        AppState.Flag02 = 0
        AppState.Flag03 = 0
        '　計上を開始

        Call Array.Clear(CuttingData.gr_tasho_col, 0, CuttingData.gr_tasho_col.Length)

        ' flag must start empty. At i = 1 the Case 1 branch adds the first row itself, and the
        ' empty flag keeps the Select Case flag below from adding it again.
        flag = ""
        Dim txt(5) As String
        wkcbox = ""
        wkbuhin = ""
        wkstr = ""

        For i = 1 To buhinmax
            wkcbox = Trim(CuttingData.SelectedParts(i).SizeText)
            '　物件番号を取得
            len = CuttingData.SelectedParts(i).Quantity
            '　数量
            n4 = CInt(CuttingData.SelectedParts(i).Weight)
            '　基数
            n6 = Trim(CuttingData.SelectedParts(i).Material)
            wkinc = Trim(CuttingData.SelectedParts(i).CalcMethod)
            '　計算式を取得
            wkstr = ""
            wkbuhin = ""
            ' The size text must contain a half-width space. If it does not, the message names the
            ' part's position in the selection and the method returns early. Flag01 is then never
            ' set, no trimming or sorting happens, and gr_tasho_col is left partly filled.
            pos = wkcbox.IndexOf(" ")
            '　半角スペースの存在位置を全角混じり文字列から探し出してくれる
            If pos = -1 Then
                Dim msgstr As String = ""
                msgstr = msgstr & "想定外のﾃﾞｰﾀ構造です。" & vbCrLf & vbCrLf
                msgstr = msgstr & "異常ﾃﾞｰﾀ" & ChrW(8594) & " " & i.ToString & "番のﾃﾞｰﾀです。" & vbCrLf & vbCrLf
                msgstr = msgstr & "このﾃﾞｰﾀは不正確な可能性があります。" & vbCrLf
                MsgBox(msgstr, MsgBoxStyle.OkOnly, "8574_想定外のﾃﾞｰﾀ構造")
                Exit Sub
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' wkbuhin and wkstr are emptied just before this call, so the size name and key used
            ' below are whatever BuildMemberKey leaves for this part.
            Call RowPrinter.BuildMemberKey(wkcbox, n6, wkinc, wkbuhin, wkstr)
            AppState.CurrentProjectName = AppState.CurrentProjectName
            wkbuhin = wkbuhin
            wkstr = wkstr
            Select Case i
                Case 1
                    ' rows starts at 0 as an Integer local, so the first part lands in row 1.
                    rows = rows + 1
                    CuttingData.gr_tasho_col(rows).ItemName = wkcbox
                    CuttingData.gr_tasho_col(rows).size_name = wkbuhin
                    CuttingData.gr_tasho_col(rows).Quantity = CShort(len)
                    CuttingData.gr_tasho_col(rows).Weight = n4
                    CuttingData.gr_tasho_col(rows).Material = n6
                    CuttingData.gr_tasho_col(rows).CalcMethod = wkinc
                    CuttingData.gr_tasho_col(rows).SortKey = wkstr
                    CuttingData.gr_tasho_col(rows).UnitWeight = CuttingData.SelectedParts(i).UnitWeight
                Case Else
                    flag = "不一致"
                    ' Linear search over the rows built so far, comparing the new key with each
                    ' trimmed SortKey; the first match wins. cnt is no longer needed as the
                    ' selection count and is reused as the matching row index.
                    For j = 1 To rows
                        If wkstr = Trim(CuttingData.gr_tasho_col(j).SortKey) Then
                            cnt = j
                            flag = "一致"
                            Exit For
                        End If
                    Next
            End Select

            Select Case flag
                Case "一致"
                    ' A match adds only quantity and weight; name, material, formula and unit
                    ' weight stay those of the first part with that key. Quantity goes through
                    ' CShort, so a sum above 32767 throws OverflowException. Example: keys A, B, A
                    ' with quantities 2, 3, 4 give row 1 A with 6 and row 2 B with 3.
                    CuttingData.gr_tasho_col(cnt).Quantity = CShort(CuttingData.gr_tasho_col(cnt).Quantity + len)
                    CuttingData.gr_tasho_col(cnt).Weight = CuttingData.gr_tasho_col(cnt).Weight + n4
                Case "不一致"
                    rows = rows + 1
                    CuttingData.gr_tasho_col(rows).ItemName = wkcbox
                    CuttingData.gr_tasho_col(rows).size_name = wkbuhin
                    CuttingData.gr_tasho_col(rows).Quantity = CShort(len)
                    CuttingData.gr_tasho_col(rows).Weight = n4
                    CuttingData.gr_tasho_col(rows).Material = n6
                    CuttingData.gr_tasho_col(rows).CalcMethod = wkinc
                    CuttingData.gr_tasho_col(rows).SortKey = wkstr
                    CuttingData.gr_tasho_col(rows).UnitWeight = CuttingData.SelectedParts(i).UnitWeight
            End Select
            AppState.Flag02 = AppState.Flag02 + len
            AppState.Flag03 = AppState.Flag03 + n4
            '　計上完了
        Next
        ' Flag01 holds the number of distinct rows. ReDim Preserve then trims the array to indices
        ' 0 through Flag01, so an empty selection leaves a single unused element.
        AppState.Flag01 = rows
        '　表の最終行の値
        ReDim Preserve CuttingData.gr_tasho_col(AppState.Flag01)
        ' Text09 selects descending or ascending order through RowPrinter; any other value keeps
        ' the rows in the order their keys first appeared.
        Select Case AppState.Text09
            Case "大きい順"
                Call RowPrinter.SortPartsByCodeDescending()
            Case "小さい順"
                Call RowPrinter.SortPartsByCode()
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
#End Region

End Class
