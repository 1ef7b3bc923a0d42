' Handles the form's member-master maintenance screens: marking one master record as the special
' group and rewriting the random-access master file, editing the list of added symbols held in
' _categoryNames and saved to a quoted text file, and copying master, material and symbol files
' between the memo folder and a user-chosen external folder. _externalFolder holds the placeholder
' text "保存場所未指定" until a folder is picked, and every export and import compares against that text.
' The export and import handlers set _columnName before calling CopyToSettingsFolder or
' TryReadSettingsFile, because those helpers choose their messages from it. _remarkCount and
' _categoryNames are 1-based and must stay in step with ItemListBox, which is 0-based.
Imports System.IO

Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks the selected master record as the one "MySpGr" group. This only happens when that
    ''' record's weight method is the length-times-unit-weight text. It then saves every master
    ''' record and reloads them.
    ''' </summary>
    Private Sub RegisterGroupToMaster(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcLengthButton.Click


        ' These six codes, in either case, are refused before any record is touched.
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "CT", "ct"
                Beep()
                Dim result As Short
                Dim message As String = ""
                message = message & "以下のｸﾞﾙｰﾌﾟは、ﾏｲｽﾍﾟｼｬﾙｸﾞﾙｰﾌﾟに登録できません。" & vbCrLf & vbCrLf
                message = message & "『BH』・『bh』・『BT』・『bt』・『CT』・『ct』" & vbCrLf & vbCrLf
                result = MsgBox(message, MsgBoxStyle.OkOnly, "予約語は登録不可能")
                Exit Sub
        End Select

        Dim index As Short
        Dim calcMethod As String
        Dim groupName As String
        ' PageWidth is used here as the 1-based index of the selected master record.
        index = PageWidth
        calcMethod = Trim(CuttingData.Masters(index).WeightMethod)

        ' Any other weight method makes the whole handler do nothing.
        If calcMethod = "単位重量(Kg/m)に、長さを掛ける" Then
            Dim i As Integer
            ' Every record is first reset to "Non99" so that, after the next line, the selected
            ' record is the only one in memory flagged "MySpGr".
            For i = 1 To CuttingData.MasterCount
                CuttingData.Masters(i).ScaleMode = "Non99"
            Next
            CuttingData.Masters(index).ScaleMode = "MySpGr"
            CuttingData.Masters(index).SortKey = "SortNon"

            CuttingData.FilePath = AppState.MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"
            Dim fileNumber As Short
            fileNumber = FreeFile()
            ' Random mode with a record length of Len(MasterBuffer), so each master occupies one
            ' fixed-size slot numbered from 1.
            FileOpen(fileNumber, CuttingData.FilePath, OpenMode.Random,
                                  OpenAccess.Default,
                                  OpenShare.Default,
                                  Len(CuttingData.MasterBuffer))
            Dim j As Integer
            ' Record j is written to slot j, so the file order matches the Masters array order.
            For j = 1 To CuttingData.MasterCount
                CuttingData.MasterBuffer = CuttingData.Masters(j)
                FilePut(fileNumber, CuttingData.MasterBuffer, j)
            Next
            FileClose(fileNumber)

            ' Reloads from the file just written, so the list shows what was actually saved.
            LoadMaterialMaster()
            ' Masters are 1-based and list rows are 0-based, so record 3 is row 2.
            ItemsList.SelectedIndex = index - 1

            groupName = ""
            Dim k As Integer
            ' Shows the GroupName of each reloaded record whose trimmed ScaleMode is "MySpGr". If
            ' more than one matches, the last one wins.
            For k = 1 To CuttingData.MasterCount
                groupName = Trim(CuttingData.Masters(k).ScaleMode)
                If groupName = "MySpGr" Then
                    '-------------------------------------------------------
                    '比重　　選択　　表示
                    '-------------------------------------------------------
                    HeightInputBox.Text = Trim(CuttingData.Masters(k).GroupName)
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' Switches the form into symbol-editing mode. It hides the tabs, moves the setup button and
    ''' size inputs into view, and disables everything else. It clears the text boxes, reloads the
    ''' symbol list, and puts the mouse over the button that ends editing.
    ''' </summary>
    Private Sub BeginSymbolEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearInputsButton.Click

        '-------------------------------------------------------
        '付加記号の編集
        '-------------------------------------------------------
        _logText = "付加記号の編集"
        MainTabs.Visible = False

        ' Both controls go to y=300, with the group placed 10 pixels right of the button.
        SetupButton.Top = 300
        SetupButton.Left = 14
        SizeInputsGroup.Top = 300
        SizeInputsGroup.Left = SetupButton.Left + SetupButton.Width + 10
        SetupButton.Text = "編集作業の終了"

        Dim mode As Boolean = False
        ' Everything is disabled first, then only the two controls needed for editing are switched
        ' back on.
        SetAllControlsEnabled(mode)

        SizeInputsGroup.Enabled = True
        SetupButton.Enabled = True

        TitleBox.Text = ""
        SourceBox.Text = ""
        '-------------------------------------------------------
        AuthorBox.Text = ""

        Dim cursorPoint As System.Drawing.Point
        ' Screen coordinates of the button centre: form Left plus button Left plus half its Width.
        ' For example, 100 + 14 + 120/2 = 174. _cursorYOffset is added only to the Y value.
        _cursorX = Me.Left + SetupButton.Left + SetupButton.Width / 2
        _cursorY = Me.Top + SetupButton.Top + SetupButton.Height / 2 + _cursorYOffset
        cursorPoint = New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        ' GroupCount takes the same PageWidth value that RegisterGroupToMaster uses as the record
        ' index.
        GroupCount = PageWidth
        SizeValueBox.Text = ""

        ItemListBox.Items.Clear()
        Dim listControl As Control = ItemListBox
        LoadRemarksIntoList(listControl)
        TotalBox.Text = _remarkCount
        ' 9999 means no symbol is selected. DeleteSymbol refuses to run while it holds this value,
        ' and SymbolSelected replaces it.
        _selectedIndex = 9999

    End Sub

    ''' <summary>
    ''' Opens the master-management panel. It shows OutputGroup at (14,300) with everything else
    ''' disabled, points the mouse at CloseButton2, and shows the current external folder.
    ''' </summary>
    Private Sub ShowMasterManagement(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        '-------------------------------------------------------
        '部材ﾏｽﾀｰの管理
        '-------------------------------------------------------
        _logText = "部材ﾏｽﾀｰの管理"
        MainTabs.Visible = False

        Dim cursorPoint As System.Drawing.Point
        OutputGroup.Location = New System.Drawing.Point(14, 300)
        Dim mode As Boolean = False
        SetAllControlsEnabled(mode)

        OutputGroup.Enabled = True

        TitleBox.Text = ""
        SourceBox.Text = ""
        '-------------------------------------------------------
        AuthorBox.Text = ""

        ' CloseButton2's position is relative to OutputGroup, so both offsets are added to the
        ' form's screen position to reach the button centre.
        _cursorX = Me.Left + OutputGroup.Left + CloseButton2.Left + CloseButton2.Width / 2
        '-----------------------------------------
        _cursorY = Me.Top + OutputGroup.Top + CloseButton2.Top + CloseButton2.Height / 2 + _cursorYOffset
        '-----------------------------------------
        cursorPoint = New System.Drawing.Point(_cursorX, _cursorY)
        System.Windows.Forms.Cursor.Position = cursorPoint

        ' Shows the placeholder text while no external folder has been chosen.
        SaveLocationBox.Text = _externalFolder
    End Sub

    Private Sub SymbolSelected(ByVal sender As Object, ByVal e As System.EventArgs) _
              Handles ItemListBox.SelectedIndexChanged

        ' Converts the 0-based list row to the 1-based array slot. Row 0 maps to
        ' _categoryNames(1).
        _selectedIndex = ItemListBox.SelectedIndex + 1
        SizeValueBox.Text = _categoryNames(_selectedIndex)

    End Sub

    ''' <summary>
    ''' Adds the trimmed text as a new symbol, rewrites the symbols file, then reloads the list and
    ''' selects the new entry.
    ''' </summary>
    Private Sub AddSymbol(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddItemButton.Click

        Dim message As String = ""
        Dim symbolText As String
        Dim byteCount As Short
        Dim newSymbol As String
        newSymbol = Trim(SizeValueBox.Text)
        '---------------------------------------------
        symbolText = newSymbol
        ' Length is measured in Shift_JIS bytes, so half-width characters count 1 and full-width
        ' count 2. "AB" is 2 bytes and passes; three full-width letters are 6 bytes and are
        ' refused.
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(symbolText)
        ' 1 to 5 bytes falls through to the add code. 0 bytes (blank input) and anything over 5
        ' show a message, clear the box and stop.
        Select Case byteCount
            Case 1, 2, 3, 4, 5
            Case 0
                Beep()
                message = message & "付加記号欄に、半角5文字以内で" & newSymbol & vbCrLf & vbCrLf
                message = message & "新しい付加記号を記入して下さい。" & vbCrLf & vbCrLf
                Dim result As Short
                result = MsgBox(message, MsgBoxStyle.OkOnly, "付加記号を記入")
                SizeValueBox.Text = ""
                Exit Sub
            Case Else
                Beep()
                message = message & "入力された付加記号　→　" & newSymbol & vbCrLf & vbCrLf
                message = message & "文字数は、" & byteCount.ToString & "　文字です．" & vbCrLf & vbCrLf
                message = message & "グループ名は、半角文字　（　5　文字　）　以内です．" & vbCrLf & vbCrLf
                Dim result As Short
                result = MsgBox(message, MsgBoxStyle.OkOnly, "付加記号は半角5文字以内")
                SizeValueBox.Text = ""
                Exit Sub
        End Select
        '------------------------------------------------------------------

        _remarkCount = _remarkCount + 1
        ReDim Preserve _categoryNames(_remarkCount)
        _categoryNames(_remarkCount) = newSymbol

        '-------------------------------------------------------
        'ファイル書き　込み
        WriteRemarksFile()
        '-------------------------------------------------------

        ItemListBox.Items.Clear()
        Dim listControl As Control = ItemListBox
        LoadRemarksIntoList(listControl)

        ' Selects the last row, where the new symbol was appended. Any error from the assignment
        ' is swallowed so the add still completes.
        Try
            ItemListBox.SelectedIndex = _remarkCount - 1
        Catch ex As Exception
        End Try

        TotalBox.Text = _remarkCount
        SizeValueBox.Text = ""

    End Sub

    ''' <summary>
    ''' Rebuilds the symbols file from scratch. It writes a quoted banner with today's long date, a
    ''' ";" line, then each entry of _categoryNames from 1 to _remarkCount as its own quoted line.
    ''' </summary>
    Private Sub WriteRemarksFile()
        '-------------------------------------------------------
        '備考欄　再作成
        Dim todayDate As Date = Today
        Dim header As String
        Dim byteCount As Integer
        Dim delimiter As String
        header = todayDate.ToLongDateString
        header = ";          " & header & "  修正変更"
        ' The header is measured in Shift_JIS bytes because full-width date characters take two
        ' bytes each.
        byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(header)
        Dim padLength As Short
        padLength = byteCount.ToString
        ' Pads the header with spaces up to 44 bytes. A 40-byte header gets 4 spaces.
        header = header & New String(" "c, 44 - padLength)
        delimiter = ","
        '-------------------------------------------------------
        Dim filePath As String = AppState.MemoFolder & "\F16_部材管理_備考.DAT"
        ' The old file is deleted first, so an empty list still produces a file holding only the
        ' banner.
        If My.Computer.FileSystem.FileExists(filePath) Then

            My.Computer.FileSystem.DeleteFile(filePath)

        End If

        Dim fileNumber As Short
        fileNumber = FreeFile()
        FileOpen(fileNumber, filePath, OpenMode.Output)


        ' The tripled quotes put a literal double quote at each end, so every line of the file is
        ' written as a quoted string.
        PrintLine(fileNumber, """;-------------------------------------------""")
        PrintLine(fileNumber, """;                                           """)
        PrintLine(fileNumber, """;           F16_部材管理_備考.DAT           """)
        PrintLine(fileNumber, """;                                           """)
        PrintLine(fileNumber, """;         部材ﾏｽﾀｰ管理の備考欄に利用        """)
        PrintLine(fileNumber, """;                                           """)
        PrintLine(fileNumber, """" & header & """")
        PrintLine(fileNumber, """;                                           """)
        PrintLine(fileNumber, """;-------------------------------------------""")

        PrintLine(fileNumber, """;""")
        Dim i As Integer
        ' Entries are written in array order, which is the order the list shows after reloading.
        For i = 1 To _remarkCount
            PrintLine(fileNumber, """" & _categoryNames(i) & """")
        Next

        FileClose(fileNumber)



    End Sub

    ''' <summary>
    ''' Removes the selected symbol by copying the others into a temporary array and back. It then
    ''' rewrites the file and reloads the list.
    ''' </summary>
    Private Sub DeleteSymbol(ByVal sender As Object, ByVal e As System.EventArgs) _
                                             Handles RemoveItemButton.Click

        Dim message As String = ""
        Dim result As Short

        ' Needs both a real selection in the list and a _selectedIndex that is not the 9999 "none"
        ' value.
        If _selectedIndex = 9999 OrElse ItemListBox.SelectedIndex < 0 Then
            Beep()
            message = message & "  削除すべきﾃﾞｰﾀが分かりません。" & vbCrLf & vbCrLf
            message = message & "右のﾘｽﾄ内の不要なﾃﾞｰﾀをｸﾘｯｸし" & vbCrLf & vbCrLf
            message = message & "   再度ﾎﾞﾀﾝを押して下さい。" & vbCrLf & vbCrLf
            result = MsgBox(message, MsgBoxStyle.OkOnly, "削除対象が不明")
            Exit Sub
        End If

        '----------------------------------------------------------------------

        Dim remaining(_remarkCount - 1) As Object
        Dim count As Short = 0
        Dim i As Integer
        ' Deleting entry 2 of 4 leaves remaining(1..3) holding entries 1, 3 and 4.
        For i = 1 To _remarkCount
            If i <> _selectedIndex Then
                count = count + 1
                remaining(count) = _categoryNames(i)
            End If
        Next

        _remarkCount = _remarkCount - 1
        ' ReDim without Preserve empties the array, so the loop below must refill it from
        ' remaining.
        ReDim _categoryNames(_remarkCount)
        Dim j As Integer
        For j = 1 To _remarkCount
            _categoryNames(j) = remaining(j)
        Next
        remaining = Nothing
        ' Kept before the list is reloaded, which can change _selectedIndex through
        ' SymbolSelected.
        Dim deletedIndex As Integer = _selectedIndex

        '-------------------------------------------------------
        'ファイル書き　込み
        WriteRemarksFile()
        '-------------------------------------------------------

        ItemListBox.Items.Clear()
        Dim listControl As Control = ItemListBox
        LoadRemarksIntoList(listControl)

        Try
            ' The 1-based deleted index minus 2 is the 0-based row of the entry that came before
            ' it. Deleting the first entry gives -1, which leaves nothing selected.
            ItemListBox.SelectedIndex = deletedIndex - 2
        Catch ex As Exception

        End Try

        TotalBox.Text = _remarkCount
        SizeValueBox.Text = ""

    End Sub

    ''' <summary>
    ''' Lets the user choose the external folder. While none has been chosen the dialog starts at My
    ''' Computer; otherwise it opens on the current folder.
    ''' </summary>
    Private Sub BrowseExportFolder(ByVal sender As Object, ByVal e As System.EventArgs) _
                                             Handles StartPrintButton.Click

        PrintFolderDialog.Description = "諸ﾃﾞｰﾀを保存する場所を指定して下さい。"
        Dim answer As DialogResult
        Dim previousFolder As String = _externalFolder

        If _externalFolder = "保存場所未指定" Then
            PrintFolderDialog.RootFolder = Environment.SpecialFolder.MyComputer
        Else
            PrintFolderDialog.SelectedPath = _externalFolder
        End If

        answer = PrintFolderDialog.ShowDialog

        If answer = DialogResult.OK Then
            _externalFolder = PrintFolderDialog.SelectedPath
            SaveLocationBox.Text = _externalFolder
        Else
            ' On cancel the earlier value is put back, so the placeholder or the previous choice
            ' stays in effect.
            _externalFolder = previousFolder
            SaveLocationBox.Text = _externalFolder
        End If

    End Sub

    ''' <summary>
    ''' Exports the member data. The MSTDR folder under the external folder is replaced with a fresh
    ''' copy of the template folder, then the master file is copied into the settings subfolder.
    ''' </summary>
    Private Sub ExportMemberFiles(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                         Handles OpenFolderButton.Click
        Dim message As String = ""

        If _externalFolder = "保存場所未指定" Then
            Beep()
            message = message & "　　外部ﾃﾞｰﾀの保存場所が指定されていません。" & vbCrLf & " " & vbCrLf
            message = message & " 『　外部ﾃﾞｰﾀ保存場所の指定　』　ﾎﾞﾀﾝを押し" & vbCrLf & " " & vbCrLf
            message = message & "　　外部ﾃﾞｰﾀを保存する場所を決定して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "保存場所が指定されていない")
            Exit Sub
        End If

        '部材管理関連の外部保存
        _columnName = "部材ﾌｧｲﾙ関係の保存"
        '--------------------------------------------------------------------
        '改修　2009/06/19
        '部材ﾏｽﾀｰの外部保存　場所変更
        '--------------------------------------------------------------------
        _databaseName = _externalFolder & "\MSTDR"
        ' The whole existing MSTDR folder and its contents are deleted first, so files no longer
        ' in the template folder do not survive the copy.
        If My.Computer.FileSystem.DirectoryExists(_databaseName) Then

            My.Computer.FileSystem.DeleteDirectory(_databaseName,
                      Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If

        My.Computer.FileSystem.CopyDirectory(AppState.TemplateFolder, _databaseName)

        Dim fileName As String
        fileName = "F02_部材ﾏｽﾀｰNew.DAT"
        ' _columnName was set above, so CopyToSettingsFolder shows the member-export message.
        CopyToSettingsFolder(fileName)
        '--------------------------------------------------------------------
        '改修　2009/06/19
        '部材ﾏｽﾀｰの外部保存　場所変更
        '--------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Shared export step. It copies one named file from the memo folder into the settings
    ''' subfolder of the external folder, creating that folder if needed, and shows a completion
    ''' message chosen by _columnName.
    ''' </summary>
    Private Sub CopyToSettingsFolder(ByVal fileName As Object)
        '-------------------------------------------------------------
        'ExportMemberFiles,ExportMaterialFiles,ExportSymbolFiles サブルーチン　からの呼び出し
        '-------------------------------------------------------------

        _settingsFolder = _externalFolder & "\諸設定"

        Dim targetPath As String
        targetPath = _settingsFolder & "\" & fileName
        Dim targetExists As Boolean
        targetExists = My.Computer.FileSystem.FileExists(targetPath)

        Dim folderExists As Boolean
        folderExists = My.Computer.FileSystem.DirectoryExists(_settingsFolder)
        ' An existing target file is deleted before copying, because CopyFile without the
        ' overwrite flag fails if the target exists.
        If folderExists Then
            If targetExists Then
                My.Computer.FileSystem.DeleteFile(targetPath)
            End If
        Else
            My.Computer.FileSystem.CreateDirectory(_settingsFolder)
        End If

        '---------------------------------------------------
        Dim sourcePath As String
        sourcePath = AppState.MemoFolder & "\" & fileName
        My.Computer.FileSystem.CopyFile(sourcePath, targetPath)

        Beep()
        Dim message As String = ""
        message = message & "御指定の場所　→　" & _externalFolder & vbCrLf & " " & vbCrLf
        '--------------------------------------------------------------------
        '改修　2009/06/19
        '部材ﾏｽﾀｰの外部保存　場所変更
        '--------------------------------------------------------------------
        Select Case _columnName
            Case "部材ﾌｧｲﾙ関係の保存"
                message = message & "部材ﾏｽﾀｰの外部保存　→　正常終了です。" & vbCrLf & " " & vbCrLf
            Case "材質ﾌｧｲﾙ関係の保存"
                message = message & "材質ﾏｽﾀｰの外部保存　→　正常終了です。" & vbCrLf & " " & vbCrLf
            Case "部材付加記号の保存"
                message = message & "部材付加記号の外部保存　→　正常終了です。" & vbCrLf & " " & vbCrLf
        End Select
        MsgBox(message, MsgBoxStyle.OkOnly, "外部保存正常終了")
        Exit Sub

    End Sub

    ''' <summary>
    ''' Imports member data. The template folder is replaced with the external MSTDR folder, then
    ''' the master file is copied from the external settings folder into the memo folder.
    ''' </summary>
    Private Sub ImportMemberFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseSaveButton.Click

        Dim message As String = ""

        If _externalFolder = "保存場所未指定" Then
            Beep()
            message = message & "　　外部ﾃﾞｰﾀの保存場所が指定されていません。" & vbCrLf & " " & vbCrLf
            message = message & " 『　外部ﾃﾞｰﾀ保存場所の指定　』　ﾎﾞﾀﾝを押し" & vbCrLf & " " & vbCrLf
            message = message & "　　外部ﾃﾞｰﾀを保存する場所を決定して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "保存場所が指定されていない")
            Exit Sub
        End If

        '--------------------------------------------------------------------
        '改修　2009/06/19
        '部材ﾏｽﾀｰの外部保存　場所変更
        '--------------------------------------------------------------------
        _databaseName = _externalFolder & "\MSTDR"
        ' If MSTDR is missing the import stops before the template folder is touched.
        If My.Computer.FileSystem.DirectoryExists(_databaseName) Then

        Else
            Beep()
            message = message & "部材ﾌｧｲﾙの外部保存場所を確認しましたが" & vbCrLf & " " & vbCrLf
            message = message & "  部材ﾌｧｲﾙ保存ﾌｫﾙﾀﾞｰが存在しません。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "部材ﾌｧｲﾙ保存ﾌｫﾙﾀﾞｰが存在しません")
            Exit Sub
        End If
        Dim templateFolder As String
        templateFolder = AppState.TemplateFolder
        ' The template folder is deleted and replaced before the master file's presence is
        ' checked. So if the master file is missing, the template folder has already been
        ' replaced.
        If My.Computer.FileSystem.DirectoryExists(templateFolder) Then
            My.Computer.FileSystem.DeleteDirectory(templateFolder,
                      Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        My.Computer.FileSystem.CopyDirectory(_databaseName, AppState.TemplateFolder)

        '.取得後データー未検討放置を避ける処置
        _columnName = "部材ﾏｽﾀｰ関係の読み込み"

        Dim masterFileName As String
        masterFileName = "F02_部材ﾏｽﾀｰNew.DAT"
        ' Starts as the failure text. Only TryReadSettingsFile can change it, through its ByRef
        ' parameter.
        Dim readResult As String = "読み込み失敗"
        TryReadSettingsFile(masterFileName, readResult)

        ' No message is shown here on failure, because TryReadSettingsFile has already shown its
        ' own.
        If readResult = "読込みＯＫ" Then
            Beep()
            message = ""                     'メッセージにコンマ（,）が入るのを排除
            message = message & "御指定の場所　→　" & _externalFolder & vbCrLf & " " & vbCrLf
            message = message & "(1).部材ﾌｧｲﾙの外部保存場所よりの読込　→　正常終了です。" & vbCrLf & " " & vbCrLf
            message = message & "--------------------------------------------------------" & vbCrLf & " " & vbCrLf
            message = message & "    部材ﾏｽﾀｰﾌｧｲﾙ　→　" & masterFileName & vbCrLf & " " & vbCrLf
            message = message & "(2).部材ﾏｽﾀｰの外部保存場所よりの読込　→　正常終了です。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "外部保存場所よりの読込→正常終了")
        End If

        '--------------------------------------------------------------------
        '改修　2009/06/19
        '部材ﾏｽﾀｰの外部保存　場所変更
        '--------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Copies one named file from the external settings folder into the memo folder, replacing any
    ''' existing copy. It sets result to "読込みＯＫ" only when the copy is reached; every early exit
    ''' leaves the caller's value unchanged.
    ''' </summary>
    Private Sub TryReadSettingsFile(ByVal fileName As Object, ByRef result As Object)
        '--------------------------------------------------------------------
        '外部データーファイルの読み込み　Ｂill　Ｇatesの考え方
        '先ず　外部保存データーファイル　→　Ｄataフォルダーへ　上書きコピー
        '次以降に、　下記の　[読み込み]　の場合の処置に。　作業ファイル　→　Ｄataフォルダーへ
        '2009/04/04
        '--------------------------------------------------------------------
        Dim message As String = ""

        _settingsFolder = _externalFolder & "\諸設定"
        Dim folderExists As Boolean

        Dim sourcePath As String
        sourcePath = _settingsFolder & "\" & fileName
        Dim sourceFound As Boolean
        folderExists = My.Computer.FileSystem.DirectoryExists(_settingsFolder)

        ' A missing settings folder stops the read with a message, whatever _columnName holds.
        If folderExists Then
        Else
            Beep()
            message = message & "諸ﾌｧｲﾙの外部保存場所を確認しましたが" & vbCrLf & " " & vbCrLf
            message = message & "諸ﾌｧｲﾙの外部保存ﾌｫﾙﾀﾞｰが存在しません。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "諸ﾌｧｲﾙの外部保存ﾌｫﾙﾀﾞｰが存在しません")
            Exit Sub
        End If

        sourceFound = My.Computer.FileSystem.FileExists(sourcePath)

        If sourceFound Then
        Else

            '-------------------------------------------------------------------
            '外部保存データーの読み取りは、
            '先ず外部保存データーの存在を確認する
            '-------------------------------------------------------------------
            Beep()
            message = message & "諸ﾌｧｲﾙの外部保存場所を確認しましたが" & vbCrLf & " " & vbCrLf
            ' A missing file gets a message naming the kind of master from _columnName. Any
            ' unlisted value exits without a message.
            Select Case _columnName
                Case "部材ﾏｽﾀｰ関係の読み込み"
                    message = message & "検索中のﾌｧｲﾙ　→　" & fileName & vbCrLf & " " & vbCrLf
                    message = message & "外部保存した　『　部材ﾏｽﾀｰﾌｧｲﾙ　』　が存在しません。" & vbCrLf & " " & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "外部保存した指定ﾌｧｲﾙが存在しません")
                    Exit Sub
                Case "材質ﾏｽﾀｰの読み込み"
                    message = message & "検索中のﾌｧｲﾙ　→　" & fileName & vbCrLf & " " & vbCrLf
                    message = message & "外部保存した　『　材質ﾏｽﾀｰﾌｧｲﾙ　』　が存在しません。" & vbCrLf & " " & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "外部保存した指定ﾌｧｲﾙが存在しません")
                    Exit Sub
                Case "部材付加記号の読み込み"
                    message = message & "検索中のﾌｧｲﾙ　→　" & fileName & vbCrLf & " " & vbCrLf
                    message = message & "外部保存した　『　部材付加記号ﾌｧｲﾙ　』　が存在しません。" & vbCrLf & " " & vbCrLf
                    MsgBox(message, MsgBoxStyle.OkOnly, "外部保存した指定ﾌｧｲﾙが存在しません")
                    Exit Sub
                Case Else
                    Exit Sub
            End Select
            '---------------------------------------------------
        End If

        '-----------------------------------------------------------
        'ここまで来ていると、外部データーの存在が確認されている
        '-----------------------------------------------------------

        '-------------------------------------------------
        '結果に　"読込みＯＫ"　と返信する
        '-------------------------------------------------
        Dim targetPath As String
        targetPath = AppState.MemoFolder & "\" & fileName
        ' An existing memo-folder copy is deleted first so CopyFile does not fail on an existing
        ' target.
        If My.Computer.FileSystem.FileExists(targetPath) Then
            My.Computer.FileSystem.DeleteFile(targetPath)
        End If
        My.Computer.FileSystem.CopyFile(sourcePath, targetPath)
        result = "読込みＯＫ"
    End Sub

    ''' <summary>
    ''' Exports the material file to the settings subfolder, once an external folder has been
    ''' chosen.
    ''' </summary>
    Private Sub ExportMaterialFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviewButton2.Click
        Dim message As String = ""
        If _externalFolder = "保存場所未指定" Then
            Beep()
            message = message & "　　外部ﾃﾞｰﾀの保存場所が指定されていません。" & vbCrLf & " " & vbCrLf
            message = message & " 『　外部ﾃﾞｰﾀ保存場所の指定　』　ﾎﾞﾀﾝを押し" & vbCrLf & " " & vbCrLf
            message = message & "　　外部ﾃﾞｰﾀを保存する場所を決定して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "保存場所が指定されていない")
            Exit Sub
        End If

        '----------------------
        _columnName = "材質ﾌｧｲﾙ関係の保存"
        Dim fileName As String
        fileName = "F03_材質.DAT"
        CopyToSettingsFolder(fileName)
    End Sub

    ''' <summary>
    ''' Exports the symbols file to the settings subfolder, once an external folder has been chosen.
    ''' </summary>
    Private Sub ExportSymbolFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Dim message As String = ""
        If _externalFolder = "保存場所未指定" Then
            Beep()
            message = message & "　　外部ﾃﾞｰﾀの保存場所が指定されていません。" & vbCrLf & " " & vbCrLf
            message = message & " 『　外部ﾃﾞｰﾀ保存場所の指定　』　ﾎﾞﾀﾝを押し" & vbCrLf & " " & vbCrLf
            message = message & "　　外部ﾃﾞｰﾀを保存する場所を決定して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "保存場所が指定されていない")
            Exit Sub
        End If
        '----------------------
        _columnName = "部材付加記号の保存"
        Dim fileName As String
        fileName = "F16_部材管理_備考.DAT"
        CopyToSettingsFolder(fileName)

    End Sub
    ''' <summary>
    ''' Reads the material file back from the settings subfolder into the memo folder, and confirms
    ''' only when the copy succeeded.
    ''' </summary>
    Private Sub ImportMaterialFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton2.Click
        Dim message As String = ""
        If _externalFolder = "保存場所未指定" Then
            Beep()
            message = message & "　　外部ﾃﾞｰﾀの保存場所が指定されていません。" & vbCrLf & " " & vbCrLf
            message = message & " 『　外部ﾃﾞｰﾀ保存場所の指定　』　ﾎﾞﾀﾝを押し" & vbCrLf & " " & vbCrLf
            message = message & "　　外部ﾃﾞｰﾀを保存する場所を決定して下さい。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "保存場所が指定されていない")
            Exit Sub
        End If
        '----------------------
        _columnName = "材質ﾏｽﾀｰの読み込み"
        Dim fileName As String
        fileName = "F03_材質.DAT"

        Dim readResult As String = "読み込み失敗"
        TryReadSettingsFile(fileName, readResult)

        If readResult = "読込みＯＫ" Then
            Beep()
            message = ""
            message = message & "御指定の場所　→　" & _externalFolder & vbCrLf & " " & vbCrLf
            message = message & "材質ﾏｽﾀｰﾌｧｲﾙ　→　" & fileName & vbCrLf & " " & vbCrLf
            message = message & "材質ﾏｽﾀｰの外部保存場所よりの読込　→　正常終了です。" & vbCrLf & " " & vbCrLf
            MsgBox(message, MsgBoxStyle.OkOnly, "外部保存場所よりの読込→正常終了")
        End If
    End Sub


    ''' <summary>
    ''' Reads the symbols file back from the settings subfolder. This handler has no
    ''' placeholder-folder check and shows no success message; only TryReadSettingsFile's failure
    ''' messages can appear.
    ''' </summary>
    Private Sub ImportSymbolFiles(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpButton.Click
        _columnName = "部材付加記号の読み込み"
        Dim fileName As String
        fileName = "F16_部材管理_備考.DAT"

        Dim readResult As String = "読み込み失敗"
        TryReadSettingsFile(fileName, readResult)
    End Sub

    ''' <summary>
    ''' Closing the management panel hands control to DispatchCommand.
    ''' </summary>
    Private Sub OnManagementFinished(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton2.Click

        DispatchCommand()

    End Sub

End Class
