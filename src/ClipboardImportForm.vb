' Imports clipboard rows of member data (tab-separated fields, one row per line) into
' CuttingData.DetailRows, and can also copy the current rows back to the clipboard as
' tab-separated text. Loading the form reads the column settings, the general settings and the
' user's registered codes from DAT files under AppState.MemoFolder, and closing writes the column
' order and general settings back. An import validates the field counts and expands each line by
' the selected columns. It then checks each size's leading code against the merged master and user
' code lists, and either shows the unknown codes for method assignment or sets each row's
' calculation title and computes its weights before handing control to MainForm. These steps share
' the CuttingData arrays and the form's count fields, so the call order in Button3_ﾃﾞｰﾀの読込
' matters.
Imports System.Text

Public Class ClipboardImportForm
    ''' <summary>
    ''' Number of column settings loaded by 項目条件_読込み; it bounds the 1-based
    ''' CuttingData.ColumnSettings array and every loop over it.
    ''' </summary>
    Public _columnCount As Integer
    ''' <summary>
    ''' 1-based position of the setting selected in ColumnCheckList, set by リストボックスのﾁｪｯｸ状況の設定 and
    ''' shifted by the up and down buttons.
    ''' </summary>
    Public _selectedColumnIndex As Integer
    ''' <summary>
    ''' Position held before a move, so a move past either end can put the selection back.
    ''' </summary>
    Public _previousColumnIndex As Integer
    Public _spareCounter As Integer
    ''' <summary>
    ''' Either "ｴﾗｰ無しＯＫ", reset before each import, or "ｴﾗｰ発生ＮＧ" once a quantity or kg/m field fails
    ''' to parse; the import still completes and the error is only listed afterwards.
    ''' </summary>
    Public _clipboardStatus As String
    ''' <summary>
    ''' Line number of the most recent field that failed to parse; a later failure overwrites an
    ''' earlier one.
    ''' </summary>
    Public _errorLine As Integer

    ''' <summary>
    ''' "終了No" from load until 終了処理 starts, then "終了OK". FormClosing runs 終了処理 only in the first
    ''' state, so closing from the title bar still saves, and the Close inside 終了処理 does not run it
    ''' a second time.
    ''' </summary>
    Dim 終了処理状況 As String
    ''' <summary>
    ''' Count of master entries after RegistrationModule.LoadPartMaster; together with 部材数_私の部材 it
    ''' sizes the merged code list.
    ''' </summary>
    Dim 部材数_マスター As Short
    ''' <summary>
    ''' Count of entries in CuttingData.MyEntries, used 1-based; every add, delete or reload keeps
    ''' it equal to the array's upper bound.
    ''' </summary>
    Dim 部材数_私の部材 As Short
    ''' <summary>
    ''' 1-based index into MyEntries of the row picked in RegisteredCodeList; 0 means nothing is
    ''' picked.
    ''' </summary>
    Dim ｸﾘｯﾌﾟ計算方法_選択項目 As Short
    ''' <summary>
    ''' 1-based index into UnknownEntries of the row picked in UnknownCodeList.
    ''' </summary>
    Dim ltr選択項目 As Short
    ''' <summary>
    ''' Method title and name set by whichever calculation radio button last changed, in either
    ''' group; "未指定" in both means no method was chosen, which blocks registration and changes.
    ''' </summary>
    Dim ltr計算変表題_置換文字 As String
    Dim ltr計算変換文字_置換前文字 As String
    ''' <summary>
    ''' "部材ﾏｽﾀｰ優先" or "私の登録部材優先". It decides which list goes first in MergedEntries, and because
    ''' code lookups stop at the first match, it decides which method wins when a code is in both
    ''' lists.
    ''' </summary>
    Dim 計算方法変換 As String
    ''' <summary>
    ''' Total of master and user entries and the upper bound of MergedEntries; both merge routines
    ''' stop if the merged count differs.
    ''' </summary>
    Dim 全部材数 As Short
    ''' <summary>
    ''' Rows produced by the last expansion, returned through the ByRef argument of 取込みデータの展開; all
    ''' later per-row loops run from 1 to this value.
    ''' </summary>
    Dim 読込み部材数 As Short
    ''' <summary>
    ''' Count of distinct unknown codes found by 未登録略号の抽出; only zero lets the import continue.
    ''' </summary>
    Dim 不明略号数 As Short
    ''' <summary>
    ''' "変更しない" or "変更する"; the latter makes the expansion replace the connector character in each
    ''' size with "x".
    ''' </summary>
    Dim 変換_部材マスター As String
    ''' <summary>
    ''' The single connector character kept in ConnectorCharBox, or "*" when the box is empty or its
    ''' first character is not a candidate; saved as the third general setting.
    ''' </summary>
    Dim 計算方法指定_Message As String
    ''' <summary>
    ''' Comma-separated candidate connector characters, read as the second general setting and
    ''' written back unchanged.
    ''' </summary>
    Dim 計算方法指定_Tani As String
    ''' <summary>
    ''' "未定" while Form18_Load sets up controls and "終了" afterwards. リスト再セット returns at once while
    ''' it is "未定", so the CheckedChanged and TextChanged events raised during load cannot overwrite
    ''' the connector just read from file.
    ''' </summary>
    Dim 計算方法指定 As String

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        終了処理()
    End Sub

    ''' <summary>
    ''' Saves first, then returns to the main windows. 計算方法_決定 rewrites the column-setting file from
    ''' ColumnSettings and 終了情報_書き込み rewrites the general settings, so any reorder or tick change
    ''' made on this form persists.
    ''' </summary>
    Private Sub 終了処理()
        終了処理状況 = "終了OK"

        計算方法_決定()
        終了情報_書き込み()

        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.TextBox3.Focus()

        ' Close raises FormClosing, which skips 終了処理 because the state was set to "終了OK" at the
        ' top.
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Hands three values to RegistrationModule.WriteFormattedFile through AppState.SheetNames
    ''' slots 1 to 3. The order must match 設定情報読込み, which assigns the file's first three non-comment
    ''' lines to the connector mode, the candidate list and the chosen connector, in that order.
    ''' </summary>
    Private Sub 終了情報_書き込み()
        Dim 項目数 As Short
        Dim ファイル名 As String

        項目数 = 3
        ファイル名 = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ_一般条件.DAT"
        ' Slot 0 is left unused so the item numbers run from 1 to 3.
        ReDim AppState.SheetNames(項目数)

        AppState.SheetNames(1) = 変換_部材マスター
        AppState.SheetNames(2) = 計算方法指定_Tani
        AppState.SheetNames(3) = 計算方法指定_Message

        RegistrationModule.WriteFormattedFile(項目数, ファイル名)

        ' Shrinks the shared array once the write is done, so later users of SheetNames do not
        ' find these three values in it.
        ReDim AppState.SheetNames(1)

    End Sub

    Private Sub Form18_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close that did not come through 終了処理 saves here.
        If 終了処理状況 = "終了No" Then
            終了処理()
        End If

    End Sub

    ''' <summary>
    ''' The read order matters: column settings must exist before the list is drawn, and 計算方法_読込み
    ''' must fill MyEntries before 登録済み_書き込み lists it. 計算方法指定 stays "未定" until the end so the
    ''' control changes below do not trigger リスト再セット.
    ''' </summary>
    Private Sub Form18_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        終了処理状況 = "終了No"

        FunctionKeyLabel.Text = "F18"
        計算方法指定 = "未定"

        Me.Width = 830
        Me.Height = 604
        Me.CenterToScreen()

        ' "行う" turns on the assembly-type column: it selects the TK column file, adds a "単組" field
        ' on copy and reads kind "7" on import; here it only tints the group box.
        Select Case AppState.LabelText03
            Case Is = "行う"
                UnitGroupBox.BackColor = Color.FromArgb(192, 255, 255)
                UnitGroupHelpBox.Top = UnitGroupBox.Top - 3
            Case Is = "行わない"
                UnitGroupBox.BackColor = SystemColors.Control
        End Select
        UnitGroupBox.Text = AppState.LabelText03

        Call 項目条件_読込み()
        Call 内部処理_リスト表示()
        Call 設定情報読込み()
        Call 計算方法_読込み()
        Call 登録済み_書き込み()

        ' Keeps the check box ticked and locked, so the user cannot change it on this form.
        ForceReplaceCheck.Checked = True
        ForceReplaceCheck.Enabled = False

        LoadDataButton.Focus()

        ' Setting these radios raises their CheckedChanged handlers, which set 計算方法変換 to master
        ' priority and reset the chosen method to "未指定".
        MasterFirstRadio.Checked = True
        NotSpecifiedRadio.Checked = True
        UnknownUnspecifiedRadio.Checked = True

        Call 読込み方法の表示と再設定()
        計算方法指定 = "終了"

    End Sub

    ''' <summary>
    ''' Does nothing when AppState.DetailText05 is "未実施". Otherwise, if DetailText15 is still "未実施",
    ''' it treats this as a first run: it forces the keep-connector mode, clears the connector box,
    ''' stamps DetailText15 with the current time so this branch does not run again, and calls
    ''' MainForm.CompleteInitialization.
    ''' </summary>
    Private Sub 読込み方法の表示と再設定()
        If AppState.DetailText05 = "未実施" Then

        ElseIf AppState.DetailText15 = "未実施" Then
            '-----初回起動のとき
            変換_部材マスター = "変更しない"
            ' Checking this radio raises ﾃﾞｰﾀ接続詞の変更, whose リスト再セット call returns at once because
            ' 計算方法指定 is still "未定".
            KeepConnectorRadio.Checked = True
            Application.DoEvents()

            ' Clearing the box leaves 計算方法指定_Message as it was, because the TextChanged handler's
            ' リスト再セット also returns while loading.
            ConnectorCharBox.Text = ""

            AppState.DetailText15 = Now.ToString()
            My.Forms.MainForm.CompleteInitialization()

        End If

    End Sub

    ''' <summary>
    ''' Reads the general-settings file line by line. Lines starting with ";" are skipped; from
    ''' every other line only the text right of the first "=" is kept. The first three such lines
    ''' become the connector mode, the candidate list and the chosen connector, whatever their key
    ''' names, and the mode radio and connector box are then set from them.
    ''' </summary>
    Private Sub 設定情報読込み()
        Dim KeyValue As String
        Dim 行数 As Short
        Dim 位置 As Integer
        Dim 読み取り文字 As String = ""
        Dim KeyName As String
        Dim FileNumber As Object
        Dim 行文字 As String
        Dim G18ファイル名 As String = ""
        Dim バッファ文字 As String = ""

        '-----【F18_ｸﾘｯﾌﾟ_一般条件.DAT】
        FileNumber = FreeFile()
        ' Same path that 終了情報_書き込み writes to, so the settings carry over between sessions.
        G18ファイル名 = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ_一般条件.DAT"
        FileOpen(FileNumber, G18ファイル名, OpenMode.Input)

        行数 = 0
        Do While EOF(FileNumber) <> True '                                  'ファイルの終わりを判定
            行文字 = LineInput(FileNumber)
            RegistrationModule.StripEnclosingQuotes(行文字, バッファ文字)

            読み取り文字 = Mid(バッファ文字, 1, 1)

            ' Comment lines are skipped before counting, so they never shift which setting a line
            ' fills.
            If 読み取り文字 = ";" Then
                GoTo G120_読み直し
            End If

            位置 = バッファ文字.IndexOf("=")
            ' A line without "=" gives an empty KeyName and the whole line as KeyValue.
            KeyName = バッファ文字.Substring(0, Math.Max(位置, 0)) '　左側（KeyName)
            KeyValue = バッファ文字.Substring(位置 + 1) '  右側（KeyValue)

            行数 = 行数 + 1

            ' Lines past the third are read but ignored. A file with fewer than three data lines
            ' leaves the remaining fields as they were.
            Select Case 行数
                Case 1
                    変換_部材マスター = KeyValue
                Case 2
                    計算方法指定_Tani = KeyValue
                Case 3
                    計算方法指定_Message = KeyValue
                Case Else

            End Select

G120_読み直し:

        Loop

        FileClose(FileNumber)

        ' Any other value checks neither radio; either check raises a handler whose リスト再セット call
        ' still returns, because loading is in progress.
        Select Case 変換_部材マスター
            Case Is = "変更しない"
                KeepConnectorRadio.Checked = True
            Case Is = "変更する"
                ChangeConnectorRadio.Checked = True

        End Select

        ' Assigning the text raises TextChanged, which is ignored during load, so the value read
        ' from file stays in 計算方法指定_Message.
        ConnectorCharBox.Text = 計算方法指定_Message

    End Sub

    ''' <summary>
    ''' Records the keep-connector mode when this radio becomes checked, then normalises the
    ''' connector box.
    ''' </summary>
    Private Sub ﾃﾞｰﾀ接続詞の変更(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeepConnectorRadio.CheckedChanged

        If KeepConnectorRadio.Checked = True Then
            変換_部材マスター = "変更しない"
            Call リスト再セット()

        End If
    End Sub

    ''' <summary>
    ''' Records the change-connector mode when this radio becomes checked, then normalises the
    ''' connector box.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeConnectorRadio.CheckedChanged
        If ChangeConnectorRadio.Checked = True Then
            変換_部材マスター = "変更する"
            Call リスト再セット()

        End If

    End Sub

    ''' <summary>
    ''' Every edit is normalised at once. The assignment at the end of リスト再セット raises this event
    ''' again, and the second pass gives the same single character, so the text settles.
    ''' </summary>
    Private Sub TextBox12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectorCharBox.TextChanged
        Call リスト再セット()

    End Sub

    ''' <summary>
    ''' Reduces the connector box to one allowed character. The candidates come from 計算方法指定_Tani
    ''' split on commas and copied into the 1-based 接続詞_s. The box keeps its trimmed first character
    ''' when that equals a candidate and becomes "*" otherwise: with "x" among the candidates,
    ''' typing "x5" leaves "x", and typing "?" leaves "*".
    ''' </summary>
    Private Sub リスト再セット()
        Dim n組み合わせ数 As Integer

        Dim 接続詞_m() As String
        Dim 接続詞_s() As String
        Dim 登録可否 As String
        Dim 登録済み文字 As String

        Dim m As Integer

        ' While loading ("未定") nothing changes; after load ("終了") the method runs in full.
        Select Case 計算方法指定

            Case Is = "未定"
                Exit Sub

            Case Is = "終了"

        End Select

        ' Room for candidates at indices 1 to 10 of 接続詞_s.
        ReDim 接続詞_m(10)
        ReDim 接続詞_s(10)

        '-----------接続詞数----------
        接続詞_m = Split(計算方法指定_Tani, ",")
        n組み合わせ数 = UBound(接続詞_m)

        For m = 1 To n組み合わせ数
            接続詞_s(m) = 接続詞_m(m - 1)
        Next
        '-----------接続詞数----------

        計算方法指定_Message = Trim(ConnectorCharBox.Text)

        ' An empty or all-space box becomes "*".
        If 計算方法指定_Message = "" Then
            計算方法指定_Message = "*"
        Else
            登録可否 = "不一致"
            登録済み文字 = Mid(計算方法指定_Message, 1, 1)
            ' Only the first character is compared, so a longer entry is cut down to that
            ' character when it matches.
            For m = 1 To n組み合わせ数
                If 登録済み文字 = 接続詞_s(m) Then
                    登録可否 = "一致"
                    計算方法指定_Message = 接続詞_s(m)
                End If
            Next m
            Select Case 登録可否
                Case Is = "一致"
                Case Is = "不一致"
                    計算方法指定_Message = "*"
            End Select
        End If

        ' Writes the normalised value back so the box and 計算方法指定_Message agree.
        ConnectorCharBox.Text = 計算方法指定_Message

    End Sub

    ''' <summary>
    ''' Loads the column settings, from the file with the TK suffix when AppState.LabelText03 is
    ''' "行う" and otherwise from the plain one. Each line not starting with ";" is split on commas
    ''' into name, selection, requirement and kind and stored 1-based in CuttingData.ColumnSettings.
    ''' The array is then cut to the count kept in _columnCount.
    ''' </summary>
    Private Sub 項目条件_読込み()
        Dim 行数 As Short
        Dim 読み取り文字 As String = ""
        Dim FileNumber As Object
        Dim rowItem() As String
        Dim 行文字 As String
        Dim バッファ文字 As String
        Dim FilePath As String = ""

        行数 = 0
        バッファ文字 = ""

        ReDim rowItem(5)
        ' Room for 20 settings at indices 1 to 20.
        ReDim CuttingData.ColumnSettings(20)
        ' Slot 1 is scratch space for the swap done by the move buttons.
        ReDim CuttingData.ColumnSwap(1)

        FileNumber = FreeFile()

        Select Case AppState.LabelText03
            Case Is = "行う"
                FilePath = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ条件TK.DAT"
            Case Is = "行わない"
                FilePath = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ条件.DAT"
        End Select

        FileOpen(FileNumber, FilePath, OpenMode.Input)

        行数 = 0
        Do While EOF(FileNumber) <> True '                                  'ファイルの終わりを判定
            行文字 = LineInput(FileNumber)
            RegistrationModule.StripEnclosingQuotes(行文字, バッファ文字)

            読み取り文字 = Mid(バッファ文字, 1, 1)

            If 読み取り文字 = ";" Then
            Else
                行数 = 行数 + 1
                ' Each data line needs at least four comma-separated fields. Only the name is
                ' trimmed; selection, requirement and kind are later compared with exact strings
                ' such as "選択", "必須" and "1" to "7", so they must be written without padding, as
                ' 計算方法_決定 writes them.
                rowItem = Split(バッファ文字, ",")
                CuttingData.ColumnSettings(行数).Name = Trim(rowItem(0))
                CuttingData.ColumnSettings(行数).Selection = rowItem(1)
                CuttingData.ColumnSettings(行数).Requirement = rowItem(2)
                CuttingData.ColumnSettings(行数).Kind = rowItem(3)
            End If
        Loop

        FileClose(FileNumber) 'ファイルのｸﾛｰｽﾞ

        ' _columnCount becomes the number of data lines, and the array's upper bound is cut to
        ' match it.
        _columnCount = 行数
        ReDim Preserve CuttingData.ColumnSettings(_columnCount)

    End Sub

    ''' <summary>
    ''' Fills ColumnCheckList with one item per setting, in setting order, so list index i shows
    ''' setting i + 1. Each item is the name padded with spaces to 12 Shift-JIS bytes, a comma and
    ''' the requirement; items whose selection is "選択" are ticked. It appends, so callers clear the
    ''' list before redrawing.
    ''' </summary>
    Private Sub 内部処理_リスト表示()
        Dim 名前 As String
        Dim 半角数 As Integer
        Dim 表示文字 As String = ""
        Dim s列数 As Integer = 12
        Dim ｶﾗﾑ As Integer

        名前 = ""

        For ｶﾗﾑ = 1 To _columnCount
            名前 = Trim(CuttingData.ColumnSettings(ｶﾗﾑ).Name)
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(名前)
            名前 = 名前 & New String(" "c, s列数 - 半角数)

            表示文字 = 名前 & "," & CuttingData.ColumnSettings(ｶﾗﾑ).Requirement
            ' Padding counts Shift-JIS bytes so that full-width names line up: "長さ" is 4 bytes and
            ' gets 8 spaces, while "L" gets 11.
            CuttingData.ColumnSettings(ｶﾗﾑ).DisplayText = 表示文字

            ColumnCheckList.Items.Add(CuttingData.ColumnSettings(ｶﾗﾑ).DisplayText)

            If CuttingData.ColumnSettings(ｶﾗﾑ).Selection = "選択" Then
                ColumnCheckList.SetItemChecked(ｶﾗﾑ - 1, True)
            End If
        Next

        ' Leaves no item selected; the SelectedIndexChanged this raises reaches リストボックスのﾁｪｯｸ状況の設定,
        ' which returns on -1.
        ColumnCheckList.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Rewrites the column-setting file from memory. It first reads every line, then writes them
    ''' back in the same order: comment lines (starting with ";") are written as read, and the n-th
    ''' data line is replaced by ColumnSettings(n) with its name padded to 12 Shift-JIS bytes.
    ''' Comment positions are kept while the order and ticks set on the form are saved.
    ''' </summary>
    Private Sub 計算方法_決定()
        Dim 行数 As Object
        Dim iﾃﾞｰﾀ数 As Integer
        Dim 頭文字 As String
        Dim FileNumber As Object
        Dim 読み取り文字 As String
        Dim Text As String
        Dim バッファ文字 As String
        Dim 名前 As String
        Dim 属性 As String
        Dim 頭マーク名 As String
        Dim 単位タイプ As String
        Dim Buf As String
        Dim rowItem() As String
        Dim Text_Length As Integer
        Dim s列数 As Integer
        Dim FilePath As String = ""
        Dim バッファ文字2 As String = ""
        Dim L3 As Object

        頭文字 = ""

        ' Holds at most 51 lines, at indices 0 to 50.
        ReDim rowItem(50)

        FileNumber = FreeFile()

        Select Case AppState.LabelText03
            Case Is = "行う"
                FilePath = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ条件TK.DAT"
            Case Is = "行わない"
                FilePath = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ条件.DAT"

        End Select

        FileOpen(FileNumber, FilePath, OpenMode.Input)

        行数 = 0
        Do While EOF(FileNumber) <> True '                                  'ファイルの終わりを判定

            読み取り文字 = LineInput(FileNumber)
            RegistrationModule.StripEnclosingQuotes(読み取り文字, バッファ文字2)

            ' Lines are stored from index 0, so after the loop 行数 is one past the last line and
            ' the decrement below makes it the last index; an empty file gives -1, and the write
            ' loop then runs zero times.
            rowItem(行数) = バッファ文字2

            行数 = 行数 + 1

        Loop

        行数 = 行数 - 1

        FileClose(FileNumber) 'ファイルのｸﾛｰｽﾞ

        バッファ文字 = ""
        s列数 = 12

        FileNumber = FreeFile()

        ' Opening for output empties the file, so every line read above has to be written back.
        FileOpen(FileNumber, FilePath, OpenMode.Output)

        iﾃﾞｰﾀ数 = 0
        For L3 = 0 To 行数
            読み取り文字 = rowItem(L3)
            頭文字 = Mid(読み取り文字, 1, 1)

            If 頭文字 = ";" Then
                ' The line is written wrapped in double quotes, in the same form as the data lines
                ' below.
                PrintLine(FileNumber, """" & 読み取り文字 & """")
            Else
                ' Counts data lines only, so their number must equal _columnCount as loaded;
                ' comment lines do not advance it.
                iﾃﾞｰﾀ数 = iﾃﾞｰﾀ数 + 1
                名前 = CuttingData.ColumnSettings(iﾃﾞｰﾀ数).Name
                属性 = CuttingData.ColumnSettings(iﾃﾞｰﾀ数).Selection
                頭マーク名 = CuttingData.ColumnSettings(iﾃﾞｰﾀ数).Requirement
                単位タイプ = CuttingData.ColumnSettings(iﾃﾞｰﾀ数).Kind

                バッファ文字 = Trim(名前)
                Text_Length = Encoding.GetEncoding("shift_jis").GetByteCount(バッファ文字)
                バッファ文字 = バッファ文字 & New String(" "c, s列数 - Text_Length)

                ' Same four-field layout that 項目条件_読込み reads: padded name, selection, requirement
                ' and kind.
                Buf = バッファ文字 & "," & 属性 & "," & 頭マーク名 & "," & 単位タイプ
                Text = """" & Buf & """"

                PrintLine(FileNumber, Text)
            End If
        Next

        FileClose(FileNumber) 'ファイルのｸﾛｰｽﾞ

    End Sub

    ''' <summary>
    ''' Copies the selected item's tick into its setting's Selection: ticked gives "選択" and unticked
    ''' gives "無視". A "必須" setting cannot be unticked; the user is warned and the tick is restored.
    ''' It also records the selected position for the move buttons, and runs on click, double-click
    ''' and selection change.
    ''' </summary>
    Private Sub リストボックスのﾁｪｯｸ状況の設定()
        Dim メッセージ As String
        Dim ﾁｪｯｸ状況 As Boolean
        Dim 必須任意 As String
        Dim 選択無視 As String
        Dim 名前 As String

        If ColumnCheckList.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' Converts the 0-based list index to the 1-based setting index.
        _selectedColumnIndex = ColumnCheckList.SelectedIndex + 1

        名前 = CuttingData.ColumnSettings(_selectedColumnIndex).Name
        選択無視 = CuttingData.ColumnSettings(_selectedColumnIndex).Selection
        必須任意 = CuttingData.ColumnSettings(_selectedColumnIndex).Requirement

        ﾁｪｯｸ状況 = ColumnCheckList.GetItemChecked(_selectedColumnIndex - 1)

        Select Case ﾁｪｯｸ状況
            Case True
                ' A ticked required setting keeps whatever Selection it already has.
                If 必須任意 = "必須" Then
                Else
                    CuttingData.ColumnSettings(_selectedColumnIndex).Selection = "選択"
                End If

            Case False
                If 必須任意 = "必須" Then
                    System.Media.SystemSounds.Exclamation.Play()
                    メッセージ = "その項目は　『必須項目』　ですから" & vbCrLf & vbCrLf
                    メッセージ = メッセージ & " 必ず読込みを行う必要があります。" & vbCrLf & vbCrLf
                    メッセージ = メッセージ & "      チェックは外せません。     " & vbCrLf & vbCrLf
                    MsgBox(メッセージ, , "変更不可能")

                    ' Re-ticking returns before Selection is touched, so a required setting stays
                    ' "選択".
                    ColumnCheckList.SetItemChecked(_selectedColumnIndex - 1, True)
                    Exit Sub
                End If

                CuttingData.ColumnSettings(_selectedColumnIndex).Selection = "無視"

        End Select

    End Sub

    Private Sub CheckedListBox1_ﾀﾞﾌﾞﾙｸﾘｯｸ(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnCheckList.DoubleClick

        リストボックスのﾁｪｯｸ状況の設定()

    End Sub

    Private Sub CheckedListBox1_ｸﾘｯｸ(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnCheckList.Click

        リストボックスのﾁｪｯｸ状況の設定()

    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnCheckList.SelectedIndexChanged

        リストボックスのﾁｪｯｸ状況の設定()

    End Sub

    ''' <summary>
    ''' Swaps the selected setting with the one above it and redraws the list. Name, requirement,
    ''' display text and kind are swapped through ColumnSwap(1), but Selection is not; afterwards
    ''' every setting is set to "選択" and every item is redrawn ticked. The moved item is then
    ''' selected again at its new position.
    ''' </summary>
    Private Sub Button1_上へ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpButton.Click
        Dim メッセージ As String = ""

        If ColumnCheckList.SelectedIndex = -1 Then
            メッセージ = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            メッセージ = メッセージ & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "移動したい項目を選択")
            Exit Sub

        End If

        ' Relies on the _selectedColumnIndex left by the last click or selection change in the
        ' list.
        _previousColumnIndex = _selectedColumnIndex

        _selectedColumnIndex = _selectedColumnIndex - 1

        ' Index 0 means the item was already first; the index is put back before returning.
        If _selectedColumnIndex = 0 Then
            メッセージ = "  最上位にありますので" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "移動不可能")

            _selectedColumnIndex = _previousColumnIndex
            Exit Sub

        End If

        CuttingData.ColumnSwap(1).Name = CuttingData.ColumnSettings(_selectedColumnIndex).Name
        CuttingData.ColumnSwap(1).Requirement = CuttingData.ColumnSettings(_selectedColumnIndex).Requirement
        CuttingData.ColumnSwap(1).DisplayText = CuttingData.ColumnSettings(_selectedColumnIndex).DisplayText
        CuttingData.ColumnSwap(1).Kind = CuttingData.ColumnSettings(_selectedColumnIndex).Kind

        CuttingData.ColumnSettings(_selectedColumnIndex).Name = CuttingData.ColumnSettings(_previousColumnIndex).Name
        CuttingData.ColumnSettings(_selectedColumnIndex).Requirement = CuttingData.ColumnSettings(_previousColumnIndex).Requirement
        CuttingData.ColumnSettings(_selectedColumnIndex).DisplayText = CuttingData.ColumnSettings(_previousColumnIndex).DisplayText
        CuttingData.ColumnSettings(_selectedColumnIndex).Kind = CuttingData.ColumnSettings(_previousColumnIndex).Kind

        CuttingData.ColumnSettings(_previousColumnIndex).Name = CuttingData.ColumnSwap(1).Name
        CuttingData.ColumnSettings(_previousColumnIndex).Requirement = CuttingData.ColumnSwap(1).Requirement
        CuttingData.ColumnSettings(_previousColumnIndex).DisplayText = CuttingData.ColumnSwap(1).DisplayText
        CuttingData.ColumnSettings(_previousColumnIndex).Kind = CuttingData.ColumnSwap(1).Kind

        ' Selection stayed in place during the swap, so it is reset to "選択" everywhere to keep the
        ' ticks consistent after a move; any earlier unticking is lost.
        Dim Itm As Integer
        For Itm = 1 To _columnCount
            CuttingData.ColumnSettings(Itm).Selection = "選択"
        Next

        ' 内部処理_リスト表示 appends, so the old items are removed first.
        ColumnCheckList.Items.Clear()

        Call 内部処理_リスト表示()

        ' Selecting the moved item raises SelectedIndexChanged, which sets _selectedColumnIndex
        ' again from the list, so repeated clicks keep moving the same setting.
        ColumnCheckList.SelectedIndex = _selectedColumnIndex - 1

    End Sub

    ''' <summary>
    ''' Swaps the selected setting with the one below it, with the same reset of every Selection to
    ''' "選択" and the same redraw as the move-up handler.
    ''' </summary>
    Private Sub Button2_下へ(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDownButton.Click
        Dim メッセージ As String = ""

        If ColumnCheckList.SelectedIndex = -1 Then
            メッセージ = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            メッセージ = メッセージ & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "移動したい項目を選択")
            Exit Sub

        End If

        _previousColumnIndex = _selectedColumnIndex

        _selectedColumnIndex = _selectedColumnIndex + 1

        ' A move past the last setting (_columnCount) is refused and the index restored.
        If _selectedColumnIndex > _columnCount Then
            メッセージ = "  最下位にありますので" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "移動不可能")

            _selectedColumnIndex = _previousColumnIndex
            Exit Sub

        End If

        CuttingData.ColumnSwap(1).Name = CuttingData.ColumnSettings(_selectedColumnIndex).Name
        CuttingData.ColumnSwap(1).Requirement = CuttingData.ColumnSettings(_selectedColumnIndex).Requirement
        CuttingData.ColumnSwap(1).DisplayText = CuttingData.ColumnSettings(_selectedColumnIndex).DisplayText
        CuttingData.ColumnSwap(1).Kind = CuttingData.ColumnSettings(_selectedColumnIndex).Kind

        CuttingData.ColumnSettings(_selectedColumnIndex).Name = CuttingData.ColumnSettings(_previousColumnIndex).Name
        CuttingData.ColumnSettings(_selectedColumnIndex).Requirement = CuttingData.ColumnSettings(_previousColumnIndex).Requirement
        CuttingData.ColumnSettings(_selectedColumnIndex).DisplayText = CuttingData.ColumnSettings(_previousColumnIndex).DisplayText
        CuttingData.ColumnSettings(_selectedColumnIndex).Kind = CuttingData.ColumnSettings(_previousColumnIndex).Kind

        CuttingData.ColumnSettings(_previousColumnIndex).Name = CuttingData.ColumnSwap(1).Name
        CuttingData.ColumnSettings(_previousColumnIndex).Requirement = CuttingData.ColumnSwap(1).Requirement
        CuttingData.ColumnSettings(_previousColumnIndex).DisplayText = CuttingData.ColumnSwap(1).DisplayText
        CuttingData.ColumnSettings(_previousColumnIndex).Kind = CuttingData.ColumnSwap(1).Kind

        Dim Itm As Integer
        For Itm = 1 To _columnCount
            CuttingData.ColumnSettings(Itm).Selection = "選択"
        Next

        ColumnCheckList.Items.Clear()

        Call 内部処理_リスト表示()

        ColumnCheckList.SelectedIndex = _selectedColumnIndex - 1

    End Sub

    ''' <summary>
    ''' Copies the detail rows only when AppState.TitleText is not "未登録ﾕｰｻﾞｰ" and at least one row
    ''' exists (AppState.PageCount of 1 or more).
    ''' </summary>
    Private Sub Button5_複写(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyDetailsButton.Click
        Dim メッセージ As String = ""

        Select Case AppState.TitleText
            Case Is = "登録ﾕｰｻﾞｰ"
            Case Is = "未登録ﾕｰｻﾞｰ"
                メッセージ = ""
                メッセージ = メッセージ & "     未登録ﾕｰｻﾞｰは利用できないﾒﾆｭｰです。" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "送れる項目に関しては、作者に問い合わせするか" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "          ﾌﾟﾛｸﾞﾗﾑに添付のｻﾝﾌﾟﾙ" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "   『 EX2よろずや.xls 』 をご確認下さい。" & vbCrLf & vbCrLf
                MsgBox(メッセージ, , "7452_未登録ﾕｰｻﾞｰは利用不可能")
                Exit Sub

        End Select

        If AppState.PageCount < 1 Then
            メッセージ = ""
            メッセージ = メッセージ & "ﾃﾞｰﾀが無い時は、ｸﾘｯﾌﾟﾎﾞｰﾄﾞにﾃﾞｰﾀを送れません。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "      明細ﾃﾞｰﾀを準備の上、御利用下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "ﾃﾞｰﾀが無い")
            Exit Sub

        End If

        Call クリップボード_複写()

    End Sub

    ''' <summary>
    ''' Builds the whole text in one string and sets it on the clipboard once. It starts with header
    ''' lines (file name, creation date and time, 物件名, 区分名称), a blank line and a column-heading row.
    ''' One line follows per detail row from 1 to AppState.PageCount, holding number, mark, size,
    ''' length, quantity, piece weight, weight, material and kg/m, plus an assembly mark in "行う"
    ''' mode. Every field, the last included, is followed by a tab before the CRLF.
    ''' </summary>
    Private Sub クリップボード_複写()
        ' Clears any earlier content before the new text is built.
        Clipboard.Clear()

        Dim メッセージ As String
        Dim 作成日時 As DateTime
        Dim マーク As String
        Dim 単組 As String
        Dim 単組記号 As String
        Dim 空マーク As String
        Dim 空サイズ As String
        Dim 頭マーク As String
        Dim 出力文字 As String = ""

        出力文字 = 出力文字 & "ﾌｧｲﾙ名称：" & vbTab & AppState.Option07 & vbCrLf
        作成日時 = DateTime.Now
        出力文字 = 出力文字 & "作成日：　" & vbTab & 作成日時.ToShortDateString() & vbTab
        出力文字 = 出力文字 & 作成日時.ToLongTimeString() & vbCrLf
        出力文字 = 出力文字 & vbCrLf
        出力文字 = 出力文字 & "物 件 名：" & vbTab & AppState.Designer & vbCrLf
        出力文字 = 出力文字 & "区分名称：" & vbTab & AppState.Checker & vbCrLf
        出力文字 = 出力文字 & vbCrLf
        出力文字 = 出力文字 & "番　号" & vbTab & "マーク" & vbTab & "サイズ" & vbTab & "長　さ" & vbTab
        出力文字 = 出力文字 & "本数" & vbTab & "単重" & vbTab & "重量" & vbTab & "材質" & vbTab

        Dim 長さ出力 As String
        Dim 先頭文字 As String
        Dim サイズ As String
        Dim itm As Integer
        Dim 変換前 As String
        Dim 変換後 As String

        ' The heading gets the extra "単組" column only in "行う" mode, matching the extra field each
        ' row gets below.
        Select Case AppState.LabelText03
            Case Is = "行う"
                出力文字 = 出力文字 & "kg/m" & vbTab & "単組" & vbCrLf
            Case Is = "行わない"
                出力文字 = 出力文字 & "kg/m" & vbCrLf
        End Select

        先頭文字 = ""
        単組 = ""
        単組記号 = ""
        サイズ = ""
        空マーク = New String(vbNullChar, 16)
        空サイズ = New String(vbNullChar, 36)
        メッセージ = ""

        For itm = 1 To AppState.PageCount
            出力文字 = 出力文字 & itm.ToString() & vbTab

            マーク = Trim(CuttingData.DetailRows(itm).Mark)
            ' VB Trim removes only spaces, so a mark of 16 NUL characters survives it; such a mark
            ' is written as an empty field. The same holds below for a size of 36 NULs.
            If マーク = 空マーク Then
                マーク = ""
            End If
            出力文字 = 出力文字 & マーク & vbTab

            サイズ = Trim(CuttingData.DetailRows(itm).SizeText)
            ' In "----" mode the size is reformatted by RegistrationModule.FormatFirstSpacedWord
            ' before output; in "空白" mode it is written as stored.
            Select Case AppState.PathPart06
                Case Is = "空白"
                Case Is = "----"
                    変換前 = サイズ
                    変換後 = ""
                    RegistrationModule.FormatFirstSpacedWord(変換前, 変換後)
                    サイズ = 変換後
            End Select

            If サイズ = 空サイズ Then
                サイズ = ""
            End If
            出力文字 = 出力文字 & サイズ & vbTab

            先頭文字 = Mid(Trim(CuttingData.DetailRows(itm).SizeText), 1, 2)
            長さ出力 = "書く"
            ' Length is left blank for sizes starting with "PL" and for rows calculated per piece,
            ' so a "PL 9x200x300" row gets an empty length field.
            If 先頭文字 = "PL" Then
                長さ出力 = "Non"
            End If

            頭マーク = Trim(CuttingData.DetailRows(itm).CalcTitle)
            If 頭マーク = "本数x(Kg/本)" Then
                長さ出力 = "Non"
            End If

            Select Case 長さ出力
                Case Is = "Non"
                    出力文字 = 出力文字 & vbTab
                Case Is = "書く"
                    出力文字 = 出力文字 & CuttingData.DetailRows(itm).Length.ToString() & vbTab
            End Select

            出力文字 = 出力文字 & CuttingData.DetailRows(itm).Quantity.ToString() & vbTab
            出力文字 = 出力文字 & CuttingData.DetailRows(itm).PieceWeight.ToString() & vbTab
            出力文字 = 出力文字 & CuttingData.DetailRows(itm).Weight.ToString() & vbTab
            出力文字 = 出力文字 & Trim(CuttingData.DetailRows(itm).Material) & vbTab
            出力文字 = 出力文字 & CuttingData.DetailRows(itm).KgPerMeter.ToString() & vbTab

            ' "TN" is written as "○" and "KM" as "●", the symbols that the import maps back to
            ' those types.
            Select Case AppState.LabelText03
                Case Is = "行う"
                    単組 = Trim(CuttingData.DetailRows(itm).AssemblyType)
                    Select Case 単組
                        Case Is = "TN"
                            単組記号 = "○"
                        Case Is = "KM"
                            単組記号 = "●"
                        Case Is = "No"
                            単組記号 = "No"
                        Case Else
                            Stop
                    End Select
                    出力文字 = 出力文字 & 単組記号 & vbTab
                Case Is = "行わない"
            End Select

            出力文字 = 出力文字 & vbCrLf
        Next

        ' The clipboard is written only after the whole text has been built.
        Clipboard.SetText(出力文字)

        メッセージ = ""
        メッセージ = メッセージ & "ｸﾘｯﾌﾟﾎﾞｰﾄﾞへの複写は完了です。" & vbCrLf
        MsgBox(メッセージ, , "7777_複写完了")

    End Sub

    ''' <summary>
    ''' Runs an import from start to end. It checks that the clipboard holds text, asks before
    ''' replacing existing rows, builds the merged code list, validates the field counts and expands
    ''' the lines into new detail rows. When any size code is unknown or unmatched, it stops with
    ''' the old rows restored. On success it computes the weights and asks MainForm for a file name,
    ''' and unless that is cancelled, it hands the rows to MainForm.
    ''' </summary>
    Private Sub Button3_ﾃﾞｰﾀの読込(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadDataButton.Click
        Dim クリップボード状況規定 As Boolean = True
        Dim 戻り数 As Integer
        Dim dataNo As Integer
        Dim メッセージ As String = ""

        Dim clipboardでデータ有無 As Boolean = Clipboard.ContainsText()

        Select Case clipboardでデータ有無
            Case Is = False
                メッセージ = ""
                メッセージ = メッセージ & "   ｸﾘｯﾌﾟﾎﾞｰﾄﾞにﾃｷｽﾄﾃﾞｰﾀが無いと思われます。   " & vbCrLf & vbCrLf
                メッセージ = メッセージ & "          ﾃﾞｰﾀがあるにもかかわらず            " & vbCrLf & vbCrLf
                メッセージ = メッセージ & "このﾒｯｾｰｼﾞが発生する時は、作者に御連絡下さい。" & vbCrLf & vbCrLf
                MsgBox(メッセージ, , "ｸﾘｯﾌﾟﾎﾞｰﾄﾞにﾃﾞｰﾀが無い？？")
                Exit Sub

            ' クリップボード状況規定 is True, so text on the clipboard falls through to the rest of the
            ' import.
            Case クリップボード状況規定
        End Select

        戻り数 = 0
        ' The question defaults to the second button, No, because Yes discards the current rows.
        If AppState.PageCount >= 1 Then
            メッセージ = ""
            メッセージ = メッセージ & " 現在入力画面に明細とし表示しているデータは   " & vbCrLf & vbCrLf
            メッセージ = メッセージ & "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりﾃﾞｰﾀを読込んだ時、消去されます。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "    必要なﾃﾞｰﾀなら、先に保存して下さい。      " & vbCrLf & vbCrLf
            メッセージ = メッセージ & "     このまま読み込みを継続しますか？。       " & vbCrLf & vbCrLf

            戻り数 = MsgBox(メッセージ, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "現在入力画面の明細は消去されます")
        End If
        ' With no existing rows 戻り数 stays 0 and matches neither case, so the import proceeds.
        ' Answering No leaves the form entirely through 終了処理.
        Select Case 戻り数
            Case Is = MsgBoxResult.Yes
            Case Is = MsgBoxResult.No
                Call 終了処理()

                Exit Sub

        End Select

        Cursor.Current = Cursors.WaitCursor

        ' Reset so that only failures in this import are reported at the end.
        _clipboardStatus = "ｴﾗｰ無しＯＫ"

        部材数_マスター = 0
        Dim ファイル名入力 As String
        Dim col As Integer
        Dim 読込_結果 As String
        Dim 戻り数_画面 As String

        ' 全部材数 below uses the 部材数_マスター value left after this call, so the master list is loaded
        ' before the merge.
        RegistrationModule.LoadPartMaster(部材数_マスター)

        全部材数 = 部材数_マスター + 部材数_私の部材
        ' Sized to hold both lists at indices 1 to 全部材数.
        ReDim CuttingData.MergedEntries(全部材数)

        ' The radio choice fixes the merge order; each merge routine checks that exactly 全部材数
        ' entries were copied.
        Select Case 計算方法変換
            Case Is = "部材ﾏｽﾀｰ優先"
                Call 計算方法セット_F18_部材マスター優先()
            Case Is = "私の登録部材優先"
                Call 計算方法セット_F18_私の登録部材優先()
        End Select

        col = 0

        ' col becomes the number of settings marked "選択", which is the field count each line must
        ' have.
        Call 選択項目数の取得(col)

        dataNo = 0
        読込_結果 = "ﾃﾞｰﾀ適切"

        ' dataNo comes back as the number of line feeds, and 読込_結果 becomes "ﾃﾞｰﾀ不適切" on a count
        ' mismatch.
        Call データ数の正誤_ｸﾘｯﾌﾟ項目指定(col, dataNo, 読込_結果)

        Select Case 読込_結果
            Case Is = "ﾃﾞｰﾀ適切"
            Case Is = "ﾃﾞｰﾀ不適切"
                Cursor.Current = Cursors.Default
                Exit Sub
        End Select

        読込み部材数 = 0
        ' Keeps a reference to the current rows. 取込みデータの展開 ReDims CuttingData.DetailRows without
        ' Preserve, which creates a new array, so this reference still holds the old rows and
        ' every failure path below puts them back.
        Dim 旧明細 As Object = CuttingData.DetailRows
        ' 読込み部材数 is passed as the ByRef row counter and comes back as the number of rows expanded.
        Call 取込みデータの展開(dataNo, 読込み部材数)

        不明略号数 = 0
        Call 未登録略号の抽出()

        ' Any unknown code stops the import: the old rows return, the unknown codes are listed and
        ' the screen switches to the layout for assigning their methods.
        If 不明略号数 = 0 Then
        ElseIf 不明略号数 >= 1 Then
            CuttingData.DetailRows = 旧明細
            Call 不明略号_表示()
            Call 不明略号_画面配置()
            Cursor.Current = Cursors.Default
            Exit Sub

        End If

        読込_結果 = "ﾃﾞｰﾀ適切"

        ' Sets each row's CalcTitle from the first matching code. After the unknown-code check
        ' every code should match, but a miss still aborts with the old rows restored.
        Call 頭マークの項目を計算方法に置換_F18(読込_結果)

        Select Case 読込_結果
            Case Is = "ﾃﾞｰﾀ適切"
            Case Is = "ﾃﾞｰﾀ不適切"
                Cursor.Current = Cursors.Default
                CuttingData.DetailRows = 旧明細
                Exit Sub
        End Select

        ' Fills PieceWeight and Weight for each new row.
        Call F18_全計算処理()
        Cursor.Current = Cursors.Default

        Application.DoEvents()

        ' The form is hidden while MainForm asks for the file name and is shown again on cancel.
        Me.Hide()

        ファイル名入力 = ""
        ' A cancel comes back through the argument as "ﾌｧｲﾙ名入力はｷｬﾝｾﾙ".
        My.Forms.MainForm.PromptFileName(ファイル名入力)

        If ファイル名入力 = "ﾌｧｲﾙ名入力はｷｬﾝｾﾙ" Then
            CuttingData.DetailRows = 旧明細
            ResultList.Items.Clear()
            Me.Show()
            Exit Sub

        End If

        AppState.OutputFolderName = "新規物件入力中"
        AppState.NoteText05 = "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりのﾃﾞｰﾀ読込み"
        My.Forms.ItemRegistrationForm.CountLabel.BackColor = Color.Yellow
        My.Forms.ItemRegistrationForm.Show()

        AppState.SaveNotRequired = "ｸﾘｯﾌﾟﾎﾞｰﾄﾞよりの読込みを実施"

        ' From here MainForm sees the imported rows; its grid and count label are refreshed from
        ' this value.
        AppState.PageCount = 読込み部材数

        My.Forms.MainForm.RefreshRowGrid()

        My.Forms.MainForm.Label10.Text = CStr(AppState.PageCount)

        ' A parse error does not undo the import; ResultList shows only the last line number that
        ' failed.
        Select Case _clipboardStatus
            Case Is = "ｴﾗｰ発生ＮＧ"
                ResultList.Items.Clear()
                ResultList.Items.Add("")
                ResultList.Items.Add("読込みｴﾗｰ発生")
                ResultList.Items.Add("")

                戻り数_画面 = "発生場所 → " & _errorLine.ToString() & " 行目"

                ResultList.Items.Add(戻り数_画面)

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Counts the settings marked "選択" and returns the count through the ByRef argument.
    ''' </summary>
    Private Sub 選択項目数の取得(ByRef 戻り数 As Object)
        Dim 選択数 As Integer = 0
        Dim ｶﾗﾑ As Integer

        For ｶﾗﾑ = 1 To _columnCount
            If CuttingData.ColumnSettings(ｶﾗﾑ).Selection = "選択" Then
                選択数 = 選択数 + 1
            End If
        Next

        戻り数 = 選択数

    End Sub

    ''' <summary>
    ''' Every tab and every line feed counts as a field separator, so a row of n fields that ends in
    ''' a line feed adds n. The average per line must equal the number of selected columns. Example:
    ''' three rows of four fields with CRLF endings give 9 tabs + 3 LF = 12, and 12 / 3 = 4. The
    ''' text needs at least one line feed, because the line count is the divisor; text without one
    ''' is rejected. Each line must also hold exactly that many fields.
    ''' </summary>
    Private Sub データ数の正誤_ｸﾘｯﾌﾟ項目指定(ByVal col As Object, ByRef dataNo As Object, ByRef F3ﾃﾞｰﾀの正誤 As Object)
        Dim 区切り数 As Integer
        Dim 位置 As ULong
        Dim メッセージ As String
        Dim 行当り数 As Integer
        Dim 行内区切り数 As Integer = 0
        Dim 行数不揃い As Boolean = False

        ' The expansion reads the clipboard again later, so this check holds for the import only
        ' while the clipboard is unchanged between the two reads.
        Dim clipboardText As String = Clipboard.GetText()
        Dim 文字数 As ULong = CULng(clipboardText.Length)

        区切り数 = 0
        位置 = 0

        Dim 項目文字 As String
        Dim 読込み文字 As String = ""
        項目文字 = ""

        ResultList.Items.Clear()

        ' Walks the text one character at a time; CR characters fall into the Else branch, so CRLF
        ' and LF line endings count the same.
        For 位置 = 1 To 文字数
            読込み文字 = clipboardText.Substring(CInt(位置 - 1), 1)

            Select Case 読込み文字
                Case Is = vbTab
                    区切り数 = 区切り数 + 1
                    行内区切り数 = 行内区切り数 + 1
                    If 区切り数 >= 1 Then
                        項目文字 = ""
                    End If

                ' Each line feed ends a line, and that line's tab count plus one must equal col or
                ' the whole text is flagged. Example: "a<TAB>b<TAB>c<CR><LF>" has 2 tabs, and 2 +
                ' 1 = 3 matches three selected columns.
                Case Is = vbLf
                    区切り数 = 区切り数 + 1
                    dataNo = dataNo + 1
                    If 行内区切り数 + 1 <> col Then
                        行数不揃い = True
                    End If
                    行内区切り数 = 0
                    If dataNo >= 1 Then
                        項目文字 = ""
                    End If

                Case Else
                    項目文字 = 項目文字 & 読込み文字

            End Select
        Next

        If dataNo = 0 Then
            行当り数 = 0
        Else
            行当り数 = CInt(区切り数 / dataNo)
        End If

        ' CInt rounds the average, so each line's own field count is checked as well. Rows of 3
        ' and 5 fields give 2 + 4 tabs + 2 LF = 8, and 8 / 2 = 4, which matches four selected
        ' columns on average but is still rejected.
        If 行当り数 = col AndAlso Not 行数不揃い Then
        Else
            ' The message shows col and the rounded average so the user can adjust either the
            ' ticks or the copied data.
            F3ﾃﾞｰﾀの正誤 = "ﾃﾞｰﾀ不適切"
            メッセージ = ""
            メッセージ = メッセージ & "   読込み項目の数量   → " & col.ToString() & " 件/行" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "   読込んだﾃﾞｰﾀの数量 → " & 行当り数.ToString() & " 件/行" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "      双方のﾃﾞｰﾀ数に矛盾があります。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "双方の数量が同じになるように、調整して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "ﾃﾞｰﾀの数量に矛盾がある")
        End If

    End Sub

    ''' <summary>
    ''' Turns the clipboard text into CuttingData.DetailRows. The text is split on LF, each line
    ''' loses its trailing CR and is split on tabs, and each field goes to the next "選択" setting,
    ''' whose kind (1 to 7) decides which value it fills. The row count comes back through the ByRef
    ''' 行番, which the caller starts at 0. After the optional connector replacement, ResultList gets
    ''' a preview of each row's selected values.
    ''' </summary>
    Private Sub 取込みデータの展開(ByVal 行数 As Object, ByRef 行番 As Object)
        Dim ｶﾗﾑ番 As Short
        Dim 全行数 As Short
        Dim 項目数 As Short
        Dim 行配列() As String
        Dim 項目配列() As String
        Dim 行文字 As String
        Dim 単組記号 As String
        Dim 表示文字 As String
        Dim kg_m As Single
        Dim 単組 As String
        Dim 本数 As Integer
        Dim 材質 As String
        Dim 長さ As Single
        Dim サイズ As String
        Dim マーク As String

        ' Reads the same clipboard text that データ数の正誤_ｸﾘｯﾌﾟ項目指定 checked just before.
        Dim clipboardText As String = Clipboard.GetText()

        ReDim 行配列(10)
        行配列 = Split(clipboardText, vbLf)
        全行数 = 行配列.Length

        ' Indices 1 to 全行数 - 1 receive rows; the last element stays empty.
        ReDim CuttingData.DetailRows(全行数)

        ReDim 項目配列(10)
        行文字 = ""

        Dim 置換前 As String
        Dim 項目 As String
        Dim 選択無視 As String
        Dim 種別 As String = ""
        Dim ｶﾗﾑ As Integer
        Dim 行 As Integer
        Dim 置換後 As String
        Dim i As Integer

        マーク = ""
        サイズ = ""
        長さ = 0
        本数 = 0
        材質 = ""
        ' These values are reset only here, before the first row. A kind that no selected column
        ' supplies keeps this initial value on every row.
        kg_m = 0
        単組 = ""
        表示文字 = ""
        単組記号 = ""
        ｶﾗﾑ番 = 0
        選択無視 = ""
        置換前 = ""

        ' When the text ends with a line feed, Split on LF leaves a final empty element, and the
        ' loop stops at 全行数 - 1, so that element is skipped. Example:
        ' "a<TAB>b<CR><LF>c<TAB>d<CR><LF>" splits into three elements, and rows 1 and 2 are read.
        ' A last line without a trailing line feed is not read. The CR at the end of each line is
        ' removed before the line is split.
        Do
            行番 = 行番 + 1
            行文字 = 行配列(行番 - 1).TrimEnd(ControlChars.Cr)
            項目配列 = Split(行文字, vbTab)
            項目数 = 項目配列.Length

            ｶﾗﾑ番 = 0
            ' Field order on a line must match the order of the "選択" settings, which the move
            ' buttons change.
            For ｶﾗﾑ = 0 To 項目数 - 1
                項目 = 項目配列(ｶﾗﾑ)

                ' Steps past "無視" settings, so each clipboard field goes to the next "選択" setting
                ' in list order. With settings マーク(選択), サイズ(無視), 長さ(選択), field 0 goes to マーク and
                ' field 1 to 長さ.
                Do
                    ｶﾗﾑ番 = ｶﾗﾑ番 + 1
                    選択無視 = CuttingData.ColumnSettings(ｶﾗﾑ番).Selection
                    ' The inner loop has no bound of its own. Each line must have no more fields
                    ' than there are "選択" settings, and the count check before this call ensures
                    ' that for every line ending in a line feed.
                    Select Case 選択無視
                        Case Is = "選択"
                            種別 = CuttingData.ColumnSettings(ｶﾗﾑ番).Kind
                            Exit Do
                        Case Is = "無視"
                    End Select
                Loop

                ' Both modes parse kinds 1 to 6 the same way; only "行う" reads kind "7", and "行わない"
                ' forces the assembly type to "No".
                Select Case AppState.LabelText03
                    Case Is = "行う"
                        Select Case 種別
                            Case Is = "1"
                                マーク = Trim(項目)
                            ' Dashes become spaces so that the code is the first space-separated
                            ' word, which the unknown-code check and the method lookup rely on.
                            ' Example: "H-200x100" becomes "H 200x100", whose code is "H".
                            Case Is = "2"
                                サイズ = Trim(項目)
                                置換前 = サイズ
                                サイズ = 置換前.Replace("-", " ")
                            ' NULs become spaces and a blank field gives 0; an unparseable length
                            ' also gives 0, but unlike quantity and kg/m it is not reported.
                            Case Is = "3"
                                項目 = 項目.Replace(vbNullChar, " ")
                                Try
                                    If Trim(項目) = "" Then
                                        長さ = 0
                                    Else
                                        長さ = CSng(項目)
                                    End If
                                Catch ex As Exception
                                    長さ = 0
                                End Try
                            ' Unreadable quantity or kg/m becomes 0 and is reported as a read error
                            ' with its line.
                            Case Is = "4"
                                Try
                                    本数 = CInt(項目)
                                Catch ex As Exception
                                    本数 = 0
                                    _clipboardStatus = "ｴﾗｰ発生ＮＧ"
                                    _errorLine = CInt(行番)
                                End Try
                            Case Is = "5"
                                材質 = Trim(項目)
                            Case Is = "6"
                                Try
                                    kg_m = CSng(項目)
                                Catch ex As Exception
                                    kg_m = 0
                                    _clipboardStatus = "ｴﾗｰ発生ＮＧ"
                                    _errorLine = CInt(行番)
                                End Try
                            ' Asc looks only at the first character of the trimmed field, so text
                            ' after the symbol is ignored. An empty field makes Asc throw; that is
                            ' caught and gives "No", as any unmatched symbol does.
                            Case Is = "7"
                                Try
                                    単組記号 = Chr(Asc(Trim(項目)))
                                    Select Case 単組記号
                                        Case Is = "○"
                                            単組 = "TN"
                                        Case Is = "●"
                                            単組 = "KM"
                                        Case Else
                                            単組 = "No"
                                    End Select
                                Catch ex As Exception
                                    単組 = "No"
                                End Try
                        End Select

                    Case Is = "行わない"
                        Select Case 種別
                            Case Is = "1"
                                マーク = Trim(項目)
                            Case Is = "2"
                                サイズ = Trim(項目)
                                置換前 = サイズ
                                サイズ = 置換前.Replace("-", " ")
                            Case Is = "3"
                                項目 = 項目.Replace(vbNullChar, " ")
                                Try
                                    If Trim(項目) = "" Then
                                        長さ = 0
                                    Else
                                        長さ = CSng(項目)
                                    End If
                                Catch ex As Exception
                                    長さ = 0
                                End Try
                            Case Is = "4"
                                Try
                                    本数 = CInt(項目)
                                Catch ex As Exception
                                    本数 = 0
                                    _clipboardStatus = "ｴﾗｰ発生ＮＧ"
                                    _errorLine = CInt(行番)
                                End Try
                            Case Is = "5"
                                材質 = Trim(項目)
                            Case Is = "6"
                                Try
                                    kg_m = CSng(項目)
                                Catch ex As Exception
                                    kg_m = 0
                                    _clipboardStatus = "ｴﾗｰ発生ＮＧ"
                                    _errorLine = CInt(行番)
                                End Try
                        End Select
                        単組 = "No"
                End Select

                ' The row is rewritten after every field, so after the line's last field it holds
                ' all the values read for that line.
                CuttingData.DetailRows(行番).Mark = マーク
                CuttingData.DetailRows(行番).SizeText = サイズ
                CuttingData.DetailRows(行番).Length = 長さ
                CuttingData.DetailRows(行番).Quantity = CShort(本数)
                CuttingData.DetailRows(行番).Material = 材質
                CuttingData.DetailRows(行番).RowNumber = CShort(行番)
                CuttingData.DetailRows(行番).KgPerMeter = kg_m
                CuttingData.DetailRows(行番).AssemblyType = 単組
                CuttingData.DetailRows(行番).Flag1 = 0
                CuttingData.DetailRows(行番).Flag2 = 0
                ' Every imported row gets the same unit code "M", status "Mitei" and zero flags.
                CuttingData.DetailRows(行番).UnitCode = "M"
                CuttingData.DetailRows(行番).StatusCode = "Mitei"
            Next

            ' The last element of the split is never read, so the loop ends after row 全行数 - 1.
            If 行番 = 全行数 - 1 Then
                Exit Do
            End If
        Loop

        ' In "変更する" mode every occurrence of the chosen connector in each size becomes "x".
        ' Example: with connector "*", "PL 9*200*300" becomes "PL 9x200x300", the form the plate
        ' calculation splits on.
        Select Case 変換_部材マスター
            Case Is = "変更しない"
            Case Is = "変更する"
                For i = 1 To 全行数
                    サイズ = Trim(CuttingData.DetailRows(i).SizeText)
                    置換後 = サイズ.Replace(計算方法指定_Message, "x")
                    CuttingData.DetailRows(i).SizeText = 置換後
                Next
        End Select

        表示文字 = ""
        ' Adds one block per row to ResultList: each "選択" setting's value in setting order, then a
        ' separator with the row number.
        For 行 = 1 To 全行数 - 1
            行番 = 行
            マーク = CuttingData.DetailRows(行番).Mark
            サイズ = CuttingData.DetailRows(行番).SizeText
            長さ = CuttingData.DetailRows(行番).Length
            本数 = CuttingData.DetailRows(行番).Quantity
            材質 = CuttingData.DetailRows(行番).Material
            kg_m = CuttingData.DetailRows(行番).KgPerMeter
            単組 = CuttingData.DetailRows(行番).AssemblyType

            ｶﾗﾑ番 = 0
            ' Walks all _columnCount settings and skips the "無視" ones, so the preview lists values
            ' in the same order as the clipboard fields.
            Do
                ｶﾗﾑ番 = ｶﾗﾑ番 + 1
                選択無視 = CuttingData.ColumnSettings(ｶﾗﾑ番).Selection
                Select Case 選択無視
                    Case Is = "選択"
                        種別 = CuttingData.ColumnSettings(ｶﾗﾑ番).Kind
                        Select Case 種別
                            Case Is = "1"
                                表示文字 = Trim(マーク)
                            Case Is = "2"
                                表示文字 = Trim(サイズ)
                            Case Is = "3"
                                表示文字 = 長さ.ToString()
                            Case Is = "4"
                                表示文字 = 本数.ToString()
                            Case Is = "5"
                                表示文字 = Trim(材質)
                            Case Is = "6"
                                表示文字 = kg_m.ToString()
                            Case Is = "7"
                                表示文字 = Trim(単組)
                        End Select
                        ResultList.Items.Add(表示文字)
                    Case Is = "無視"
                End Select
            Loop Until ｶﾗﾑ番 = _columnCount

            表示文字 = "------------- " & 行番.ToString() & " ---"
            ResultList.Items.Add(表示文字)
        Next

    End Sub

    ''' <summary>
    ''' Collects the size codes that appear in no entry of MergedEntries. For each imported row the
    ''' code is the first space-separated word of the trimmed size, and a code not found is added to
    ''' CuttingData.UnknownEntries unless it is already there, so each unknown code is listed once.
    ''' Every unknown code then gets the "(Kg/m)x長さ" method as a default the user can change.
    ''' </summary>
    Private Sub 未登録略号の抽出()
        ' Room for 200 distinct unknown codes at indices 1 to 200.
        ReDim CuttingData.UnknownEntries(200)
        不明略号数 = 0

        Dim 頭文字配列() As String
        Dim 一致判定 As String
        Dim 頭マーク As String = ""
        Dim サイズ As String = ""
        Dim 登録済み As String = ""
        Dim 登録略号 As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer

        ReDim 頭文字配列(10)
        一致判定 = "不一致"

        For i = 1 To 読込み部材数
            サイズ = Trim(CuttingData.DetailRows(i).SizeText)
            頭文字配列 = Split(サイズ, " ")
            頭マーク = 頭文字配列(0)

            一致判定 = "不一致"
            ' Example: rows "H 200x100", "XX 10" and "XX 20" with only "H" registered give one
            ' unknown entry, "XX".
            For j = 1 To 全部材数
                登録略号 = Trim(CuttingData.MergedEntries(j).Code)
                If 頭マーク = 登録略号 Then
                    一致判定 = "一致"
                    Exit For
                End If
            Next

            Select Case 一致判定
                Case Is = "一致"
                Case Is = "不一致"
                    ' The first unknown code is added directly; later ones are compared with the
                    ' codes already collected.
                    Select Case 不明略号数
                        Case Is = 0
                            不明略号数 = 不明略号数 + 1
                            CuttingData.UnknownEntries(不明略号数).Code = 頭マーク
                        Case Is >= 1
                            一致判定 = "不一致"
                            For k = 1 To 不明略号数
                                登録済み = CuttingData.UnknownEntries(k).Code
                                If 頭マーク = 登録済み Then
                                    一致判定 = "一致"
                                    Exit For
                                End If
                            Next
                            Select Case 一致判定
                                Case Is = "一致"
                                Case Is = "不一致"
                                    不明略号数 = 不明略号数 + 1
                                    CuttingData.UnknownEntries(不明略号数).Code = 頭マーク
                            End Select
                    End Select
            End Select
        Next

        ' Cut to the count, so UnknownEntries has upper bound 不明略号数, with index 0 unused.
        ReDim Preserve CuttingData.UnknownEntries(不明略号数)

        ' The default stays unless 計算方法指定変更_ボタン押し changes it; 略号確認作業の終了 then registers these
        ' entries with their methods.
        For l = 1 To 不明略号数
            CuttingData.UnknownEntries(l).MethodName = "単位重量(Kg/m)に、長さを掛ける"
            CuttingData.UnknownEntries(l).MethodTitle = "(Kg/m)x長さ"
        Next

    End Sub

    ''' <summary>
    ''' Copies a calculation title into each row's CalcTitle. The row's code, the first
    ''' space-separated word of its size, is looked up in MergedEntries, and the first match
    ''' supplies MethodTitle, so the merge order chosen by the priority radios decides between
    ''' duplicate codes. A row with no match sets the ByRef result to "ﾃﾞｰﾀ不適切" and shows a message,
    ''' once per such row.
    ''' </summary>
    Private Sub 頭マークの項目を計算方法に置換_F18(ByRef f18grade As Object)
        Dim バッファ文字 As String
        Dim F18_全コラム() As String
        Dim 一致行 As Short
        Dim 探し文字 As String
        Dim ltrName2 As String = ""
        Dim ltr計算方法 As String
        Dim ltrName1 As String = ""
        Dim 登録略号 As String = ""
        Dim col As Integer
        Dim Itm As Integer

        ltr計算方法 = ""

        ReDim F18_全コラム(10)

        探し文字 = "不一致"
        一致行 = 0

        For col = 1 To 読込み部材数

            ltrName1 = Trim(CuttingData.DetailRows(col).SizeText)
            F18_全コラム = Split(ltrName1, " ")
            ltrName2 = F18_全コラム(0)

            探し文字 = "不一致"
            For Itm = 1 To 全部材数
                登録略号 = Trim(CuttingData.MergedEntries(Itm).Code)
                If ltrName2 = 登録略号 Then
                    探し文字 = "一致"
                    一致行 = CShort(Itm)
                    Exit For
                End If
            Next

            Select Case 探し文字
                Case Is = "一致"
                    ltr計算方法 = Trim(CuttingData.MergedEntries(一致行).MethodTitle)
                    CuttingData.DetailRows(col).CalcTitle = ltr計算方法

                Case Is = "不一致"

                    f18grade = "ﾃﾞｰﾀ不適切"
                    バッファ文字 = ""
                    バッファ文字 = バッファ文字 & "内部的な問題が発生しました、頭ﾏｰｸが不一致です。" & vbCrLf & vbCrLf
                    バッファ文字 = バッファ文字 & "  解決するためには、ﾌﾟﾛｸﾞﾗﾑの変更が必要です。" & vbCrLf & vbCrLf
                    バッファ文字 = バッファ文字 & "　作者にﾃﾞｰﾀを送り、改善をうながして下さい。" & vbCrLf & vbCrLf
                    MsgBox(バッファ文字, , "5554_略号処理が不適切")
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Fills PieceWeight and Weight for each imported row according to its CalcTitle. Each branch
    ''' loads the row's values into the shared CuttingData calculation fields and then calls
    ''' WeightCalculator, whose results come back in CalcPieceWeight and CalcTotalWeight. The calls
    ''' take no arguments, so the fields must be set before each call. Only the four titles offered
    ''' by the method radio buttons are handled.
    ''' </summary>
    Private Sub F18_全計算処理()
        Dim ltr単位重量 As Single
        Dim ltr重量単 As Single
        Dim ltr数量 As String
        Dim 頭マーク As String
        Dim ltr重量 As Single
        Dim ltr長さ As Single
        Dim ltr寸法文字 As String = ""
        Dim ltr寸法配列() As String
        Dim ltr寸法頭 As String
        Dim dataNo As Integer

        頭マーク = ""
        ltr長さ = 0
        ltr数量 = CStr(0)
        ltr単位重量 = 0
        ltr重量単 = 0
        ltr重量 = 0

        For dataNo = 1 To 読込み部材数

            ltr寸法文字 = Trim(CuttingData.DetailRows(dataNo).SizeText)
            ltr長さ = CuttingData.DetailRows(dataNo).Length
            ltr数量 = CStr(CuttingData.DetailRows(dataNo).Quantity)
            ltr単位重量 = CuttingData.DetailRows(dataNo).KgPerMeter
            頭マーク = Trim(CuttingData.DetailRows(dataNo).CalcTitle)

            Select Case 頭マーク

                ' Per-metre method: kg/m and length go in, ApplyRoundingMode yields the piece
                ' weight, and ComputeTotal yields the total once the quantity is set.
                Case Is = "(Kg/m)x長さ"

                    CuttingData.SelectedCalcMethod = "単位重量(Kg/m)に、長さを掛ける"
                    CuttingData.CalcKgPerMeter = ltr単位重量
                    CuttingData.CalcLength = ltr長さ
                    WeightCalculator.ApplyRoundingMode()
                    ltr重量単 = CuttingData.CalcPieceWeight
                    CuttingData.CalcQuantity = CShort(ltr数量)
                    WeightCalculator.ComputeTotal()
                    ltr重量 = CuttingData.CalcTotalWeight

                ' Plate method: the size is split on "x" and its second and third parts are the
                ' two dimensions, so it needs at least two "x" separators. Example: "PL 9x200x300"
                ' gives ScaleX 200 and ScaleY 300, and the value handed to DecimalRounder is 0.2 ×
                ' 0.3 = 0.06.
                Case Is = "縦x横x(Kg/㎡)"

                    CuttingData.SelectedCalcMethod = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"

                    ReDim ltr寸法配列(2)
                    ltr寸法配列 = Split(ltr寸法文字, "x")
                    ltr寸法頭 = ltr寸法配列(0)
                    AppState.ScaleX = CSng(ltr寸法配列(1))
                    AppState.ScaleY = CSng(ltr寸法配列(2))

                    CuttingData.CalcKgPerMeter = ltr単位重量
                    DecimalRounder.InputValue = CDec(AppState.ScaleX / 1000 * (AppState.ScaleY / 1000))
                    DecimalRounder.RoundByDigits()

                    ' "四捨五入" multiplies the rounded value by the unit weight into
                    ' AppState.ZoomRatio, while "Jis準拠" puts the truncated value times 1000 into
                    ' CalcLength before ApplyRoundingMode runs.
                    Select Case AppState.LabelText04
                        Case Is = "四捨五入"
                            AppState.ZoomRatio = CSng(DecimalRounder.RoundedValue) * ltr単位重量
                        Case Is = "Jis準拠"
                            CuttingData.CalcLength = CSng(DecimalRounder.TruncatedValue * 1000)
                    End Select

                    WeightCalculator.ApplyRoundingMode()
                    ltr重量単 = CuttingData.CalcPieceWeight
                    CuttingData.CalcQuantity = CShort(ltr数量)
                    WeightCalculator.ComputeTotal()
                    ltr重量 = CuttingData.CalcTotalWeight

                ' For area and per-piece rows the kg/m field is used directly as the piece weight,
                ' and only the total is computed.
                Case Is = "(㎡)x(Kg/㎡)"

                    CuttingData.SelectedCalcMethod = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                    CuttingData.CalcPieceWeight = ltr単位重量
                    ltr重量単 = CuttingData.CalcPieceWeight
                    CuttingData.CalcQuantity = CShort(ltr数量)
                    WeightCalculator.ComputeTotal()
                    ltr重量 = CuttingData.CalcTotalWeight

                Case Is = "本数x(Kg/本)"

                    CuttingData.SelectedCalcMethod = "本数（数量）に、重量(Kg/本)を掛ける"
                    CuttingData.CalcPieceWeight = ltr単位重量
                    ltr重量単 = CuttingData.CalcPieceWeight
                    CuttingData.CalcQuantity = CShort(ltr数量)
                    WeightCalculator.ComputeTotal()
                    ltr重量 = CuttingData.CalcTotalWeight

                Case Else

                    Stop

            End Select

            ' Written back to the row after whichever branch ran.
            CuttingData.DetailRows(dataNo).PieceWeight = ltr重量単
            CuttingData.DetailRows(dataNo).Weight = ltr重量

        Next

    End Sub

    ''' <summary>
    ''' Each line is a 3-character number, three spaces, the code padded to 6 Shift-JIS bytes, then
    ''' the method name. A code over 6 bytes gets no padding.
    ''' </summary>
    Private Sub 不明略号_表示()
        UnknownCodeList.Items.Clear()

        Dim 計算方法名称 As String
        Dim 半角数 As Short
        Dim 計算変換文字 As String
        Dim 計算変表題 As String
        Dim 文字数 As String
        Dim itm As Integer

        For itm = 1 To 不明略号数

            計算方法名称 = Trim(CuttingData.UnknownEntries(itm).Code)

            文字数 = 計算方法名称
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)

            計算変換文字 = Trim(CuttingData.UnknownEntries(itm).MethodName)
            計算変表題 = ""

            Dim ItemString(5) As String

            ' Example: item 2 with code "XX" (2 bytes) gives "  2", three spaces, "XX" and 4
            ' spaces, then the method name.
            ItemString(0) = 計算変表題
            ItemString(1) = itm.ToString().PadLeft(3, " "c)
            ItemString(2) = "   "
            ItemString(3) = 計算方法名称
            ItemString(4) = New String(" "c, Math.Max(0, 6 - 半角数))
            ItemString(5) = 計算変換文字

            計算変表題 = String.Concat(ItemString)

            UnknownCodeList.Items.Add(計算変表題)
        Next

    End Sub

    ''' <summary>
    ''' Redraws RegisteredCodeList from MyEntries 1 to 部材数_私の部材 in the same layout as the
    ''' unknown-code list: a 3-character number, three spaces, the code padded to 6 Shift-JIS bytes,
    ''' then the method name. List index i shows entry i + 1, which the selection handler relies on.
    ''' </summary>
    Private Sub 登録済み_書き込み()
        RegisteredCodeList.Items.Clear()

        Dim 計算方法名称 As String
        Dim 半角数 As Short
        Dim 計算変換文字 As String
        Dim 文字数 As String

        Dim itm As Integer

        Dim 登録済み文字 As String = ""

        For itm = 1 To 部材数_私の部材

            計算方法名称 = Trim(CuttingData.MyEntries(itm).Code)

            文字数 = 計算方法名称
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)

            計算変換文字 = Trim(CuttingData.MyEntries(itm).MethodName)

            登録済み文字 = ""

            Dim itmString(5) As String

            itmString(0) = 登録済み文字
            itmString(1) = itm.ToString().PadLeft(3, " "c)
            itmString(2) = "   "
            itmString(3) = 計算方法名称
            itmString(4) = New String(" "c, Math.Max(0, 6 - 半角数))
            itmString(5) = 計算変換文字

            登録済み文字 = String.Concat(itmString)

            RegisteredCodeList.Items.Add(登録済み文字)
        Next

    End Sub

    ''' <summary>
    ''' Each line is "Code,MethodName,MethodTitle", trimmed because 計算方法_書き込み pads the fields. Every
    ''' line needs three fields, and there are no comment lines. The array starts with 100 slots and
    ''' grows as needed, then is cut to the 1-based count.
    ''' </summary>
    Public Sub 計算方法_読込み()
        Dim 計算方法名称 As String
        Dim FileNumber As Integer
        Dim 計算変換文字 As String
        Dim 計算変表題 As String
        Dim 読み取り文字 As String
        ' Same path that 計算方法_書き込み uses; each edit writes this file and then reads it back.
        Dim filePath2 As String = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ_計算方法.DAT"

        読み取り文字 = ""

        FileNumber = FreeFile()
        FileOpen(FileNumber, filePath2, OpenMode.Input)

        部材数_私の部材 = 0
        ReDim CuttingData.MyEntries(100)

        Dim 登録区分 As String = "ｸﾘｯﾌﾟﾌｧｲﾙ"
        Dim 項目() As String

        Do While EOF(FileNumber) <> True
            部材数_私の部材 = 部材数_私の部材 + 1
            If 部材数_私の部材 > UBound(CuttingData.MyEntries) Then
                ReDim Preserve CuttingData.MyEntries(部材数_私の部材 * 2)
            End If
            読み取り文字 = LineInput(FileNumber)

            ReDim 項目(2)
            項目 = Split(読み取り文字, ",")

            計算方法名称 = Trim(項目(0))
            計算変換文字 = Trim(項目(1))
            計算変表題 = Trim(項目(2))

            CuttingData.MyEntries(部材数_私の部材).Code = 計算方法名称
            CuttingData.MyEntries(部材数_私の部材).MethodName = 計算変換文字
            CuttingData.MyEntries(部材数_私の部材).MethodTitle = 計算変表題
            ' Every entry read here is tagged "ｸﾘｯﾌﾟﾌｧｲﾙ", including the ones appended from
            ' UnknownEntries once they have been written and read back.
            CuttingData.MyEntries(部材数_私の部材).Source = 登録区分
        Loop

        FileClose(FileNumber)

        ' The upper bound becomes the count; an empty file leaves only index 0.
        ReDim Preserve CuttingData.MyEntries(部材数_私の部材)

    End Sub

    ''' <summary>
    ''' Pads the fields to 8, 40 and 14 Shift-JIS bytes. "(Kg/m)x長さ" is 11 bytes and gets 3 spaces;
    ''' "単位重量(Kg/m)に、長さを掛ける" is 30 bytes and gets 10. A code over 8 bytes gets no padding; a
    ''' longer method value makes New String throw after the Output open has already emptied the file.
    ''' </summary>
    Private Sub 計算方法_書き込み()
        Dim 名称欄 As String
        Dim 計算方法名称 As String
        Dim FileNumber As Integer
        Dim 変換欄 As String
        Dim 計算変換文字 As String
        Dim 表題欄 As String
        Dim 計算変表題 As String
        Dim 文字数 As String
        Dim 半角数 As Short
        Dim Text As String
        Dim filePath2 As String = AppState.MemoFolder & "\F18_ｸﾘｯﾌﾟ_計算方法.DAT"

        計算変表題 = ""
        Text = ""
        文字数 = ""

        FileNumber = FreeFile()

        ' Writes entries 1 to 部材数_私の部材, so the count must be updated before the call; 計算方法_読込み
        ' trims the padding off again.
        FileOpen(FileNumber, filePath2, OpenMode.Output)

        Dim i As Integer
        For i = 1 To 部材数_私の部材

            計算方法名称 = CuttingData.MyEntries(i).Code '                                                          <<計算方法名称
            計算変換文字 = CuttingData.MyEntries(i).MethodName '     　　　　　　　　                                    <<計算変換文字
            計算変表題 = CuttingData.MyEntries(i).MethodTitle '                                                           <<計算変表題

            文字数 = 計算方法名称
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)
            名称欄 = 計算方法名称 & New String(" "c, Math.Max(0, 8 - 半角数))

            文字数 = 計算変換文字
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)
            変換欄 = 計算変換文字 & New String(" "c, 40 - 半角数)

            文字数 = 計算変表題
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)
            表題欄 = 計算変表題 & New String(" "c, 14 - 半角数)

            Text = 名称欄 & "," & 変換欄 & "," & 表題欄

            PrintLine(FileNumber, Text)
        Next

        FileClose(FileNumber)

    End Sub

    ''' <summary>
    ''' Maps the 0-based list index to the 1-based MyEntries index, shows the entry's code and
    ''' resets the method choice to "未指定", so a method has to be picked after the entry.
    ''' </summary>
    Private Sub 計算方法指定_ListBox1_SelectedIndexChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisteredCodeList.SelectedIndexChanged

        ｸﾘｯﾌﾟ計算方法_選択項目 = RegisteredCodeList.SelectedIndex + 1

        NewCodeTextBox.Text = ""
        CalcMethodIndexBox.Text = CStr(ｸﾘｯﾌﾟ計算方法_選択項目)
        CodeDisplayBox.Text = CuttingData.MyEntries(ｸﾘｯﾌﾟ計算方法_選択項目).Code
        NotSpecifiedRadio.Checked = True

    End Sub

    ''' <summary>
    ''' Deletes the selected entry from MyEntries. All entries are copied to EntryBackup, MyEntries
    ''' is rebuilt one shorter with every other entry in the same order, and the file, array and
    ''' list are then refreshed. Example: deleting entry 2 of 4 moves entries 3 and 4 to positions 2
    ''' and 3.
    ''' </summary>
    Private Sub クリップ5_ボタン押し(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowButton.Click

        ' An index of 0 (nothing picked) or past the end deletes nothing.
        If ｸﾘｯﾌﾟ計算方法_選択項目 < 1 OrElse ｸﾘｯﾌﾟ計算方法_選択項目 > 部材数_私の部材 Then
            Exit Sub
        End If

        ReDim CuttingData.EntryBackup(部材数_私の部材)

        Dim i As Integer
        Dim col2 As Integer
        Dim 選択数 As Short

        For i = 1 To 部材数_私の部材
            CuttingData.EntryBackup(i) = CuttingData.MyEntries(i)
        Next

        ReDim CuttingData.MyEntries(部材数_私の部材 - 1)

        選択数 = 0

        For col2 = 1 To 部材数_私の部材

            If col2 <> ｸﾘｯﾌﾟ計算方法_選択項目 Then
                選択数 = 選択数 + 1
                CuttingData.MyEntries(選択数) = CuttingData.EntryBackup(col2)
            End If
        Next
        ' The backup is released once the copy is done.
        CuttingData.EntryBackup = Nothing

        部材数_私の部材 = 選択数

        ' Write, read, redraw: the file is saved from memory, the array is reloaded from it with
        ' trimmed fields, and the list is rebuilt from the array, so all three agree.
        Call 計算方法_書き込み()
        Call 計算方法_読込み()
        Call 登録済み_書き込み()

        NotSpecifiedRadio.Checked = True
        NewCodeTextBox.Text = ""
        CalcMethodIndexBox.Text = ""
        CodeDisplayBox.Text = ""
    End Sub

    ''' <summary>
    ''' Adds a new code with the chosen method to MyEntries. The code must be non-empty, at most 5
    ''' Shift-JIS bytes and not already registered, and a method other than "未指定" must be chosen;
    ''' each failed check shows a message and changes nothing.
    ''' </summary>
    Private Sub 新規登録ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCodeButton.Click
        Dim d計算方法 As String
        Dim メッセージ As String = ""

        If NewCodeTextBox.Text = "" Then
            メッセージ = ""
            メッセージ = メッセージ & "左のﾃｷｽﾄﾎﾞｯｸｽに　『新規登録する略号』　を入力し" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "   再度　『新規登録』　ﾎﾞﾀﾝを押して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "7456_登録部材が未記入")
            Exit Sub

        End If

        Select Case ltr計算変換文字_置換前文字
            Case Is = "未指定"
                メッセージ = ""
                メッセージ = メッセージ & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf
                MsgBox(メッセージ, , "7596_計算方法が不適当")
                Exit Sub

        End Select

        Dim 登録可否 As String
        Dim 文字数 As String
        Dim 半角数 As Short

        Dim str As String = NewCodeTextBox.Text

        文字数 = str
        半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)

        ' Counts bytes, not characters: "ABCDE" is 5 and allowed, "ABCDEF" is 6 and refused, and a
        ' full-width character such as "鋼" counts as 2.
        If 半角数 >= 6 Then
            メッセージ = ""
            メッセージ = メッセージ & "『新規登録する略号』 は、半角5文字以内です。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "現在入力中の略号　→　" & str & "　は" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "半角換算　『　" & 半角数.ToString() & "　』　文字です。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "5文字以内になるように対処して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "4159_略号が不適切")
            Exit Sub

        End If

        登録可否 = "不一致"
        Dim itm As Integer
        ' The comparison is exact and case-sensitive against trimmed codes.
        For itm = 1 To 部材数_私の部材
            ' The comparison is between trimmed codes, so " H" and "H" count as the same code.
            d計算方法 = Trim(CuttingData.MyEntries(itm).Code)

            If d計算方法 = Trim(str) Then
                登録可否 = "一致"
                Exit For

            End If

        Next

        Select Case 登録可否
            Case Is = "不一致"
            Case Is = "一致"
                メッセージ = ""
                メッセージ = メッセージ & "『新規登録する略号』 は、既に登録済みです。" & vbCrLf & vbCrLf
                メッセージ = メッセージ & "重複登録は出来ません。" & vbCrLf & vbCrLf
                MsgBox(メッセージ, , "4669_略号が不適切")
                Exit Sub

        End Select

        部材数_私の部材 = 部材数_私の部材 + 1

        ReDim Preserve CuttingData.MyEntries(部材数_私の部材)

        ' The code is stored as typed; the write and read that follow trim it.
        CuttingData.MyEntries(部材数_私の部材).Code = str
        CuttingData.MyEntries(部材数_私の部材).MethodName = ltr計算変換文字_置換前文字
        CuttingData.MyEntries(部材数_私の部材).MethodTitle = ltr計算変表題_置換文字

        Call 計算方法_書き込み()
        Call 計算方法_読込み()
        Call 登録済み_書き込み()

        NotSpecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        CalcMethodIndexBox.Text = ""
        CodeDisplayBox.Text = ""

    End Sub

    ''' <summary>
    ''' Upper-group method buttons. Each handler sets the shared title and name pair without testing
    ''' Checked, so it also runs when its button is unchecked.
    ''' </summary>
    Private Sub RadioButton3_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitWeightLengthRadio.CheckedChanged
        ltr計算変表題_置換文字 = "(Kg/m)x長さ"
        ltr計算変換文字_置換前文字 = "単位重量(Kg/m)に、長さを掛ける"

    End Sub

    Private Sub RadioButton4_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlateWeightRadio.CheckedChanged
        ltr計算変表題_置換文字 = "縦x横x(Kg/㎡)"
        ltr計算変換文字_置換前文字 = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"

    End Sub

    Private Sub RadioButton5_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreaRadio.CheckedChanged
        ltr計算変表題_置換文字 = "(㎡)x(Kg/㎡)"
        ltr計算変換文字_置換前文字 = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"

    End Sub

    Private Sub RadioButton6_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeightPerPieceRadio.CheckedChanged
        ltr計算変表題_置換文字 = "本数x(Kg/本)"
        ltr計算変換文字_置換前文字 = "本数（数量）に、重量(Kg/本)を掛ける"

    End Sub

    ''' <summary>
    ''' Checked from code after each registration or change, so the next action needs a fresh method
    ''' pick.
    ''' </summary>
    Private Sub RadioButton11_未指定(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotSpecifiedRadio.CheckedChanged
        ltr計算変表題_置換文字 = "未指定"
        ltr計算変換文字_置換前文字 = "未指定"

    End Sub

    ''' <summary>
    ''' Replaces the method of the registered entry picked in RegisteredCodeList, then writes,
    ''' reloads and redraws the list as the other edits do.
    ''' </summary>
    Private Sub 計算方法の指定変更ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeMethodButton.Click
        Dim メッセージ As String = ""

        If ltr計算変換文字_置換前文字 = "未指定" Then
            メッセージ = ""
            メッセージ = メッセージ & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "7996_計算方法が不適当")
            Exit Sub

        End If

        CuttingData.MyEntries(ｸﾘｯﾌﾟ計算方法_選択項目).MethodName = ltr計算変換文字_置換前文字
        CuttingData.MyEntries(ｸﾘｯﾌﾟ計算方法_選択項目).MethodTitle = ltr計算変表題_置換文字

        Call 計算方法_書き込み()
        Call 計算方法_読込み()
        Call 登録済み_書き込み()

        NotSpecifiedRadio.Checked = True

        NewCodeTextBox.Text = ""
        CalcMethodIndexBox.Text = ""
        CodeDisplayBox.Text = ""

    End Sub

    ''' <summary>
    ''' Master priority; this radio is checked on load.
    ''' </summary>
    Private Sub RadioButton1_処理方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterFirstRadio.CheckedChanged
        計算方法変換 = "部材ﾏｽﾀｰ優先"

    End Sub

    ''' <summary>
    ''' User-entry priority: codes registered on this form take precedence over master codes with
    ''' the same name.
    ''' </summary>
    Private Sub RadioButton2_処理方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyFirstRadio.CheckedChanged
        計算方法変換 = "私の登録部材優先"

    End Sub

    ''' <summary>
    ''' Copies the master entries to MergedEntries 1 to 部材数_マスター and the user entries after them, so
    ''' a code present in both resolves to the master entry.
    ''' </summary>
    Private Sub 計算方法セット_F18_部材マスター優先()
        Dim 件数 As Short
        Dim i As Integer
        Dim j As Integer

        For i = 1 To 部材数_マスター
            CuttingData.MergedEntries(i) = CuttingData.MasterEntries(i)
        Next

        件数 = 部材数_マスター
        For j = 1 To 部材数_私の部材
            件数 = 件数 + 1
            CuttingData.MergedEntries(件数) = CuttingData.MyEntries(j)
        Next

        ' Any count mismatch halts at Stop.
        If 全部材数 <> 件数 Then
            Stop
        End If

    End Sub

    ''' <summary>
    ''' Same merge with the user entries first.
    ''' </summary>
    Private Sub 計算方法セット_F18_私の登録部材優先()
        Dim 件数 As Short
        Dim i As Integer
        Dim j As Integer

        For i = 1 To 部材数_私の部材
            CuttingData.MergedEntries(i) = CuttingData.MyEntries(i)
        Next

        件数 = 部材数_私の部材
        For j = 1 To 部材数_マスター
            件数 = 件数 + 1
            CuttingData.MergedEntries(件数) = CuttingData.MasterEntries(j)
        Next

        If 全部材数 <> 件数 Then
            Stop
        End If

    End Sub

    ''' <summary>
    ''' Ends the unknown-code step. The registered list is reloaded from file and each unknown entry
    ''' is appended with the method assigned to it; the file, array and list are refreshed and the
    ''' normal layout returns. Example: with 5 registered entries and 2 unknown codes, the new ones
    ''' become entries 6 and 7. The import itself is not repeated here.
    ''' </summary>
    Private Sub 略号確認作業の終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FinishCodeCheckButton.Click
        ResultList.Items.Clear()
        UnknownCodeList.Items.Clear()

        ' Reloading first makes 部材数_私の部材 match the file before the new entries are appended.
        Call 計算方法_読込み()

        Dim 登録番 As Short = 部材数_私の部材
        Dim i As Integer

        部材数_私の部材 = 部材数_私の部材 + 不明略号数
        ReDim Preserve CuttingData.MyEntries(部材数_私の部材)

        For i = 1 To 不明略号数
            登録番 = 登録番 + 1
            CuttingData.MyEntries(登録番) = CuttingData.UnknownEntries(i)
        Next

        Call 計算方法_書き込み()
        Call 計算方法_読込み()
        Call 登録済み_書き込み()

        NotSpecifiedRadio.Checked = True
        NewCodeTextBox.Text = ""
        CalcMethodIndexBox.Text = ""
        CodeDisplayBox.Text = ""

        Call 画面配置_復帰()

    End Sub

    ''' <summary>
    ''' Maps the 0-based list index to the 1-based UnknownEntries index and resets the lower method
    ''' choice to "未指定".
    ''' </summary>
    Private Sub 計算方法指定_ListBox3_SelectedIndexChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownCodeList.SelectedIndexChanged

        ltr選択項目 = UnknownCodeList.SelectedIndex + 1

        NewCodeTextBox.Text = ""
        CalcIndexBoxLower.Text = CStr(ltr選択項目)
        CalcMethodNameBox.Text = CuttingData.UnknownEntries(ltr選択項目).Code
        UnknownUnspecifiedRadio.Checked = True

    End Sub

    ''' <summary>
    ''' Lower-group method buttons set the same shared fields as the upper group, so the button
    ''' changed last in either group decides the method.
    ''' </summary>
    Private Sub RadioButton12_計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownUnitLengthRadio.CheckedChanged
        ltr計算変表題_置換文字 = "(Kg/m)x長さ"
        ltr計算変換文字_置換前文字 = "単位重量(Kg/m)に、長さを掛ける"

    End Sub

    Private Sub RadioButton10_計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownPlateWeightRadio.CheckedChanged
        ltr計算変表題_置換文字 = "縦x横x(Kg/㎡)"
        ltr計算変換文字_置換前文字 = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"

    End Sub

    Private Sub RadioButton9_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownAreaRadio.CheckedChanged
        ltr計算変表題_置換文字 = "(㎡)x(Kg/㎡)"
        ltr計算変換文字_置換前文字 = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"

    End Sub

    Private Sub RadioButton8_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownWeightPerPieceRadio.CheckedChanged
        ltr計算変表題_置換文字 = "本数x(Kg/本)"
        ltr計算変換文字_置換前文字 = "本数（数量）に、重量(Kg/本)を掛ける"

    End Sub

    Private Sub RadioButton7_ltr計算方法CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnknownUnspecifiedRadio.CheckedChanged
        ltr計算変表題_置換文字 = "未指定"
        ltr計算変換文字_置換前文字 = "未指定"

    End Sub

    ''' <summary>
    ''' Replaces the method of the unknown code picked in UnknownCodeList and redraws the list in
    ''' the same layout as 不明略号_表示. Only memory changes here; the entries reach the file when
    ''' 略号確認作業の終了 appends them.
    ''' </summary>
    Private Sub 計算方法指定変更_ボタン押し(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeMethodLowerButton.Click
        Dim 計算方法名称 As String
        Dim 計算変換文字 As String
        Dim メッセージ As String = ""

        If ltr計算変換文字_置換前文字 = "未指定" Then
            メッセージ = ""
            メッセージ = メッセージ & "計算方法とし　『未指定』　が選ばれています。" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "　   『未指定』　は無効なので" & vbCrLf & vbCrLf
            メッセージ = メッセージ & "  そのほかの計算方法を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(メッセージ, , "7996_計算方法が不適当")
            Exit Sub

        End If

        CuttingData.UnknownEntries(ltr選択項目).MethodName = ltr計算変換文字_置換前文字
        CuttingData.UnknownEntries(ltr選択項目).MethodTitle = ltr計算変表題_置換文字

        UnknownCodeList.Items.Clear()

        Dim 文字数 As String
        Dim 半角数 As Short
        Dim 計算変表題 As String
        Dim itm As Integer

        For itm = 1 To 不明略号数

            計算方法名称 = Trim(CuttingData.UnknownEntries(itm).Code)

            文字数 = 計算方法名称
            半角数 = Encoding.GetEncoding("shift_jis").GetByteCount(文字数)

            計算変換文字 = Trim(CuttingData.UnknownEntries(itm).MethodName)
            計算変表題 = ""

            Dim ItemString(5) As String

            ItemString(0) = 計算変表題
            ItemString(1) = itm.ToString().PadLeft(3, " "c)
            ItemString(2) = "   "
            ItemString(3) = 計算方法名称
            ItemString(4) = New String(" "c, Math.Max(0, 6 - 半角数))
            ItemString(5) = 計算変換文字

            計算変表題 = String.Concat(ItemString)

            UnknownCodeList.Items.Add(計算変表題)
        Next

        UnknownUnspecifiedRadio.Checked = True

    End Sub

    ''' <summary>
    ''' Switches to the unknown-code layout. The registered-code, match-order, connector and
    ''' explanation groups move down to y 597, near the bottom edge of the 604-pixel form set in
    ''' Load, and the unknown-code group moves to the top left and grows. All other controls are
    ''' then disabled, leaving usable only the controls needed to assign methods and finish.
    ''' </summary>
    Private Sub 不明略号_画面配置()
        Dim 上下差 As Short
        Dim 有効 As Boolean
        Dim 位置1 As Single
        Dim 位置2 As Single

        MyMaterialsGroup.Location = New Point(4, 597)
        MatchOrderGroup.Location = New Point(381, 597)
        ConnectorChangeGroup.Location = New Point(381, 597)
        ExplanationBox.Location = New Point(381, 669)

        UnknownCodesGroup.Location = New Point(4, 6)
        UnknownCodesGroup.Size = New Size(359, 553)
        UnknownCodeList.Size = New Size(335, 328)

        位置1 = UnknownCodeList.Top + UnknownCodeList.Height + 10
        ' Places the method group and the index boxes 10 pixels below the enlarged list.
        UnknownCalcGroup.Top = CInt(位置1)
        CalcIndexBoxLower.Top = CInt(位置1)
        CalcMethodNameBox.Top = CInt(位置1)

        位置2 = CalcIndexBoxLower.Top + CalcIndexBoxLower.Height + 10
        ChangeMethodLowerButton.Top = CInt(位置2)

        上下差 = 20
        ' Raised by 20 pixels, from 368 and 435 to 348 and 415.
        FinishCodeCheckButton.Top = 368 - 上下差
        ReturnNoticeBox.Top = 368 - 上下差
        ReadMessageBox.Top = 435 - 上下差

        有効 = False
        Call 画面コントロールの有効設定(有効)

    End Sub

    ''' <summary>
    ''' Returns every moved control to its normal position and size and re-enables the form; these
    ''' coordinates must stay in step with 不明略号_画面配置.
    ''' </summary>
    Private Sub 画面配置_復帰()
        Dim 有効 As Boolean

        UnknownCodesGroup.Location = New Point(4, 597)
        UnknownCodesGroup.Size = New Size(359, 372)
        UnknownCodeList.Size = New Size(335, 196)

        UnknownCalcGroup.Top = 252
        CalcIndexBoxLower.Top = 253
        CalcMethodNameBox.Top = 253
        ChangeMethodLowerButton.Top = 287

        FinishCodeCheckButton.Top = 597
        ReturnNoticeBox.Top = 597
        ReadMessageBox.Top = 669

        MyMaterialsGroup.Location = New Point(4, 6)
        MatchOrderGroup.Location = New Point(381, 363)
        ConnectorChangeGroup.Location = New Point(520, 363)
        ExplanationBox.Location = New Point(381, 435)

        有効 = True
        Call 画面コントロールの有効設定(有効)

    End Sub

    ''' <summary>
    ''' Sets Enabled on each control placed directly on the form; nested controls follow their
    ''' container. The four controls used in the unknown-code step are then enabled again, so they
    ''' stay usable while everything else is disabled.
    ''' </summary>
    Private Sub 画面コントロールの有効設定(ByVal 有効 As Object)
        Dim ctl As Control

        For Each ctl In Me.Controls
            ctl.Enabled = CBool(有効)
        Next

        UnknownCodesGroup.Enabled = True
        FinishCodeCheckButton.Enabled = True
        ReadMessageBox.Enabled = True
        ReturnNoticeBox.Enabled = True

    End Sub

End Class
