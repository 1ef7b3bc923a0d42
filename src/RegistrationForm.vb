Partial Public Class RegistrationForm

    ''' <summary>
    ''' Set to "終了No" on load and to "終了OK" by 終了サブ. The closing handler runs 終了サブ only while the
    ''' flag still reads "終了No", so the cleanup does not start a second time once it has begun.
    ''' </summary>
    Dim UserNo_終了No As String
    Dim prcsr As String
    Dim host As String
    Dim OSVerStr As String
    Dim CPU名_先 As String
    Dim ホスト名_先 As String
    Dim OSVer_先 As String

    ''' <summary>
    ''' Base date for the day count worked out in 経過日数算出.
    ''' </summary>
    Private Const dt20000101 As Date = #1/1/2000# '2000/01/01

    '構造体配列の定義 
    Public Structure CodeEntry
        <VBFixedString(1)> Dim Source As String    ' 変更元文字列 
        <VBFixedString(1)> Dim Target As String    ' 変更先文字列 
    End Structure
    ''' <summary>
    ''' Number of rows loaded. Rows are stored from index 1, so slot 0 is never filled and every
    ''' loop over the table runs from 1 to this count.
    ''' </summary>
    Dim 構造体_文字列変換テーブル_総数 As Integer
    Private 構造体_文字列変換テーブル() As CodeEntry '配列の定義 

    ''' <summary>
    ''' Closing the window by any route other than Button1 still reaches 終了サブ, so the other forms
    ''' are shown again in the same way.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If UserNo_終了No = "終了No" Then
            Call 終了サブ()
        End If
    End Sub

    ''' <summary>
    ''' The calls run in a fixed order. Both registry values must be read before 送金ID and 連絡番号,
    ''' which build their results from Value03. 連絡番号 ends by computing Text30, the code that Button3
    ''' checks against. Registry.GetValue returns the default 0 when the value name is missing, and
    ''' Nothing when the key itself is missing.
    ''' </summary>
    Private Sub Form15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UserNo_終了No = "終了No"
        Me.Text = "シェアウェア登録    よろずや2019   " & CustomerName & " 版"
        LinkLabel1.LinkVisited = False
        Me.Size = New System.Drawing.Size(600, 560)
        Me.MaximumSize = New System.Drawing.Size(620, 580)
        Me.CenterToScreen()

        TextBox2.Text = ""
        TextBox3.Text = ""
        ' ProductId feeds the ID and contact-number derivation. ProductName is only displayed and
        ' copied into the clipboard reports.
        Text20 = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        Text21 = "ProductId"
        Text22 = "ProductName"
        Value03 = My.Computer.Registry.GetValue(Text20, Text21, 0)
        TextBox1.Text = Value03
        Value04 = My.Computer.Registry.GetValue(Text20, Text22, 0)
        TextBox7.Text = Value04
        'PC情報
        Call サブ_PC情報収集()
        Call 送金ID()
        Call 連絡番号()
        Call OS情報()

        ' A registered user gets the reduced layout at once. "未登録ﾕｰｻﾞｰ", and any other value,
        ' keeps the designer layout with the entry fields visible.
        Select Case TitleText
            Case "登録ﾕｰｻﾞｰ"
                Call 情報_登録済み()
            Case "未登録ﾕｰｻﾞｰ"
        End Select
    End Sub
    ''' <summary>
    ''' Order matters here. CPU名 and 経過日数算出 fill prcsr, host and OSVerStr, which 構成情報 then encodes;
    ''' calling 構成情報 first would encode empty strings.
    ''' </summary>
    Private Sub サブ_PC情報収集()
        Call CPU名()
        Call 経過日数算出()
        Call 構成情報()
    End Sub
    Private Sub CPU名()
        Dim strKey As String
        strKey = "HKEY_LOCAL_MACHINE\HARDWARE\DESCRIPTION\SYSTEM\CentralProcessor\0" 'CPUのレジストリ名
        ' Reads the name of the first processor entry, with "" as the fallback when the value name
        ' is absent. The DNS host name of the machine is kept in host for encoding.
        prcsr = My.Computer.Registry.GetValue(strKey, "ProcessorNameString", "")     'CPUのバージョン
        Dim strHost As String = System.Net.Dns.GetHostName()
        host = strHost
    End Sub
    Private Sub 経過日数算出()
        Dim dtToday As DateTime = Today
        '経過日数
        OSVerStr = CStr((dtToday - dt20000101).TotalDays)
    End Sub
    ''' <summary>
    ''' Reloads the substitution table on every call. It then maps the CPU name, the host name and
    ''' the day count one character at a time. The three results go to TextBox9, one per line with a
    ''' trailing line break, and also into both clipboard reports.
    ''' </summary>
    Private Sub 構成情報()
        Call 文字列変換テーブル_読込()

        Dim strWork As String
        Dim strResult As String = ""
        Dim strTemp As String
        Dim strCalc As String

        strWork = Trim(prcsr)
        Call 文字列変換処理(strWork, strResult)
        CPU名_先 = strResult
        strWork = Trim(host)
        ' strResult is reused across calls. 文字列変換処理 clears its ByRef output first, so no earlier
        ' result carries over.
        Call 文字列変換処理(strWork, strResult)
        ホスト名_先 = strResult
        strTemp = Trim(OSVerStr).ToString()
        strWork = Trim(strTemp)
        Call 文字列変換処理(strWork, strResult)
        OSVer_先 = strResult

        strCalc = ""
        strCalc = CPU名_先 & vbCrLf
        strCalc = strCalc & ホスト名_先 & vbCrLf
        strCalc = strCalc & OSVer_先 & vbCrLf
        TextBox9.Text = strCalc
    End Sub

#Region "文字列変換処理"

    ''' <summary>
    ''' Reads the table file from MemoFolder. A line whose first character, after double quotes are
    ''' removed, is ";" is a comment. Any other line is split on ":" into entries. Each entry is
    ''' trimmed and split on single spaces; the first piece becomes Source and the second Target.
    ''' For example, the line "A x:B y" gives the rows A→x and B→y.
    ''' </summary>
    Private Sub 文字列変換テーブル_読込()
        構造体_文字列変換テーブル_総数 = 0
        ' Room for indexes 0 to 150. Filling starts at 1, so at most 150 rows fit before an
        ' IndexOutOfRangeException.
        ReDim 構造体_文字列変換テーブル(150)

        Dim idxNo As Integer
        Dim strMid As String
        Dim ind As Integer
        Dim cnt As Integer
        Dim file As Integer
        Dim dat_元(10) As String
        Dim dat_先(10) As String
        Dim strCode As String
        Dim strSrc As String
        Dim strDst As String
        Dim strLine As String
        Dim strLine_Tmp As String

        Dim strFilePath As String = MemoFolder & "\F15_文字列変換テーブル_20.DAT"
        file = FreeFile()
        ' FileOpen raises an error if the file is missing, and no handler in this form catches it.
        FileOpen(file, strFilePath, OpenMode.Input)
        cnt = 0
        idxNo = 0

        Do While Not EOF(file)
            strLine = LineInput(file)
            strLine_Tmp = strLine.Replace("""", "") 'クオートを削除
            'コメントならスキップ
            strMid = Mid(strLine_Tmp, 1, 1)
            If strMid = ";" Then
                cnt = cnt + 1
            Else
                ' Entries are split from the line as read, so any quote characters that were
                ' stripped only for the comment test stay in Source and Target. Every entry of a
                ' non-comment line must contain a space, because dat_先(1) is read unconditionally.
                dat_元 = Split(strLine, ":")
                ind = UBound(dat_元)
                For i As Integer = 0 To ind
                    idxNo = idxNo + 1
                    strCode = Trim(dat_元(i))
                    dat_先 = Split(strCode, " ")  'スペースを区切文字にする 
                    strSrc = dat_先(0)
                    strDst = dat_先(1)
                    構造体_文字列変換テーブル(idxNo).Source = strSrc
                    構造体_文字列変換テーブル(idxNo).Target = strDst
                Next
            End If
        Loop
        FileClose(file)

        構造体_文字列変換テーブル_総数 = idxNo
        ' Shrinks the array to the rows actually read, keeping slot 0 unused, so the upper bound
        ' equals the count.
        ReDim Preserve 構造体_文字列変換テーブル(構造体_文字列変換テーブル_総数)
    End Sub
    ''' <summary>
    ''' Builds the output one character at a time. Each input character is looked up by a linear
    ''' search, the first matching row wins, and its Target replaces the character. Characters with
    ''' no row pass through unchanged. With rows A→x and B→y, "CAB" becomes "Cxy". Empty input gives
    ''' "".
    ''' </summary>
    Private Sub 文字列変換処理(ByVal 変換元 As Object, ByRef 変換後 As Object)
        Dim KetteiMoji As String
        Dim Value_2 As String
        Dim strLen As Integer
        Dim WorkStr As String
        Dim ValueString_1 As String
        Dim Value_1 As String
        Dim Value_3 As String = ""

        ValueString_1 = ""
        WorkStr = ""

        変換後 = ""
        strLen = Len(変換元)
        For cnt As Integer = 1 To strLen
            Value_1 = Mid(変換元, cnt, 1)
            KetteiMoji = "不一致"
            ' A table with zero rows leaves this loop empty, so every character passes through.
            For idxNo As Integer = 1 To 構造体_文字列変換テーブル_総数
                Value_2 = 構造体_文字列変換テーブル(idxNo).Source
                ' One input character is compared with Source, so a Source longer than one
                ' character never matches.
                If Value_1 = Value_2 Then
                    ValueString_1 = 構造体_文字列変換テーブル(idxNo).Target
                    KetteiMoji = "一致"
                    Exit For
                End If
            Next

            Select Case KetteiMoji
                Case "一致"
                    Value_3 = ValueString_1
                Case "不一致"
                    Value_3 = Value_1
            End Select
            WorkStr = WorkStr & Value_3
        Next
        変換後 = WorkStr
    End Sub
#End Region

#Region "送金ID及び連絡番号"
    ''' <summary>
    ''' Builds a 21-character string from the ProductId and uses its digit sum to pick one of ten
    ''' entries in AppState.Rows. The picked entry is stored in Text26 and turned into Text29 by
    ''' 送金ID_変換. RowLabels 3 to 15 record each intermediate value.
    ''' </summary>
    Private Sub 送金ID()
        Text23 = ""
        Dim intNum As Integer
        Dim intSumLen As Integer
        Dim intLen As Integer
        Dim intUBound As Integer
        Dim strChar As String
        Dim dblSum As Double
        Dim strSum As String
        Dim strParts(2) As String
        ' Hyphens are removed by splitting and rejoining; a ProductId without hyphens is used as
        ' is. The size given in the Dim is discarded, because Split returns a new array.
        strParts = Split(Value03, "-")
        intUBound = UBound(strParts)
        Dim strLog As String
        Dim strFirst As String
        Dim strLast As String
        Dim strLine As String
        Dim intMax As Integer
        Dim intSel As Integer
        Dim idx As Integer
        If intUBound = 0 Then
            Text23 = Value03
        Else
            For i As Integer = 0 To intUBound
                Text23 &= strParts(i)
            Next
        End If
        ' Value05 is fixed here, so the Select below always takes the "Windows NT" branch and
        ' prefixes "2".
        Value05 = "Windows NT"
        strLine = " 1  " & Value05
        strLog = strLine & vbCrLf
        strLine = " 2  " & Value03
        strLog = strLog & strLine & vbCrLf
        Select Case Value05
            Case "Windows 98"
                Text23 = "1" & Text23
            Case "Windows NT", "Microsoft Windows XP"
                Text23 = "2" & Text23
        End Select
        Text24 = Text23
        strLine = " 3  " & Text23
        strLog = strLog & strLine & vbCrLf
        ' intLen is taken before truncation. The string is then cut to 21 characters or
        ' right-padded with "1". Example: ProductId "12345-67890" gives "1234567890", then
        ' "21234567890" (11 characters), then ten "1"s are appended: "212345678901111111111".
        intLen = Len(Text23)
        If intLen > 21 Then
            Text23 = Mid(Text23, 1, 21)
        End If
        strLine = "    　　--- 合計 21文字 以内に制限"
        strLog = strLog & strLine & vbCrLf
        If intLen < 21 Then
            Text23 &= New String("1"c, 21 - intLen)
        End If
        RowLabels(3) = Text23
        intMax = 10
        ' ReDim clears AppState.Rows to indexes 0 to 10. After each CodeTables.FillArrayNN call,
        ' the matching entry from 1 to 10 is read into RowLabels, and one of those entries is
        ' picked below.
        ReDim AppState.Rows(intMax)
        CodeTables.FillArray01()
        RowLabels(4) = "文字配列01  →　" & AppState.Rows(1)
        strLine = " 4  " & RowLabels(4)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray02()
        RowLabels(5) = "文字配列02  →　" & AppState.Rows(2)
        strLine = " 5  " & RowLabels(5)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray03()
        RowLabels(6) = "文字配列03  →　" & AppState.Rows(3)
        strLine = " 6  " & RowLabels(6)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray04()
        RowLabels(7) = "文字配列04  →　" & AppState.Rows(4)
        strLine = " 7  " & RowLabels(7)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray05()
        RowLabels(8) = "文字配列05  →　" & AppState.Rows(5)
        strLine = " 8  " & RowLabels(8)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray06()
        RowLabels(9) = "文字配列06  →　" & AppState.Rows(6)
        strLine = " 9  " & RowLabels(9)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray07()
        RowLabels(10) = "文字配列07  →　" & AppState.Rows(7)
        strLine = "10  " & RowLabels(10)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray08()
        RowLabels(11) = "文字配列08  →　" & AppState.Rows(8)
        strLine = "11  " & RowLabels(11)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray09()
        RowLabels(12) = "文字配列09  →　" & AppState.Rows(9)
        strLine = "12  " & RowLabels(12)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray10()
        RowLabels(13) = "文字配列10  →　" & AppState.Rows(10)
        strLine = "13  " & RowLabels(13)
        strLog = strLog & strLine & vbCrLf
        ' Checksum: Val turns each character into its digit value, and letters count as 0. For
        ' "212345678901111111111" the sum is 57. Str puts a leading space before a non-negative
        ' number, hence the Trim.
        dblSum = 0
        For idx = 1 To 21
            strChar = Mid(Text23, idx, 1)
            intNum = CInt(Val(strChar))
            dblSum += intNum
        Next
        strSum = Str(dblSum)
        strSum = Trim(strSum)
        intSumLen = Len(strSum)
        ' The last digit of the sum selects the row, so 57 selects Rows(7). A last digit of 0 maps
        ' to Rows(10), which keeps the pick in 1 to 10 and never uses slot 0.
        intSel = CInt(Val(Mid(strSum, intSumLen, 1)))
        If intSel = 0 Then
            intSel = 10
        End If
        RowLabels(14) = "選択番号 　 →　" & Trim(Str(intSel))
        strLine = "14  " & RowLabels(14)
        strLog = strLog & strLine & vbCrLf
        Text26 = AppState.Rows(intSel)
        RowLabels(15) = "連絡番号    →　" & Text26
        strLine = "15  " & RowLabels(15)
        strLog = strLog & strLine & vbCrLf
        strFirst = RowLabels(1)
        strLast = RowLabels(15)
        Call 送金ID_変換()
    End Sub
    ''' <summary>
    ''' Forces Text26 to 14 characters, by truncating or padding with "1", and writes it back to the
    ''' field. The first two characters choose the prefix: "1-" gives WN, "2-" gives NT, and
    ''' anything else QQ. The 3-character groups at positions 3, 6, 9 and 12 are each read as
    ''' decimal, converted to hexadecimal and passed through 送金ID_文字変換 with modes 2 to 5. The 2nd
    ''' and 3rd characters of each result are kept. Text29 is the prefix, a hyphen and these eight
    ''' characters.
    ''' </summary>
    Private Sub 送金ID_変換()
        Dim strResult As String = ""
        Dim intVal1 As Integer, intVal2 As Integer, intVal3 As Integer, intVal4 As Integer
        Dim strPart0 As String, strPart1 As String, strPart2 As String, strPart3 As String, strPart4 As String
        Dim strHead As String
        Dim strDigits1 As String, strDigits2 As String, strDigits3 As String, strDigits4 As String
        Dim strHex1 As String, strHex2 As String, strHex3 As String, strHex4 As String
        Dim strHex As String
        Dim strWork1 As String, strWork2 As String, strWork3 As String, strWork4 As String
        Dim intMode As Integer
        Dim intLen As Integer = Len(Text26)
        If intLen > 14 Then
            Text26 = Mid(Text26, 1, 14)
        End If
        If intLen < 14 Then
            Text26 &= New String("1"c, 14 - intLen)
        End If
        strHead = Mid(Text26, 1, 2)
        Dim strKind As String
        Select Case strHead
            Case "1-"
                strKind = "WN"
            Case "2-"
                strKind = "NT"
            Case Else
                strKind = "QQ"
        End Select
        strPart0 = strKind & "-"
        strDigits1 = Mid(Text26, 3, 3)
        ' Val reads leading digits and stops at the first other character, so "ABC" gives 0.
        ' Worked examples for mode 2: "255" → "FF" → "FFE" → kept "FE"; "005" → "5" → "E5T" →
        ' "5T"; "256" → "100" → "1LL" → "LL"; "000" → "0" → "E0T" → "EST" → "ST".
        intVal1 = CInt(Val(strDigits1))
        strHex1 = Hex(intVal1)
        strHex = strHex1
        intMode = 2
        Call 送金ID_文字変換(intMode, strHex, strResult)
        strWork1 = strResult
        strPart1 = Mid(strWork1, 2, 2)
        strDigits2 = Mid(Text26, 6, 3)
        intVal2 = CInt(Val(strDigits2))
        strHex2 = Hex(intVal2)
        strHex = strHex2
        intMode = 3
        Call 送金ID_文字変換(intMode, strHex, strResult)
        strWork2 = strResult
        strPart2 = Mid(strWork2, 2, 2)
        strDigits3 = Mid(Text26, 9, 3)
        intVal3 = CInt(Val(strDigits3))
        strHex3 = Hex(intVal3)
        strHex = strHex3
        intMode = 4
        Call 送金ID_文字変換(intMode, strHex, strResult)
        strWork3 = strResult
        strPart3 = Mid(strWork3, 2, 2)
        strDigits4 = Mid(Text26, 12, 3)
        intVal4 = CInt(Val(strDigits4))
        strHex4 = Hex(intVal4)
        strHex = strHex4
        intMode = 5
        Call 送金ID_文字変換(intMode, strHex, strResult)
        strWork4 = strResult
        strPart4 = Mid(strWork4, 2, 2)
        Text29 = strPart0 & strPart1 & strPart2 & strPart3 & strPart4
    End Sub
    ''' <summary>
    ''' For hex strings of 1 to 3 characters, which covers 0 to 999 (999 is "3E7"), and for modes 1
    ''' to 5, the result has three characters. With three digits, each "0" is replaced by the mode's
    ''' letter. One digit is wrapped in a mode-specific pair of letters, and two digits get a
    ''' mode-specific suffix. Any "0" in those three characters is then replaced from a second set
    ''' of letters.
    ''' </summary>
    Private Sub 送金ID_文字変換(ByVal 変換種別 As Object, ByVal 変換元 As Object, ByRef 変換後 As Object)
        Dim strLen As Integer = Len(変換元)
        Dim strChar As String
        Dim WorkStr As String
        Dim cnt As Integer
        Dim cnt2 As Integer
        If strLen = 3 Then
            WorkStr = ""
            For cnt = 1 To 3
                strChar = Mid(変換元, cnt, 1)
                If strChar = "0" Then
                    Select Case 変換種別
                        Case 1
                            strChar = "J"
                        Case 2
                            strChar = "L"
                        Case 3
                            strChar = "V"
                        Case 4
                            strChar = "D"
                        Case 5
                            strChar = "Z"
                    End Select
                End If
                WorkStr &= strChar
            Next
            変換後 = WorkStr
            Exit Sub
        End If
        ' Examples for mode 3: "7" gives "W7Q"; "0" gives "W0Q", which the zero pass below turns
        ' into "WFQ"; "1A" gives "1AW".
        Select Case strLen
            Case 1
                Select Case 変換種別
                    Case 1
                        変換後 = "Z" & 変換元 & "U"
                    Case 2
                        変換後 = "E" & 変換元 & "T"
                    Case 3
                        変換後 = "W" & 変換元 & "Q"
                    Case 4
                        変換後 = "X" & 変換元 & "A"
                    Case 5
                        変換後 = "R" & 変換元 & "P"
                End Select
            Case 2
                Select Case 変換種別
                    Case 1
                        変換後 = 変換元 & "Z"
                    Case 2
                        変換後 = 変換元 & "E"
                    Case 3
                        変換後 = 変換元 & "W"
                    Case 4
                        変換後 = 変換元 & "X"
                    Case 5
                        変換後 = 変換元 & "K"
                End Select
        End Select
        ' Any "0" seen here comes from the hex digits, since none of the added letters is "0".
        WorkStr = ""
        For cnt2 = 1 To 3
            strChar = Mid(変換後, cnt2, 1)
            If strChar = "0" Then
                Select Case 変換種別
                    Case 1
                        strChar = "M"
                    Case 2
                        strChar = "S"
                    Case 3
                        strChar = "F"
                    Case 4
                        strChar = "Z"
                    Case 5
                        strChar = "K"
                End Select
            End If
            WorkStr &= strChar
        Next
        変換後 = WorkStr
    End Sub
    ''' <summary>
    ''' Starts like 送金ID, then reverses the digits and regroups them before the digit sum picks a
    ''' row from the FillArray51 to 60 set. The picked row becomes Text28, is shown in TextBox5, and
    ''' 暗証番号作成 turns it into Text30. Text23 and AppState.Rows from 送金ID are overwritten here; 送金ID
    ''' has already copied its pick into Text26.
    ''' </summary>
    Private Sub 連絡番号()
        Dim intNum As Integer
        Dim intSumLen As Integer
        Dim intLen As Integer
        Dim intUBound As Integer
        Dim strChar As String
        Dim dblSum As Double
        Dim strSum As String
        Dim strLog As String = ""
        Text23 = ""
        Dim strParts(2) As String
        strParts = Split(Value03, "-")
        intUBound = UBound(strParts)
        Dim strFirst As String
        Dim strLast As String
        Dim strLine As String
        Dim strOrig As String
        Dim strA As String, strB As String, strC As String, strD As String
        Dim intMax As Integer
        Dim intSel As Integer
        Dim idxRev As Integer
        Dim idx As Integer
        If intUBound = 0 Then
            Text23 = Value03
        Else
            For i As Integer = 0 To intUBound
                Text23 &= strParts(i)
            Next
        End If
        Value05 = "Windows NT"
        strLine = " 1  " & Value05
        strLog = strLine & vbCrLf
        strLine = " 2  " & Value03
        strLog = strLog & strLine & vbCrLf
        Select Case Value05
            Case "Windows 98"
                Text23 = "1" & Text23
            Case "Windows NT", "Microsoft Windows XP"
                Text23 = "2" & Text23
        End Select
        intLen = Len(Text23)
        If intLen > 21 Then
            Text23 = Mid(Text23, 1, 21)
        End If
        If intLen < 21 Then
            Text23 &= New String("1"c, 21 - intLen)
        End If
        strOrig = Text23
        Text23 = ""
        ' Reverses only the first intLen characters, where intLen is the length before padding.
        ' Example: "21234567890" (11 characters) becomes "09876543212"; the padding "1"s are
        ' dropped here and added back below.
        For idxRev = intLen To 1 Step -1
            Text23 &= Mid(strOrig, idxRev, 1)
        Next
        strOrig = Text23
        Text23 = ""
        ' Pieces of 5, 5, 5 and 6 characters are reordered C, A, D, B. For the example, A="09876",
        ' B="54321", C="2" and D="", giving "20987654321". A result that does not start with "2"
        ' has its first character replaced by "2".
        strA = Mid(strOrig, 1, 5)
        strB = Mid(strOrig, 6, 5)
        strC = Mid(strOrig, 11, 5)
        strD = Mid(strOrig, 16, 6)
        Text23 = strC & strA & strD & strB
        If Mid(Text23, 1, 1) = "2" Then
        Else
            Text23 = "2" & Mid(Text23, 2, 20)
        End If
        ' Applies the 21-character rule again using the original intLen, so the example is padded
        ' to "209876543211111111111".
        If intLen > 21 Then
            Text23 = Mid(Text23, 1, 21)
        End If
        If intLen < 21 Then
            Text23 &= New String("1"c, 21 - intLen)
        End If
        ColumnLabels(3) = Text23
        strLine = " 3  " & ColumnLabels(3)
        strLog = strLog & strLine & vbCrLf
        strLine = "    　　--- 合計 21文字 以内に制限"
        strLog = strLog & strLine & vbCrLf
        intMax = 10
        ReDim AppState.Rows(intMax)
        CodeTables.FillArray51()
        ColumnLabels(4) = "文字配列51  →　" & AppState.Rows(1)
        strLine = " 4  " & ColumnLabels(4)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray52()
        ColumnLabels(5) = "文字配列52  →　" & AppState.Rows(2)
        strLine = " 5  " & ColumnLabels(5)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray53()
        ColumnLabels(6) = "文字配列53  →　" & AppState.Rows(3)
        strLine = " 6  " & ColumnLabels(6)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray54()
        ColumnLabels(7) = "文字配列54  →　" & AppState.Rows(4)
        strLine = " 7  " & ColumnLabels(7)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray55()
        ColumnLabels(8) = "文字配列55  →　" & AppState.Rows(5)
        strLine = " 8  " & ColumnLabels(8)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray56()
        ColumnLabels(9) = "文字配列56  →　" & AppState.Rows(6)
        strLine = " 9  " & ColumnLabels(9)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray57()
        ColumnLabels(10) = "文字配列57  →　" & AppState.Rows(7)
        strLine = "10  " & ColumnLabels(10)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray58()
        ColumnLabels(11) = "文字配列58  →　" & AppState.Rows(8)
        strLine = "11  " & ColumnLabels(11)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray59()
        ColumnLabels(12) = "文字配列59  →　" & AppState.Rows(9)
        strLine = "12  " & ColumnLabels(12)
        strLog = strLog & strLine & vbCrLf
        CodeTables.FillArray60()
        ColumnLabels(13) = "文字配列60  →　" & AppState.Rows(10)
        strLine = "13  " & ColumnLabels(13)
        strLog = strLog & strLine & vbCrLf
        ' For "209876543211111111111" the sum is 57, so entry 7 of this second set is chosen. A
        ' last digit of 0 again maps to 10.
        dblSum = 0
        For idx = 1 To 21
            strChar = Mid(Text23, idx, 1)
            intNum = CInt(Val(strChar))
            dblSum += intNum
        Next
        strSum = Str(dblSum)
        strSum = Trim(strSum)
        intSumLen = Len(strSum)
        intSel = CInt(Val(Mid(strSum, intSumLen, 1)))
        If intSel = 0 Then
            intSel = 10
        End If
        ColumnLabels(14) = "選択番号 　 →　" & Trim(Str(intSel))
        strLine = "14  " & ColumnLabels(14)
        strLog = strLog & strLine & vbCrLf
        Text28 = AppState.Rows(intSel)
        TextBox5.Text = Text28
        ColumnLabels(15) = "連絡番号    →　" & Text28
        strLine = "15  " & ColumnLabels(15)
        strLog = strLog & strLine & vbCrLf
        strFirst = RowLabels(1)
        strLast = ColumnLabels(15)
        Call 暗証番号作成()
    End Sub
    ''' <summary>
    ''' Same steps as 送金ID_変換, but on Text28 and with 暗証番号_文字変換, and it also writes the 14-character
    ''' form back to Text28. The 11-character code, "XX-" plus four 2-character parts, is extended
    ''' with its 10th and 6th characters. Those are the first characters of the fourth and second
    ''' parts. The result is the 13-character Text30 that Button3_Click compares with TextBox2.
    ''' </summary>
    Private Sub 暗証番号作成()
        Dim strResult As String = ""
        Dim intVal1 As Integer, intVal2 As Integer, intVal3 As Integer, intVal4 As Integer
        Dim strPart0 As String, strPart1 As String, strPart2 As String, strPart3 As String, strPart4 As String
        Dim strHead As String
        Dim strDigits1 As String, strDigits2 As String, strDigits3 As String, strDigits4 As String
        Dim strHex1 As String, strHex2 As String, strHex3 As String, strHex4 As String
        Dim strHex As String
        Dim strWork1 As String, strWork2 As String, strWork3 As String, strWork4 As String
        Dim intMode As Integer
        Dim intLen As Integer
        Dim strCode As String = ""
        intLen = Len(Text28)
        If intLen > 14 Then
            Text28 = Mid(Text28, 1, 14)
        End If
        If intLen < 14 Then
            Text28 &= New String("1"c, 14 - intLen)
        End If
        strHead = Mid(Text28, 1, 2)
        Dim strKind As String
        Select Case strHead
            Case "1-"
                strKind = "WN"
            Case "2-"
                strKind = "NT"
            Case Else
                strKind = "QQ"
        End Select
        strPart0 = strKind & "-"
        strDigits1 = Mid(Text28, 3, 3)
        intVal1 = CInt(Val(strDigits1))
        strHex1 = Hex(intVal1)
        strHex = strHex1
        intMode = 2
        Call 暗証番号_文字変換(intMode, strHex, strResult)
        strWork1 = strResult
        strPart1 = Mid(strWork1, 2, 2)
        strDigits2 = Mid(Text28, 6, 3)
        intVal2 = CInt(Val(strDigits2))
        strHex2 = Hex(intVal2)
        strHex = strHex2
        intMode = 3
        Call 暗証番号_文字変換(intMode, strHex, strResult)
        strWork2 = strResult
        strPart2 = Mid(strWork2, 2, 2)
        strDigits3 = Mid(Text28, 9, 3)
        intVal3 = CInt(Val(strDigits3))
        strHex3 = Hex(intVal3)
        strHex = strHex3
        intMode = 4
        Call 暗証番号_文字変換(intMode, strHex, strResult)
        strWork3 = strResult
        strPart3 = Mid(strWork3, 2, 2)
        strDigits4 = Mid(Text28, 12, 3)
        intVal4 = CInt(Val(strDigits4))
        strHex4 = Hex(intVal4)
        strHex = strHex4
        intMode = 5
        Call 暗証番号_文字変換(intMode, strHex, strResult)
        strWork4 = strResult
        strPart4 = Mid(strWork4, 2, 2)
        strCode = strPart0 & strPart1 & strPart2 & strPart3 & strPart4
        ' Example: the code "NT-ABCDEFGH" gets "G" and then "C" appended, giving "NT-ABCDEFGHGC".
        Text30 = strCode & Mid(strCode, 10, 1) & Mid(strCode, 6, 1)
    End Sub
    ''' <summary>
    ''' Same shape as 送金ID_文字変換, with its own letters. Examples for mode 2: "7" gives "A7E"; "0"
    ''' gives "A0E", which becomes "ATE"; "1A" gives "1AD".
    ''' </summary>
    Private Sub 暗証番号_文字変換(ByVal 変換種別 As Object, ByVal 変換元 As Object, ByRef 変換後 As Object)
        Dim strLen As Integer = Len(変換元)
        Dim strChar As String
        Dim WorkStr As String
        Dim cnt As Integer
        Dim cnt2 As Integer
        If strLen = 3 Then
            WorkStr = ""
            For cnt = 1 To 3
                strChar = Mid(変換元, cnt, 1)
                If strChar = "0" Then
                    Select Case 変換種別
                        Case 1
                            strChar = "F"
                        Case 2
                            strChar = "Q"
                        Case 3
                            strChar = "K"
                        Case 4
                            strChar = "S"
                        Case 5
                            strChar = "Y"
                    End Select
                End If
                WorkStr &= strChar
            Next
            変換後 = WorkStr
            Exit Sub
        End If
        Select Case strLen
            Case 1
                Select Case 変換種別
                    Case 1
                        変換後 = "U" & 変換元 & "H"
                    Case 2
                        変換後 = "A" & 変換元 & "E"
                    Case 3
                        変換後 = "H" & 変換元 & "R"
                    Case 4
                        変換後 = "S" & 変換元 & "B"
                    Case 5
                        変換後 = "Q" & 変換元 & "A"
                End Select
            Case 2
                Select Case 変換種別
                    Case 1
                        変換後 = 変換元 & "H"
                    Case 2
                        変換後 = 変換元 & "D"
                    Case 3
                        変換後 = 変換元 & "V"
                    Case 4
                        変換後 = 変換元 & "D"
                    Case 5
                        変換後 = 変換元 & "L"
                End Select
        End Select
        WorkStr = ""
        For cnt2 = 1 To 3
            strChar = Mid(変換後, cnt2, 1)
            If strChar = "0" Then
                Select Case 変換種別
                    Case 1
                        strChar = "V"
                    Case 2
                        strChar = "T"
                    Case 3
                        strChar = "D"
                    Case 4
                        strChar = "Y"
                    Case 5
                        strChar = "I"
                End Select
            End If
            WorkStr &= strChar
        Next
        変換後 = WorkStr
    End Sub
    ''' <summary>
    ''' Text27 holds three lines: the full OS name, the platform, and
    ''' Environment.OSVersion.VersionString, with no line break after the last. It is shown in
    ''' TextBox6 and copied into both clipboard reports.
    ''' </summary>
    Private Sub OS情報()
        Dim osInfo As System.OperatingSystem
        Dim strFullName As String
        Dim strPlatform As String
        Dim strVersion As String
        Dim lngVirtual As Long
        Dim lngPhysical As Long
        Dim strData As String = My.Computer.Info.OSFullName & vbCrLf
        strData = strData & My.Computer.Info.OSPlatform & vbCrLf
        osInfo = System.Environment.OSVersion
        strData &= osInfo.VersionString
        Text27 = strData
        TextBox6.Text = Text27
        strFullName = My.Computer.Info.OSFullName
        strPlatform = My.Computer.Info.OSPlatform
        strVersion = My.Computer.Info.OSVersion
        lngPhysical = CLng(My.Computer.Info.TotalPhysicalMemory)
        lngVirtual = CLng(My.Computer.Info.TotalVirtualMemory)
    End Sub
