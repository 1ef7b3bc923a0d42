' Declares the report form's controls and print components, and adds two private routines that
' rework data shared through AppState and CuttingData. BuildItemTable keeps the temporary header
' rows whose 請求項目 is "(Kg/m)x長さ", then keeps only those whose composed part/size/material key
' equals AppState.Text19. It checks their summed quantity and amount against AppState.Stage and
' AppState.Padding11 and copies the kept rows into Demands. RebuildSelectionText turns the comma
' list in AppState.Text18 into a bracketed string stored in AppState.Text17. Both routines take no
' parameters and return nothing; every result is left in those shared objects.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SectionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SectionRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents SectionRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents SectionRadioThree As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShapeRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeRadioThree As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeRadioFour As System.Windows.Forms.RadioButton
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MaterialRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents MaterialRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents UnitGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UnitRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents UnitRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents QuantityGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuantityRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents QuantityRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents CalculateButton As System.Windows.Forms.Button
    Friend WithEvents WeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LengthLabel As System.Windows.Forms.Label
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents ThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabelOne As System.Windows.Forms.Label
    Friend WithEvents UnitLabelTwo As System.Windows.Forms.Label
    Friend WithEvents UnitLabelThree As System.Windows.Forms.Label
    Friend WithEvents UnitLabelFour As System.Windows.Forms.Label
    Friend WithEvents UnitLabelFive As System.Windows.Forms.Label
    Friend WithEvents UnitLabelSix As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents SubtotalLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents RemarkLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryLabel As System.Windows.Forms.Label
    Friend WithEvents ReportDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintSetupDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PageLayoutDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ItemListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemCodeLabel As System.Windows.Forms.Label
    Friend WithEvents ItemSizeLabel As System.Windows.Forms.Label
    Friend WithEvents RegisterButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents GradeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoLabel As System.Windows.Forms.Label
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StatusInfoLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Works in three passes over 1-based arrays, leaving index 0 unused: filter by 請求項目, select by
    ''' key, then convert the selected rows to Demands. It releases both intermediate arrays, so
    ''' nothing may read them after this returns.
    ''' </summary>
    Private Sub BuildItemTable()
        Dim i0 As Integer
        Dim i1 As Integer
        Dim 合算 As Integer
        Dim 請求項目 As String
        Dim 部材種別 As String
        Dim 材質 As String
        Dim 品番 As String
        ' The upper bound PageCount is enough, because the loop below copies at most one row per
        ' temporary entry.
        ReDim CuttingData.見出し情報配列(AppState.PageCount)
        i1 = 0
        For i0 = 1 To AppState.PageCount
            '****************************************
            'テンポラリー伝票データを集計し直す
            '****************************************
            請求項目 = Trim(CuttingData.見出し情報テンポラリー配列(i0).請求項目)

            ' Only "(Kg/m)x長さ" rows are packed into 見出し情報配列 from index 1 up. With 3 temporary
            ' entries of which 2 match, i1 ends at 2.
            Select Case 請求項目
                Case "(Kg/m)x長さ"
                    i1 = i1 + 1
                    CuttingData.見出し情報配列(i1) = CuttingData.見出し情報テンポラリー配列(i0)
                Case "縦x横x(Kg/㎡)"
                    '内容なし
                Case "(㎡)x(Kg/㎡)"
                    '内容なし
                Case "本数x(Kg/本)"
                    '内容なし
                Case Else
                    ' Any 請求項目 outside the four listed values reaches Stop.
                    Stop
            End Select
        Next
        ' From here on, i0 holds the count of filtered rows, not the temporary-array index.
        i0 = i1
        AppState.Title01 = "" : AppState.Title02 = "" : AppState.Title03 = ""
        Call RowPrinter.LoadPartSequence()
        Call RowPrinter.LoadMaterialSequence()

        '****************************************
        '見出し情報配列をもとに同一部材・サイズ・材質を集計する
        '****************************************
        Dim 数量計, 数量 As Integer
        Dim 該当部材名 As String
        Dim 部材サイズ材質 As String
        Dim 金額 As Integer
        Dim 合計金額 As Single
        Dim サイズ As String
        Dim 単価 As Single
        Dim 単位 As String
        Dim 部材名 As String
        Dim 切り文字 As String

        部材種別 = "" : 材質 = "" : 品番 = "" : サイズ = ""
        ' Sized to the filtered count because at most that many rows can match the key. It is
        ' trimmed to the real count after the loop.
        ReDim CuttingData.当該見出し情報配列(i0)
        合算 = 0 '同一部材・材質・サイズの明細行を作る
        数量計 = 0 : 合計金額 = 0.0
        For i1 = 1 To i0

            該当部材名 = Trim(CuttingData.見出し情報配列(i1).部材名)
            数量 = CuttingData.見出し情報配列(i1).数量
            金額 = CInt(CuttingData.見出し情報配列(i1).金額)
            単価 = CuttingData.見出し情報配列(i1).単価
            単位 = Trim(CuttingData.見出し情報配列(i1).単位)
            請求項目 = Trim(CuttingData.見出し情報配列(i1).請求項目)
            部材サイズ材質 = ""
            部材名 = ""
            '切り文字　初期化
            切り文字 = 該当部材名

            ' サイズ is read as it stands after this call and RegisterCodes. Label01 and Label02 are
            ' also read at this point to build the key.
            Call My.Forms.MainForm.FormatDimensionKey(切り文字, サイズ)
            Call RowPrinter.RegisterCodes(該当部材名, 単位)

            ' The key order follows Text07. With Label01 "P", サイズ "50" and Label02 "S", the first
            ' case gives "Px50xS" and the third gives "PxSx50". If Text07 matches no case, the key
            ' stays "" and a row is kept only when Text19 is "".
            Select Case AppState.Text07
                Case "部材・ｻｲｽﾞ・材質"
                    部材サイズ材質 = AppState.Label01 & "x" & サイズ & "x" & AppState.Label02
                Case "材質・部材・ｻｲｽﾞ"
                    部材サイズ材質 = AppState.Label02 & "x" & AppState.Label01 & "x" & サイズ
                Case "部材・材質・ｻｲｽﾞ"
                    部材サイズ材質 = AppState.Label01 & "x" & AppState.Label02 & "x" & サイズ
            End Select


            ' A matching row is appended at index 合算, and its quantity and integer-rounded amount
            ' are added to the running totals.
            If AppState.Text19 = 部材サイズ材質 Then
                合算 = 合算 + 1
                CuttingData.当該見出し情報配列(合算) = CuttingData.見出し情報配列(i1)
                数量計 = 数量計 + 数量
                合計金額 = 合計金額 + 金額
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Else '同一部材・材質・サイズ集計用
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
        Next i1
        ' DemandCount is the number of rows that matched the key. The Preserve trim drops the
        ' unused tail and keeps those rows.
        DemandCount = 合算
        ReDim Preserve CuttingData.当該見出し情報配列(DemandCount)

        ' The filtered array is released here, so any later access to 見出し情報配列 sees Nothing.
        CuttingData.見出し情報配列 = Nothing '利用済み見出し情報　領域開放
        Dim チェック As String
        Dim e As String

        チェック = "一致"
        ' The totals of the kept rows must equal AppState.Stage and AppState.Padding11, or the
        ' check fails. Comparing the Single sum by exact equality means a tiny difference also
        ' counts as a mismatch.
        If AppState.Stage <> 数量計 Then チェック = "不一致"
        If AppState.Padding11 <> 合計金額 Then チェック = "不一致"

        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' On a mismatch the user only gets a message box. Processing continues and Demands is
        ' still built.
        If チェック = "不一致" Then
            e = "ﾃﾞｰﾀ矛盾が発生しました！！。" & vbCrLf & vbCrLf
            MsgBox(e, MsgBoxStyle.OkOnly, "1444 ﾃﾞｰﾀ矛盾")
        End If
        '同一部材・材質・サイズの明細行を作る

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim 部材名1 As String, 金額1 As Single
        ' Demands is 1-based like the source, with entries 1 to DemandCount. A DemandCount of 0
        ' leaves only the unused index 0.
        ReDim Demands(DemandCount)
        For i1 = 1 To DemandCount
            部材名1 = CuttingData.当該見出し情報配列(i1).部材コード
            数量 = CuttingData.当該見出し情報配列(i1).数量
            金額1 = CuttingData.当該見出し情報配列(i1).重量
            ' Each entry takes its code from 部材コード and its weight from 重量. Rank and Size both
            ' receive the row's quantity.
            Demands(i1).Code = 部材名1
            Demands(i1).Rank = 数量
            Demands(i1).Size = 数量
            Demands(i1).Weight = 金額1
        Next
        CuttingData.当該見出し情報配列 = Nothing
    End Sub
    ''' <summary>
    ''' Drops one trailing comma, splits the rest on commas, skips "NON" items and wraps each
    ''' remaining item in angle brackets. For example, "A,NON,B," becomes "&lt;A&gt;&lt;B&gt;".
    ''' </summary>
    Private Sub RebuildSelectionText()
        AppState.Text17 = AppState.Text18
        Dim maxLineCount As Short
        Dim 分割配列() As String
        Dim Lenght As Short
        Dim 文字 As String = AppState.Text17
        Dim lastchar As String

        ' The length is passed through a string into a Short. The next line reads the final
        ' character at index Lenght - 1.
        Lenght = 文字.Length.ToString()
        lastchar = 文字(Lenght - 1)
        ' Only one trailing comma is removed, so "A,," still yields an empty last item, which
        ' becomes "<>".
        If lastchar = "," Then 文字 = 文字.Substring(0, Lenght - 1)
        AppState.CurrentProjectName = AppState.CurrentProjectName
        'この時点で、明細行を分割した配列（部材）の数がわかる

        ReDim 分割配列(100)
        分割配列 = Split(文字, ",")
        ' Split's upper bound is the item count minus one, so the loop runs from index 0 through
        ' maxLineCount inclusive.
        maxLineCount = UBound(分割配列)

        Dim 被写体バッファー As String = ""
        Dim lineLoop As Integer
        Dim 分割配列1行 As String
        For lineLoop = 0 To maxLineCount
            分割配列1行 = 分割配列(lineLoop)
            ' "NON" items add nothing; the check is an exact match and is case-sensitive.
            If 分割配列1行 = "NON" Then

            Else
                被写体バッファー = 被写体バッファー & "<" & 分割配列1行 & ">"
            End If
        Next
        ' Text17 now holds only the bracketed result, replacing the copy of Text18 made at the
        ' start of the routine.
        AppState.Text17 = 被写体バッファー
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
End Class
