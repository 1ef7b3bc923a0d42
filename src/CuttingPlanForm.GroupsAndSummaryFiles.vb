' Reads and rewrites the five-entry condition file F10_取合条件.DAT, merges length-based parts into
' groups keyed from AppState.Label01, a formatted size and AppState.Label02, and exports each
' group's related files together with a one-entry summary file. BuildGroups must run before
' CopyGroupsToResults, which must run before ExportRelatedFiles, because each reads the counts and
' arrays the previous one leaves in CuttingData and AppState. ExportRelatedFiles writes summaries
' through WriteSummaryFile, and ReadSummaryFile reads them back for the row held in
' AppState.Mode01. ShowResultTotals also uses that row to pick the grid row, the export folder and
' the J file. LoadConditionFile fills Items and five text boxes, and RewriteConditionFile writes
' Items back while keeping the file's comment lines around the data.
Imports System.IO

Partial Public Class CuttingPlanForm
    Inherits Form


    ''' <summary>
    ''' Number of condition entries; LoadConditionFile fixes it at 5 and RewriteConditionFile writes
    ''' Items 1 through this count.
    ''' </summary>
    Private _conditionCount As Integer
    ''' <summary>
    ''' Number of groups built by BuildGroups; CopyGroupsToResults uses it as the result count, so
    ''' BuildGroups must have run first.
    ''' </summary>
    Private _groupCount As Integer
    ''' <summary>
    ''' Path of the J file found in the report folder for the current row in ExportRelatedFiles,
    ''' used there as the copy source and for the summary timestamp.
    ''' </summary>
    Private _jFilePath As String
    ''' <summary>
    ''' Reads the condition file line by line, skips lines that start with ";" after quote
    ''' stripping, and stores each remaining line's seven comma fields in Items from slot 1 upward,
    ''' leaving slot 0 unused. Expects at most five data lines, since Items only reaches index 5,
    ''' and each line needs seven fields. Numeric fields go through Val, so "12abc" becomes 12 and a
    ''' blank becomes 0.
    ''' </summary>
    Private Sub LoadConditionFile()

        Dim fileNo As Integer
        Dim itemNo As Integer
        Dim firstChar As String = ""
        Dim rawLine As String
        Dim lineText As String = ""
        Dim fields() As String
        Dim filePath As String

        _conditionCount = 5
        ReDim Items(_conditionCount)

        fileNo = FreeFile()
        filePath = AppState.MemoFolder & "\F10_取合条件.DAT"
        itemNo = 0

        FileOpen(fileNo, filePath, OpenMode.Input)

        Do Until EOF(fileNo)
            rawLine = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(rawLine, lineText)

            ' Mid on an empty line returns "", so a blank line is treated as a data line, not a
            ' comment.
            firstChar = Mid(lineText, 1, 1)
            If firstChar = ";" Then
                Continue Do
            Else
                itemNo = itemNo + 1
                ReDim fields(6)
                fields = Split(lineText, ",")
                Items(itemNo).MaterialName = fields(0)
                Items(itemNo).Width = Val(fields(1))
                Items(itemNo).Count = Val(fields(2))
                Items(itemNo).Kind = Val(fields(3))
                Items(itemNo).Depth = Val(fields(4))
                Items(itemNo).Index = Val(fields(5))
                Items(itemNo).Height = Val(fields(6))
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If
        Loop
        FileClose(fileNo)

        ' Only the first field of each entry is shown, and the text boxes take slots 1 to 5 in
        ' file order.
        TextBoxCount.Text = Items(1).MaterialName
        TextBoxPitch.Text = Items(2).MaterialName
        TextBoxWeight.Text = Items(3).MaterialName
        TextBoxLength.Text = Items(4).MaterialName
        TextBoxFactor.Text = Items(5).MaterialName

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' Rebuilds the condition file. Comment lines before the first data line become a head block,
    ''' and comment lines after it, including any between data lines, become a tail block. The old
    ''' data lines are dropped and replaced by Items 1 to _conditionCount. For example, ";a / X / ;b
    ''' / Y / ;c" gives head {";a"}, tail {";b",";c"}, and five Items lines between them.
    ''' </summary>
    Private Sub RewriteConditionFile()

        Dim fileNo As Integer
        Dim lineCount As Integer
        Dim indexText As String
        Dim heightText As String
        Dim kindText As String
        Dim section As String
        Dim firstChar As String = ""
        Dim widthText As String
        Dim headLines() As String
        Dim headCount As Short = 0
        Dim nameText As String
        Dim rawLine As String
        Dim lineText As String = ""
        Dim tailLines() As String
        Dim tailCount As Short = 0
        Dim outLine As String
        Dim countText As String
        Dim depthText As String
        Dim headNo As Integer
        Dim itemNo As Integer
        Dim tailNo As Integer

        ' Each block holds at most 50 comment lines, in slots 1 to 50.
        ReDim headLines(50)
        ReDim tailLines(50)

        ' section starts in the head state and switches for good to the tail state at the first
        ' non-comment line.
        section = "ﾃﾞｰﾀの前"

        fileNo = FreeFile()
        Dim filePath As String = AppState.MemoFolder & "\F10_取合条件.DAT"
        lineCount = 0

        FileOpen(fileNo, filePath, OpenMode.Input)
        Do Until EOF(fileNo)
            rawLine = LineInput(fileNo)
            RegistrationModule.StripEnclosingQuotes(rawLine, lineText)

            firstChar = Mid(lineText, 1, 1)
            If firstChar = ";" Then
                Select Case section
                    Case "ﾃﾞｰﾀの前"
                        headCount = headCount + 1
                        headLines(headCount) = lineText
                    Case "ﾃﾞｰﾀの後"
                        tailCount = tailCount + 1
                        tailLines(tailCount) = lineText
                End Select
            Else
                section = "ﾃﾞｰﾀの後"
            End If
            lineCount = lineCount + 1
        Loop
        FileClose(fileNo)

        ' Output mode truncates the file, so its whole content must already be held in the two
        ' buffers before this reopen.
        FileOpen(fileNo, filePath, OpenMode.Output)

        For headNo = 1 To headCount
            outLine = headLines(headNo)
            ' Every written line is wrapped in double quotes, matching the StripEnclosingQuotes
            ' call used when the file is read.
            outLine = """" & outLine & """"
            PrintLine(fileNo, outLine)
        Next

        For itemNo = 1 To Me._conditionCount
            nameText = Items(itemNo).MaterialName
            widthText = Items(itemNo).Width.ToString
            countText = Items(itemNo).Count.ToString
            kindText = Items(itemNo).Kind.ToString
            depthText = Items(itemNo).Depth.ToString
            indexText = Items(itemNo).Index.ToString
            heightText = Items(itemNo).Height.ToString
            ' Fields are written in the order LoadConditionFile reads them: name, width, count,
            ' kind, depth, index, height.
            outLine = nameText
            outLine = outLine & "," & widthText
            outLine = outLine & "," & countText
            outLine = outLine & "," & kindText
            outLine = outLine & "," & depthText
            outLine = outLine & "," & indexText
            outLine = outLine & "," & heightText
            outLine = """" & outLine & """"
            PrintLine(fileNo, outLine)
        Next

        For tailNo = 1 To tailCount
            outLine = tailLines(tailNo)
            outLine = """" & outLine & """"
            PrintLine(fileNo, outLine)
        Next

        FileClose(fileNo)

        headLines = Nothing
        tailLines = Nothing
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Exit Sub

    End Sub
    ''' <summary>
    ''' First keeps only the source rows whose calc method is "(Kg/m)x長さ" and packs them into
    ''' LengthParts from slot 1. It then merges rows that share a group key, summing Quantity and
    ''' TotalLength and collecting each group's distinct mark prefixes in AppState.Lines, while a
    ''' group's other fields come from its first row. At the end it stores the group count in
    ''' AppState.Flag01, trims both arrays to that count and may sort.
    ''' </summary>
    Public Sub BuildGroups()
        Dim quantity As Integer
        Dim partCount As Integer
        Dim unitWeight As Single
        Dim upperIndex As Short
        Dim material As String
        Dim calcMethod As String
        Dim markParts() As String
        Dim totalLength As Integer
        Dim matchIndex As Integer
        Dim matchResult As String
        Dim markFound As String
        Dim dashPos As Short
        Dim groupKey As String
        Dim displaySize As String
        Dim dimensionText As String
        Dim sizeKey As String
        Dim markPrefix As String
        Dim sizeText As String
        Dim markNo As String
        Dim rowIndex As Integer
        Dim groupNo As Integer
        Dim markIndex As Integer
        Dim groupText As String
        Dim selectText As String


        Me._endIndex = AppState.PageCount
        ' LengthParts is sized for all source rows, but only the first partCount slots get filled.
        ReDim CuttingData.LengthParts(Me._endIndex)

        partCount = 0
        For rowIndex = 1 To _endIndex
            calcMethod = Trim(CuttingData.SourceParts(rowIndex).CalcMethod)
            selectText = calcMethod
            ' Rows with the other three known calc methods are skipped. Any other text calls
            ' Debugger.Break and is then skipped too.
            If selectText = "(Kg/m)x長さ" Then
                partCount = partCount + 1
                CuttingData.LengthParts(partCount) = CuttingData.SourceParts(rowIndex)
            ElseIf selectText = "縦x横x(Kg/㎡)" Then
            ElseIf selectText = "(㎡)x(Kg/㎡)" Then
            ElseIf selectText = "本数x(Kg/本)" Then
            Else
                Debugger.Break()
            End If
        Next

        ' From here on _endIndex counts only the filtered length-based parts.
        Me._endIndex = partCount

        AppState.Title01 = ""
        AppState.Title02 = ""
        AppState.Title03 = ""
        RowPrinter.LoadPartSequence()
        RowPrinter.LoadMaterialSequence()
        ' Groups go in slots 1 to _endIndex; there are never more distinct keys than parts.
        ReDim CuttingData.gr_tasho_col(Me._endIndex)
        ReDim AppState.Lines(Me._endIndex)
        Me._groupCount = 0
        AppState.Flag02 = 0
        AppState.Flag03 = 0


        matchResult = ""
        markPrefix = ""
        markFound = ""
        ReDim markParts(100)
        dimensionText = ""


        For rowIndex = 1 To _endIndex
            sizeText = Trim(CuttingData.LengthParts(rowIndex).SizeText)
            quantity = CuttingData.LengthParts(rowIndex).Quantity
            ' The part's Weight field is what gets summed into the group's TotalLength.
            totalLength = CuttingData.LengthParts(rowIndex).Weight
            unitWeight = CuttingData.LengthParts(rowIndex).UnitWeight
            material = Trim(CuttingData.LengthParts(rowIndex).Material)
            calcMethod = Trim(CuttingData.LengthParts(rowIndex).CalcMethod)

            ' The prefix is the mark text before the first dash, so "B12-3" gives "B12". A mark
            ' without a dash leaves markPrefix at the previous row's value, or at "" for the first
            ' row.
            markNo = Trim(CuttingData.LengthParts(rowIndex).Mark)
            dashPos = markNo.IndexOf("-")
            If dashPos <> -1 Then
                markPrefix = markNo.Substring(0, dashPos)
            End If

            AppState.CurrentProjectName = AppState.CurrentProjectName

            groupKey = ""
            displaySize = ""

            sizeKey = sizeText

            ' The group key uses dimensionText as set by this call, while displaySize keeps the
            ' trimmed raw size text.
            My.Forms.MainForm.FormatDimensionKey(sizeKey, dimensionText)
            RowPrinter.RegisterCodes(sizeText, material)


            ' Text07 picks the order of the three key parts, joined by "x". With Label01 "H",
            ' formatted size "200x100" and Label02 "M1", the first order gives "Hx200x100xM1". Any
            ' other Text07 value leaves the key as "", so every row then falls into one group.
            selectText = AppState.Text07
            If selectText = "部材・ｻｲｽﾞ・材質" Then
                groupKey = AppState.Label01 & "x" & dimensionText & "x" & AppState.Label02
            ElseIf selectText = "材質・部材・ｻｲｽﾞ" Then
                groupKey = AppState.Label02 & "x" & AppState.Label01 & "x" & dimensionText
            ElseIf selectText = "部材・材質・ｻｲｽﾞ" Then
                groupKey = AppState.Label01 & "x" & AppState.Label02 & "x" & dimensionText
            End If

            AppState.CurrentProjectName = AppState.CurrentProjectName

            displaySize = sizeText
            AppState.CurrentProjectName = AppState.CurrentProjectName

            ' The first row always opens group 1. matchResult is still "" at that point, so the
            ' Select below does nothing for it.
            If rowIndex = 1 Then
                _groupCount = _groupCount + 1
                CuttingData.gr_tasho_col(_groupCount).SizeText = sizeText
                CuttingData.gr_tasho_col(_groupCount).DisplaySize = displaySize
                CuttingData.gr_tasho_col(_groupCount).Quantity = quantity
                CuttingData.gr_tasho_col(_groupCount).TotalLength = totalLength
                CuttingData.gr_tasho_col(_groupCount).UnitWeight = unitWeight
                CuttingData.gr_tasho_col(_groupCount).Material = material
                CuttingData.gr_tasho_col(_groupCount).CalcMethod = calcMethod
                CuttingData.gr_tasho_col(_groupCount).GroupKey = groupKey
                AppState.Lines(_groupCount) = markPrefix & ","
            Else
                ' This is a linear search by key, and the first group whose trimmed key is equal
                ' wins.
                matchResult = "不一致"
                For groupNo = 1 To _groupCount
                    groupText = Trim(CuttingData.gr_tasho_col(groupNo).GroupKey)
                    If groupKey = groupText Then
                        matchIndex = groupNo
                        matchResult = "一致"
                        Exit For
                    End If
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Next groupNo
            End If

            selectText = matchResult
            If selectText = "一致" Then
                CuttingData.gr_tasho_col(matchIndex).Quantity = CuttingData.gr_tasho_col(matchIndex).Quantity + quantity
                CuttingData.gr_tasho_col(matchIndex).TotalLength = CuttingData.gr_tasho_col(matchIndex).TotalLength + totalLength
                ' Lines holds comma-terminated prefixes, so Split yields a trailing empty element:
                ' "A1," gives {"A1",""}. A new prefix "B2" finds no match and turns the entry into
                ' "A1,B2,". An empty prefix matches the trailing element and so is never appended.
                markParts = Split(AppState.Lines(matchIndex), ",")
                upperIndex = UBound(markParts)
                markFound = "不一致"
                For markIndex = 0 To upperIndex
                    If markPrefix = markParts(markIndex) Then
                        markFound = "一致"
                    End If
                Next markIndex
                If markFound = "不一致" Then
                    AppState.Lines(matchIndex) = AppState.Lines(matchIndex) & markPrefix & ","
                End If
            ElseIf selectText = "不一致" Then
                _groupCount = _groupCount + 1
                CuttingData.gr_tasho_col(_groupCount).SizeText = sizeText
                CuttingData.gr_tasho_col(_groupCount).DisplaySize = displaySize
                CuttingData.gr_tasho_col(_groupCount).Quantity = quantity
                CuttingData.gr_tasho_col(_groupCount).TotalLength = totalLength
                CuttingData.gr_tasho_col(_groupCount).UnitWeight = unitWeight
                CuttingData.gr_tasho_col(_groupCount).Material = material
                CuttingData.gr_tasho_col(_groupCount).CalcMethod = calcMethod
                CuttingData.gr_tasho_col(_groupCount).GroupKey = groupKey
                AppState.Lines(_groupCount) = markPrefix & ","
                AppState.CurrentProjectName = AppState.CurrentProjectName
            End If

            AppState.CurrentProjectName = AppState.CurrentProjectName

        Next rowIndex

        AppState.CurrentProjectName = AppState.CurrentProjectName

        ' Flag01 carries the group count out, and the Preserve ReDims drop the unused tail slots
        ' while keeping groups 1 to Flag01.
        AppState.Flag01 = _groupCount

        ReDim Preserve CuttingData.gr_tasho_col(AppState.Flag01)
        ReDim Preserve AppState.Lines(AppState.Flag01)

        ' Text09 chooses descending or ascending order through RowPrinter; any other value leaves
        ' the order as built.
        selectText = AppState.Text09
        If selectText = "大きい順" Then
            RowPrinter.SortPartsByCodeDescending()
        ElseIf selectText = "小さい順" Then
            RowPrinter.SortPartsByCode()
        End If

        Erase markParts

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' Copies groups 1 to _groupCount into CuttingData.Results, resetting FileCount and
    ''' SummaryCount to 0 and leaving FolderName blank. ExportRelatedFiles fills those in later.
    ''' </summary>
    Private Sub CopyGroupsToResults()

        Dim rowNo As Integer

        CuttingData.ResultCount = _groupCount
        ReDim CuttingData.Results(CuttingData.ResultCount)

        For rowNo = 1 To CuttingData.ResultCount
            CuttingData.Results(rowNo).SizeText = CuttingData.gr_tasho_col(rowNo).SizeText
            CuttingData.Results(rowNo).Quantity = CuttingData.gr_tasho_col(rowNo).Quantity
            CuttingData.Results(rowNo).TotalLength = CuttingData.gr_tasho_col(rowNo).TotalLength
            CuttingData.Results(rowNo).UnitWeight = CuttingData.gr_tasho_col(rowNo).UnitWeight
            CuttingData.Results(rowNo).FileCount = 0
            CuttingData.Results(rowNo).SummaryCount = 0
            CuttingData.Results(rowNo).Material = CuttingData.gr_tasho_col(rowNo).Material
            CuttingData.Results(rowNo).CalcMethod = CuttingData.gr_tasho_col(rowNo).CalcMethod
            CuttingData.Results(rowNo).GroupKey = CuttingData.gr_tasho_col(rowNo).GroupKey
            CuttingData.Results(rowNo).FolderName = ""
        Next

    End Sub
    ''' <summary>
    ''' Recreates one numbered folder per result row under the export folder. For each row it looks
    ''' in the report folder for the I, M and J files named from AppState.Option07 and the two-digit
    ''' row number. When all three exist and CompareRecordFiles gives "比較結果ＯＫ", it copies them into
    ''' the row's folder under the prefix "0001", loads the J copy and writes a one-entry summary
    ''' file there.
    ''' </summary>
    Private Sub ExportRelatedFiles()

        Dim oldFolder As String
        Dim exportRoot As String = AppState.ExportFolder & "\"
        Dim fileIndex As Integer
        Dim relatedName As String
        Dim detailName As String
        Dim sourcePath As String
        Dim destPath As String
        Dim destName As String
        Dim fileStatus As String
        Dim folderPath As String
        Dim folderName As String
        Dim folderNo As Integer
        Dim rowNo As Integer
        Dim found As Boolean
        Dim compareResult As String
        Dim lastFile As IO.FileInfo
        Dim jSourcePath As String
        Dim summaryCount As Integer

        ' Every existing subfolder of the export folder is deleted with its contents first. The
        ' numbered folders therefore start empty, and the CopyFile calls below, which do not
        ' overwrite, never meet an existing target.
        For Each oldFolder In My.Computer.FileSystem.GetDirectories(exportRoot)
            My.Computer.FileSystem.DeleteDirectory(oldFolder, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName

        folderName = ""
        ReDim AppState.Paths(CuttingData.ResultCount)
        For folderNo = 1 To CuttingData.ResultCount
            ' Folder names are the row number padded to two digits, so 1 gives "01" and 12 gives
            ' "12"; from 100 up the name has three digits.
            folderName = folderNo.ToString.PadLeft(2, "0")
            folderPath = AppState.ExportFolder & "\" & folderName
            AppState.Paths(folderNo) = folderPath
            CuttingData.Results(folderNo).FolderName = folderName
            My.Computer.FileSystem.CreateDirectory(folderPath)
        Next

        For rowNo = 1 To CuttingData.ResultCount

            ' The status starts as "関連ﾌｧｲﾙ有り" and flips when any one of the three files is
            ' missing; it is not set back within the row.
            fileStatus = "関連ﾌｧｲﾙ有り"
            fileIndex = rowNo
            ' With Option07 "PLAN" and row 3, the names are "PLAN.I03", "PLAN.M03" and "PLAN.J03"
            ' under ReportFolder.
            detailName = AppState.Option07 & ".I" & fileIndex.ToString.PadLeft(2, "0")
            AppState.Option06 = AppState.ReportFolder & "\" & detailName
            found = My.Computer.FileSystem.FileExists(AppState.Option06)
            If found = True Then
                ' The found paths go into fields that are read only in the copy branch, and that
                ' branch runs only when all three files were found for this row.
                _detailFilePath = AppState.Option06
            Else
                fileStatus = "関連ﾌｧｲﾙ無し"
            End If
            AppState.CurrentProjectName = AppState.CurrentProjectName
            relatedName = AppState.Option07 & ".M" & fileIndex.ToString.PadLeft(2, "0")
            AppState.Option06 = AppState.ReportFolder & "\" & relatedName
            found = My.Computer.FileSystem.FileExists(AppState.Option06)
            If found = True Then
                _addressText = AppState.Option06
            Else
                fileStatus = "関連ﾌｧｲﾙ無し"
            End If

            relatedName = AppState.Option07 & ".J" & fileIndex.ToString.PadLeft(2, "0")
            AppState.Option06 = AppState.ReportFolder & "\" & relatedName
            found = My.Computer.FileSystem.FileExists(AppState.Option06)
            If found = True Then
                _jFilePath = AppState.Option06
            Else
                fileStatus = "関連ﾌｧｲﾙ無し"
            End If

            Select Case fileStatus
                Case "関連ﾌｧｲﾙ無し"
                    ' Text06 records for each row whether files were missing. When they were,
                    ' SummaryCount is reset to 0 and no copy or summary file is made.
                    AppState.Text06 = "行う"
                    CuttingData.SummaryCount = 0
                    AppState.CurrentProjectName = AppState.CurrentProjectName
                Case "関連ﾌｧｲﾙ有り"
                    AppState.Text06 = "行わない"

                    compareResult = ""

                    ' Mode01 holds this row while CompareRecordFiles runs. Any result other than
                    ' "比較結果ＯＫ" leaves the row without copies.
                    AppState.Mode01 = rowNo

                    CompareRecordFiles(compareResult)

                    Select Case compareResult
                        Case "比較結果ＮＧ"
                        Case "比較結果ＯＫ"

                            ' FileCount goes from 0 to 1 here, so Text02 becomes "0001" and the
                            ' copies are named like "0001.I03".
                            CuttingData.Results(rowNo).FileCount = CuttingData.Results(rowNo).FileCount + 1
                            AppState.Text02 = CuttingData.Results(rowNo).FileCount.ToString.PadLeft(4, "0")

                            sourcePath = _detailFilePath
                            folderName = CuttingData.Results(rowNo).FolderName
                            folderPath = AppState.ExportFolder & "\" & folderName
                            destName = AppState.Text02 & ".I" & rowNo.ToString.PadLeft(2, "0")
                            destPath = folderPath & "\" & destName
                            My.Computer.FileSystem.CopyFile(sourcePath, destPath)

                            sourcePath = _addressText
                            destName = AppState.Text02 & ".M" & rowNo.ToString.PadLeft(2, "0")
                            destPath = folderPath & "\" & destName
                            My.Computer.FileSystem.CopyFile(sourcePath, destPath)

                            sourcePath = _jFilePath
                            jSourcePath = _jFilePath
                            destName = AppState.Text02 & ".J" & rowNo.ToString.PadLeft(2, "0")
                            destPath = folderPath & "\" & destName
                            My.Computer.FileSystem.CopyFile(sourcePath, destPath)

                            AppState.CurrentProjectName = AppState.CurrentProjectName

                            ' Loads the freshly copied J file; the summary below stores Padding20
                            ' and Padding21 as they stand after this call.
                            LoadInputFile(destPath)

                            ' FileCount is forced to 1, so each row's summary holds exactly one
                            ' entry and Summaries is resized to slots 0 and 1.
                            CuttingData.Results(rowNo).FileCount = 1

                            summaryCount = CuttingData.Results(rowNo).FileCount
                            CuttingData.SummaryCount = summaryCount

                            lastFile = My.Computer.FileSystem.GetFileInfo(jSourcePath)

                            ReDim CuttingData.Summaries(summaryCount)
                            CuttingData.Summaries(summaryCount).FileName = destName
                            CuttingData.Summaries(summaryCount).CheckMark = "○"
                            CuttingData.Summaries(summaryCount).StarMark = "☆"
                            CuttingData.Summaries(summaryCount).TotalRate = AppState.Padding20
                            CuttingData.Summaries(summaryCount).ConvertedRate = AppState.Padding21
                            ' The date is the last write time of the J file in the report folder,
                            ' not of the copy, passed through a string and back by CDate.
                            CuttingData.Summaries(summaryCount).FileDate = CDate(lastFile.LastWriteTime.ToString)

                            AppState.Count08 = summaryCount

                            CuttingData.Results(rowNo).SummaryCount = AppState.Count08

                            AppState.CurrentProjectName = AppState.CurrentProjectName

                            ' WriteSummaryFile reads CuttingData.SummaryCount and Summaries, so
                            ' both must be set before this call.
                            WriteSummaryFile(folderPath)

                            AppState.CurrentProjectName = AppState.CurrentProjectName


                    End Select

                    AppState.CurrentProjectName = AppState.CurrentProjectName
            End Select

        Next

    End Sub
    ''' <summary>
    ''' Writes Summaries 1 to CuttingData.SummaryCount into the folder's summary text file,
    ''' overwriting it. Each entry becomes one comma line: file name, check mark, star mark, the two
    ''' rates and the date. Marks other than "○" and "☆" are written as "No", which ReadSummaryFile
    ''' turns back into two spaces.
    ''' </summary>
    Public Sub WriteSummaryFile(ByVal folder)


        Dim filePath As String = folder & "\" & "取合い概要ﾌｧｲﾙ.txt"
        Dim fileNo As Integer
        Dim fileName As String
        Dim checkMark As String
        Dim starMark As String
        Dim dotPos As Single
        Dim convertedRate As Single
        Dim fileDate As String
        Dim outLine As String
        Dim rounded As Single
        Dim totalRate As Single
        Dim totalText As String
        Dim convertedText As String
        Dim rowNo As Integer

        fileNo = FreeFile()
        FileOpen(fileNo, filePath, OpenMode.Output)
        For rowNo = 1 To CuttingData.SummaryCount

            fileName = CuttingData.Summaries(rowNo).FileName
            checkMark = CuttingData.Summaries(rowNo).CheckMark
            starMark = CuttingData.Summaries(rowNo).StarMark
            totalRate = CuttingData.Summaries(rowNo).TotalRate
            convertedRate = CuttingData.Summaries(rowNo).ConvertedRate
            fileDate = CuttingData.Summaries(rowNo).FileDate

            Select Case checkMark
                Case "○"
                Case Else
                    checkMark = "No"
            End Select

            Select Case starMark
                Case "☆"
                Case Else
                    starMark = "No"
            End Select

            ' Rounds half up to one decimal, forces a decimal digit and pads to width 5. For
            ' example, 87.46 gives Int(875.1)=875, then 87.5, then " 87.5"; 90 gives "90", then
            ' "90.0", then " 90.0".
            rounded = Int(totalRate * 10 + 0.5) / 10
            totalText = rounded.ToString
            dotPos = totalText.IndexOf(".")
            If dotPos = -1 Then
                totalText = totalText & ".0"
            End If
            totalText = totalText.PadLeft(5, " ")

            rounded = Int(convertedRate * 10 + 0.5) / 10
            convertedText = rounded.ToString
            dotPos = convertedText.IndexOf(".")
            If dotPos = -1 Then
                convertedText = convertedText & ".0"
            End If
            convertedText = convertedText.PadLeft(5, " ")

            outLine = fileName & "," & checkMark & "," & starMark

            outLine = outLine & "," & totalText
            outLine = outLine & "," & convertedText
            outLine = outLine & "," & fileDate

            PrintLine(fileNo, outLine)

        Next

        FileClose(fileNo)

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Exit Sub

    End Sub
    ''' <summary>
    ''' Reads the folder's summary text file back into Summaries. The line count comes from
    ''' Results(AppState.Mode01).FileCount rather than from the file, so Mode01 must point at the
    ''' row whose folder is passed. Each line needs six comma fields; "No" marks become two spaces
    ''' and other marks are kept as they are.
    ''' </summary>
    Private Sub ReadSummaryFile(ByVal folder)

        ' Erasing first means no entries from a previous row survive.
        Erase CuttingData.Summaries

        Dim fileNo As Integer
        Dim fileName As String
        Dim checkMark As String
        Dim starMark As String
        Dim totalRate As Single
        Dim fileDate As String
        Dim convertedRate As Single
        Dim filePath As String
        Dim rowNo As Integer

        filePath = folder & "\" & "取合い概要ﾌｧｲﾙ.txt"

        CuttingData.SummaryCount = CuttingData.Results(AppState.Mode01).FileCount

        ReDim CuttingData.Summaries(CuttingData.SummaryCount)

        fileNo = FreeFile()
        FileOpen(fileNo, filePath, OpenMode.Input)
        For rowNo = 1 To CuttingData.SummaryCount

            fileName = LineInput(fileNo)

            Dim fields(5) As String
            fields = Split(fileName, ",")

            fileName = fields(0)
            checkMark = fields(1)
            starMark = fields(2)
            ' Val skips the leading spaces added by padding, so " 87.5" reads back as 87.5.
            totalRate = Val(fields(3))
            convertedRate = Val(fields(4))
            fileDate = fields(5)

            Dim checkText As String

            checkText = checkMark
            Select Case checkText
                Case "○"
                Case "No"
                    checkMark = "  "
            End Select

            Dim starText As String

            starText = starMark
            Select Case starText
                Case "☆"
                Case "No"
                    starMark = "  "
            End Select

            CuttingData.Summaries(rowNo).FileName = fileName
            CuttingData.Summaries(rowNo).CheckMark = checkMark
            CuttingData.Summaries(rowNo).StarMark = starMark
            CuttingData.Summaries(rowNo).TotalRate = totalRate
            CuttingData.Summaries(rowNo).ConvertedRate = convertedRate
            CuttingData.Summaries(rowNo).FileDate = fileDate

        Next

        FileClose(fileNo)


    End Sub
    ''' <summary>
    ''' Shows the result for row AppState.Mode01. It selects the row's grid row, points Text01 at
    ''' its export folder and reloads the data and grid. It then reloads the row's J file from the
    ''' report folder and shows both rates on this form and on MaterialPlanForm.
    ''' </summary>
    Private Sub ShowResultTotals()


        Dim rowIndex As Integer

        ' Mode01 is 1-based while grid rows start at 0, so row 1 selects grid row 0 in column 1.
        rowIndex = AppState.Mode01 - 1

        MainGrid.CurrentCell = MainGrid.Item(1, rowIndex)

        ' Text01 is set before LoadDataFiles runs; Paths was filled in ExportRelatedFiles.
        AppState.Text01 = AppState.Paths(AppState.Mode01)

        LoadDataFiles()

        rowIndex = CuttingData.LastLineIndex

        AppState.CurrentProjectName = AppState.CurrentProjectName

        FillResultGrid()

        Dim totalText As String
        Dim convertedText As String
        Dim jFileName As String

        ' The J file is taken from the report folder, not the export copy, and Padding20 and
        ' Padding21 are shown as they stand after LoadInputFile.
        jFileName = AppState.Option07 & ".J" & AppState.Mode01.ToString.PadLeft(2, "0")
        AppState.Option06 = AppState.ReportFolder & "\" & jFileName
        LoadInputFile(AppState.Option06)

        ' The format "###.0" keeps one decimal and drops a leading zero, so 87.46 shows as "87.5"
        ' and 0.4 shows as ".4".
        totalText = "総合" & " " & AppState.Padding20.ToString("###.0") & " %"
        My.Forms.MaterialPlanForm.OverallYieldValue.BackColor = Color.Yellow
        My.Forms.MaterialPlanForm.OverallYieldValue.Text = totalText

        TimeLabel.BackColor = Color.Yellow
        TimeLabel.Text = totalText

        convertedText = "換算" & " " & AppState.Padding21.ToString("###.0") & " %"
        My.Forms.MaterialPlanForm.ConvertedYieldValue.BackColor = Color.SkyBlue
        My.Forms.MaterialPlanForm.ConvertedYieldValue.Text = convertedText

        TotalLabel.BackColor = Color.SkyBlue
        TotalLabel.Text = convertedText

    End Sub

End Class