#End Region

#Region "フォーム表示及びシェアウェア登録周り"
    ''' <summary>
    ''' Hides both entry fields, their labels and Button3. It then puts Label10 and Button1 on the
    ''' same row at y=433 and relabels Button1 as the close button.
    ''' </summary>
    Private Sub 情報_登録済み()                        '新規処理
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        Button3.Visible = False
        '
        Label10.Location = New Point(25, 433)
        '
        Button1.Width = 148
        Button1.Location = New Point(412, 433)
        Button1.Text = "終   了"
        Button1.Focus()
    End Sub

    ''' <summary>
    ''' Both boxes must be filled. The trimmed TextBox2 must equal the Text30 computed at load by
    ''' 暗証番号作成, and the trimmed TextBox3 must equal the fixed phrase. Each failure beeps and returns
    ''' with nothing changed. Only when both checks pass is the layout switched, TitleText set to
    ''' the value that Form15_Load tests, and RegistrationModule.ExportDriveFile called.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strMsg As String = ""
        If TextBox2.Text = "" Or TextBox3.Text = "" Then
            System.Media.SystemSounds.Exclamation.Play()
            Exit Sub
        End If
        If Trim(TextBox2.Text) = Text30 Then
        Else
            System.Media.SystemSounds.Exclamation.Play()
            strMsg = "暗証番号が間違っています。" & vbCrLf & vbCrLf
            MsgBox(strMsg, MsgBoxStyle.OkOnly, "暗証番号がちがいます。")
            Exit Sub
        End If
        If Trim(TextBox3.Text) = "PASSPHRASE_PLACEHOLDER" Then
        Else
            System.Media.SystemSounds.Exclamation.Play()
            strMsg = "合い言葉が間違っています。" & vbCrLf & vbCrLf
            MsgBox(strMsg, MsgBoxStyle.OkOnly, "海！、山！")
            Exit Sub
        End If
        strMsg = "  『よろずや 2019』 の登録、ありがとうございます。  " & vbCrLf & vbCrLf
        strMsg &= "良きソフトになるよう、仕上げていきたいと思います。" & vbCrLf & vbCrLf
        MsgBox(strMsg, MsgBoxStyle.OkOnly, "登録ﾕｰｻﾞｰです！！")
        Call 情報_登録済み()
        TitleText = "登録ﾕｰｻﾞｰ"
        RegistrationModule.ExportDriveFile()
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
    End Sub

    ''' <summary>
    ''' The report goes onto the clipboard before the mail handler starts, so it is already there
    ''' even if the launch fails.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call 送金済み連絡()
        Try
            System.Diagnostics.Process.Start("mailto:author@mail.example")
            LinkLabel1.LinkVisited = True
        Catch ex As Exception
            MessageBox.Show("ﾒｰﾙｿﾌﾄが起動出来ませんでした。" & vbCrLf & "ｴﾗｰの内容：" & ex.Message)
        End Try
    End Sub
