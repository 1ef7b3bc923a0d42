''' <summary>
''' Checks an imported cutting-data file before conversion and picks the old or new handling path
''' for it. ConvertData is the entry point. It looks in the report folder for an .IND index file
''' named after AppState.Option07 and reads a version tag from that file's second line. When the
''' index is missing or old, it classifies the data file in AppState.Option06 by which record length
''' divides its size evenly. The verdict passes through AppState.NoteText01, which the helpers write
''' and ConvertData then reads to swap the visible forms.
''' </summary>
Module DataConverter

    ''' <summary>
    ''' Only the exact status ＮＧ stops the run, and it does so after the cancel flag is reset but
    ''' before any other AppState field changes.
    ''' </summary>
    Public Sub ConvertData(ByVal status As Object)

        '＜ＣＮＴフィールドのオープンかチェックを中止時＞
        CuttingData.CancelFlag = 0

        '＜オール中止の時＞
        If status = "ＮＧ" Then
            Exit Sub
        End If

        'データの変換の成否にかかわらず、
        't0001.txtの内容はＯＫ
        AppState.NoteText04 = "データの変換確認ＯＫ"


        'インデックスファイルの存在チェック
        AppState.DrawingTitle = AppState.ReportFolder & "\" & AppState.Option07 & ".IND"

        AppState.Approver = ""
        Select Case My.Computer.FileSystem.FileExists(AppState.DrawingTitle)
            Case True
                AppState.Approver = "ｲﾝﾃﾞｯｸｽﾌｧｲﾙ有り"
                ' CheckIndexVersion sets NoteText01 from the index tag, and only the old tag leads
                ' on to the data-file size test.
                CheckIndexVersion()

                Dim k As String
                k = AppState.NoteText01
                Select Case k

                    '＜読み込まれたファイルのバージョンが旧バージョン＞
                    Case "旧ﾊﾞｰｼﾞｮﾝ"

                        ' CheckDataFileFormat overwrites NoteText01, so in this branch the form
                        ' switch below follows the data-file size test rather than the index tag.
                        CheckDataFileFormat()

                    '＜読み込まれたファイルのバージョンが新バージョン＞
                    Case "新ﾊﾞｰｼﾞｮﾝ"

                End Select

            Case False
                AppState.Approver = "ｲﾝﾃﾞｯｸｽﾌｧｲﾙ無し"
                ' With no index, the version is decided by the data file's size alone.
                CheckDataFileFormat()

        End Select


        Dim k1 As String
        k1 = AppState.NoteText01
        ' The new version keeps the current forms; the old version hides three forms and shows
        ' MemberConversionForm in their place.
        Select Case k1

            '＜読み込まれたファイルのバージョンが新バージョン＞
            Case "新ﾊﾞｰｼﾞｮﾝ"

            '＜読み込まれたファイルのバージョンが旧バージョン＞
            Case "旧ﾊﾞｰｼﾞｮﾝ"
                '未使用のフィールドの非表示
                My.Forms.MainForm.Hide()
                My.Forms.MaterialMasterForm.Hide()
                My.Forms.MaterialForm.Hide()

                '使用することになったフィールドの表示
                My.Forms.MemberConversionForm.Show()

        End Select

    End Sub

    ''' <summary>
    ''' Only the second line of the index is examined, and the tag is the last nine characters of
    ''' the text before its first equals sign. For example, a stripped line of ABC plus nine spaces
    ''' then =1 yields nine spaces, the old tag. Right returns a key shorter than nine characters
    ''' whole, and a file with fewer than two lines leaves versionText empty, which falls to the
    ''' unknown case.
    ''' </summary>
    Private Sub CheckIndexVersion()

        Dim lineCount As Integer
        Dim fileNo As Integer
        Dim eqPos As Integer
        Dim lineText As String
        Dim fieldText As String = ""
        Dim keyText As String
        Dim fieldLength As Integer
        Dim versionText As String = ""
        Dim copyPath As String
        Dim message As String

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.DrawingTitle, OpenMode.Input)
        lineCount = 0
        Do While Not EOF(fileNo)
            lineText = LineInput(fileNo)
            lineCount = lineCount + 1
            If lineCount = 2 Then
                RegistrationModule.StripEnclosingQuotes(lineText, fieldText)
                fieldLength = Len(fieldText)
                eqPos = InStr(fieldText, "=")
                keyText = Mid(fieldText, 1, eqPos - 1)
                versionText = Right(keyText, 9)
            End If
        Loop
        FileClose(fileNo)

        Select Case versionText

            '＜読み込まれたファイルのバージョンが旧バージョン＞
            Case "         "
                AppState.NoteText01 = "旧ﾊﾞｰｼﾞｮﾝ"
                copyPath = AppState.ImportFolder & "\" & AppState.Option07 & ".IND"
                ' The old index is copied to the import folder, overwriting any earlier copy,
                ' before it is read.
                My.Computer.FileSystem.CopyFile(AppState.DrawingTitle, copyPath, True)
                ReadOldIndex()

            '＜読み込まれたファイルのバージョンが新バージョン＞
            Case "2010_1201"
                AppState.NoteText01 = "新ﾊﾞｰｼﾞｮﾝ"
                ReadNewIndex()

            ' An unrecognised tag shows a message and halts at Stop without setting NoteText01.
            Case Else
                message = ""
                message = message & "ｲﾝﾃﾞｯｸｽﾌｧｲﾙのﾊﾞｰｼﾞｮﾝが不明です、停止します。" & vbCrLf & vbCrLf
                MsgBox(message, MsgBoxStyle.OkOnly, "ｲﾝﾃﾞｯｸｽﾌｧｲﾙのﾊﾞｰｼﾞｮﾝが不明")
                Stop

        End Select

    End Sub

    ''' <summary>
    ''' After quote stripping, lines starting with ; are skipped. The first other line's value goes
    ''' to Designer, the second's to Checker, and later lines are read but ignored.
    ''' </summary>
    Private Sub ReadNewIndex()

        Dim itemCount As Integer
        Dim fileNo As Integer
        Dim firstChar As String
        Dim eqPos As String
        Dim lineLength As Integer
        Dim valueText As String
        Dim lineText As String
        Dim fieldText As String = ""

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.DrawingTitle, OpenMode.Input)
        itemCount = 0
        Do While Not EOF(fileNo)
            lineText = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(lineText, fieldText)
            firstChar = Mid(fieldText, 1, 1)
            If firstChar = ";" Then
            Else
                lineLength = Len(fieldText)
                eqPos = InStr(fieldText, "=")
                ' The length passed to Mid runs one past the remaining characters, which Mid
                ' clamps. For K=ABC, eqPos is 2 and Mid(…, 3, 4) returns ABC. A line without an
                ' equals sign gives eqPos 0, so the whole line becomes the value.
                valueText = Mid(fieldText, eqPos + 1, lineLength - eqPos + 1)
                itemCount = itemCount + 1
                Select Case itemCount
                    Case 1
                        AppState.Designer = valueText
                    Case 2
                        AppState.Checker = valueText
                End Select
            End If
        Loop
        FileClose(fileNo)

        ' If fewer than two values were found, the labels show whatever Designer and Checker
        ' already held.
        My.Forms.MainForm.Label2.Text = AppState.Designer
        My.Forms.MainForm.Label3.Text = AppState.Checker

    End Sub

    ''' <summary>
    ''' Fills Designer and Checker the same way as ReadNewIndex. It also rebuilds each line into
    ''' lines, indexed by its 1-based line number, so slot 0 stays empty.
    ''' </summary>
    Private Sub ReadOldIndex()

        Dim itemCount As Integer
        Dim fileNo As Integer
        Dim firstChar As String
        Dim eqPos As String
        Dim lineLength As Integer
        Dim valueText As String
        Dim lineText As String
        Dim fieldText As String = ""
        Dim outLine As String
        Dim lineNo As Integer
        Dim lines(50) As String

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.DrawingTitle, OpenMode.Input)
        itemCount = 0
        Do While Not EOF(fileNo)
            lineNo = lineNo + 1
            lineText = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(lineText, fieldText)
            firstChar = Mid(fieldText, 1, 1)
            If firstChar = ";" Then
                lines(lineNo) = fieldText
            Else
                lineLength = Len(fieldText)
                eqPos = InStr(fieldText, "=")
                valueText = Mid(fieldText, eqPos + 1, lineLength - eqPos + 1)
                itemCount = itemCount + 1
                Select Case itemCount
                    Case 1
                        AppState.Designer = valueText
                        ' For the first two values, only the key up to and including the equals
                        ' sign is kept, so K=ABC becomes K=. Comment lines and later entries are
                        ' stored unchanged.
                        outLine = Mid(fieldText, 1, CInt(eqPos))
                    Case 2
                        AppState.Checker = valueText
                        outLine = Mid(fieldText, 1, CInt(eqPos))
                    Case Else
                        outLine = fieldText
                End Select
                lines(lineNo) = outLine
            End If
        Loop
        FileClose(fileNo)

        My.Forms.MainForm.Label2.Text = AppState.Designer
        My.Forms.MainForm.Label3.Text = AppState.Checker

    End Sub

    ''' <summary>
    ''' Tries three record lengths in a fixed order (general, MaruCRecord, current) and takes the
    ''' first that divides the file size with no remainder. The first two mean the old version, the
    ''' third the new. Order matters when a size fits more than one length, and an empty file always
    ''' matches the first test. For example, a 1,000-byte file with lengths of 300 and 250 leaves
    ''' 100 at the first test and 0 at the second, so it is marked as a MaruC file.
    ''' </summary>
    Private Sub CheckDataFileFormat()

        AppState.NoteText01 = "新ﾊﾞｰｼﾞｮﾝ"
        AppState.NoteText03 = "xxxxxxxx"

        '＜一般用ファイルのレコード長で判定＞
        Dim fileNo As Integer = FreeFile()
        ' The file is opened only so LOF can give its size; no record is read.
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(CuttingData.GeneralRecord))
        Dim recordCount As Integer = CInt(LOF(fileNo) \ Len(CuttingData.GeneralRecord))
        Dim currentCount As Integer = CInt(LOF(fileNo) \ Len(CuttingData.DetailRecord))
        Dim generalRecLen, remainder, currentRemainder, currentRecLen As Integer
        Dim fileSize As Integer = CInt(LOF(fileNo))
        generalRecLen = Len(CuttingData.GeneralRecord)
        Dim maruCRecLen As Integer
        Dim currentLen As Integer = Len(CuttingData.DetailRecord)
        remainder = CInt(LOF(fileNo) Mod Len(CuttingData.GeneralRecord))
        currentRemainder = CInt(LOF(fileNo) Mod Len(CuttingData.DetailRecord))
        Dim fileExists As Boolean
        Dim message As String
        FileClose(fileNo)

        Select Case remainder
            Case 0
                AppState.NoteText01 = "旧ﾊﾞｰｼﾞｮﾝ"
                AppState.NoteText03 = "一般用ﾌｧｲﾙ"
                Exit Sub
        End Select

        '＜ﾏﾙC専用ファイルのレコード長で判定＞
        AppState.NoteText01 = "新ﾊﾞｰｼﾞｮﾝ"
        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(CuttingData.MaruCRecord))
        recordCount = CInt(LOF(fileNo) \ Len(CuttingData.MaruCRecord))
        currentCount = CInt(LOF(fileNo) \ Len(CuttingData.DetailRecord))
        fileSize = CInt(LOF(fileNo))
        maruCRecLen = Len(CuttingData.MaruCRecord)
        currentLen = Len(CuttingData.DetailRecord)
        remainder = CInt(LOF(fileNo) Mod Len(CuttingData.MaruCRecord))
        currentRemainder = CInt(LOF(fileNo) Mod Len(CuttingData.DetailRecord))
        FileClose(fileNo)

        Select Case remainder
            Case 0
                AppState.NoteText01 = "旧ﾊﾞｰｼﾞｮﾝ"
                AppState.NoteText03 = "ﾏﾙC専用ﾌｧｲﾙ"
                Exit Sub
        End Select

        '＜現行ファイルのレコード長で判定＞
        AppState.NoteText01 = "新ﾊﾞｰｼﾞｮﾝ"
        fileNo = FreeFile()
        FileOpen(fileNo, AppState.Option06, OpenMode.Random, OpenAccess.Default, OpenShare.Default, Len(CuttingData.DetailRecord))
        recordCount = CInt(LOF(fileNo) \ Len(CuttingData.DetailRecord))
        fileSize = CInt(LOF(fileNo))
        currentRecLen = Len(CuttingData.DetailRecord)
        remainder = CInt(LOF(fileNo) Mod Len(CuttingData.DetailRecord))
        FileClose(fileNo)

        Select Case remainder
            Case 0
                AppState.NoteText01 = "新ﾊﾞｰｼﾞｮﾝ"
                AppState.NoteText03 = "xxxxxxxx"
            Case Else
                ' When no length fits, this data's index file is deleted if present, so a later
                ' run finds no index and repeats the size test.
                AppState.DrawingTitle = AppState.ReportFolder & "\" & AppState.Option07 & ".IND"
                fileExists = My.Computer.FileSystem.FileExists(AppState.DrawingTitle)
                Select Case fileExists
                    Case False
                    Case True
                        My.Computer.FileSystem.DeleteFile(AppState.DrawingTitle)
                End Select

                AppState.NoteText04 = "データの変換作業は中止"
                message = "読み込まれたﾌｧｲﾙ 『 " & AppState.Option07 & "  』 の形式が判断できません。" & vbCrLf & vbCrLf
                message = message & "・読み込まれたﾌｧｲﾙの容量 = " & Str(fileSize) & "ﾊﾞｲﾄ" & vbCrLf & vbCrLf
                message = message & "    (1).一般ﾌｧｲﾙのﾚｺｰﾄﾞ容量/Rec = " & Str(generalRecLen) & vbCrLf & vbCrLf
                message = message & "    (2).ﾏﾙC ﾌｧｲﾙの       〃           = " & Str(maruCRecLen) & vbCrLf & vbCrLf
                message = message & "    (3).現行ﾌｧｲﾙの        〃           = " & Str(currentRecLen) & vbCrLf & vbCrLf
                message = message & "いずれのｻｲｽﾞでも割り切れません。" & vbCrLf & vbCrLf
                message = message & "データの変換作業を中止します。" & vbCrLf & vbCrLf
                MsgBox(message, MsgBoxStyle.OkOnly, "データの変換作業は中止")
                Stop
        End Select

    End Sub

    ''' <summary>
    ''' Appends spaces until text is byteLimit bytes long in Shift_JIS, where half-width characters
    ''' take one byte and full-width ones two. For example, a full-width character followed by B
    ''' counts 3 bytes, so a limit of 8 appends 5 spaces. Text is never shortened; if it already
    ''' exceeds byteLimit, the negative count makes New String throw.
    ''' </summary>
    Public Sub PadByByteCount(ByVal byteLimit As Object, ByRef text As Object)

        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        Dim byteCount As Integer

        byteCount = sjis.GetByteCount(text)
        text = text & New String(" "c, byteLimit - byteCount)

    End Sub

End Module
