' Reads and rewrites a quoted-line settings file in MemoFolder to decide and record whether
' AppState.TitleText reports a registered user. It also rewrites similar files with sheet names,
' measures text width, and builds a deduplicated part list from the master files. Every file line
' is stored wrapped in double quotes and is unwrapped with StripEnclosingQuotes. Lines starting
' with ";" are treated as non-entries, and the other lines are key=value pairs. ExportDriveFile
' writes the marker values that CheckUserRegistration accepts for the current TitleText.
Partial Module RegistrationModule

    ''' <summary>
    ''' as1 is the number of lines to read, so the file must hold at least that many lines or
    ''' LineInput fails. TitleText starts as registered and each failed check switches it to
    ''' unregistered. No later step switches it back.
    ''' </summary>
    Public Sub CheckUserRegistration(ByVal as1 As Object)

        Dim k As Integer
        Dim id As Object

        AppState.TitleText = "登録ﾕｰｻﾞｰ"

        Dim valueBuf, bu1_1, bu1_3, bu1_5, bu2_9, bu1_9, rtn As String
        Dim ah_bu1_1, k9 As Integer
        Dim abo, acf1, acj3, acj4, i, lineBuf As String
        Dim msd As String
        Dim fn, ba As String

        ' /// 初期化(明細移動) ///
        msd = ""
        ' Each flag records which check failed. They are only reassigned to themselves at the end,
        ' so the caller sees the result solely through AppState.
        bu1_1 = "Pass"
        bu1_3 = "Pass"
        bu1_5 = "Pass"
        bu2_9 = "Pass"
        bu1_9 = "Pass"
        rtn = "Pass"

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ''/ファイルオープン
        ah_bu1_1 = FreeFile()
        fn = AppState.MemoFolder & "\F01_ﾄﾞﾗｲﾌﾞ.DAT"
        FileOpen(ah_bu1_1, fn, OpenMode.Input)


        ' //// ファイルの項目数分ループ

        For id = 1 To as1

            lineBuf = LineInput(ah_bu1_1)

            StripEnclosingQuotes(lineBuf, msd)

            ' 閲覧不能ファイル制御
            If id = 7 Then

                ' On the seventh line, the 17 characters starting at position 11 must equal the
                ' literal that ExportDriveFile writes for a registered user. Any other text marks
                ' the user as unregistered.
                acj3 = Mid(msd, 11, 17)

                Select Case acj3
                    Case "2010年12月23日  新規作成"
                        AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                        bu1_1 = "NotPass"
                    Case "2010年12月24日  新規作成"

                    Case Else
                        AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                        bu1_1 = "NotPass"

                End Select

                AppState.CurrentProjectName = AppState.CurrentProjectName

            End If


            ' k counts only key=value lines, so lines starting with ";" do not shift the first,
            ' fifth and ninth checks below.
            abo = Mid(msd, 1, 1)


            ' Ｋ項目が無い場合の処理
            If abo = ";" Then

            Else

                k = k + 1

                ' A non-";" line must contain "=". Without one, IndexOf gives -1 and Substring
                ' throws.
                k9 = msd.IndexOf("=")

                acf1 = msd.Substring(0, k9)

                valueBuf = msd.Substring(k9 + 1)


                ' １回目にチェック
                If k = 1 Then

                    ' The key of the first entry must end in a full-width space. A half-width
                    ' space, or any other character, fails the check.
                    acj3 = Right(acf1, 1)
                    Select Case acj3
                        Case " "
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu1_3 = "NotPass"
                        Case "　"

                        Case Else
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu1_3 = "NotPass"

                    End Select

                    AppState.CurrentProjectName = AppState.CurrentProjectName

                End If

                ' ５回目にチェック
                If k = 5 Then

                    ' The fourth character of the fifth key must be ",". The marker "(5)," that
                    ' ExportDriveFile writes puts a comma in exactly that position.
                    acj3 = Mid(acf1, 4, 1)
                    Select Case acj3
                        Case "."
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu1_5 = "NotPass"
                        Case ","

                        Case Else
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu1_5 = "NotPass"

                    End Select
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                End If

                ' ９回目にチェック
                If k = 9 Then
                    ' The value of the ninth entry must be exactly "OKOK".
                    Select Case valueBuf
                        Case "未登録"
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu2_9 = "NotPass"
                        Case "OKOK"

                        Case Else
                            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                            bu2_9 = "NotPass"

                    End Select


                    acj4 = valueBuf
                    AppState.CurrentProjectName = AppState.CurrentProjectName


                End If

            End If


            ' The last line read is compared whole against the two literals ExportDriveFile
            ' writes. Only the registered one passes.
            If id = as1 Then
                Select Case msd
                    Case (";1234567890123456789012345678901234567890123456789012345678901234567890")

                        AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                        bu1_9 = "NotPass"
                        AppState.CurrentProjectName = AppState.CurrentProjectName
                    Case (";12345678901234567890123456789O1234567890123456789012345678901234567890")

                    Case Else
                        AppState.TitleText = "未登録ﾕｰｻﾞｰ"
                        bu1_9 = "NotPass"
                End Select
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If

        Next id

        FileClose(ah_bu1_1)

        ''バグチェック結果
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"

            Case "未登録ﾕｰｻﾞｰ"

            Case Else
                ba = "内部矛盾です。" & vbCrLf & vbCrLf
                MsgBox(ba, , "4152 内部ｴﾗｰ")

        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' When LogFolder differs from ProjectFolder, the folders are reset to their paired values.
        ' The user is then forced to unregistered, whatever the file checks found.
        If AppState.LogFolder = AppState.ProjectFolder Then

        Else
            i = AppState.LogFolder
            AppState.LogFolder = AppState.ProjectFolder
            AppState.ReportFolder = AppState.BackupFolder
            AppState.TitleText = "未登録ﾕｰｻﾞｰ"
            AppState.NoneOption = "初期化実施"

            rtn = "NotPass"

        End If


        bu1_1 = bu1_1
        bu1_3 = bu1_3
        bu1_5 = bu1_5
        bu2_9 = bu2_9
        bu1_9 = bu1_9
        rtn = rtn
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Public Sub ExportDriveFile()

        Dim k3 As String
        Dim ih As Object
        Dim i As Integer
        Dim app3 As Integer
        Dim i8, i9, app1, app, hh As String
        Dim app4, bu2 As String
        Dim app5() As String
        Dim app6 As String
        Dim ahssel As String
        Dim accu, aca1, bu1, k4 As String
        Dim ix As Object
        Dim i3, j As Integer

        ahssel = ""
        bu2 = ""
        app4 = "."
        app6 = ""

        ' An unexpected state shows an error and is reset to unregistered. In that case the
        ' markers keep their defaults: an empty suffix, ".", and empty values.
        Select Case AppState.TitleText
            Case "未登録ﾕｰｻﾞｰ"

                AppState.ProjectCode = "2010年12月23日  新規作成"

                bu2 = "  "
                app4 = "(5)."

                ahssel = "未登録"
                app6 = ";1234567890123456789012345678901234567890123456789012345678901234567890"



            Case "登録ﾕｰｻﾞｰ"
                AppState.ProjectCode = "2010年12月24日  新規作成"
                bu2 = "　"
                app4 = "(5),"

                ahssel = "OKOK"
                app6 = ";12345678901234567890123456789O1234567890123456789012345678901234567890"

            Case Else
                k4 = "内部矛盾です。" & vbCrLf & vbCrLf
                MsgBox(k4, , "4111 内部ｴﾗｰ")
                AppState.TitleText = "未登録ﾕｰｻﾞｰ"

        End Select

        i8 = ""
        i9 = ""
        accu = ""
        ' Lines are stored from index 1, so a file with more than 50 lines overflows app5.
        ReDim app5(50)

        i = FreeFile()
        bu1 = AppState.MemoFolder & "\F01_ﾄﾞﾗｲﾌﾞ.DAT"
        FileOpen(i, bu1, OpenMode.Input)
        ih = 0

        Do While Not EOF(i)

            ih = ih + 1

            hh = LineInput(i)

            StripEnclosingQuotes(hh, accu)


            app5(ih) = accu


        Loop

        FileClose(i)
        ' The original file is deleted here, so between this point and the rewrite its content
        ' exists only in app5.
        Devices.MainContext.FileHelper.FileSystem.DeleteFile(bu1)

        i = FreeFile()
        FileOpen(i, bu1, OpenMode.Output)

        For ix = 1 To ih

            accu = app5(ix)

            aca1 = ""

            Select Case ix

                Case 7
                    ' The first 10 characters are kept and ProjectCode follows them, which is
                    ' exactly where CheckUserRegistration reads with Mid(msd, 11, 17).
                    app1 = Mid(accu, 1, 10)
                    k3 = "          "
                    aca1 = app1 & AppState.ProjectCode & k3
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                Case 12
                    ' The key is cut to 24 characters and bu2 is appended before "=". For example,
                    ' "NAME=x" becomes "NAME" plus the chosen space, then "=x", so the key's last
                    ' character becomes the one tested.
                    app3 = accu.IndexOf("=")
                    app1 = accu.Substring(0, app3)
                    k3 = accu.Substring(app3 + 1)
                    app = Mid(app1, 1, 24)
                    aca1 = app & bu2 & "=" & k3

                Case 16
                    ' The first Len(app4) characters are replaced by app4. For example, "(5).AB=1"
                    ' becomes "(5),AB=1" for a registered user.
                    j = Len(accu)
                    i3 = Len(app4)
                    k3 = Mid(accu, i3 + 1, j - i3)
                    aca1 = app4 & k3
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                Case 20
                    ' The key is kept and the value is replaced by "OKOK" or "未登録".
                    app3 = accu.IndexOf("=")
                    app1 = accu.Substring(0, app3)
                    aca1 = app1 & "=" & ahssel
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                Case 24
                    aca1 = app6

                Case Else
                    aca1 = accu

            End Select


            ' Lines are re-wrapped in quotes so that StripEnclosingQuotes can read them back.
            hh = """" & aca1 & """"


            PrintLine(i, hh)

        Next ix

        FileClose(i)

    End Sub

    ''' <summary>
    ''' Rewrites the file at path by so that ";" lines stay as they were. Every other line keeps its
    ''' key and "=" but takes the next entry of AppState.SheetNames as its value, counting from 1.
    ''' For example, "A=old" becomes "A=" followed by SheetNames(1).
    ''' </summary>
    Public Sub WriteFormattedFile(ByVal as1 As Object, ByVal by As Object)

        Dim tp As Integer
        Dim ix As Object
        Dim ib As Integer
        Dim i8 As String
        Dim i2, mgz_h, aca As Object
        Dim a1 As String
        Dim bu, app1, ih As String
        Dim i6 As String
        Dim app2, app5(0 To 50) As String
        Dim i As String
        Dim ihh As Object
        '
        ' 単一ファイル複数項目格納処理
        '

        i8 = ""
        a1 = ""
        i6 = ""

        ''/ファイルオープン
        aca = FreeFile()
        i = by
        FileOpen(aca, i, OpenMode.Input)
        ix = 0


        Do While Not EOF(aca)
            ih = LineInput(aca)

            StripEnclosingQuotes(ih, i6)

            ' Lines are stored from index 0, and app5 has room for 51 lines.
            app5(ix) = i6
            ix = ix + 1
        Loop

        ' ix now points at the last stored line. An empty file gives -1, so the loop below writes
        ' nothing.
        ix = ix - 1
        FileClose(aca)

        ''/ファイルオープン
        aca = FreeFile()
        FileOpen(aca, i, OpenMode.Output)
        ib = 0

        For ihh = 0 To ix

            ih = app5(ihh)
            i8 = Mid(ih, 1, 1)


            If i8 = ";" Then

                PrintLine(aca, """" & ih & """")

            Else

                mgz_h = Len(ih)

                i2 = InStr(ih, "=", CompareMethod.Binary)
                ' The result keeps the text up to and including "=". With no "=", InStr returns 0,
                ' so only the sheet name is written.
                app1 = Mid(ih, 1, i2)


                ib = ib + 1

                app2 = AppState.SheetNames(ib)


                bu = """" & app1 & app2 & """"

                PrintLine(aca, bu)

                tp = tp

            End If

        Next ihh


        FileClose(aca)

    End Sub
    ''' <summary>
    ''' Drops the first and last characters, whatever they are, so a quoted value such as "ab" in
    ''' quotes becomes ab. Input shorter than two characters gives a negative length, which Mid
    ''' rejects.
    ''' </summary>
    Public Sub StripEnclosingQuotes(ByRef as1 As Object, ByRef bzxs As Object)

        Dim byta As Integer = Len(as1)
        bzxs = Mid(as1, 2, byta - 2)

    End Sub
    ''' <summary>
    ''' Counts characters whose Asc code is 0 to 255 as width 1 and all others as width 2. Asc uses
    ''' the current ANSI code page. For example, "ｱB漢" gives 1 + 1 + 2 = 4.
    ''' </summary>
    Public Sub MeasureDisplayWidth(ByRef as1 As Object, ByRef bzxs As Object)

        Dim byta As Short = Len(as1)

        'バイト数を加算する変数
        bzxs = 0

        '文字の半角・全角を判定
        Dim translateValue As String
        '半角文字と全角文字の数を数える変数
        Dim count1, count2 As Short
        count1 = 0
        count2 = 0

        For bis As Integer = 1 To byta

            translateValue = Mid(as1, bis, 1)

            '文字コード取得　
            If 0 <= Asc(translateValue) And Asc(translateValue) <= 255 Then
                '半角文字
                count1 += 1
            Else
                '全角文字
                count2 += 1
            End If

        Next

        ' バイト数を求める
        bzxs = count1 + count2 * 2

    End Sub

    ''' <summary>
    ''' Returns the longest prefix of as1 whose width, counted as in MeasureDisplayWidth, does not
    ''' exceed by. For example, "AB漢C" with by = 3 gives "AB", because adding 漢 would reach 4. The
    ''' loop stops at the first character that does not fit, so narrower characters after it are not
    ''' added.
    ''' </summary>
    Public Function TakeDisplayWidth(ByVal as1 As Object, ByVal by As Object) As String

        Dim byta As Short = Len(as1)

        'バイト数を加算する変数
        Dim count1, count2, count3 As Short
        count1 = 0
        count2 = 0
        count3 = 0

        '文字の半角・全角を判定
        Dim translateValue As String
        '半角文字と全角文字の数を数える変数

        Dim zb As String = ""

        For bis As Integer = 1 To byta

            translateValue = Mid(as1, bis, 1)

            '文字コード取得　
            If 0 <= Asc(translateValue) And Asc(translateValue) <= 255 Then
                '半角文字
                count2 += 1
            Else
                '全角文字
                count3 += 1
            End If
            ' バイト数を求める
            count1 = count2 + count3 * 2
            ' 指定したバイト数以下ならZbに追加
            If count1 <= by Then
                zb = zb & translateValue
            Else
                Exit For
            End If
        Next
        Return zb
    End Function
    Public Sub WriteRegistrationFile(ByVal as1 As Object, ByVal by As Object)

        Dim bis As String
        Dim dat, dat2 As Date
        Dim accu, abo, acf1, gma_h, bu1 As String
        Dim app(0 To 50) As String
        Dim i As Object
        Dim i3 As Integer
        Dim i7 As Object
        Dim i5 As String

        ' 初期化(明細移動)
        abo = ""
        accu = ""
        i5 = ""

        ''/ファイルオープン
        i = FreeFile()
        bu1 = by


        FileOpen(i, bu1, OpenMode.Input)

        ' //// 項目数分ループ
        For i3 = 1 To 10

            acf1 = LineInput(i)

            StripEnclosingQuotes(acf1, i5)

            app(i3) = i5


        Next i3

        FileClose(i)

        bis = ""
        acf1 = ""
        i = FreeFile()

        FileOpen(i, bu1, OpenMode.Output)

        Dim datnow As Date = DateTime.Now

        ' The current time goes through strings and Date values by implicit conversion, so the
        ' text that is written follows the current culture's date format.
        dat = datnow.ToString
        dat2 = dat.ToShortDateString
        bis = bis

        ' //// 項目数分ループ
        For i3 = 1 To 10

            If i3 = 7 Then

                acf1 = ";" & "           " & dat2 & "    " & "新規作成          "

            Else
                acf1 = app(i3)


            End If
            accu = Mid(acf1, 1, 1)
            PrintLine(i, """" & acf1 & """")


        Next i3


        For i7 = 1 To as1

            accu = Trim(AppState.SheetNames(i7))

            gma_h = """" & accu & """"

            PrintLine(i, gma_h)


            bis = bis

        Next i7

        FileClose(i)
        ReDim app(1)
    End Sub

    ''' <summary>
    ''' Fills CuttingData.PartEntries with part names taken from the Category of every record in
    ''' each file master's DAT file. Names that repeat are added only once, and as1 returns how many
    ''' were added. Each entry also carries the Category and SubCategory of the master that first
    ''' supplied it.
    ''' </summary>
    Public Sub LoadPartMaster(ByRef as1 As Object)

        ReDim CuttingData.PartEntries(300)

        as1 = 0

        Dim i5 As Short
        Dim bu1, bu2, bu3 As String
        Dim bu10 As String
        Dim bu11 As String
        Dim bu6, bu7 As String
        Dim bu4 As String
        Dim i As Integer
        Dim bu8 As Short
        Dim i4 As String
        Dim bu5 As Short
        Dim bu9, bu16 As Object

        bu10 = ""
        bu11 = ""
        bu4 = ""

        ''/ﾌｧｲﾙﾏｽﾀｰ毎に部材ﾏｽﾀｰ逆転ﾌｧｲﾙ読み込んで、重複なく表示する
        '////////////////////////////////////////////////////////////'
        For i = 1 To CuttingData.FileMasterCount

            bu1 = Trim(CuttingData.FileMasters(i).Category)
            bu2 = Trim(CuttingData.FileMasters(i).SubCategory)

            bu6 = "\" & Trim(CuttingData.FileMasters(i).FileCode) & ".DAT"

            bu3 = AppState.TemplateFolder & bu6

            ReDim CuttingData.PartRecords(1000)

            bu8 = FreeFile()

            ' The file is opened for random access with a record length equal to PartRecordBuffer,
            ' so LOF divided by that length gives the record count.
            FileOpen(bu8, bu3, OpenMode.Random, , , Len(CuttingData.PartRecordBuffer))

            bu5 = LOF(bu8) \ Len(CuttingData.PartRecordBuffer)

            For i5 = 1 To bu5


                FileGet(bu8, CuttingData.PartRecordBuffer, i5)

                CuttingData.PartRecords(i5) = CuttingData.PartRecordBuffer

                i4 = Trim(CuttingData.PartRecords(i5).Remark)


                ' A Remark of "Non99" is cleared in the loaded copy only. The file itself is not
                ' written.
                If i4 = "Non99" Then


                    CuttingData.PartRecords(i5).Remark = ""
                    AppState.CurrentProjectName = AppState.CurrentProjectName

                End If
            Next i5
            AppState.CurrentProjectName = AppState.CurrentProjectName

            FileClose(bu8)

            ReDim Preserve CuttingData.PartRecords(bu5)

            ''最初のﾌｧｲﾙならそのままﾏｽﾀｰ名をセット
            If i = 1 And i5 = 1 And bu5 > 0 Then
                as1 = as1 + 1

                CuttingData.PartEntries(as1).PartName = Trim(CuttingData.PartRecords(1).Category)
                CuttingData.PartEntries(as1).Category = bu1
                CuttingData.PartEntries(as1).SubCategory = bu2


            Else

                For i5 = 1 To bu5

                    ''重複している場合は、２回目以降は格納しない
                    bu4 = "不一致"
                    bu10 = Trim(CuttingData.PartRecords(i5).Category)
                    ' This is a linear search over the names added so far. When a name is found
                    ' again in a later file, the first file's Category and SubCategory are kept.
                    ' More than 300 distinct names overflow PartEntries.
                    For bu9 = 1 To as1
                        bu11 = Trim(CuttingData.PartEntries(bu9).PartName)
                        If bu10 = bu11 Then
                            bu4 = "一致"
                            Exit For
                        End If
                    Next

                    Select Case bu4
                        Case "一致"
                            AppState.CurrentProjectName = AppState.CurrentProjectName
                        Case "不一致"

                            as1 = as1 + 1

                            CuttingData.PartEntries(as1).PartName = bu10
                            CuttingData.PartEntries(as1).Category = bu1
                            CuttingData.PartEntries(as1).SubCategory = bu2

                    End Select

                Next
            End If

        Next i
        '////////////////////////////////////////////////////////'

        ReDim Preserve CuttingData.PartEntries(as1)
        bu7 = "部材ﾏｽﾀｰ"
        ' Every entry gets the same source name. With no entries found, the array keeps only index
        ' 0.
        For bu16 = 1 To as1
            CuttingData.PartEntries(bu16).SourceName = bu7
        Next
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Module
