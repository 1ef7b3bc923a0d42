' Groups the input lines in CuttingData.gr_in into summary rows for printing, and computes a text
' offset for a hyphenated label. BuildSummaryRows drives the work. For each line it gets a key
' from BuildMemberKey, which registers member and material codes through RegisterCodes and maps
' the unit text through LookupDisplayCode. It then totals lines with equal keys into gr_tasho_col,
' adds per-category subtotals by testing whether each line's sort name starts with a group key,
' and, depending on AppState.ValueText02, may rebuild sort names with FormatRowKeys and fold equal
' ones with MergeDuplicateRows. Most state passes through AppState and CuttingData fields rather
' than parameters, so the order of calls matters.
Partial Module RowPrinter

    ''' <summary>
    ''' Splits the label at its first hyphen: Title04 gets the text before it and Title05 the rest,
    ''' so "AB-12-3" gives "AB" and "-12-3". A label with no hyphen clears both. The three Ratio
    ''' fields then hold the widths used to centre the ditto mark "〃" over Title04.
    ''' </summary>
    Public Sub MeasureLabelOffset(ByVal nb_graphics As Object, ByVal nb_label As Object)

        Dim nb_len_all As Integer
        Dim nb_len_head As Integer
        Dim nb_ubound As Integer
        Dim nb_parts(5) As String

        nb_parts = Split(CStr(nb_label), "-")
        nb_ubound = UBound(nb_parts, 1)
        ' UBound 0 means Split returned one element, which happens when there is no hyphen and
        ' also for an empty label.
        If nb_ubound = 0 Then
            AppState.Title04 = ""
            AppState.Title05 = ""
        Else
            AppState.Title04 = nb_parts(0)
            nb_len_all = Len(nb_label)
            nb_len_head = Len(AppState.Title04)
            ' Mid starts right after the head, so Title05 keeps the leading hyphen and any later
            ' hyphens; with "AB-12-3", Len 7 and head length 2 give Mid from 3 for 5 characters.
            AppState.Title05 = Mid(CStr(nb_label), nb_len_head + 1, nb_len_all - nb_len_head)
        End If

        AppState.Ratio02 = nb_graphics.MeasureString("〃", AppState.CaptionFont).Width
        AppState.Ratio04 = nb_graphics.MeasureString(AppState.Title04, AppState.SmallBodyFont).Width
        ' Ratio03 is half the width left over when the mark sits inside Title04. For example, a
        ' head 40 wide and a mark 10 wide give (40 - 10) / 2 = 15.
        AppState.Ratio03 = (AppState.Ratio04 - AppState.Ratio02) / 2

    End Sub

    Public Sub BuildSummaryRows()

        Dim nb_sakujo_no As Integer
        ' Slots 1 to Limit hold lines and slot 0 is unused; there are never more distinct keys than rows.
        ReDim CuttingData.gr_tasho_col(AppState.Limit)
        Dim nb_if_ni As Integer = 0
        ' The grand totals are reset here because the loop below only adds to them.
        AppState.Flag02 = 0
        AppState.Flag03 = 0
        Dim nb_suu As Integer
        Dim nb_ten_ta As String
        Dim nb_tanbi As String
        Dim nb_juryo As Integer
        Dim nb_shori_kbn As String = ""
        Dim nb_key As String
        Dim nb_size As String
        Dim nb_buzai As String
        Dim nb_if_ichi As Integer
        Dim nb_if_san As Integer
        Dim nb_pos As Integer
        Dim nb_msg As String

        For nb_if_ichi = 1 To AppState.Limit
            nb_buzai = Trim(CuttingData.gr_in(nb_if_ichi).te_hae_ten_bun)
            nb_suu = CuttingData.gr_in(nb_if_ichi).k_suu
            ' CInt rounds to the nearest integer with ties going to even, so 2.5 becomes 2 and 3.5
            ' becomes 4; juryo totals are sums of these rounded values.
            nb_juryo = CInt(CuttingData.gr_in(nb_if_ichi).keikaku_k_suu)
            nb_ten_ta = Trim(CuttingData.gr_in(nb_if_ichi).ten_ta)
            nb_tanbi = Trim(CuttingData.gr_in(nb_if_ichi).tanbi)
            nb_key = ""
            nb_size = ""
            ' RegisterCodes splits the member text at its first space, so a line without one
            ' cannot be keyed. The first such line ends the whole build with a message giving its
            ' position. Groups filled so far stay, and Flag01, sorting and subtotals are left
            ' unchanged.
            nb_pos = nb_buzai.IndexOf(" ")
            If nb_pos = -1 Then
                nb_msg = ""
                nb_msg = nb_msg & "想定外のﾃﾞｰﾀ構造です。" & vbCrLf & vbCrLf
                nb_msg = nb_msg & "異常ﾃﾞｰﾀ → " & nb_if_ichi.ToString & "番のﾃﾞｰﾀです。" & vbCrLf & vbCrLf
                nb_msg = nb_msg & "このﾃﾞｰﾀは不正確な可能性があります。" & vbCrLf
                MsgBox(nb_msg, vbOKOnly, "8574_想定外のﾃﾞｰﾀ構造")
                Exit Sub
            End If

            ' Besides returning size and key, this call may append new member or material codes to
            ' the shared code tables.
            Call BuildMemberKey(nb_buzai, nb_ten_ta, nb_tanbi, nb_size, nb_key)
            nb_size = nb_size
            nb_key = nb_key

            ' Row 1 always opens the first group directly. nb_shori_kbn is still "" at this point,
            ' so the Select Case below matches neither branch and row 1 is not added twice.
            If nb_if_ichi = 1 Then
                nb_if_ni = nb_if_ni + 1
                CuttingData.gr_tasho_col(nb_if_ni).te_hae_ten_bun = nb_buzai
                CuttingData.gr_tasho_col(nb_if_ni).size_name = nb_size
                CuttingData.gr_tasho_col(nb_if_ni).suu = nb_suu
                CuttingData.gr_tasho_col(nb_if_ni).juryo = nb_juryo
                CuttingData.gr_tasho_col(nb_if_ni).ten_ta = nb_ten_ta
                CuttingData.gr_tasho_col(nb_if_ni).tanbi = nb_tanbi
                CuttingData.gr_tasho_col(nb_if_ni).feld_11 = nb_key
            Else
                nb_shori_kbn = "不一致"
                ' Linear search over the groups made so far; the first group with an equal trimmed
                ' key wins.
                For nb_if_san = 1 To nb_if_ni
                    If nb_key = Trim(CuttingData.gr_tasho_col(nb_if_san).feld_11) Then
                        nb_sakujo_no = nb_if_san
                        nb_shori_kbn = "一致"
                        Exit For
                    End If
                Next
            End If

            ' A match adds this line's suu and juryo to the found group, while a miss appends a
            ' new group that copies this line's values.
            Select Case nb_shori_kbn
                Case "一致"
                    CuttingData.gr_tasho_col(nb_sakujo_no).suu = CuttingData.gr_tasho_col(nb_sakujo_no).suu + nb_suu
                    CuttingData.gr_tasho_col(nb_sakujo_no).juryo = CuttingData.gr_tasho_col(nb_sakujo_no).juryo + nb_juryo
                Case "不一致"
                    nb_if_ni = nb_if_ni + 1
                    CuttingData.gr_tasho_col(nb_if_ni).te_hae_ten_bun = nb_buzai
                    CuttingData.gr_tasho_col(nb_if_ni).size_name = nb_size
                    CuttingData.gr_tasho_col(nb_if_ni).suu = nb_suu
                    CuttingData.gr_tasho_col(nb_if_ni).juryo = nb_juryo
                    CuttingData.gr_tasho_col(nb_if_ni).ten_ta = nb_ten_ta
                    CuttingData.gr_tasho_col(nb_if_ni).tanbi = nb_tanbi
                    CuttingData.gr_tasho_col(nb_if_ni).feld_11 = nb_key
            End Select

            ' The grand totals take every line, whichever group it joined.
            AppState.Flag02 = AppState.Flag02 + nb_suu
            AppState.Flag03 = AppState.Flag03 + nb_juryo
        Next

        ' ReDim Preserve shrinks the array to slots 0 to Flag01. With Limit 0 the loop never runs
        ' and Flag01 is 0.
        AppState.Flag01 = nb_if_ni
        ReDim Preserve CuttingData.gr_tasho_col(AppState.Flag01)

        ' Any other Text09 value leaves the groups in the order their keys first appeared.
        Select Case AppState.Text09
            Case "大きい順"
                Call SortPartsByCodeDescending()
            Case "小さい順"
                Call SortPartsByCode()
        End Select

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Call ResolveRowLabels()
        Call AccumulateSubtotals()

        ' "入力順" and "B/Mと同じ" add no step. The two "VB版互換" modes rebuild every sort name with
        ' FormatRowKeys before sorting, and the last of them then merges lines whose sort names
        ' are equal.
        Select Case AppState.ValueText02
            Case "入力順"
            Case "部材順"
                Call SortLabelsWithRows()
            Case "部材順集計"
                Call SortLabelsWithRows()
                Call CompactAndMergeRows()
            Case "B/Mと同じ"
            Case "部材順VB版互換"
                Call FormatRowKeys()
                Call SortLabelsWithRows()
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Case "部材順集計VB版互換"
                ' FormatRowKeys must run before MergeDuplicateRows, because the merge groups lines
                ' by the sort names it fills.
                Call FormatRowKeys()
                Call SortLabelsWithRows()
                Call MergeDuplicateRows()
                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select

    End Sub

    ''' <summary>
    ''' Returns, through the ByRef outputs, a key made of the display code for the unit text, the
    ''' member code Label01, the material code Label02 and a size, joined with "x" in the order
    ''' AppState.Text07 selects. Only the four unit texts handled below produce a key.
    ''' </summary>
    Public Sub BuildMemberKey(ByVal nb_buzai_in As Object, ByVal nb_ten_ta_in As Object, ByVal nb_tanbi_in As Object, ByRef nb_size_rtn As Object, ByRef nb_key_rtn As Object)

        Dim nb_parts(5) As String
        Dim nb_fmt As String
        Dim nb_byte As Short
        Dim nb_pad As String
        Dim nb_pos As Integer
        Dim nb_buzai As String = ""
        Dim nb_size As String = ""
        Dim nb_tani_cd As String = ""

        nb_fmt = ""
        nb_pad = ""
        AppState.CurrentProjectName = AppState.CurrentProjectName

        nb_pos = nb_buzai_in.indexof(" ")
        If nb_pos = -1 Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        ' RegisterCodes must come first, because the key cases below read the Label01 and Label02
        ' it sets for this line.
        Call RegisterCodes(nb_buzai_in, nb_ten_ta_in)
        Call LookupDisplayCode(nb_tanbi_in, nb_tani_cd)

        Select Case nb_tanbi_in
            Case "(Kg/m)x長さ"
                nb_buzai = CStr(nb_buzai_in)
                ' The size inside the key comes from MainForm.FormatDimensionKey, while the size
                ' returned to the caller is the whole member text.
                Call MainForm.FormatDimensionKey(nb_buzai, nb_size)
                ' If Text07 matches none of the three orders, nb_key_rtn keeps the value passed
                ' in; callers here pass "", so only the display-code prefix is added.
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        nb_key_rtn = AppState.Label01 & "x" & nb_size & "x" & AppState.Label02
                    Case "材質・部材・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label02 & "x" & AppState.Label01 & "x" & nb_size
                    Case "部材・材質・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label01 & "x" & AppState.Label02 & "x" & nb_size
                End Select
                ' For example, display code "01", Label01 "005", size "100" and Label02 "899"
                ' under "部材・ｻｲｽﾞ・材質" give "01x005x100x899", with no padding in this case.
                nb_key_rtn = nb_tani_cd & "x" & nb_key_rtn
                nb_size_rtn = nb_buzai_in
                AppState.CurrentProjectName = AppState.CurrentProjectName

            Case "縦x横x(Kg/㎡)"
                ' The size here is the text before the first "x" of the member text.
                nb_parts = Split(CStr(nb_buzai_in), "x")
                nb_size = nb_parts(0)
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        nb_key_rtn = AppState.Label01 & "x" & nb_size & "x" & AppState.Label02
                    Case "材質・部材・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label02 & "x" & AppState.Label01 & "x" & nb_size
                    Case "部材・材質・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label01 & "x" & AppState.Label02 & "x" & nb_size
                End Select
                nb_fmt = nb_key_rtn
                ' Counting Shift_JIS bytes makes full-width characters count as two and ASCII or
                ' half-width katakana as one, so the padding works in print columns rather than in
                ' characters.
                nb_byte = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(nb_fmt)
                ' "?" fills the key up to 33 bytes before the closing "x" is added. An 11-byte key
                ' such as "005x899x100" gets "x" and then 22 "?". Math.Max keeps the count at zero
                ' for longer keys, which then get no filler.
                nb_pad = nb_key_rtn & "x" & New String("?"c, Math.Max(0, 33 - nb_byte))
                nb_key_rtn = nb_tani_cd & "x" & nb_pad
                nb_size_rtn = nb_size
                AppState.CurrentProjectName = AppState.CurrentProjectName

            ' Same padding as above, but here the size is the whole member text.
            Case "(㎡)x(Kg/㎡)", "本数x(Kg/本)"
                nb_size = CStr(nb_buzai_in)
                Select Case AppState.Text07
                    Case "部材・ｻｲｽﾞ・材質"
                        nb_key_rtn = AppState.Label01 & "x" & nb_size & "x" & AppState.Label02
                    Case "材質・部材・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label02 & "x" & AppState.Label01 & "x" & nb_size
                    Case "部材・材質・ｻｲｽﾞ"
                        nb_key_rtn = AppState.Label01 & "x" & AppState.Label02 & "x" & nb_size
                End Select
                nb_fmt = nb_key_rtn
                nb_byte = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(nb_fmt)
                nb_pad = nb_key_rtn & "x" & New String("?"c, Math.Max(0, 33 - nb_byte))
                nb_key_rtn = nb_tani_cd & "x" & nb_pad
                nb_size_rtn = nb_size
                AppState.CurrentProjectName = AppState.CurrentProjectName

            ' Any other unit text reaches Stop and leaves both outputs as the caller passed them.
            Case Else
                Stop
        End Select

    End Sub

    ''' <summary>
    ''' Returns, through nb_sabun_id, the trimmed feld_06 of the first gr_ml entry (1 to Mode04)
    ''' whose trimmed feld_04 equals the unit text. With no match, nb_sabun_id keeps the caller's
    ''' value.
    ''' </summary>
    Private Sub LookupDisplayCode(ByVal nb_xkata_id As Object, ByRef nb_sabun_id As Object)

        Dim nb_shori_kbn As String = "不一致"
        Dim nb_if_ichi As Integer
        Dim nb_sabun_cd As String
        Dim nb_xkata_cd As String

        For nb_if_ichi = 1 To AppState.Mode04
            nb_sabun_cd = Trim(CuttingData.gr_ml(nb_if_ichi).feld_04)
            nb_xkata_cd = Trim(CuttingData.gr_ml(nb_if_ichi).feld_06)
            If nb_sabun_cd = nb_xkata_id Then
                nb_sabun_id = nb_xkata_cd
                nb_shori_kbn = "一致"
                Exit For
            End If
        Next

        ' 最後までみつからなかったら … 異常ｴﾗｰ
        If nb_shori_kbn = "不一致" Then
            Stop
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub AccumulateSubtotals()

        Dim nb_len As Integer
        Dim nb_shori_kbn As String
        Dim nb_kai_kbn As String = "最初"
        Dim nb_if_ichi As Integer
        Dim nb_if_ni As Integer
        Dim nb_tangumi_kbn As String
        Dim nb_tgt_cd As String
        Dim nb_ichi_kbn As String
        Dim nb_head As String
        Dim s1 As String
        Dim nb_msg As String

        For nb_if_ichi = 1 To AppState.Limit

            nb_tangumi_kbn = Trim(CuttingData.gr_in(nb_if_ichi).hanbetsu_hyo_id)
            nb_ichi_kbn = Trim(CuttingData.g_tasho_buzai_sort_name(nb_if_ichi))

            nb_shori_kbn = "不一致"

            ' There is no Exit For, so a line adds to every group whose key it starts with, not
            ' only the first such group.
            For nb_if_ni = 1 To AppState.Flag01

                nb_tgt_cd = Trim(CuttingData.gr_tasho_col(nb_if_ni).feld_11)
                nb_len = Len(nb_tgt_cd)
                ' For example, the key "01x005x100x899" (14 characters) matches the sort name
                ' "01x005x100x899    12.0" because its first 14 characters are equal. An empty key
                ' has length 0, so Mid gives "" and it matches every line.
                nb_head = Mid(nb_ichi_kbn, 1, nb_len)

                AppState.CurrentProjectName = AppState.CurrentProjectName
                If nb_head = nb_tgt_cd Then

                    nb_shori_kbn = "一致"

                    Select Case nb_tangumi_kbn
                        Case "TN"
                            CuttingData.gr_tasho_col(nb_if_ni).ka_suu = CuttingData.gr_tasho_col(nb_if_ni).ka_suu + CuttingData.gr_in(nb_if_ichi).k_suu
                            CuttingData.gr_tasho_col(nb_if_ni).ka_ci = CuttingData.gr_tasho_col(nb_if_ni).ka_ci + CuttingData.gr_in(nb_if_ichi).keikaku_k_suu
                        Case "KM"
                            CuttingData.gr_tasho_col(nb_if_ni).k_suu = CuttingData.gr_tasho_col(nb_if_ni).k_suu + CuttingData.gr_in(nb_if_ichi).k_suu
                            CuttingData.gr_tasho_col(nb_if_ni).k_ci = CuttingData.gr_tasho_col(nb_if_ni).k_ci + CuttingData.gr_in(nb_if_ichi).keikaku_k_suu
                        Case "No"
                            CuttingData.gr_tasho_col(nb_if_ni).line_count = CuttingData.gr_tasho_col(nb_if_ni).line_count + CuttingData.gr_in(nb_if_ichi).k_suu
                            CuttingData.gr_tasho_col(nb_if_ni).line_count_sokei = CuttingData.gr_tasho_col(nb_if_ni).line_count_sokei + CuttingData.gr_in(nb_if_ichi).keikaku_k_suu
                        Case Else
                            ' nb_kai_kbn is set to "最初" once per call, so only the first unknown
                            ' category shows a message. Every line with an unknown category adds
                            ' nothing.
                            Select Case nb_kai_kbn
                                Case "最初"    ' 最初に検索した時は･･･
                                    nb_kai_kbn = "2回目以降"
                                    s1 = "想定外の単組区分です。　→ 『 " & nb_tangumi_kbn & " 』" & vbCrLf & vbCrLf
                                    s1 = s1 & " 区分毎の小計は、不正確ですが印刷します。"
                                    MsgBox(s1, vbOKOnly, "想定外の単組区分")
                                Case "2回目以降"   'これより後に検索した時は…
                            End Select
                    End Select
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                End If
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Next

            ' A line that matches no group gets its own message and stays out of every subtotal,
            ' and the loop goes on.
            If nb_shori_kbn = "不一致" Then
                nb_msg = "明細行と小計行のｿｰﾄｷｰが不一致です。" & vbCrLf & vbCrLf
                nb_msg = nb_msg & "内部的に論理ｴﾗｰが発生しています。" & vbCrLf & vbCrLf
                nb_msg = nb_msg & "明細行 → " & nb_if_ichi.ToString & " 行付近です。" & vbCrLf & vbCrLf
                MsgBox(nb_msg, vbOKOnly, "4785　製品区分時の論理ｴﾗｰ")
            End If

        Next
    End Sub

    ''' <summary>
    ''' Sets Label01 to the code of the member name and Label02 to the code of the material name. A
    ''' name not yet in its table is appended with a new code, and Label03 or Label04 is set to
    ''' "有り".
    ''' </summary>
    Public Sub RegisterCodes(ByVal nb_buzai_in As Object, ByVal nb_ten_ta_in As Object)

        Dim nb_head As String
        Dim nb_tail As String
        Dim nb_no As Integer
        Dim nb_pos As Integer
        Dim nb_if_ichi As Integer
        Dim nb_cd As String
        Dim nb_if_ni As Integer
        Dim nb_cd2 As String

        ' The text must contain a space: with none, IndexOf gives -1 and Substring(0, -1) throws.
        nb_pos = nb_buzai_in.indexof(" ")
        nb_head = nb_buzai_in.substring(0, nb_pos)
        nb_tail = nb_buzai_in.substring(nb_pos)
        nb_no = 1

        ' "001" marks not found here; it stays only if no trimmed table name equals the head.
        AppState.Label01 = "001"
        For nb_if_ichi = 1 To AppState.Step01
            If nb_head = Trim(CuttingData.gr_buzai_cd(nb_if_ichi).name) Then
                AppState.Label01 = CuttingData.gr_buzai_cd(nb_if_ichi).cd
                Exit For
            End If
        Next

        If AppState.Label01 = "001" Then
            AppState.Label03 = "有り"
            AppState.Step01 = AppState.Step01 + 1
            ReDim Preserve CuttingData.gr_buzai_cd(AppState.Step01)
            CuttingData.gr_buzai_cd(AppState.Step01).name = nb_head
            ' New codes count down from 900 as the table grows: Step01 going from 40 to 41 gives
            ' 901 - 41 = 860. PadLeft keeps three digits, so Step01 850 gives "051".
            nb_no = 901 - AppState.Step01
            nb_cd = nb_no.ToString.PadLeft(3, "0"c)
            CuttingData.gr_buzai_cd(AppState.Step01).cd = nb_cd
            AppState.Label01 = CuttingData.gr_buzai_cd(AppState.Step01).cd
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        AppState.Label02 = "001"
        ' Same lookup and append pattern for the material table, with Step02 as its size and code
        ' source.
        For nb_if_ni = 1 To AppState.Step02
            If nb_ten_ta_in = Trim(CuttingData.gr_zaishitsu_cd(nb_if_ni).name) Then
                AppState.Label02 = CuttingData.gr_zaishitsu_cd(nb_if_ni).cd
                Exit For
            End If
        Next

        If AppState.Label02 = "001" Then
            AppState.CurrentProjectName = AppState.CurrentProjectName
            AppState.Label04 = "有り"
            AppState.Step02 = AppState.Step02 + 1
            ReDim Preserve CuttingData.gr_zaishitsu_cd(AppState.Step02)
            CuttingData.gr_zaishitsu_cd(AppState.Step02).name = CStr(nb_ten_ta_in)
            nb_no = 901 - AppState.Step02
            nb_cd2 = nb_no.ToString.PadLeft(3, "0"c)
            CuttingData.gr_zaishitsu_cd(AppState.Step02).cd = nb_cd2
            AppState.Label02 = CuttingData.gr_zaishitsu_cd(AppState.Step02).cd
            AppState.CurrentProjectName = AppState.CurrentProjectName
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''' <summary>
    ''' Folds input lines with equal trimmed sort names into the first of them, summing k_suu and
    ''' keikaku_k_suu. It then replaces gr_in with the folded lines and lowers Limit to their count.
    ''' It groups by g_tasho_buzai_sort_name, so those names must already be built for the current
    ''' lines.
    ''' </summary>
    Public Sub MergeDuplicateRows()

        Dim nb_suu_kyo_atai As Integer
        Dim nb_dst_ci As Single
        Dim nb_if_ni As Integer = 0
        Dim nb_ten_ta As String
        Dim nb_tanbi As String
        Dim nb_dst_suu_kyo As Integer
        Dim nb_sakujo_no As Integer = 0
        Dim nb_shori_kbn As String = ""
        ' Both buffers are sized to Limit, which is enough because there can never be more groups
        ' than lines; slot 0 is unused.
        Dim fz(AppState.Limit) As CuttingData.DetailRow
        Dim nb_sabun_id As String
        Dim fext As String
        Dim nb_nohin_sukeji(AppState.Limit) As String
        Dim nb_tgt As String
        Dim nb_if_ichi As Integer
        Dim nb_if_san As Integer

        For nb_if_ichi = 1 To AppState.Limit
            nb_tgt = Trim(CuttingData.gr_in(nb_if_ichi).te_hae_ten_bun)
            nb_dst_ci = CuttingData.gr_in(nb_if_ichi).ci
            nb_suu_kyo_atai = CuttingData.gr_in(nb_if_ichi).k_suu
            nb_dst_suu_kyo = CInt(CuttingData.gr_in(nb_if_ichi).keikaku_k_suu)
            nb_ten_ta = Trim(CuttingData.gr_in(nb_if_ichi).ten_ta)
            nb_tanbi = Trim(CuttingData.gr_in(nb_if_ichi).tanbi)
            nb_sabun_id = Trim(CuttingData.g_tasho_buzai_sort_name(nb_if_ichi))
            ' The first line always opens a group. Each later line is compared, after trimming,
            ' with the stored names of the groups so far, and the first equal one wins.
            If nb_if_ichi = 1 Then
                nb_if_ni = nb_if_ni + 1
                fz(nb_if_ni) = CuttingData.gr_in(nb_if_ichi)
                nb_nohin_sukeji(nb_if_ni) = CuttingData.g_tasho_buzai_sort_name(nb_if_ichi)
            Else
                nb_shori_kbn = "不一致"
                For nb_if_san = 1 To nb_if_ni
                    fext = Trim(nb_nohin_sukeji(nb_if_san))
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                    If nb_sabun_id = fext Then
                        nb_shori_kbn = "一致"
                        nb_sakujo_no = nb_if_san
                        Exit For
                    End If
                Next
                AppState.CurrentProjectName = AppState.CurrentProjectName

                Select Case nb_shori_kbn
                    Case "一致"
                        ' For example, three lines sharing a sort name with k_suu 2, 3 and 1 end
                        ' as one line with k_suu 6, keeping the other fields of the first line.
                        fz(nb_sakujo_no).k_suu = fz(nb_sakujo_no).k_suu + CuttingData.gr_in(nb_if_ichi).k_suu
                        fz(nb_sakujo_no).keikaku_k_suu = fz(nb_sakujo_no).keikaku_k_suu + CuttingData.gr_in(nb_if_ichi).keikaku_k_suu
                    Case "不一致"
                        nb_if_ni = nb_if_ni + 1
                        fz(nb_if_ni) = CuttingData.gr_in(nb_if_ichi)
                        nb_nohin_sukeji(nb_if_ni) = CuttingData.g_tasho_buzai_sort_name(nb_if_ichi)
                End Select
            End If
        Next

        ' Limit changes here, so every later loop over gr_in, including those in callers, sees
        ' only the folded lines; ReDim without Preserve empties gr_in before it is refilled from
        ' fz.
        ReDim Preserve fz(nb_if_ni)
        AppState.Limit = nb_if_ni
        ReDim CuttingData.gr_in(AppState.Limit)

        For nb_if_ichi = 1 To AppState.Limit
            CuttingData.gr_in(nb_if_ichi) = fz(nb_if_ichi)
            ' The summed keikaku_k_suu is replaced. Each line's keikaku_ci and k_suu go into the
            ' shared fields fe_ci_03 and fd_k_suu_03, and after WeightCalculator.ComputeTotal the
            ' value in fe_k_suu_03 is written back.
            CuttingData.fe_ci_03 = CuttingData.gr_in(nb_if_ichi).keikaku_ci
            CuttingData.fd_k_suu_03 = CuttingData.gr_in(nb_if_ichi).k_suu
            Call WeightCalculator.ComputeTotal()
            CuttingData.fe_k_suu_03 = CuttingData.fe_k_suu_03
            CuttingData.gr_in(nb_if_ichi).keikaku_k_suu = CuttingData.fe_k_suu_03
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Public Sub FormatRowKeys()

        Dim nb_dst_suu_kyo As Integer
        Dim nb_dst_ci As Single
        Dim nb_a2 As String
        Dim nb_a3 As String
        Dim nb_dst_suu_kyo_gen As Integer

        ' ReDim without Preserve discards the old sort names, so every entry is rebuilt below.
        ReDim CuttingData.g_tasho_buzai_sort_name(AppState.Limit)

        Dim nb_fmt1 As String
        Dim nb_tgt As String
        Dim nb_fmt3 As String = ""
        Dim nb_result As String
        Dim nb_fmt4 As String
        Dim nb_a1 As String
        Dim nb_if_ichi As Integer

        For nb_if_ichi = 1 To AppState.Limit
            nb_a1 = Trim(CuttingData.gr_in(nb_if_ichi).te_hae_ten_bun)
            nb_dst_ci = CuttingData.gr_in(nb_if_ichi).ci
            nb_dst_suu_kyo = CuttingData.gr_in(nb_if_ichi).k_suu
            nb_dst_suu_kyo_gen = CInt(CuttingData.gr_in(nb_if_ichi).keikaku_k_suu)
            nb_a2 = Trim(CuttingData.gr_in(nb_if_ichi).ten_ta)
            nb_a3 = Trim(CuttingData.gr_in(nb_if_ichi).tanbi)
            nb_fmt1 = ""
            nb_fmt3 = ""
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' This call may also register new member or material codes in the shared tables.
            Call BuildMemberKey(nb_a1, nb_a2, nb_a3, nb_fmt3, nb_fmt1)
            nb_fmt3 = nb_fmt3
            nb_fmt1 = nb_fmt1
            ' For example, ci 1250.5 formats as "1250.5" and is padded to "  1250.5", and ci 12
            ' becomes "    12.0". Values with more than five integer digits still print in full,
            ' and PadLeft never truncates, so they run past eight characters.
            nb_result = Format(nb_dst_ci, "#####.0")
            nb_fmt4 = nb_result.PadLeft(8, " "c)
            nb_tgt = nb_fmt1 & nb_fmt4
            CuttingData.g_tasho_buzai_sort_name(nb_if_ichi) = nb_tgt
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

    End Sub

End Module
