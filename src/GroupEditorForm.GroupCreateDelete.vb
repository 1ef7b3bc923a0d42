' Creates and deletes member groups on the editor form, keeping three stores in step: the
' in-memory group table, a random-access group master file, and one part file per group. Creating
' checks each input box in a fixed order and stops at the first failure. AppendGroupRecord then
' adds the group to CuttingData.Groups, rewrites the whole master file and writes the group's
' first part record. Deleting rewrites the master file without the selected group and removes its
' part file. If the removed group carried the "MySpGr" flag, CreateDefaultGroup reloads the master
' from disk and adds a replacement group with two sample parts, and both paths end with
' DispatchCommand.
Partial Public Class GroupEditorForm
    Inherits Form

    'ｸﾞﾙｰﾌﾟ作成
    Private Sub SubmitGroupInput(ByVal as回路X As Object, ByVal by回路Y As System.EventArgs) Handles PrintButton.Click
        ' Checks run in this order: group name, abbreviation, calculation method, member size,
        ' optional additional mark, then unit weight. Each failure shows a message and leaves
        ' without saving, and several also clear the offending box so the user must retype it.
        Dim do要素Y As String '-# 作成メッセージ要素
        Dim do要素X As String '-# 処理メッセージ要素

        '■ｸﾞﾙｰﾌﾟ名欄記入ｱﾘ
        If Trim(Me.PrintTitleBox.Text) = "" Then
            ' Blank or whitespace-only input stops here, so _groupName is only assigned once the
            ' box holds visible text.
            Beep()
            do要素Y = "ｸﾞﾙｰﾌﾟ名欄を記入して下さい。（半角5文字以内）" & vbCrLf & " " & vbCrLf
            MsgBox(do要素Y, vbOKOnly, "ｸﾞﾙｰﾌﾟ名未記入")
            Exit Sub
        End If
        '■記入されたｸﾞﾙｰﾌﾟ名TRIM
        Me._groupName = Trim(Me.PrintTitleBox.Text)

        '■記入されたｸﾞﾙｰﾌﾟ名
        Dim if要素X As Short
        Dim if要素Y As String
        Dim if要素Z As String
        if要素Z = _groupName
        ' The limit is measured in Shift_JIS bytes, not characters: half-width letters and
        ' katakana count 1 and full-width characters count 2, so "ABCDE" (5) passes while "あいう"
        ' (6) is rejected.
        if要素X = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(if要素Z)

        Select Case if要素X
            Case 0
            Case 1 To 5
                Select Case Me._groupName
                    ' The reserved-word match is case-sensitive on these exact spellings, so
                    ' mixed-case input such as "Bh" or "bT" passes this check.
                    Case "BH", "bh", "BT", "bt", "PL", "pl"
                        Beep()
                        do要素Y = ""
                        do要素Y = do要素Y & "入力されたグループ名　→　" & Me._groupName & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "『BH』・『bh』・『BT』・『bt』" & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "『PL』・『pl』は、使用不可能です。" & vbCrLf & vbCrLf
                        Dim ia要素X As Short
                        ia要素X = MsgBox(do要素Y, vbOKOnly, "予約語確認")
                        ' Clearing the box forces a fresh entry before the next click.
                        Me.PrintTitleBox.Text = "" : Exit Sub
                    Case Else
                        '正常な値だったので、何もしない
                End Select
            ' Reached for more than 5 bytes; the message reports the byte count as the number of
            ' characters.
            Case Else
                Beep()
                do要素Y = ""
                do要素Y = do要素Y & "入力されたグループ名　→　" & Me._groupName & vbCrLf & vbCrLf
                do要素Y = do要素Y & "文字数は、" & if要素X.ToString & "　文字です．" & vbCrLf & vbCrLf
                do要素Y = do要素Y & "グループ名は、半角文字　（　5　文字）以内です．" & vbCrLf & vbCrLf
                Dim ib要素X As Short
                ib要素X = MsgBox(do要素Y, vbOKOnly, "一般注意")
                Me.PrintTitleBox.Text = "" : Exit Sub
        End Select

        '■既存ｸﾞﾙｰﾌﾟにないこと
        Dim ib要素X比較ヘンス As String
        Dim ib要素X比較1 As String
        ' The flag starts as no-match, so the name is accepted unless CheckGroupNameDuplicate
        ' leaves "比較一致" in it.
        ib要素X比較ヘンス = "比較不一致"
        ib要素X比較1 = _groupName
        Call CheckGroupNameDuplicate(ib要素X比較1, ib要素X比較ヘンス)
        Select Case ib要素X比較ヘンス
            Case "比較不一致" : '存在しないのでOK
            Case "比較一致" : '既存存在なのでNG
                Me.PrintTitleBox.Text = ""
                Exit Sub
        End Select

        '■略号欄記入ｱﾘ
        If Trim(Me.PrintHeightBox.Text) = "" Then
            Beep()
            do要素Y = "略号欄を記入して下さい。（半角5文字以内）" & vbCrLf & " " & vbCrLf
            MsgBox(do要素Y, vbOKOnly, "略号未記入")
            Exit Sub
        End If
        '■記入された略号TRIM
        Me._abbreviation = Trim(Me.PrintHeightBox.Text)

        '■記入された略号
        Dim id要素X As Short
        Dim id要素Y As String
        Dim id要素Z As String
        id要素Z = _abbreviation
        ' The abbreviation follows the same trim, 5-byte limit and reserved-word rules as the
        ' group name.
        id要素X = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(id要素Z)

        Select Case id要素X
            Case 0
            Case 1 To 5
                Select Case Me._abbreviation
                    Case "BH", "bh", "BT", "bt", "PL", "pl"
                        Beep()
                        do要素Y = ""
                        do要素Y = do要素Y & "入力された略号　→　" & Me._abbreviation & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "『BH』・『bh』・『BT』・『bt』" & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "『PL』・『pl』は、使用不可能です。" & vbCrLf & vbCrLf
                        Dim ie要素X As Short
                        ie要素X = MsgBox(do要素Y, vbOKOnly, "予約語確認")
                        Me.PrintHeightBox.Text = "" : Exit Sub
                    Case Else
                        '正常な値だったので、何もしない
                End Select
            Case Else
                Beep()
                do要素Y = ""
                do要素Y = do要素Y & "入力された略号　→　" & Me._abbreviation & vbCrLf & vbCrLf
                do要素Y = do要素Y & "文字数は、" & id要素X.ToString & "　文字です．" & vbCrLf & vbCrLf
                do要素Y = do要素Y & "略号は、半角文字　（　5　文字）以内です．" & vbCrLf & vbCrLf
                Dim ie要素Y As Short
                ie要素Y = MsgBox(do要素Y, vbOKOnly, "一般注意")
                Me.PrintHeightBox.Text = ""
                Exit Sub
        End Select

        '■既存ｸﾞﾙｰﾌﾟにないこと
        Dim if要素X比較1 As String
        Dim if要素X比較ヘンス As String
        if要素X比較1 = _abbreviation
        if要素X比較ヘンス = "比較不一致"
        ' Abbreviation duplicates are checked by CheckCodeDuplicate, separately from the
        ' group-name check, using the same flag convention.
        Call CheckCodeDuplicate(if要素X比較1, if要素X比較ヘンス)
        Select Case if要素X比較ヘンス
            Case "比較不一致" : '存在しないのでOK
            Case "比較一致" : '既存存在なのでNG
                Me.PrintHeightBox.Text = "" : Exit Sub
        End Select

        '計算方法の指定欄が未入力
        If Me._calcMethod = "未指定" Then
            ' _calcMethod is set elsewhere on the form, and the literal "未指定" means no calculation
            ' method has been chosen yet.
            Beep()
            do要素Y = ""
            do要素Y = do要素Y & "計算方法の指定（後で変更も可能）を行って下さい。" & vbCrLf & vbCrLf
            do要素Y = do要素Y & "『　計算方法の指定欄　』　で選択可能です。" & vbCrLf & vbCrLf
            Dim ig要素X As Short
            ig要素X = MsgBox(do要素Y, vbOKOnly, "計算方法が未定")
            Exit Sub
        End If

        '■部材ｻｲｽﾞ欄記入ｱﾘ
        If Trim(Me.TitleBox.Text) = "" Then
            Beep()
            do要素Y = "部材ｻｲｽﾞを記入して下さい。（半角26文字以内）" & vbCrLf & " " & vbCrLf
            MsgBox(do要素Y, vbOKOnly, "部材ｻｲｽﾞ未記入")
            Exit Sub
        End If
        '■記入された部材ｻｲｽﾞTRIM
        Dim ih要素X As String
        ih要素X = Trim(Me.TitleBox.Text)
        ' Any "*" typed as a dimension separator becomes "x", e.g. "100*50*2.3" becomes
        ' "100x50x2.3", and the normalized text is written back to the box before its length is
        ' checked.
        Me._fileNameSuffix = ih要素X.Replace("*", "x")
        Me.TitleBox.Text = Me._fileNameSuffix

        '■記入された部材ｻｲｽﾞ
        Dim ij要素W As Short
        Dim ij要素X As Short
        Dim ij要素Y As String
        Dim ij要素Z As String

        ij要素Z = _fileNameSuffix
        ij要素X = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(ij要素Z)

        ' Member size allows up to 26 Shift_JIS bytes, measured after the replacement above, which
        ' swaps one single-byte character for another and so leaves the count unchanged.
        Select Case ij要素X
            Case 0
            Case 1 To 26
            Case Else
                Beep()
                do要素Y = ""
                do要素Y = do要素Y & "入力された部材ｻｲｽﾞ　→　" & Me._fileNameSuffix & vbCrLf & vbCrLf
                do要素Y = do要素Y & "文字数は、" & ij要素X.ToString & "　文字です．" & vbCrLf & vbCrLf
                do要素Y = do要素Y & "略号は、半角文字　（　26　文字）以内です．" & vbCrLf & vbCrLf
                ij要素W = MsgBox(do要素Y, vbOKOnly, "一般注意")
                Me.TitleBox.Text = "" : Exit Sub
        End Select

        '■付加記号
        _additionalMark = ""
        Dim ii要素X As Short
        ' The additional mark is optional: an empty trimmed box leaves _additionalMark empty, and
        ' AppendGroupRecord later stores that as "Non99".
        ii要素X = Len(Trim(Me.SourceBox.Text))
        Select Case ii要素X
            Case 0
                _additionalMark = "" : '指定なし
            Case Is >= 1 '付加記号記入あり
                '記入された付加記号TRIM
                _additionalMark = Trim(Me.SourceBox.Text)
                Dim ik要素X As Short
                Dim ik要素Y As String
                Dim ik要素Z As String
                ik要素Z = _additionalMark
                ' A mark that is present must stay within the same 5-byte limit as the name and
                ' abbreviation.
                ik要素X = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(ik要素Z)

                Select Case ik要素X
                    Case 0
                    Case 1 To 5
                        '何もしない
                    Case Else
                        Beep()
                        do要素Y = ""
                        do要素Y = do要素Y & "入力された付加記号　→　" & Me._additionalMark & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "文字数は、" & ik要素X.ToString & "　文字です．" & vbCrLf & vbCrLf
                        do要素Y = do要素Y & "略号は、半角文字　（　5　文字）以内です．" & vbCrLf & vbCrLf
                        Dim il要素X As Short
                        il要素X = MsgBox(do要素Y, vbOKOnly, "一般注意")
                        Me.SourceBox.Text = "" : Exit Sub
                End Select
        End Select

        '■単位重量
        If Me.AuthorBox.Text = "" Then
            ' Only an exactly empty box is refused here; whitespace alone passes this check.
            Beep()
            do要素Y = "単位重量を記入して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(do要素Y, vbOKOnly, "単位重量未記入")
            Exit Sub
        End If
        ' Val reads the leading numeric part, so "4.06kg" gives 4.06 and non-numeric text gives 0;
        ' the unit weight is kept in _leftMargin.
        Me._leftMargin = Val(Me.AuthorBox.Text)

        '部材ﾏｽﾀｰにｸﾞﾙｰﾌﾟ追加
        Call AppendGroupRecord()
        '画面表示
        Call DispatchCommand()

    End Sub

    ''' <summary>
    ''' Appends the validated inputs as a new last group and creates its part file, using the fields
    ''' SubmitGroupInput has just set. CuttingData.Groups is treated as one-based, holding records 1
    ''' to MasterCount.
    ''' </summary>
    Private Sub AppendGroupRecord() '部材ﾏｽﾀｰにｸﾞﾙｰﾌﾟ追加

        CuttingData.MasterCount = CuttingData.MasterCount + 1
        ' ReDim Preserve grows the array by one slot while keeping existing groups; element 0
        ' stays unused, so the new group sits at index MasterCount.
        ReDim Preserve CuttingData.Groups(CuttingData.MasterCount)

        CuttingData.Groups(CuttingData.MasterCount).GroupName = Me._groupName                '1-01 部材ｸﾞﾙｰﾌﾟ
        ' "Non99" serves as the none marker for text fields. The group name doubles as the
        ' GroupMark that DeleteSelectedGroup later uses to locate the part file.
        CuttingData.Groups(CuttingData.MasterCount).FaceMark = "Non99"               '2-02 面付加記号
        CuttingData.Groups(CuttingData.MasterCount).GroupMark = Me._groupName                '4-04 付加記号
        CuttingData.Groups(CuttingData.MasterCount).CalcMethod = Me._calcMethod                '7-07 計算方法
        CuttingData.Groups(CuttingData.MasterCount).SizeFormat = Me._calcFormula                '8-08 ｻｲｽﾞ記入方法
        CuttingData.Groups(CuttingData.MasterCount).SiteStock = "1".ToString          '10-11 現場在庫
        CuttingData.Groups(CuttingData.MasterCount).PickupGroup = "Non99"               '10-11 拾出しｸﾞﾙｰﾌﾟ
        CuttingData.Groups(CuttingData.MasterCount).SortScreen = "AutSort"               '10-11 自動集計ｿｰﾄ画面
        CuttingData.GroupFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        'ファイル更新
        Dim ia要素X As Short
        ia要素X = FreeFile()
        ' Random mode with record length Len(GroupBuffer) gives each group its own slot. Every
        ' record from 1 to MasterCount is rewritten, so the file matches the in-memory table with
        ' the new group last.
        FileOpen(ia要素X, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        Dim ib要素W As Integer
        For ib要素W = 1 To CuttingData.MasterCount
            CuttingData.GroupBuffer = CuttingData.Groups(ib要素W)
            FilePut(ia要素X, CuttingData.GroupBuffer, ib要素W)
        Next
        FileClose(ia要素X)

        ' A two-slot array (indices 0 and 1) is created so the single part sits at index 1,
        ' matching the one-based numbering used elsewhere.
        CuttingData.Parts = New CuttingData.PartRecord(1) {}
        CuttingData.Parts(1).Code = Me._abbreviation  '略号
        CuttingData.Parts(1).Size = Me._fileNameSuffix  '4-04 部材ｻｲｽﾞ
        ' An empty additional mark is replaced by "Non99", the same none marker used in the group
        ' record.
        If Me._additionalMark = "" Then
            Me._additionalMark = "Non99"
        End If
        CuttingData.Parts(1).Mark = Me._additionalMark              '5-05 付加記号
        CuttingData.Parts(1).UnitWeight = Me._leftMargin
        '■切断名称
        Dim ig要素X As String
        ' The part file is named after the group, e.g. group "AB" maps to TemplateFolder\AB.DAT.
        ig要素X = "\" & Me._groupName & ".DAT"
        CuttingData.PartFilePath = AppState.TemplateFolder & ig要素X
        'ファイル更新
        Dim ih要素X As Short
        ih要素X = FreeFile()
        FileOpen(ih要素X, CuttingData.PartFilePath, OpenMode.Random, , , Len(CuttingData.PartBuffer))
        ' PartCount is taken from the file size before writing, i.e. the number of records already
        ' present; the new part then overwrites record 1.
        CuttingData.PartCount = LOF(ih要素X) \ Len(CuttingData.PartBuffer)
        CuttingData.PartBuffer = CuttingData.Parts(1)
        FilePut(ih要素X, CuttingData.PartBuffer, 1)
        FileClose(ih要素X)

        _changeReason = "別に理由はない"
        ' The master is reloaded only after both files are written, so the reload sees the new
        ' group.
        Call LoadMaterialMaster()
        '部材ｸﾞﾙｰﾌﾟ
        Me.ItemsList.SelectedIndex = CuttingData.MasterCount - 1
    End Sub

    ''' <summary>
    ''' Deletes the group whose trimmed GroupName equals _selectedCode from the master file and
    ''' removes its part file. The in-memory Groups array and MasterCount are not changed here.
    ''' </summary>
    Private Sub DeleteSelectedGroup(ByVal as回路X As Object, ByVal by回路Y As System.EventArgs) Handles SaveButton.Click
        Dim ia回路X As Short
        Dim ia要素Y As String = ""

        Dim ib回路X As Short
        Dim ib回路Y As String
        Dim ib回路Z As String
        Dim ib要素X As String
        Dim ib要素Y As String
        Dim ib要素Z As String = ""
        ib回路Y = "不一致"
        ib回路Z = ""
        ib要素Y = ""
        ib要素X = "不一致"

        '部材ﾏｽﾀｰの合致探し
        For ia回路X = 1 To CuttingData.MasterCount
            ' The scan does not stop at the first hit, so with duplicate names the GroupMark kept
            ' is that of the last match, while the "MySpGr" flag is raised if any match carries
            ' it.
            ib要素Z = Trim(CuttingData.Groups(ia回路X).GroupName)
            'ｸﾞﾙｰﾌﾟ名が見つかった
            If _selectedCode = ib要素Z Then
                ib回路Y = "一致"
                ib回路Z = Trim(CuttingData.Groups(ia回路X).GroupMark)
                ib要素Y = Trim(CuttingData.Groups(ia回路X).PickupGroup)
                '自社なら
                If ib要素Y = "MySpGr" Then
                    ib要素X = "一致"
                End If
            End If
        Next
        '在庫マスターにない
        If ib回路Y = "不一致" Then
            ia要素Y = ia要素Y & "削除対象のｸﾞﾙｰﾌﾟが見つかりません。" & vbCrLf & vbCrLf
            MsgBox(ia要素Y, vbOKOnly, "4446_ｸﾞﾙｰﾌﾟが見つかりません。")
            Exit Sub
        End If
        'ファイル格納数量
        Dim if要素X As Short = 0
        'ファイル確認
        CuttingData.GroupFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        ' The master file must exist before it is deleted and rebuilt; if it is missing, nothing
        ' is changed.
        If My.Computer.FileSystem.FileExists(CuttingData.GroupFilePath) = False Then
            ia要素Y = ia要素Y & "指定の場所に『 ｻﾌﾞﾏｽﾀｰNew.DAT 』が見つかりません。" & vbCrLf & vbCrLf
            MsgBox(ia要素Y, vbOKOnly, "4846_指定ﾌｧｲﾙが見つかりません。")
            Exit Sub
        End If
        'ファイルを消去
        My.Computer.FileSystem.DeleteFile(CuttingData.GroupFilePath)

        'ﾃﾞｰﾀｰﾌｧｲﾙのOPEN
        Dim if要素Y As Short
        ' The old file is deleted first because rewriting a random-access file does not shorten
        ' it; without the delete, the former last record would remain after the kept groups shift
        ' down.
        if要素Y = FreeFile()
        FileOpen(if要素Y, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        Dim ig要素X As Integer
        ' Records are compacted: each kept group is written to the next slot number, so deleting
        ' group 2 of 4 writes old records 1, 3 and 4 into slots 1, 2 and 3.
        For ig要素X = 1 To CuttingData.MasterCount
            ib要素Z = Trim(CuttingData.Groups(ig要素X).GroupName)
            '削除対象のｸﾞﾙｰﾌﾟは書かない
            If _selectedCode = ib要素Z Then
            Else
                'カウンター
                if要素X = if要素X + 1
                CuttingData.GroupBuffer = CuttingData.Groups(ig要素X)
                FilePut(if要素Y, CuttingData.GroupBuffer, if要素X)
            End If
        Next ig要素X
        ' ファイルを閉じます。
        FileClose(if要素Y)


        '■切断名称
        Dim ic要素X As String
        Dim ic要素Y As String
        ' The part file is found through the group's GroupMark rather than its name; groups
        ' created by AppendGroupRecord have both set to the group name.
        ic要素Y = "\" & ib回路Z & ".DAT"
        ic要素X = AppState.TemplateFolder & ic要素Y
        'ファイル存在確認
        If My.Computer.FileSystem.FileExists(ic要素X) = False Then
            ia要素Y = ia要素Y & "指定の場所に『 " & _selectedCode & ".DAT 』が見つかりません。" & vbCrLf & vbCrLf
            MsgBox(ia要素Y, vbOKOnly, "4996_指定ﾌｧｲﾙが見つかりません。")
            Exit Sub
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
        'ファイルを消去
        My.Computer.FileSystem.DeleteFile(ic要素X)

        'ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟが存在していたら作成処理
        If ib要素X = "一致" Then
            ' A deleted group flagged "MySpGr" is replaced by a new group carrying the same flag.
            Call CreateDefaultGroup()
        End If
        '画面表示
        Call DispatchCommand()
    End Sub

    ''' <summary>
    ''' Builds the replacement "MySpGr" group. It first reloads the groups from the rebuilt master
    ''' file, since DeleteSelectedGroup left the in-memory table unchanged, then appends one group
    ''' and a part file with two sample parts.
    ''' </summary>
    Private Sub CreateDefaultGroup() '在庫ﾏｽﾀｰにｸﾞﾙｰﾌﾟ追加

        ' ファイル開いて
        CuttingData.GroupFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        'ﾃﾞｰﾀｰﾌｧｲﾙのOPEN
        Dim ia要素X As Short
        ia要素X = FreeFile()
        'ファイルをOpen（重複しないこと）
        FileOpen(ia要素X, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        ' The record count comes from file length divided by record length, e.g. a 600-byte file
        ' with 120-byte records gives 5 groups.
        CuttingData.MasterCount = LOF(ia要素X) \ Len(CuttingData.GroupBuffer)
        ReDim CuttingData.Groups(CuttingData.MasterCount)
        Dim ib要素W As Short
        For ib要素W = 1 To CuttingData.MasterCount
            'レコードを読む
            FileGet(ia要素X, CuttingData.GroupBuffer, ib要素W)
            CuttingData.Groups(ib要素W) = CuttingData.GroupBuffer
        Next
        ' ファイルを閉じます。
        FileClose(ia要素X)
        ReDim Preserve CuttingData.Groups(CuttingData.MasterCount)
        ' One extra slot is added at index MasterCount for the new group.
        CuttingData.MasterCount = CuttingData.MasterCount + 1
        ReDim Preserve CuttingData.Groups(CuttingData.MasterCount)

        Dim if回路X As String
        Dim if回路Y As String
        Dim if回路Z As String
        Dim if要素X As Short
        Dim if要素Y As String
        Dim if要素Z As Short
        Dim ig要素X As Short
        Dim ig要素Y As String

        if回路X = ""
        if回路Y = ""
        if回路Z = "不一致"
        ' Picks the first unused name among "MyGp" and "MyGp1" to "MyGp9", compared
        ' case-insensitively against trimmed existing names. With "MyGp" and "MYGP1" taken, the
        ' loop stops at "MyGp2"; if all ten are taken, the last candidate, "MyGp9", is used.
        For if要素X = 0 To 9
            '名称
            if要素Y = "MyGp"
            If if要素X = 0 Then
                if回路X = if要素Y
            Else
                if要素Y = if要素Y & if要素X.ToString
            End If
            if回路X = if要素Y
            if回路Y = if回路X.ToUpper
            if回路Z = "不一致"
            For ig要素X = 1 To CuttingData.MasterCount
                ig要素Y = Trim(CuttingData.Groups(ig要素X).GroupName).ToUpper
                If if回路Y = ig要素Y Then
                    if回路Z = "一致"
                    Exit For '検索を終える
                End If
            Next ig要素X
            '名が合致しなかったら終える
            If if回路Z = "不一致" Then
                Exit For
            End If
        Next if要素X
        CuttingData.Groups(CuttingData.MasterCount).GroupName = if回路X '部材ｸﾞﾙｰﾌﾟ
        CuttingData.Groups(CuttingData.MasterCount).GroupMark = if回路X '付加記号
        CuttingData.Groups(CuttingData.MasterCount).CalcMethod = "単位重量(Kg/m)に、長さを掛ける" '計算方法
        CuttingData.Groups(CuttingData.MasterCount).SizeFormat = "(Kg/m)x長さ" 'ｻｲｽﾞ記入方法
        CuttingData.Groups(CuttingData.MasterCount).FaceMark = "Non99"  '面　付加記号
        CuttingData.Groups(CuttingData.MasterCount).SiteStock = "1" '現場在庫数量
        ' The "MySpGr" flag makes this the group that DeleteSelectedGroup will replace again if it
        ' is deleted.
        CuttingData.Groups(CuttingData.MasterCount).PickupGroup = "MySpGr" '自社在庫拾い出し
        'ファイルを閉じてから使用
        CuttingData.GroupFilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
        'ﾃﾞｰﾀｰﾌｧｲﾙのOPEN
        if要素X = FreeFile()
        'ファイルをOpen（重複しないこと）
        FileOpen(if要素X, CuttingData.GroupFilePath, OpenMode.Random, , , Len(CuttingData.GroupBuffer))
        ' All records are rewritten: existing groups land in their current slots and the new group
        ' is appended as record MasterCount.
        For ig要素X = 1 To CuttingData.MasterCount
            CuttingData.GroupBuffer = CuttingData.Groups(ig要素X)
            FilePut(if要素X, CuttingData.GroupBuffer, ig要素X)
        Next
        ' ファイルを閉じます。
        FileClose(if要素X)

        ' Two sample parts fill indices 1 and 2, and index 0 is unused.
        ReDim CuttingData.Parts(2)
        CuttingData.Parts(1).Code = "C" ' 略号
        CuttingData.Parts(1).Size = "100x50x20x2.3" ' 部材サイズ
        CuttingData.Parts(1).Mark = "ｶﾗｰ" ' 付加記号
        CuttingData.Parts(1).UnitWeight = 4.06
        CuttingData.Parts(2).Code = "H" ' 略号
        CuttingData.Parts(2).Size = "300x150x6.5x9" ' 部材サイズ
        CuttingData.Parts(2).Mark = "Non99" ' 付加記号
        CuttingData.Parts(2).UnitWeight = 36.7
        '■形鋼ファイル作成

        'ファイル格納先変更

        Dim ih要素X As String
        ih要素X = "\" & if回路X & ".DAT"
        CuttingData.PartFilePath = AppState.TemplateFolder & ih要素X
        if要素Z = FreeFile()
        ' The H part is written to record 1 and the C part to record 2, the reverse of their array
        ' order.
        FileOpen(if要素Z, CuttingData.PartFilePath, OpenMode.Random, , , Len(CuttingData.PartBuffer))
        'レコード番号の指定
        CuttingData.PartBuffer = CuttingData.Parts(1)
        'ファイル書き
        FilePut(if要素Z, CuttingData.PartBuffer, 2)
        'レコード番号の指定
        CuttingData.PartBuffer = CuttingData.Parts(2)
        'ファイル書き
        FilePut(if要素Z, CuttingData.PartBuffer, 1)
        ' ファイルを閉じます。
        FileClose(if要素Z)
        AppState.CurrentProjectName = AppState.CurrentProjectName


        ' The user is told that a provisional group was created and should be renamed.
        Beep()
        Dim ii要素X As String
        ii要素X = ""
        ii要素X = ii要素X & "    『ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟ』が削除されましたので" & vbCrLf & " " & vbCrLf
        ii要素X = ii要素X & "  適当な『ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟ』を新規作成しました。" & vbCrLf & " " & vbCrLf
        ii要素X = ii要素X & "暫定処置ですので、気に入った名前に変更して下さい。" & vbCrLf & " " & vbCrLf
        MsgBox(ii要素X, vbOKOnly, "『ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟ』暫定作成")
    End Sub
End Class
