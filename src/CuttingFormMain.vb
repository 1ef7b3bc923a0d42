' Turns hand-picked cut pieces into joint lines, keeps product remaining counts in step, shows
' weight-based yield, and tidies the finished joint list. AddJointRecord groups the pieces in
' _pieces by length and sorts them longest first with SortPiecesByLength. It then appends them as
' rows to CuttingData.LinkRecords and adds one CuttingData.Lines entry whose StartIndex/EndIndex
' point at those rows, and ShowYieldSummary reads Lines and Products to show the yield.
' MergeIdenticalJoints folds equal lines together, orders them with SortJointsByLabel and repacks
' LinkRecords so each line's rows stay contiguous, and ValidatePieceCounts checks the result
' against the product counts. All the arrays are used from index 1.
Partial Public Class CuttingForm
    Inherits Form

    ''切断データの同じ長さをまとめ、取合データとして追加する
    Private Sub AddJointRecord()
        ' Collapses the current pieces into one row per distinct length, stores them as a new
        ' joint line, deducts the extra copies from products, then resets the form for the next
        ' pick and refreshes the yield display.
        Dim smm_Seiri_Kazu As Integer
        Dim smm_St As Integer
        Dim smm_Start As Integer
        Dim smm_End As Integer
        Dim smm_Find As Integer
        Dim smm_Find_Result As String
        Dim smm_Motiai_Name As String
        Dim smm_Keisu As Integer
        Dim smm_IndexofR As Integer
        Dim smf_Siyousu As Single
        Dim smf_Kanzan As Single
        Dim smf_Keisan As Single
        Dim smm_Str_Siyosu As String
        Dim smf_Sougou As Single
        Dim smf_Nagasa As Single
        Dim smm_Kazu_Mae As Integer
        Dim smm_Siyosu As String
        Dim smm_Gensan As Integer
        Dim smf_Motiai_keisan As Single
        Dim smf_Hikaku As Single
        Dim sml_No1 As Integer
        Dim sml_No2 As Integer

        ' Each piece starts with quantity 1, so a grouped row's Quantity ends up as the number of
        ' pieces with that length.
        For sml_No1 = 1 To _pieceCount
            _pieces(sml_No1).Quantity = 1
        Next
        ' Sized for the worst case where every length differs.
        ReDim _listRows(_pieceCount)
        smm_Seiri_Kazu = 0

        For sml_No1 = 1 To _pieceCount
            If sml_No1 = 1 Then
                smm_Seiri_Kazu = smm_Seiri_Kazu + 1
                _listRows(smm_Seiri_Kazu) = _pieces(sml_No1)

            Else
                smf_Nagasa = _pieces(sml_No1).Length
                smm_Find_Result = "不一致"
                ' Lengths in _listRows are already distinct, so at most one row can match.
                ' Example: pieces 1200, 800, 1200 give rows 1200×2 and 800×1.
                For sml_No2 = 1 To smm_Seiri_Kazu
                    If smf_Nagasa = _listRows(sml_No2).Length Then
                        smm_Find_Result = "一致"
                        smm_Find = sml_No2
                    End If
                Next

                Select Case smm_Find_Result
                    Case "一致"
                        With _listRows(smm_Find)
                            .Quantity = .Quantity + 1
                        End With
                    Case "不一致"
                        smm_Seiri_Kazu = smm_Seiri_Kazu + 1
                        _listRows(smm_Seiri_Kazu) = _pieces(sml_No1)

                End Select
            End If
        Next

        ' From here _pieces holds the grouped rows, and _pieceCount is the number of distinct
        ' lengths.
        _pieceCount = smm_Seiri_Kazu
        ReDim _pieces(_pieceCount)

        For sml_No1 = 1 To _pieceCount
            _pieces(sml_No1) = _listRows(sml_No1)
        Next

        Erase _listRows
        ' Longest first, so row 1 holds the largest length, which becomes the line's FirstLength
        ' below.
        Call SortPiecesByLength()

        For sml_No1 = 1 To _pieceCount
            smm_Siyosu = _pieces(sml_No1).Length.ToString
            smm_IndexofR = smm_Siyosu.IndexOf(".")
            If smm_IndexofR = -1 Then
                smm_Siyosu = smm_Siyosu & ".0"
            End If
            smm_Motiai_Name = smm_Siyosu.PadLeft(7, " "c)
            smm_Str_Siyosu = _pieces(sml_No1).Quantity.ToString
            smm_Str_Siyosu = smm_Str_Siyosu.PadLeft(5, " "c)
            smm_Motiai_Name = smm_Motiai_Name & smm_Str_Siyosu

        Next

        ' With no rows yet the new rows start at 1. Otherwise they follow the current upper bound,
        ' which is Length − 1 because index 0 is unused.
        If CuttingData.LastRowIndex = 0 Then
            smm_Kazu_Mae = 0
        Else
            smm_Kazu_Mae = CuttingData.LinkRecords.Length - 1
        End If
        smm_Start = smm_Kazu_Mae + 1
        ' Example: upper bound 5 and 3 grouped rows give Start 6 and End 8.
        smm_End = smm_Start + _pieceCount - 1
        CuttingData.LastRowIndex = smm_End
        ' Preserve keeps the rows that earlier lines point to.
        ReDim Preserve CuttingData.LinkRecords(CuttingData.LastRowIndex)
        smf_Siyousu = 0
        smm_Keisu = 0
        smf_Keisan = 0
        smm_St = 0

        ' Copies the rows and adds up the totals. For 1200×2 and 800×1, TotalLength is 3200,
        ' PieceTotal is 3, and FirstLength is 1200, taken from the first (longest) row.
        For sml_No1 = smm_Start To smm_End
            smm_St = smm_St + 1
            CuttingData.LinkRecords(sml_No1).Length = _pieces(smm_St).Length
            CuttingData.LinkRecords(sml_No1).Quantity = _pieces(smm_St).Quantity
            smf_Siyousu = smf_Siyousu + CuttingData.LinkRecords(sml_No1).Length * CuttingData.LinkRecords(sml_No1).Quantity
            smm_Keisu = smm_Keisu + CuttingData.LinkRecords(sml_No1).Quantity
            If sml_No1 = smm_Start Then smf_Keisan = CuttingData.LinkRecords(sml_No1).Length

        Next
        ' The grouped pieces are now held in LinkRecords, so the pick list is emptied for the next
        ' joint.
        _pieceCount = 0
        Erase _pieces
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Val turns non-numeric text into 0.
        _endIndex = Val(CodeBox.Text)
        ' One new line is appended for this joint, pointing at rows smm_Start..smm_End.
        CuttingData.LastLineIndex = CuttingData.LastLineIndex + 1
        ReDim Preserve CuttingData.Lines(CuttingData.LastLineIndex)
        CuttingData.Lines(CuttingData.LastLineIndex).MaterialLength = _materialLength
        CuttingData.Lines(CuttingData.LastLineIndex).JointCount = _endIndex
        CuttingData.Lines(CuttingData.LastLineIndex).TotalLength = smf_Siyousu
        CuttingData.Lines(CuttingData.LastLineIndex).PieceTotal = smm_Keisu
        CuttingData.Lines(CuttingData.LastLineIndex).FirstLength = smf_Keisan
        CuttingData.Lines(CuttingData.LastLineIndex).StartIndex = smm_Start
        CuttingData.Lines(CuttingData.LastLineIndex).EndIndex = smm_End
        CuttingData.Lines(CuttingData.LastLineIndex).LimitFrom = 8
        CuttingData.Lines(CuttingData.LastLineIndex).LimitTo = 8
        CuttingData.Lines(CuttingData.LastLineIndex).RecordNo = "New"
        CuttingData.Lines(CuttingData.LastLineIndex).Method = "手動"

        ''2本以上の取合では、残りの本数分を製品の残本数から差し引く
        Select Case _endIndex
            Case 1
            Case Is >= 2
                For sml_No1 = smm_Start To smm_End
                    smf_Motiai_keisan = CuttingData.LinkRecords(sml_No1).Length
                    ' Example: a row of quantity 2 in a joint of 3 removes 2 × (3 − 1) = 4 from
                    ' the product with the exactly equal length.
                    smm_Gensan = CuttingData.LinkRecords(sml_No1).Quantity * (_endIndex - 1)
                    For sml_No2 = 1 To AppState.Count05
                        smf_Hikaku = CuttingData.Products(sml_No2).Length
                        If smf_Motiai_keisan = smf_Hikaku Then
                            CuttingData.Products(sml_No2).Remaining = CuttingData.Products(sml_No2).Remaining - smm_Gensan
                        End If
                    Next
                Next

        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Call RefreshDetailRows()
        ChoicesList.Items.Clear()
        Call RefreshResultGrid()
        Call ResetResultLabels()
        ' The material for the next joint comes from the candidate at _pageIndex, and the working
        ' remaining length is derived from it.
        _materialLength = CuttingData.Candidates(_pageIndex).Length
        PathBox.Text = _materialLength
        _remainingLength = _materialLength + AppState.Count01 - AppState.Count02
        CodeBox.Text = ""
        ' Runs after the new line is added, so the yield includes it.
        Call ShowYieldSummary(smf_Sougou, smf_Kanzan)
        smf_Sougou = 0
        smf_Kanzan = 0

    End Sub

    ''重量による歩留りを計算して表示する
    Private Sub ShowYieldSummary(ByRef smm_Sougou As Object, ByRef smm_Kanzan As Object)

        ' Product weight counts only pieces used (Quantity − Remaining). Material weight counts
        ' every line's MaterialLength × JointCount, and the offcut is the last line's material
        ' length minus its TotalLength. Overall = product ÷ material × 100, and the converted
        ' figure leaves the offcut weight out of the material.
        Dim smm_Honsu_Siyo As Integer
        Dim smm_Honsu As Integer
        Dim smf_Tani_Juryo As Single
        Dim smf_Nagasa As Single
        Dim smf_Juryo As Single
        Dim smm_Siyo_Kazu As Integer
        Dim smd_Gokei As Double
        Dim smf_Gokei_Nagasa As Single
        Dim smd_Keisan As Double = 0
        Dim smm_Kanzan_Moji As String
        Dim smf_Amari As Single
        Dim smf_Amari_Juryo As Single
        Dim smf_Zairyo_Juryo As Single
        Dim smf_Zairyo_Nagasa As Single
        Dim smm_Sougou_Moji As String
        Dim smf_Seihin_Juryo As Single
        Dim smf_Seihin_Nagasa As Single
        Dim sml_No1 As Integer

        ' A single unit weight, from the current result set, is used for products, materials and
        ' the offcut alike.
        smf_Tani_Juryo = CuttingData.Results(AppState.Mode01).UnitWeight

        ''製品の使用重量
        For sml_No1 = 1 To AppState.Count05
            smm_Siyo_Kazu = CuttingData.Products(sml_No1).Quantity - CuttingData.Products(sml_No1).Remaining
            smf_Seihin_Nagasa = CuttingData.Products(sml_No1).Length
            smf_Nagasa = smf_Seihin_Nagasa
            smm_Honsu = smm_Siyo_Kazu
            WeightCalculator.CalculateWeight(smf_Tani_Juryo, smf_Nagasa, smm_Honsu, smf_Juryo)
            smf_Seihin_Juryo = smf_Seihin_Juryo + smf_Juryo
        Next
        smd_Gokei = 0

        ''素材の使用重量
        For sml_No1 = 1 To CuttingData.LastLineIndex
            smf_Zairyo_Nagasa = CuttingData.Lines(sml_No1).MaterialLength
            smm_Honsu_Siyo = CuttingData.Lines(sml_No1).JointCount
            smf_Gokei_Nagasa = CuttingData.Lines(sml_No1).TotalLength
            smf_Nagasa = smf_Zairyo_Nagasa
            smm_Honsu = smm_Honsu_Siyo
            WeightCalculator.CalculateWeight(smf_Tani_Juryo, smf_Nagasa, smm_Honsu, smf_Juryo)
            smf_Zairyo_Juryo = smf_Zairyo_Juryo + smf_Juryo
        Next

        ''最後の素材の残り重量
        smf_Amari = smf_Zairyo_Nagasa - smf_Gokei_Nagasa
        smf_Nagasa = smf_Amari
        smm_Honsu = 1
        WeightCalculator.CalculateWeight(smf_Tani_Juryo, smf_Nagasa, smm_Honsu, smf_Juryo)
        smf_Amari_Juryo = smf_Juryo

        smm_Sougou = smf_Seihin_Juryo / smf_Zairyo_Juryo * 100
        ' Rounds half up to one decimal. Example: 87.46 → 874.6 + 0.5 = 875.1 → Int 875 → 87.5.
        smm_Sougou = Int(smm_Sougou * 10 + 0.5) / 10
        smm_Sougou_Moji = "総合 " & Format(smm_Sougou, "###.0") & " %"
        GridFooterLabel.BackColor = Color.Yellow
        GridFooterLabel.Text = smm_Sougou_Moji

        ' Example: product 800, material 1000 and offcut 100 give 800 ÷ 900 × 100 = 88.9.
        smm_Kanzan = smf_Seihin_Juryo / (smf_Zairyo_Juryo - smf_Amari_Juryo) * 100
        smm_Kanzan = Int(smm_Kanzan * 10 + 0.5) / 10
        BaseLength = smf_Amari_Juryo
        smm_Kanzan_Moji = "換算 " & Format(smm_Kanzan, "###.0") & " %"
        GridNoteLabel.BackColor = Color.SkyBlue
        GridNoteLabel.Text = smm_Kanzan_Moji
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''切断データを長さの大きい順に並べる
    Private Sub SortPiecesByLength()
        ' Gap-halving exchange sort, descending by Length. For each gap (n\2, then halved down to
        ' 1) it repeats passes, and each pass ends its range at the last swap position minus the
        ' gap. A pass with no swap moves on to the next gap. With 0 or 1 piece the first gap is 0
        ' and nothing happens, and equal lengths are never swapped.
        ReDim _pieceSwap(1)
        Dim smf_Kosu As Single
        Dim smf_Saigo As Single
        Dim smf_Kazu As Single
        Dim smf_Kankaku As Single
        Dim smf_No As Single = 1

        smf_Kosu = _pieceCount
        smf_Kazu = smf_Kosu
        smf_Kankaku = smf_Kazu \ 2
        Do While smf_Kankaku > 0
            smf_Saigo = smf_Kazu - smf_Kankaku
            Dim smf_Kokan As Single
            Do
                smf_Kokan = 0
                For smf_No = 1 To smf_Saigo
                    If _pieces(smf_No).Length < _pieces(smf_No + smf_Kankaku).Length Then
                        _pieceSwap(1) = _pieces(smf_No)
                        _pieces(smf_No) = _pieces(smf_No + smf_Kankaku)
                        _pieces(smf_No + smf_Kankaku) = _pieceSwap(1)
                        smf_Kokan = smf_No
                    End If
                Next
                ' Positions past the last swap are already in order for this gap, so the next pass
                ' stops short of them.
                smf_Saigo = smf_Kokan - smf_Kankaku
            Loop Until smf_Kokan = 0
            smf_Kankaku = smf_Kankaku \ 2
        Loop
    End Sub

    ''取合本数記入欄に数値(文字)が入力された時の処理
    Private Sub OnJointCountKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodeBox.KeyPress
        ' Only Enter is handled. The number must lie between 1 and the current _endIndex, and an
        ' accepted value then becomes the new _endIndex. Example: with _endIndex 5, entering 3
        ' leaves a maximum of 3 for the next entry.
        Dim sym_In_KeyC As String = e.KeyChar
        Dim smm_Wk_Title As String
        Dim smm_In_Motiai_Honsu As Integer
        Dim smm_Wk_Str As String
        Dim smm_Wk_Kazu As Short

        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                e.KeyChar = ""
                smm_In_Motiai_Honsu = Val(CodeBox.Text)
                If 1 <= smm_In_Motiai_Honsu And smm_In_Motiai_Honsu <= _endIndex Then
                    _endIndex = smm_In_Motiai_Honsu
                    CodeBox.Text = _endIndex
                    CodeBox.BackColor = AppState.BackgroundColor
                    SyncButton.Focus()
                Else
                    smm_Wk_Str = Trim(Str(smm_Wk_Kazu))
                    smm_Wk_Title = "入力された取合本数" & vbCrLf & vbCrLf
                    smm_Wk_Title = smm_Wk_Title & smm_In_Motiai_Honsu.ToString &
                    "　　←　は" & vbCrLf & vbCrLf
                    smm_Wk_Title = smm_Wk_Title & "1本以上 ～ " & _endIndex.ToString &
                    " 本以内でなければいけません。" & vbCrLf & vbCrLf
                    MsgBox(smm_Wk_Title,, "取合本数が範囲外")
                    CodeBox.Text = _endIndex
                    CodeBox.Focus()
                End If

        End Select
    End Sub

    ''取合本数記入欄がクリックされた時の処理
    Private Sub OnJointCountMouseUp(sender As Object, e As MouseEventArgs) Handles CodeBox.MouseClick
        ' A click marks the box with the warning colour, and only an accepted Enter restores the
        ' background colour.
        CodeBox.BackColor = AppState.WarningColor
        CodeBox.Focus()
    End Sub

    ''最後に同一の取合をまとめる
    Private Sub MergeIdenticalJoints()
        ' Builds one label per line from the rounded first length, the combination text and the
        ' material length. Lines with equal labels are merged by adding their JointCount, and the
        ' first line's rows are kept. The merged lines are sorted by label and LinkRecords is
        ' rebuilt in that order.
        Dim smm_Kazu As Integer
        Dim smm_Row_Kazu As Integer
        Dim smm_Line_Kazu As Integer
        Dim smm_Moji1 As String
        Dim smm_Moji2 As String
        Dim smm_Moji3 As String
        Dim smm_Find As Integer
        Dim smm_Syori_Mei As String = "最後に同一の取合をまとめるサブ"
        Dim smf_Kirisute As Single
        Dim smf_Saisyo As Single
        Dim smm_Honsu As Integer
        Dim smm_Kumiawase As String = ""
        Dim smm_Kakko As String
        Dim smm_Houhou1 As String
        Dim smm_Houhou2 As String
        Dim smm_Siyosu As String
        Dim smm_IndexofR As String
        Dim smm_Keisu As Integer
        Dim smf_Zairyo As Single
        Dim smm_Kensu As Integer
        Dim smm_End As Integer
        Dim smm_Saigo As Integer
        Dim smm_Start As Integer
        Dim smm_Saisyo As Integer
        Dim smm_Find_Result As String
        Dim sml_No1 As Integer
        Dim sml_No2 As Integer

        ReDim _lengthLabels(CuttingData.LastLineIndex)

        For sml_No1 = 1 To CuttingData.LastLineIndex
            smf_Saisyo = CuttingData.Lines(sml_No1).FirstLength
            ' Rounds to one decimal, and ".0" is added to whole numbers so labels line up.
            ' Example: 1200 becomes "1200.0" and is padded to " 1200.0".
            smf_Kirisute = Int(CuttingData.Lines(sml_No1).FirstLength * 10 + 0.5) / 10
            smm_Siyosu = smf_Kirisute.ToString
            smm_IndexofR = smm_Siyosu.IndexOf(".")
            If smm_IndexofR = -1 Then
                smm_Siyosu = smm_Siyosu & ".0"
            End If
            _lengthLabels(sml_No1) = smm_Siyosu.PadLeft(7, " "c)
            smf_Zairyo = CuttingData.Lines(sml_No1).MaterialLength.ToString
            smm_Start = CuttingData.Lines(sml_No1).StartIndex
            smm_End = CuttingData.Lines(sml_No1).EndIndex
            smm_Kazu = 0
            ' The line's rows are copied into PrintedRows from index 1, with their count in
            ' smm_Kensu, for BuildCombinationText.
            For sml_No2 = smm_Start To smm_End
                smm_Kazu = smm_Kazu + 1
                CuttingData.PrintedRows(smm_Kazu).Length = CuttingData.LinkRecords(sml_No2).Length
                CuttingData.PrintedRows(smm_Kazu).Quantity = CuttingData.LinkRecords(sml_No2).Quantity
            Next
            smm_Kensu = smm_Kazu
            My.Forms.CuttingPlanForm.BuildCombinationText(smm_Syori_Mei, smm_Kumiawase, smm_Kensu)
            smm_Keisu = CuttingData.Lines(sml_No1).JointCount.ToString
            smm_Kakko = "{" & smm_Kumiawase & "}"
            ' The label takes the form padded length + "{" + combination text + "}" + material
            ' length.
            _lengthLabels(sml_No1) &= "+" & smm_Kakko & "+" & smf_Zairyo
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        ReDim _pageValues(CuttingData.LastLineIndex)
        ReDim CuttingData.LinesWork(CuttingData.LastLineIndex)
        smm_Line_Kazu = 0

        ' The first line with a given label is kept in LinesWork and _pageValues, and each later
        ' line with the same label is folded into it.
        For sml_No1 = 1 To CuttingData.LastLineIndex
            Select Case sml_No1
                Case 1
                    smm_Line_Kazu = smm_Line_Kazu + 1
                    _pageValues(smm_Line_Kazu) = _lengthLabels(sml_No1)
                    CuttingData.LinesWork(smm_Line_Kazu) = CuttingData.Lines(sml_No1)
                Case Else
                    smm_Find_Result = "不一致"
                    For sml_No2 = 1 To smm_Line_Kazu
                        If _lengthLabels(sml_No1) = _pageValues(sml_No2) Then
                            smm_Find_Result = "一致"
                            smm_Find = sml_No2
                            Exit For
                        End If
                    Next

                    Select Case smm_Find_Result
                        Case "一致"
                            smm_Honsu = CuttingData.Lines(sml_No1).JointCount
                            ' Example: equal lines with joint counts 2 and 3 become one line with
                            ' 5. The duplicate's rows are no longer referenced, and the repack
                            ' below drops them.
                            CuttingData.LinesWork(smm_Find).JointCount = CuttingData.LinesWork(smm_Find).JointCount + smm_Honsu
                            smm_Houhou1 = Trim(CuttingData.Lines(sml_No1).Method)
                            smm_Houhou2 = Trim(CuttingData.LinesWork(smm_Find).Method)
                            If smm_Houhou1 = smm_Houhou2 Then
                            Else
                                ' If the merged lines came from different methods, the kept line
                                ' is marked 混合.
                                CuttingData.LinesWork(smm_Find).Method = "混合"
                                AppState.CurrentProjectName = AppState.CurrentProjectName
                            End If
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                        Case "不一致"
                            smm_Line_Kazu = smm_Line_Kazu + 1
                            _pageValues(smm_Line_Kazu) = _lengthLabels(sml_No1)
                            CuttingData.LinesWork(smm_Line_Kazu) = CuttingData.Lines(sml_No1)
                    End Select
            End Select
        Next

        ' From here LastLineIndex is the number of distinct labels.
        CuttingData.LastLineIndex = smm_Line_Kazu
        ReDim _lengthLabels(CuttingData.LastLineIndex)
        ReDim CuttingData.Lines(CuttingData.LastLineIndex)
        smm_Moji1 = ""
        smm_Moji2 = ""
        smm_Moji3 = ""

        For sml_No1 = 1 To CuttingData.LastLineIndex
            smm_Moji1 = _pageValues(sml_No1)
            ' Round brackets in the labels become square ones before the labels are used as sort
            ' keys.
            smm_Moji2 = smm_Moji1.Replace("(", "[")
            smm_Moji3 = smm_Moji2.Replace(")", "]")
            _lengthLabels(sml_No1) = smm_Moji3
            CuttingData.Lines(sml_No1) = CuttingData.LinesWork(sml_No1)
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next

        Erase _pageValues
        Erase CuttingData.LinesWork
        ' SortJointsByLabel needs _lengthLabels and Lines to match index by index, which the loop
        ' above ensures.
        Call SortJointsByLabel()

        ''並べ替えた取合の順に切断データを詰め直す
        ReDim CuttingData.RowsWork(CuttingData.LastRowIndex)
        smm_Row_Kazu = 0

        For sml_No1 = 1 To CuttingData.LastLineIndex
            smm_Start = CuttingData.Lines(sml_No1).StartIndex
            smm_End = CuttingData.Lines(sml_No1).EndIndex
            For sml_No2 = smm_Start To smm_End
                smm_Row_Kazu = smm_Row_Kazu + 1
                CuttingData.RowsWork(smm_Row_Kazu) = CuttingData.LinkRecords(sml_No2)
                ' The line's new start and end are the positions its rows take in RowsWork.
                ' Example: a line with rows 6..8 that now sorts first gets 1..3.
                If sml_No2 = smm_Start Then
                    smm_Saisyo = smm_Row_Kazu
                    smm_Saigo = smm_Row_Kazu
                End If
                If sml_No2 = smm_End Then
                    smm_Saigo = smm_Row_Kazu
                End If
            Next
            CuttingData.Lines(sml_No1).StartIndex = smm_Saisyo
            CuttingData.Lines(sml_No1).EndIndex = smm_Saigo
        Next

        ' Only rows referenced by the remaining lines were copied, so the row count can shrink.
        CuttingData.LastRowIndex = smm_Row_Kazu
        ReDim CuttingData.LinkRecords(CuttingData.LastRowIndex)

        For sml_No1 = 1 To CuttingData.LastRowIndex
            CuttingData.LinkRecords(sml_No1) = CuttingData.RowsWork(sml_No1)
        Next

        Erase CuttingData.RowsWork
    End Sub

    Private Sub ClearSession()
        ' The data files are saved before the report is written.
        My.Forms.CuttingPlanForm.SaveDataFiles()
        Call WriteReport()
    End Sub

    ''取り合った製品本数がオリジナルの製品本数と一致するかを調べる
    Private Sub ValidatePieceCounts(smm_Basyo As Object, ByRef smm_Kekka As Object)

        ' Works on the copy ProductsCheck so Products is not changed. For each row it subtracts
        ' Quantity × JointCount from the first product with an equal length, and every product
        ' must end at exactly 0. Example: product 1200 with quantity 10, covered by 1200×2 in 3
        ' joints and 1200×1 in 4 joints, gives 10 − 6 − 4 = 0.
        ReDim CuttingData.ProductsCheck(AppState.Count05)
        Dim smm_Teisuu_Comment As String
        Dim smm_Hantei As String
        Dim smm_Yojitu_Honsu As Integer
        Dim smm_Siyo_Honsu As Integer
        Dim smm_Yojitu_Keisan As Integer
        Dim smf_Jyugen As Single
        Dim smm_End As Integer
        Dim smm_Start As Integer
        Dim sml_No1 As Integer
        Dim sml_No2 As Integer
        Dim sml_No3 As Integer

        For sml_No1 = 1 To AppState.Count05
            CuttingData.ProductsCheck(sml_No1) = CuttingData.Products(sml_No1)
        Next
        smm_Hantei = ""

        For sml_No2 = 1 To CuttingData.LastLineIndex
            smm_Yojitu_Honsu = CuttingData.Lines(sml_No2).JointCount
            smm_Start = CuttingData.Lines(sml_No2).StartIndex
            smm_End = CuttingData.Lines(sml_No2).EndIndex
            For sml_No1 = smm_Start To smm_End
                smf_Jyugen = CuttingData.LinkRecords(sml_No1).Length
                smm_Siyo_Honsu = CuttingData.LinkRecords(sml_No1).Quantity
                smm_Yojitu_Keisan = smm_Siyo_Honsu * smm_Yojitu_Honsu
                ' A row whose length matches no product shows a message and stops the counting.
                ' The verdict is still taken from the remaining counts below.
                smm_Hantei = "不一致"
                For sml_No3 = 1 To AppState.Count05
                    If smf_Jyugen = CuttingData.ProductsCheck(sml_No3).Length Then
                        CuttingData.ProductsCheck(sml_No3).Quantity = CuttingData.ProductsCheck(sml_No3).Quantity - smm_Yojitu_Keisan
                        smm_Hantei = "一致"
                        Exit For
                    End If
                Next

                Select Case smm_Hantei
                    Case "不一致"
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                        smm_Teisuu_Comment = "4152_" & "製品長さが不一致です。" & vbCrLf & vbCrLf
                        MsgBox(smm_Teisuu_Comment, MsgBoxStyle.Exclamation, "製品長さ不一致")
                        Exit For
                    Case "一致"
                End Select
            Next
            If smm_Hantei = "不一致" Then Exit For
        Next

        ''製品の残本数が残っているか
        smm_Hantei = "OK"
        For sml_No1 = 1 To AppState.Count05
            Select Case CuttingData.ProductsCheck(sml_No1).Quantity
                Case Is <> 0
                    smm_Hantei = "NG"
                    Exit For

            End Select
        Next

        Select Case smm_Hantei
            Case "NG"
                smm_Teisuu_Comment = "4155_" & "ｵﾘｼﾞﾅﾙの製品本数と、取り合った製品本数が不一致です。" & vbCrLf & vbCrLf
                smm_Teisuu_Comment = smm_Teisuu_Comment & "発生場所は → 『 " & smm_Basyo & " 』です。" & vbCrLf & vbCrLf
                MsgBox(smm_Teisuu_Comment, MsgBoxStyle.Exclamation, "本数不一致")
            Case "OK"
        End Select
        Erase CuttingData.ProductsCheck
        ' The verdict goes back through the ByRef argument as "OK" or "NG".
        smm_Kekka = smm_Hantei
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    ''取合データを表示文字列の大きい順に並べる
    Private Sub SortJointsByLabel()
        ' The same gap-halving sort as SortPiecesByLength, but descending by label string, with
        ' Lines swapped in step. Labels start with a length padded to 7 characters, so longer
        ' first lengths come first. Example: " 1200.0" > "  800.0" because '1' ranks above a space
        ' in the second character.
        ReDim CuttingData.LineSwap(1)
        ReDim _labelSwap(1)
        Dim smf_Kosu As Single
        Dim smf_Saigo As Single
        Dim smf_Kazu As Single
        Dim smf_Kankaku As Single
        Dim smf_No As Single = 1

        smf_Kosu = CuttingData.LastLineIndex
        smf_Kazu = smf_Kosu
        smf_Kankaku = smf_Kazu \ 2 '２で切り捨て除算
        Do While smf_Kankaku > 0
            smf_Saigo = smf_Kazu - smf_Kankaku
            Dim smf_Kokan As Single
            Do
                smf_Kokan = 0
                For smf_No = 1 To smf_Saigo
                    If _lengthLabels(smf_No) < _lengthLabels(smf_No + smf_Kankaku) Then
                        _labelSwap(1) = _lengthLabels(smf_No)
                        _lengthLabels(smf_No) = _lengthLabels(smf_No + smf_Kankaku)
                        _lengthLabels(smf_No + smf_Kankaku) = _labelSwap(1)
                        CuttingData.LineSwap(1) = CuttingData.Lines(smf_No)
                        CuttingData.Lines(smf_No) = CuttingData.Lines(smf_No + smf_Kankaku)
                        CuttingData.Lines(smf_No + smf_Kankaku) = CuttingData.LineSwap(1)
                        smf_Kokan = smf_No
                    End If
                Next
                smf_Saigo = smf_Kokan - smf_Kankaku
            Loop Until smf_Kokan = 0
            smf_Kankaku = smf_Kankaku \ 2
        Loop
    End Sub

    Private Sub ApplyJointCountSelection(sender As System.Object, e As System.EventArgs) Handles CategoryCombo.SelectedIndexChanged
        ' The selected item is used directly as the index into Summaries. Only that summary gets
        ' the ☆ mark, and its number is stored in Count08 and in the current result before the
        ' product rows are reloaded.
        Dim smm_Box_Siyou_No As Object = CategoryCombo.SelectedItem
        Dim sml_No1 As Integer
        Dim smm_Siyouken As String

        For sml_No1 = 1 To CuttingData.SummaryCount
            CuttingData.Summaries(sml_No1).StarMark = "  "
        Next
        CuttingData.Summaries(smm_Box_Siyou_No).StarMark = "☆"
        AppState.Count08 = smm_Box_Siyou_No
        CuttingData.Results(AppState.Mode01).SummaryCount = AppState.Count08
        Call LoadProductRows()

        ' Column 5 of MainGrid is copied out before the file write and grid reload, and written
        ' back afterwards, so those calls do not change that column's values.
        Dim smm_Wk_siyoukenNo(CuttingData.GridRowCount) As String
        Dim sml_No_I2 As Integer
        For sml_No_I2 = 1 To CuttingData.GridRowCount
            smm_Wk_siyoukenNo(sml_No_I2) = My.Forms.CuttingPlanForm.MainGrid(5, sml_No_I2 - 1).Value
        Next

        CuttingData.Results(AppState.Mode01).SummaryCount = AppState.Count08

        ' The summary file goes under ExportFolder in the current result's folder.
        smm_Siyouken = AppState.ExportFolder & "\" & CuttingData.Results(AppState.Mode01).FolderName

        My.Forms.CuttingPlanForm.WriteSummaryFile(smm_Siyouken)
        My.Forms.CuttingPlanForm.LoadRecordGrid()

        For sml_No_I2 = 1 To CuttingData.GridRowCount
            My.Forms.CuttingPlanForm.MainGrid(5, sml_No_I2 - 1).Value = smm_Wk_siyoukenNo(sml_No_I2)
        Next

        Erase smm_Wk_siyoukenNo
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Exit Sub

    End Sub

    Private Sub OnResetClick(sender As System.Object, e As System.EventArgs) Handles BrowseButton.Click
        ResetForNewPlan()
    End Sub

    Private Sub ResetForNewPlan()

        ' The undo depends on _editState. A new joint edit throws away its rows and lines, and a
        ' copy-file edit deletes the record files and reloads the last summary. After that the
        ' input grids and lists are cleared, product remaining counts are reset to full, and the
        ' state is set to not editing.
        Dim sml_No1 As Integer
        Dim smm_Gariline As Integer
        Dim sml_No As Integer
        Dim smm_Line_Tateresize As Integer
        Dim sml_No_T1 As Integer

        Select Case _editState
            Case "新規取合を編集中"
                ''新規取合ﾃﾞｰﾀの初期化
                CuttingData.LastRowIndex = 0
                Erase CuttingData.LinkRecords
                CuttingData.LastLineIndex = 0
                Erase CuttingData.Lines

            Case "複写ﾌｧｲﾙを利用し編集中"
                Call DeleteRecordFiles()
                AppState.Count08 = CuttingData.SummaryCount
                Call LoadProductRows()

                HistoryGrid.FirstDisplayedScrollingRowIndex = CuttingData.SummaryCount - 1
                CategoryCombo.Items.Clear()
                For sml_No1 = 1 To CuttingData.SummaryCount
                    CategoryCombo.Items.Add(sml_No1.ToString)
                Next
                ' The combo was just emptied, so choosing the last entry fires
                ' SelectedIndexChanged and so runs ApplyJointCountSelection.
                CategoryCombo.SelectedIndex = CuttingData.SummaryCount - 1

        End Select

        ' The items grid is cut to one row of height 19, and columns 0 to 11 are blanked.
        ItemsGrid.RowCount = 1
        smm_Gariline = 19
        For smm_Line_Tateresize = 1 To ItemsGrid.RowCount
            sml_No = smm_Line_Tateresize - 1
            ItemsGrid.Rows(sml_No).Height = smm_Gariline
            sml_No_T1 = 0
            Do
                ItemsGrid(sml_No_T1, sml_No).Value = ""
                sml_No_T1 = sml_No_T1 + 1
            Loop Until sml_No_T1 > 11
        Next
        ItemsGrid.ClearSelection()

        ChoicesList.Items.Clear()
        PathBox.Text = ""
        _materialLength = 0
        ' Every product is available again in full, which undoes deductions such as those in
        ' AddJointRecord.
        For sml_No1 = 1 To AppState.Count05
            CuttingData.Products(sml_No1).Remaining = CuttingData.Products(sml_No1).Quantity
        Next

        Call RefreshDetailRows()

        ''仕様条件入力選択解除
        PrimaryGrid.ClearSelection()
        _pieceCount = 0

        RemoveButton.Enabled = True
        PrintButton.Enabled = True
        ApplyButton2.Enabled = True
        CancelButton.Enabled = True
        SaveButton.Enabled = True
        HistoryGrid.Enabled = True

        BrowseButton.Visible = False
        PathGroup.Visible = False

        NoteBox.BackColor = SystemColors.Control
        NoteBox.Text = ""

        RemoveButton.Enabled = True
        PrintButton.BackColor = Color.WhiteSmoke
        PrintButton.Text = "新規取合"
        PrintButton.Enabled = True

        _editState = "編集中ではない"
        _materialLength = 0
        _selectedIndex = 0

        Call ResetResultLabels()
    End Sub

    Private Sub CheckMaterialSelected(ByRef smm_SyohinZan_Sonnzaiチェック As Object)

        ' Returns "ＯＫ" only when a material length is set and at least one product has a remaining
        ' count of 1 or more. Otherwise it shows a message and returns "ＮＧ", and callers must
        ' compare these full-width strings exactly.
        smm_SyohinZan_Sonnzaiチェック = "ＯＫ"

        Dim smm_Wk_Title As String
        Dim sml_No_S4 As Integer

        If _materialLength = 0 Then
            smm_SyohinZan_Sonnzaiチェック = "ＮＧ"
            smm_Wk_Title = "対象の素材を先に選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(smm_Wk_Title,, "素材が未選択")
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Exit Sub
        End If
        Dim smm_zanri_Sonzai_Atai As String
        smm_zanri_Sonzai_Atai = "無い"
        For sml_No_S4 = 1 To AppState.Count05

            If CuttingData.Products(sml_No_S4).Remaining >= 1 Then
                smm_zanri_Sonzai_Atai = "ある"
            End If
        Next

        Select Case smm_zanri_Sonzai_Atai
            Case "無い"
                smm_SyohinZan_Sonnzaiチェック = "ＮＧ"
                smm_Wk_Title = "製品の残本数がありません。" & vbCrLf & vbCrLf
                MsgBox(smm_Wk_Title,, "残本数=0")
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Case "ある"

        End Select


    End Sub

    Private Sub CheckAutoJoinAvailable(ByRef smm_Jidousyuto_Sinkou_Kanoseiチェック As Object)

        ' Automatic joining is allowed only when both the candidate list and the return list are
        ' empty. Otherwise it beeps, shows a message and returns "自動取合ＮＧ".
        Dim smm_Wk_Title As String
        Dim smm_Kouho_Maisuu As Integer
        Dim smm_Modori_Maisuu As Integer

        smm_Wk_Title = ""
        smm_Kouho_Maisuu = ChoicesList.Items.Count
        smm_Modori_Maisuu = SelectedList.Items.Count

        Select Case smm_Kouho_Maisuu = 0 And smm_Modori_Maisuu = 0
            Case True
                smm_Jidousyuto_Sinkou_Kanoseiチェック = "自動取合ＯＫ"

            Case Else
                smm_Jidousyuto_Sinkou_Kanoseiチェック = "自動取合ＮＧ"
                System.Media.SystemSounds.Beep.Play()

                smm_Wk_Title = "取合候補欄や製品戻し欄にﾃﾞｰﾀがあるときには" & vbCrLf & vbCrLf
                smm_Wk_Title = smm_Wk_Title & "　　　自動取合の開始は不可能です。" & vbCrLf & vbCrLf

                MsgBox(smm_Wk_Title,, "自動取合開始不可能")

        End Select

    End Sub

End Class
