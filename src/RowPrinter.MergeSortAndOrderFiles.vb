' Gives each cutting detail row a grouping key, merges rows that share a key by adding up their
' quantities and sheet counts, and sorts both the detail rows and the gr_tasho_col summary rows
' with a gap-halving exchange sort. It also loads two name-order tables from files in the memo
' folder. ResolveRowLabels fills CuttingData.DetailKeys index by index alongside
' CuttingData.Details, and CompactAndMergeRows and SortLabelsWithRows both depend on those two
' arrays staying paired. Every array here is used from index 1, with the count taken from
' AppState.Limit or AppState.Flag01, and the two loaders record how many entries they read in
' AppState.Step01 and AppState.Step02.
Partial Module RowPrinter
    Public Sub ResolveRowLabels()

        Dim Wrd(5) As String

        Dim Syouhin As String
        Dim Suu As Single
        Dim Tan As Integer
        Dim season As Integer
        Dim sit_name As String
        Dim bikou As String
        Dim It_knm As String

        Dim key As String = ""

        ' DetailKeys is sized to match Details, and the loop starts at 1, so entry 0 stays empty.
        ReDim CuttingData.DetailKeys(AppState.Limit)

        Dim key2, sKey As String
        sKey = ""
        For ix = 1 To AppState.Limit
            '品名
            Syouhin = Trim(CuttingData.Details(ix).ItemName)
            Suu = CuttingData.Details(ix).Size
            Tan = CuttingData.Details(ix).Quantity
            season = CuttingData.Details(ix).Sheets
            sit_name = Trim(CuttingData.Details(ix).SiteName)
            bikou = Trim(CuttingData.Details(ix).tanbi)

            ' Both outputs are reset before each call, so nothing from the previous row carries
            ' into this one. Whatever key2 holds after BuildMemberKey returns becomes this row's
            ' key, and it is built from the trimmed item name, site name and tanbi only.
            key2 = ""
            sKey = ""

            AppState.CurrentProjectName = AppState.CurrentProjectName

            BuildMemberKey(Syouhin, sit_name, bikou, sKey, key2)

            sKey = sKey
            key2 = key2
            CuttingData.DetailKeys(ix) = key2
        Next ix

    End Sub
    Public Sub CompactAndMergeRows()

        'データ整理

        Dim Ask As String
        'データの繰り返し(1)   ルート(仮)にセット
        ReDim CuttingData.WorkDetails(AppState.Limit)
        ReDim CuttingData.WorkKeys(AppState.Limit)

        ' Rows and keys are copied aside first, because Details and DetailKeys are recreated empty
        ' just below and then refilled in merged form.
        For ix = 1 To AppState.Limit
            CuttingData.WorkDetails(ix) = CuttingData.Details(ix) : CuttingData.WorkKeys(ix) = CuttingData.DetailKeys(ix)
        Next ix


        ReDim CuttingData.Details(AppState.Limit)
        ReDim CuttingData.DetailKeys(AppState.Limit)

        '               品 名
        '型番    数量     単価        枚数
        'i = 初回フラグ（0:初回 1:初回以降）

        Dim i, m As Integer
        m = 0
        i = 0

        Dim flg As String
        flg = "不一致"
        Dim sKey As String
        sKey = ""
        Dim cal_suu, cal_mei As Integer
        ' Row 1 always starts group 1. Each later row is checked against the m groups found so far
        ' and either starts a new group or is folded into the first group whose key matches. For
        ' example, keys A, B, A with quantities 2, 3, 5 give m = 2, group A ends with quantity 7,
        ' and Limit becomes 2.
        For r = 1 To AppState.Limit
            Select Case r
                Case 1
                    m = m + 1
                    CuttingData.Details(m) = CuttingData.WorkDetails(r)
                    CuttingData.DetailKeys(m) = CuttingData.WorkKeys(r)

                Case Else
                    flg = "不一致"
                    For j = 1 To m
                        sKey = CuttingData.WorkKeys(r)
                        If sKey = CuttingData.DetailKeys(j) Then
                            flg = "一致"
                            i = j
                            Exit For
                        End If
                    Next j
                    Select Case flg
                        Case "不一致"
                            m = m + 1
                            CuttingData.Details(m) = CuttingData.WorkDetails(r)
                            CuttingData.DetailKeys(m) = CuttingData.WorkKeys(r)
                        Case "一致"
                            '加算（数量・枚数）
                            cal_suu = CuttingData.Details(i).Quantity + CuttingData.WorkDetails(r).Quantity
                            cal_mei = CuttingData.Details(i).Sheets + CuttingData.WorkDetails(r).Sheets
                            CuttingData.Details(i).Quantity = cal_suu
                            CuttingData.Details(i).Sheets = cal_mei
                    End Select
            End Select
        Next r

        ' Limit now holds the group count. The arrays keep their old length, so entries above m
        ' stay at their defaults, and callers must not read past Limit.
        AppState.Limit = m

        For i = 1 To AppState.Limit
            CuttingData.Details(i).Mark = ""
        Next i


        ' The work copies are released once the merge is done, because only Details and DetailKeys
        ' hold data from here on.
        CuttingData.WorkDetails = Nothing
        CuttingData.WorkKeys = Nothing
    End Sub

    ''' <summary>
    ''' Sorts in descending order of DetailKeys and swaps Details at the same indices, so each key
    ''' stays with its row. The gap k starts at Limit \ 2 and halves each round. Each gap is passed
    ''' over until a pass makes no swap, so a Limit of 5 uses gaps 2 and then 1, and a Limit of 0 or
    ''' 1 sorts nothing.
    ''' </summary>
    Public Sub SortLabelsWithRows()

        Dim xin(1) As String            'ソート格納エリヤ（添え字: 1)

        'ソート処理
        Dim ix, s1, s2, xi, k, ke, y, nt As Single
        ReDim CuttingData.SwapDetails(1)                   'テンポラリーエリヤ(ルート)
        ix = 1

        s1 = AppState.Limit 'データ件数
        s2 = s1


        k = (s2 \ 2)  '２分の１
        Do Until k <= 0
            ke = s2 - k
            Do
                y = 0
                For xi = 1 To ke
                    ' The string comparison < moves the larger key forward, which is why the
                    ' result comes out descending.
                    If CuttingData.DetailKeys(xi) < CuttingData.DetailKeys(xi + k) Then
                        xin(1) = CuttingData.DetailKeys(xi)
                        CuttingData.DetailKeys(xi) = CuttingData.DetailKeys(xi + k)
                        CuttingData.DetailKeys(xi + k) = xin(1)
                        CuttingData.SwapDetails(1) = CuttingData.Details(xi)
                        CuttingData.Details(xi) = CuttingData.Details(xi + k)
                        CuttingData.Details(xi + k) = CuttingData.SwapDetails(1)
                        y = xi
                    End If
                Next xi
                ' y holds the index of the last swap in this pass, so the next pass only scans up
                ' to y - k. When y is 0 the pass made no swap, which ends the loop for this gap.
                ke = y - k
            Loop Until y = 0
            k = k \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Uses the same gap-halving sort, but on gr_tasho_col ordered by feld_11 descending. The count
    ''' comes from Flag01, and SwapSummaries holds one row during each swap.
    ''' </summary>
    Public Sub SortPartsByCodeDescending()

        'ソート処理
        Dim ix, s1, s2, xi, k, ke, y, nt As Single
        ReDim CuttingData.SwapSummaries(1)                   'テンポラリーエリヤ(ルート)
        ix = 1

        s1 = AppState.Flag01 'データ件数
        s2 = s1


        k = (s2 \ 2)  '２分の１
        Do Until k <= 0
            ke = s2 - k
            Do
                y = 0
                For xi = 1 To ke
                    If CuttingData.gr_tasho_col(xi).feld_11 < CuttingData.gr_tasho_col(xi + k).feld_11 Then
                        CuttingData.SwapSummaries(1) = CuttingData.gr_tasho_col(xi)
                        CuttingData.gr_tasho_col(xi) = CuttingData.gr_tasho_col(xi + k)
                        CuttingData.gr_tasho_col(xi + k) = CuttingData.SwapSummaries(1)
                        y = xi
                    End If
                Next xi
                ke = y - k
            Loop Until y = 0
            k = k \ 2
        Loop
    End Sub
    Public Sub SortPartsByCode()

        '****************************************************************************
        '機能 : コードの昇順並べ替え
        '****************************************************************************
        Dim ix, s1, s2, xi, k, ke, y, nt As Single

        'ソート処理
        ReDim CuttingData.SwapSummaries(1)                   'テンポラリーエリヤ(ルート)
        ix = 1

        s1 = AppState.Flag01 'データ件数
        s2 = s1


        k = (s2 \ 2)  '２分の１
        Do Until k <= 0
            ke = s2 - k
            Do
                y = 0
                For xi = 1 To ke
                    ' The > comparison makes this the ascending version of the sort above. The
                    ' loop structure is otherwise identical.
                    If CuttingData.gr_tasho_col(xi).feld_11 > CuttingData.gr_tasho_col(xi + k).feld_11 Then
                        CuttingData.SwapSummaries(1) = CuttingData.gr_tasho_col(xi)
                        CuttingData.gr_tasho_col(xi) = CuttingData.gr_tasho_col(xi + k)
                        CuttingData.gr_tasho_col(xi + k) = CuttingData.SwapSummaries(1)
                        y = xi
                    End If
                Next xi
                ke = y - k
            Loop Until y = 0
            k = k \ 2
        Loop
        'データ処理：終了
        '****************************************************************************
    End Sub

    ''' <summary>
    ''' Reads the part-order file one line at a time, strips enclosing quotes through
    ''' StripEnclosingQuotes, and skips any line whose first character is ";". Each remaining name
    ''' is stored at the next index of PartOrder.
    ''' </summary>
    Public Sub LoadPartSequence()

        Dim d_Cd, in_name As String
        d_Cd = ""
        Dim CN As Integer
        CN = 0

        Dim in_cd, bu_hn As String
        bu_hn = ""
        Dim num As Integer
        num = 0

        '・ファイルを配列にセット
        Dim ln As Integer = 901
        Dim InNum As Integer
        ' The table is first sized to index 901 and then trimmed to the number of entries actually
        ' read.
        ReDim CuttingData.PartOrder(ln)
        InNum = FreeFile()                                          '空いてるファイル番号を取得
        Dim Path As String
        Path = AppState.MemoFolder & "\F27_部材並順.DAT"
        FileOpen(InNum, Path, OpenMode.Input)                  '入力モードでオープン
        CN = 0
        Do Until EOF(InNum)
            in_name = LineInput(InNum)  '一行読み込む

            RegistrationModule.StripEnclosingQuotes(in_name, bu_hn)

            d_Cd = Mid(bu_hn, 1, 1)
            If d_Cd = ";" Then GoTo nx_fs
            CN = CN + 1
            CuttingData.PartOrder(CN).PartName = bu_hn
            ' SortNo is 901 minus the entry's position, padded to three digits. The first name
            ' read gets "900" and the second gets "899", so names earlier in the file carry larger
            ' numbers.
            num = ln - CN : CuttingData.PartOrder(CN).SortNo = num.ToString.PadLeft(3, "0"c)    ' "001"
nx_fs:
        Loop
        FileClose(InNum)                                               'ファイルclose
        ' Step01 holds the number of non-comment entries. ReDim Preserve then cuts PartOrder down
        ' to that count and keeps the stored entries.
        AppState.Step01 = CN                                                     'メモリ数の値保存

        ReDim Preserve CuttingData.PartOrder(AppState.Step01)
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' Works the same way as LoadPartSequence, but reads the material-order file into
    ''' MaterialOrder. Numbers run from "900" downward, and the count is stored in Step02 before the
    ''' array is trimmed.
    ''' </summary>
    Public Sub LoadMaterialSequence()

        Dim d_Cd, in_name As String
        d_Cd = ""
        Dim CN As Integer
        CN = 0

        Dim in_cd, bu_hn As String
        bu_hn = ""
        Dim num As Integer
        num = 0

        '・ファイルを配列にセット
        Dim ln As Integer = 901
        Dim InNum As Integer
        ReDim CuttingData.MaterialOrder(ln)
        InNum = FreeFile()                                          '空いてるファイル番号を取得
        Dim Path As String
        Path = AppState.MemoFolder & "\F27_材質並順.DAT"
        FileOpen(InNum, Path, OpenMode.Input)                  '入力モードでオープン
        CN = 0
        Do Until EOF(InNum)
            in_name = LineInput(InNum)  '一行読み込む

            RegistrationModule.StripEnclosingQuotes(in_name, bu_hn)

            d_Cd = Mid(bu_hn, 1, 1)
            If d_Cd = ";" Then GoTo nx_fs
            CN = CN + 1
            CuttingData.MaterialOrder(CN).MaterialName = bu_hn
            num = ln - CN : CuttingData.MaterialOrder(CN).SortNo = num.ToString.PadLeft(3, "0"c)    ' "001"
nx_fs:
        Loop
        FileClose(InNum)                                               'ファイルclose
        AppState.Step02 = CN                                                     'メモリ数の値保存

        ReDim Preserve CuttingData.MaterialOrder(AppState.Step02)

    End Sub


End Module