#End Region

#Region "シェアウェア情報"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call 送金済み連絡()
    End Sub
    ''' <summary>
    ''' The report lists ProductId, Text28, Text26, ProductName, the OS text, the three encoded
    ''' lines from 構成情報 and the edition line. Text26 and Text28 appear in the 14-character form they
    ''' were given during load.
    ''' </summary>
    Private Sub 送金済み連絡()
        Clipboard.Clear()
        Dim strData As String
        Dim tab3 As String = vbTab & vbTab & vbTab
        Dim tab2 As String = vbTab & vbTab

        strData = ""
        strData &= "送金済みです、確認後ﾕｰｻﾞｰ登録をお願いします。" & vbCrLf & vbCrLf
        strData &= Value03 & vbCrLf
        strData = strData & Text28 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & Text26 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData &= Value04 & vbCrLf
        strData = strData & Text27 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & CPU名_先 & vbCrLf
        strData = strData & ホスト名_先 & vbCrLf
        strData = strData & OSVer_先 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & "【よろずや2019】 " & CustomerName & " 版" & vbCrLf
        strData &= "シェアウェア版" & vbCrLf

        Clipboard.SetText(strData)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call 連絡番号送付() 'シェアウェア送金ID_連絡番号ｸﾘｯﾌﾟﾎﾞｰﾄﾞ複写
    End Sub
    ''' <summary>
    ''' Same body as 送金済み連絡; only the opening sentence differs.
    ''' </summary>
    Private Sub 連絡番号送付()
        Clipboard.Clear()
        Dim strData As String
        Dim tab3 As String = vbTab & vbTab & vbTab
        Dim tab2 As String = vbTab & vbTab

        strData = ""
        strData &= "ﾕｰｻﾞｰ登録を前提に、作者の存在確認を行っています。" & vbCrLf & vbCrLf
        strData &= Value03 & vbCrLf
        strData = strData & Text28 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & Text26 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData &= Value04 & vbCrLf
        strData = strData & Text27 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & CPU名_先 & vbCrLf
        strData = strData & ホスト名_先 & vbCrLf
        strData = strData & OSVer_先 & vbCrLf
        strData &= "-----------------------------" & vbCrLf
        strData = strData & "【よろずや2019】 " & CustomerName & " 版" & vbCrLf
        strData &= "シェアウェア版" & vbCrLf

        Clipboard.SetText(strData)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call 終了サブ()
    End Sub
    ''' <summary>
    ''' The flag changes before Dispose, so the FormClosing handler skips 終了サブ if closing is raised.
    ''' The other forms are shown afterwards through their My.Forms default instances, and focus
    ''' moves to DataGridView1 on MainForm.
    ''' </summary>
    Private Sub 終了サブ()
        UserNo_終了No = "終了OK"
        Me.Dispose()

        My.Forms.MainForm.Show()
        My.Forms.MaterialMasterForm.Show()
        My.Forms.MaterialForm.Show()
        My.Forms.MainForm.DataGridView1.Focus()
    End Sub
#End Region

End Class
