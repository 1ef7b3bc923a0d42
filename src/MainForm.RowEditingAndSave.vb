' Handles the detail-row list: appending, editing, deleting and re-marking rows, matching a row to
' the material pick lists, and saving the rows to a random-access .MEI file with a companion .IND
' index file. Rows live in CuttingData.DetailRows with 1-based numbering, while DetailGrid uses
' 0-based row indexes, so most lookups add 1 to a grid index. AppState.PageCount holds the row
' count, and AppState.PageBreakPositions(1..ChangeCount) hold the grid indexes of the selected
' rows. Each edit sets AppState mode strings (OutputFolderName, SaveNotRequired) and resets
' RefreshCount before opening the input form or refreshing the grid.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks whether to keep entering rows; choosing yes clears the input and reopens the input
    ''' form, while any other outcome leaves things as they are.
    ''' </summary>
    Private Sub PromptContinueInput()
        If AppState.PathPart02 = "有り" Then
            Media.SystemSounds.Exclamation.Play()
        End If
        ' ConfirmDialog gets its caption, message and button labels through these AppState fields,
        ' and its result comes back as text in Text35.
        AppState.Text31 = "継続確認"
        AppState.Text32 = "入力を継続しますか？。"
        AppState.Text33 = "はい(&Y)"
        AppState.Text34 = "いいえ(&N)"
        AppState.Count12 = 1
        ' Text35 is cleared first so a value left by an earlier dialog is not read as this answer.
        AppState.Text35 = ""
        Dim answer As Integer
        Dim dialog As ConfirmDialog
        dialog = New ConfirmDialog
        ' answer starts at 0, so a dialog closed without OK or with unrecognised text matches
        ' neither case below and does nothing.
        If dialog.ShowDialog() = DialogResult.OK Then
            Select Case AppState.Text35
                Case "ﾎﾞﾀﾝ1が押された"
                    answer = 6
                Case "ﾎﾞﾀﾝ2が押された"
                    answer = 7
            End Select
        End If
        dialog.Dispose()
        Select Case answer
            Case 6 '継続
                ClearInput()
                ShowInputForm()
            Case 7 '終了
                Exit Sub
        End Select
    End Sub
    Private Sub ShowRenameForm(sender As System.Object, e As System.EventArgs) Handles ToolbarButtonOne.Click
        ' NoteText05 tells ItemRegistrationForm which job it was opened for.
        AppState.NoteText05 = "ﾌｧｲﾙの名称など変更"
        My.Forms.ItemRegistrationForm.Show()
    End Sub


    Private Sub SaveDetailFileClick(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        SaveDetailFile()
    End Sub
    ''' <summary>
    ''' Lets the user choose a .MEI path, stores that folder as ReportFolder, writes rows
    ''' 1..PageCount as fixed-length records, and then makes sure a matching .IND file exists.
    ''' </summary>
    Private Sub SaveDetailFile()
        Dim m1 As Integer
        Dim m2 As Integer
        Dim m3 As Integer
        Dim m8 As Integer
        Dim sp0(30) As String
        ' The default path joins the current report folder with the name in Option07; it is
        ' replaced by the dialog's choice if the user confirms.
        AppState.Option06 = AppState.ReportFolder & "\" & AppState.Option07 & ".MEI"
        DetailSaveDialog.InitialDirectory = AppState.ReportFolder
        DetailSaveDialog.Filter = "よろずやﾌｧｲﾙ(*.MEI)|*.MEI"
        DetailSaveDialog.FileName = AppState.Option07 & ".MEI"
        If DetailSaveDialog.ShowDialog() = DialogResult.OK Then
            ' Forward slashes become backslashes so that splitting on "\" isolates the file name.
            AppState.Option06 = DetailSaveDialog.FileName.Replace("/", "\")
            sp0 = Split(AppState.Option06, "\")
            m8 = UBound(sp0, 1)
            Dim ex_ As String
            ex_ = sp0(m8)
            Dim t1 As Short
            Dim t2 As Short
            t2 = Len(AppState.Option06)
            t1 = Len(ex_)
            Dim kf As String
            ' The folder is the full path minus the file name and its separator: for
            ' "C:\a\b\X.MEI" (12 characters) and "X.MEI" (5 characters), Mid takes 12-5-1 = 6
            ' characters, giving "C:\a\b".
            kf = Mid(AppState.Option06, 1, t2 - t1 - 1)
            AppState.ReportFolder = kf
            AppState.CurrentProjectName = AppState.CurrentProjectName
            ' A random-access open keeps the existing file's length, so the old file is deleted
            ' first; otherwise surplus records from an earlier, longer save would stay at the end.
            If My.Computer.FileSystem.FileExists(AppState.Option06) = True Then
                My.Computer.FileSystem.DeleteFile(AppState.Option06)
            End If
            m1 = FreeFile()
            ' The record length is the size of one DetailRecord, and record numbers 1..PageCount
            ' match the DetailRows indexes.
            FileOpen(m1, AppState.Option06, OpenMode.Random, , , Len(CuttingData.DetailRecord))
            For m2 = 1 To AppState.PageCount
                CuttingData.DetailRecord = CuttingData.DetailRows(m2)
                FilePut(m1, CuttingData.DetailRecord, m2)
            Next m2
            FileClose(m1)
            m3 = m3
            EnsureIndexFile(AppState.Option06)
            ' The save flag is cleared only when the file is saved.
            AppState.SaveNotRequired = "保存は不必要"
        End If
        ' The entry state is reset even when the save dialog is cancelled.
        AppState.OutputFolderName = "ﾌｫｰﾑﾛｰﾄﾞ状態"
    End Sub
    ''' <summary>
    ''' Builds the index path from the data file's path and creates the index only if it does not
    ''' already exist, writing two name lines and two column rulers, each wrapped in quotes.
    ''' </summary>
    Private Sub EnsureIndexFile(ByVal filePath As Object)
        Dim m2 As Integer
        Dim m8 As Integer
        Dim rfname As String
        Dim fnh As String
        Dim sp1(30) As String
        Dim sp2(30) As String
        sp1 = Split(filePath, "\")
        m8 = UBound(sp1, 1)
        Dim ex_ As String
        ex_ = sp1(m8)
        sp1 = Split(ex_, ".")
        ' Only the text before the first dot is kept, so "Job.MEI" becomes "Job.IND" and
        ' "D:\w\Job.MEI" becomes "D:\w\Job.IND".
        rfname = sp1(0) + ".IND"
        fnh = filePath.replace(ex_, rfname)
        AppState.CurrentProjectName = AppState.CurrentProjectName
        ' An existing index is never overwritten, so names entered earlier stay as they are.
        If My.Computer.FileSystem.FileExists(fnh) = True Then
            Exit Sub
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Dim ip As String
        ip = ""
        Dim b As Short
        Dim t1 As String

        ip = ""
        ip = ip & "物件名と区分名称は" & vbCrLf & vbCrLf
        ip = ip & "Yes　→ 今のものと同じにする" & vbCrLf & vbCrLf
        ip = ip & "No　 → とりあえず適当な名前にする" & vbCrLf & vbCrLf
        ip = ip & "どちらにしますか？。" & vbCrLf & vbCrLf
        ' The result is stored as a number: DialogResult.Yes is 6 and No is 7, which are the two
        ' cases below.
        b = Windows.Forms.MessageBox.Show(ip, "物件名称・区分名称の記入要領", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        AppState.CurrentProjectName = AppState.CurrentProjectName
        Select Case b
            Case 6 '今の物件名＆区分名にてIDX作成

                AppState.CurrentProjectName = AppState.CurrentProjectName
                m2 = FreeFile()
                FileOpen(m2, fnh, OpenMode.Output)
                ' Yes writes the current Designer and Checker values as the project name and
                ' section name lines.
                t1 = "物件名            =" & AppState.Designer
                PrintLine(m2, """" & t1 & """")
                t1 = "区分名称 2010_1201=" & AppState.Checker
                PrintLine(m2, """" & t1 & """")
                t1 = "---------1---------2---------3---------4---------5---------6"
                PrintLine(m2, """" & t1 & """")
                t1 = "123456789012345678901234567890123456789012345678901234567890"
                PrintLine(m2, """" & t1 & """")
                FileClose(m2)
            Case 7 '物件名称と区分名称は適当にしてIDX作成

                ' No writes placeholder names and then tells the user to set the real names later
                ' through the name icon.
                m2 = FreeFile()
                FileOpen(m2, fnh, OpenMode.Output)
                t1 = "物件名            =新規物件（適当に記入）"
                PrintLine(m2, """" & t1 & """")
                t1 = "区分名称 2010_1201=新規区分（適当に記入）"
                PrintLine(m2, """" & t1 & """")
                t1 = "---------1---------2---------3---------4---------5---------6"
                PrintLine(m2, """" & t1 & """")
                t1 = "123456789012345678901234567890123456789012345678901234567890"
                PrintLine(m2, """" & t1 & """")
                FileClose(m2)
                ip = ""
                ip = ip & "新しい明細の新規作成に伴い、新しいｲﾝﾃﾞｯｸｽﾌｧｲﾙを作成しました。" & vbCrLf & vbCrLf
                ip = ip & "ただし、物件名称・区分名称は適当に記入しています。" & vbCrLf & vbCrLf
                ip = ip & "新しい明細を読み込んだ後、アイコン『名称』を押して" & vbCrLf & vbCrLf
                ip = ip & "新しい物件名称、区分名称を記入して下さい。" & vbCrLf & vbCrLf
                MsgBox(ip, , "新しいｲﾝﾃﾞｯｸｽﾌｧｲﾙを作成")
        End Select
    End Sub
    Private Sub AppendAfterButtonClick(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        AppendRowAfterCurrent()
    End Sub
    Private Sub AppendAfterMenuClick(sender As System.Object, e As System.EventArgs) Handles FileMenuOpen.Click
        AppendRowAfterCurrent()
    End Sub
    ''' <summary>
    ''' Starts adding a new row after the grid's current row; nothing happens when the list is
    ''' empty.
    ''' </summary>
    Private Sub AppendRowAfterCurrent()
        If AppState.PageCount < 1 Then Exit Sub
        AppState.RefreshCount = 0
        MessageLabel.Text = "後ろに追加中"
        ClearInput()
        Dim c1 As Integer
        Dim c2 As Integer
        c1 = DetailGrid.CurrentRow.Index
        c2 = c1 + 1
        ' The 0-based grid index plus 1 is the current row's 1-based DetailRows number, e.g. grid
        ' row 2 is row 3, and it is stored as the position the new row goes after.
        AppState.PaperWidth = c2
        AppState.PaperHeight = 0
        ' The mode text records that the input form is being used to append after the current row.
        AppState.OutputFolderName = "後ろに追加中"
        ShowInputForm()
    End Sub
    Private Sub AppendLastButtonClick(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        AppendRowAtLast()
    End Sub
    Private Sub AppendLastMenuClick(sender As System.Object, e As System.EventArgs) Handles FileMenuNew.Click
        AppendRowAtLast()
    End Sub
    ''' <summary>
    ''' Moves the cursor to the last grid row (column 0, index PageCount-1) and opens the input form
    ''' in append-at-end mode.
    ''' </summary>
    Private Sub AppendRowAtLast()
        If AppState.PageCount < 1 Then Exit Sub
        AppState.RefreshCount = 0
        DetailGrid.CurrentCell = DetailGrid(0, AppState.PageCount - 1)
        MessageLabel.Text = "最後に追加中"
        ClearInput()
        ' CopyCount is set to the current row count, which is the number of the last row.
        AppState.CopyCount = AppState.PageCount
        AppState.PaperHeight = 0
        AppState.OutputFolderName = "最後に追加中"
        ShowInputForm()
    End Sub
    Private Sub DeleteRowsButtonClick(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        DeleteSelectedRows()
    End Sub
    Private Sub DeleteRowsMenuClick(sender As System.Object, e As System.EventArgs) Handles FileMenuSave.Click
        DeleteSelectedRows()
    End Sub
    ''' <summary>
    ''' Removes the selected rows after confirmation by copying the unselected rows into TempRows,
    ''' then rebuilding DetailRows and numbering the rows 1..n again.
    ''' </summary>
    Private Sub DeleteSelectedRows()
        Dim m10 As Integer
        Dim m11 As Integer
        Dim m12 As Integer
        Dim m13 As Integer
        Dim m20 As Integer
        Dim m25 As Integer
        Dim m26 As Integer
        Dim mz As Integer
        Dim msmax As Integer
        ' The jumps to label 950 end the method when there are no rows or no selection.
        If AppState.PageCount < 1 Then GoTo 950
        If AppState.ChangeCount < 1 Then GoTo 950
        AppState.RefreshCount = 0
        Dim ip As String
        ip = ""
        Dim m1 As Short
        Dim t1 As String
        ' The confirmation lists each selected row by its 1-based data number (grid index plus 1).
        t1 = "以下の" & Str(AppState.ChangeCount) & " 行を削除します。よろしいですか！！。" & vbCrLf & vbCrLf

        For m25 = 1 To AppState.ChangeCount
            Dim event0 As String
            event0 = Str(AppState.PageBreakPositions(m25))
            t1 = t1 & Str(m25) & " 行目     ﾃﾞｰﾀの番号 → " & event0 + 1 & vbCrLf
        Next
        Dim aa As Integer
        ' aa is the data number of the last selected row and is used later to place the cursor
        ' after deletion.
        aa = AppState.PageBreakPositions(AppState.ChangeCount) + 1
        t1 = t1 & vbCrLf
        ' MsgBox returns 6 for Yes and 7 for No; No leaves the data unchanged.
        m1 = MsgBox(t1, MsgBoxStyle.YesNo, "指定行の削除")
        Select Case m1
            Case 6 'はいのとき

                DetailGrid.ClearSelection()
                ' Example: with 5 rows and grid indexes 1 and 3 selected, m11 = 3, data rows 2 and
                ' 4 are skipped, and rows 1, 3 and 5 are copied.
                m11 = AppState.PageCount - AppState.ChangeCount
                ReDim CuttingData.TempRows(m11)
                m13 = 0
                For m10 = 1 To AppState.PageCount
                    ip = "複写する"
                    ' Each row is checked against every selected index, so the cost grows as rows
                    ' times selection.
                    For m12 = 1 To AppState.ChangeCount
                        m20 = AppState.PageBreakPositions(m12) + 1
                        If m10 = m20 Then
                            ip = "複写しない"
                            Exit For
                        End If
                    Next m12
                    m25 = m25
                    Select Case ip
                        Case "複写する"
                            m13 = m13 + 1
                            CuttingData.TempRows(m13) = CuttingData.DetailRows(m10)
                            m25 = m25
                        Case "複写しない"
                            m25 = m25
                    End Select
                    m25 = m25
                Next m10
                ' The rebuild happens only if the number of rows kept equals the expected
                ' remainder.
                If m13 = m11 Then
                    AppState.PageCount = m11
                    ' ReDim without Preserve throws away the old contents; the array is then
                    ' filled again from TempRows, and index 0 is not used.
                    ReDim CuttingData.DetailRows(2)
                    ReDim CuttingData.DetailRows(AppState.PageCount)
                    For m10 = 1 To AppState.PageCount
                        CuttingData.DetailRows(m10) = CuttingData.TempRows(m10)
                        CuttingData.DetailRows(m10).RowNumber = m10
                    Next m10
                Else
                    Stop
                End If
                AppState.SaveNotRequired = "行削除を実施"
                AppState.CopyCount = AppState.PageCount
                m25 = m25
                RefreshRowGrid()
                ' The cursor goes to the last deleted data number minus the count deleted minus 1,
                ' e.g. 4-2-1 = 1, with a lower limit of 0.
                msmax = aa - AppState.ChangeCount - 1
                If msmax <= 0 Then msmax = 0
                mz = 1
                ' Scrolling changes only when the target row is beyond the visible window
                ' (MarginBottom rows from the first displayed row).
                If msmax <= (AppState.MarginBottom + DetailGrid.FirstDisplayedScrollingRowIndex) Then
                Else
                    DetailGrid.FirstDisplayedScrollingRowIndex = m26 + 1
                End If
                DetailGrid.CurrentCell = DetailGrid(mz, msmax)
                RowCountLabel.Text = CStr(AppState.PageCount)
            Case 7

        End Select

        Exit Sub
950:    m25 = m25
    End Sub
    ''' <summary>
    ''' The confirm mode in LabelText06 is saved to _savedConfirmMode and then set to
    ''' no-confirmation before editing.
    ''' </summary>
    Private Sub EditRowButtonClick(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        _savedConfirmMode = AppState.LabelText06
        AppState.LabelText06 = "確認無し"
        EditCurrentRow()
    End Sub
    Private Sub EditRowMenuClick(sender As System.Object, e As System.EventArgs) Handles FileMenuSaveAs.Click
        _savedConfirmMode = AppState.LabelText06
        AppState.LabelText06 = "確認無し"
        EditCurrentRow()
    End Sub
    ''' <summary>
    ''' Opens the input form on the current grid row, first separating the product name into the
    ''' mark (text before the first space) and the size text after it.
    ''' </summary>
    Private Sub EditCurrentRow()
        Dim m1 As Integer
        Dim sp0(10) As String
        If AppState.PageCount < 1 Then GoTo 950
        If AppState.ChangeCount < 1 Then GoTo 950
        AppState.RefreshCount = 0
        ' These mode strings record that the whole row, including its size, is being edited.
        AppState.SaveNotRequired = "ｻｲｽﾞごとその行を修正中"
        AppState.OutputFolderName = "その行を修正"
        Dim ln As Integer
        ln = DetailGrid.CurrentCell.RowIndex
        AppState.CopyCount = ln
        ' The size-confirm control is enabled on the button or on the menu item, depending on the
        ' display mode label.
        If DisplayModeLabel.Text = "non" Then
            SizeConfirmButton.Enabled = True
        Else
            SizeConfirmMenuItem.Enabled = True
        End If

        Dim kfn As String
        Dim t11 As String
        Dim t1 As String
        Dim t2 As Integer
        Dim t2s As String
        Dim t2t As String
        Dim t2u As String

        ReDim sp0(10)
        Dim zswp As String
        zswp = ""
        ln = DetailGrid.CurrentCell.RowIndex
        t11 = Trim$(CuttingData.DetailRows(ln + 1).ProductName)
        t2 = Len(t11)
        ' If the name has no space, the loop ends with m1 = length+1, so the size text below
        ' becomes empty.
        For m1 = 1 To t2
            t1 = Mid(t11, m1, 1)
            If t1 = " " Then Exit For
            zswp = zswp & t1
        Next m1

        AppState.OffsetY = 0
        AppState.OffsetX = 0
        t11 = Mid(t11, m1 + 1)
        t2u = Trim$(CuttingData.DetailRows(ln + 1).UnitType)
        Select Case t2u
            ' Only the area-by-weight unit has a size to split: for "PL-9x300x450", splitting on
            ' lowercase "x" gives t11 "PL-9", OffsetY 300 and OffsetX 450.
            Case "(Kg/m)x長さ"
            Case "縦x横x(Kg/㎡)"
                Dim z1 As String
                ReDim sp0(2)
                z1 = Trim$(t11)
                sp0 = Split(z1, "x")
                t11 = sp0(0)
                AppState.OffsetY = sp0(1)
                AppState.OffsetX = sp0(2)
                AppState.CurrentProjectName = AppState.CurrentProjectName
            Case "(㎡)x(Kg/㎡)"
            Case "本数x(Kg/本)"
            Case Else
                Stop
        End Select
        ShowInputForm()
950:
    End Sub
    Private Sub LocateRowButtonClick(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        _savedConfirmMode = AppState.LabelText06
        AppState.LabelText06 = "確認無し"
        LocateCurrentRowInLists()
    End Sub
    Private Sub LocateRowMenuClick(sender As System.Object, e As System.EventArgs) Handles EditMenuUndo.Click
        _savedConfirmMode = AppState.LabelText06
        AppState.LabelText06 = "確認無し"
        LocateCurrentRowInLists()
    End Sub
    ''' <summary>
    ''' Selects the current row's mark in GroupListBox, its part in MaterialListBox and its material
    ''' in MaterialList, then continues into EditCurrentRow.
    ''' </summary>
    Private Sub LocateCurrentRowInLists()
        Dim i As Integer
        Dim mz As Integer
        Dim m1 As Integer
        Dim sp0(10) As String
        If AppState.PageCount < 1 Then GoTo 950
        If AppState.ChangeCount < 1 Then GoTo 950
        AppState.RefreshCount = 0
        Dim kfn As String
        Dim t11 As String
        kfn = ""
        Dim ln As Integer
        ln = DetailGrid.CurrentCell.RowIndex
        t11 = Trim$(CuttingData.DetailRows(ln + 1).ProductName)
        Dim t2 As Integer
        Dim t1 As String
        t2 = Len(t11)
        For m1 = 1 To t2
            t1 = Mid(t11, m1, 1)
            If t1 = " " Then Exit For
            kfn = kfn & t1
        Next m1
        t11 = Mid(t11, m1 + 1)
        Dim ev0 As String
        Dim ex0 As Integer
        Dim gj As String
        Dim t2s As String
        Dim t2t As String
        Dim t2u As String

        ev0 = "見つからない"
        ' The mark must equal a trimmed group list item exactly; the first match is selected.
        For ex0 = 0 To My.Forms.MaterialMasterForm.GroupListBox.Items.Count - 1
            gj = Trim$(My.Forms.MaterialMasterForm.GroupListBox.Items(ex0))
            If kfn = gj Then
                mz = ex0
                ev0 = "見つかった"
                Exit For
            End If
        Next ex0
        If ev0 = "見つかった" Then
            My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = mz
        End If

        t2u = Trim$(CuttingData.DetailRows(ln + 1).UnitType)
        Select Case t2u
            Case "(Kg/m)x長さ"
            Case "縦x横x(Kg/㎡)"
                Dim z1 As String
                ReDim sp0(2)
                z1 = Trim$(t11)
                sp0 = Split(z1, "x")
                t11 = sp0(0)
                AppState.OffsetY = sp0(1)
                AppState.OffsetX = sp0(2)
                AppState.CurrentProjectName = AppState.CurrentProjectName

            Case "(㎡)x(Kg/㎡)"
            Case "本数x(Kg/本)"
            Case Else
                Stop
        End Select
        Dim eg1y As String
        eg1y = "見つからない"
        ' Part names are compared as "name(spec)" or as the name alone when spec is blank, e.g.
        ' "H-Beam(200x100)".
        For i = 1 To CuttingData.部材レコード件数
            gj = Trim$(Trim$(CuttingData.部材文字テーブル(i).PartName))
            If Trim$(CuttingData.部材文字テーブル(i).PartSpec) = "" Then
            Else
                gj = gj & "(" & Trim$(CuttingData.部材文字テーブル(i).PartSpec) & ")"
            End If
            If t11 = gj Then
                m1 = i
                eg1y = "見つかった"
                Exit For
            End If
        Next i
        If eg1y = "見つかった" Then
            ' Table entries start at 1 while list indexes start at 0, so entry i is list item i-1;
            ' this assumes the two share the same order.
            My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = m1 - 1
        Else
            Dim kk As String
            kk = "入力された製品ﾏｰｸと同じ部材を探しましたが" & vbCrLf & vbCrLf
            kk = kk & "発見できませんでした。" & vbCrLf & vbCrLf
            kk = kk & "申し訳ありませんが、手動選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(kk, , "製品ｻｲｽﾞが一致しない")
        End If

        t2s = Trim$(CuttingData.DetailRows(ln + 1).Material)
        Dim t2ss As String
        Dim w1 As String
        Dim zvx0 As String
        Dim zxv0 As String
        Dim t2xx As Integer
        Dim zvv0 As String

        zvv0 = "見つからない"
        ' Each material list item is split at its first space, and only the trimmed text after it
        ' is compared with the row's Material field.
        For ex0 = 0 To My.Forms.MaterialForm.MaterialList.Items.Count - 1
            t2ss = Trim$(My.Forms.MaterialForm.MaterialList.Items(ex0))
            t2xx = Len(t2ss)
            For m1 = 1 To t2xx
                w1 = Mid(t2ss, m1, 1)
                If w1 = " " Then Exit For
            Next m1
            w1 = Mid(t2ss, m1 + 1)
            zvx0 = Trim$(w1)
            If t2s = zvx0 Then
                mz = ex0
                zvv0 = "見つかった"
                Exit For
            End If
            zxv0 = "" : zxv0 = zxv0
        Next ex0
        If zvv0 = "見つかった" Then
            My.Forms.MaterialForm.MaterialList.SelectedIndex = mz
        End If
        EditCurrentRow()
950:
    End Sub
    Private Sub ChangeMarkButtonClick(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ChangeMarkForSelectedRows()
    End Sub
    Private Sub ChangeMarkMenuClick(sender As System.Object, e As System.EventArgs) Handles ToolMenuItemNine.Click
        ChangeMarkForSelectedRows()
    End Sub
    ''' <summary>
    ''' Replaces a leading mark prefix on the selected rows: rows whose mark starts with
    ''' MarkTextBox's text have that prefix swapped for the entered text.
    ''' </summary>
    Private Sub ChangeMarkForSelectedRows()
        Dim m10 As Integer
        Dim m11 As String
        Dim m12 As String
        Dim m13 As String
        Dim m14 As Integer
        Dim m15 As Integer
        Dim m16 As Integer
        Dim x1 As String
        Dim x2 As String
        Dim m30 As Integer
        Dim m40 As String

        If AppState.PageCount < 1 Then GoTo 950
        If AppState.ChangeCount < 1 Then GoTo 950
        AppState.RefreshCount = 0

        m13 = ""
        m12 = "選択された" & Str(AppState.ChangeCount) & " 行の頭ﾏｰｸを変更します。" & vbCrLf & vbCrLf & vbCrLf
        m12 = m12 & "選択された行の内、ﾏｰｸ管理記載欄と同一内容を" & vbCrLf & vbCrLf
        m12 = m12 & "指定された下記の内容に変更します。" & vbCrLf

        ' An empty result, which is also what a cancelled InputBox returns, exits without changes.
        m11 = InputBox(m12, "指定行のﾏｰｸの一括変更")
        Select Case m11
            Case "" '""の時の対応
                Exit Sub
            Case Else
                Dim event0 As String
                Dim event1 As Integer
                m10 = Len(Trim$(MarkTextBox.Text))
                For m30 = 1 To AppState.ChangeCount
                    m15 = AppState.PageBreakPositions(m30)
                    event0 = Trim$(CuttingData.DetailRows(m15 + 1).Mark)
                    event1 = Len(event0)
                    ' Example: prefix "A", new text "B", mark "A12" gives m10 = 1, x2 "A",
                    ' remainder "12" and new mark "B12"; marks shorter than the prefix or without
                    ' it are left alone.
                    If event1 >= m10 Then
                        x2 = Mid(event0, 1, m10)
                        If x2 = Trim$(MarkTextBox.Text) Then
                            x1 = Mid(event0, m10 + 1, event1 - m10)
                            m40 = m11 + x1
                            CuttingData.DetailRows(m15 + 1).Mark = m40
                        End If
                    End If
                Next m30
                ' The cursor cell and scroll position are saved before RefreshRowGrid and restored
                ' after it, so the view does not jump.
                m16 = DetailGrid.CurrentCell.ColumnIndex '列
                m14 = DetailGrid.CurrentCell.RowIndex
                m15 = DetailGrid.FirstDisplayedScrollingRowIndex
                AppState.SaveNotRequired = "ﾏｰｸの一括変更を実施"
                AppState.CopyCount = AppState.PageCount

                RefreshRowGrid()
                DetailGrid.FirstDisplayedScrollingRowIndex = m15
                DetailGrid.CurrentCell = DetailGrid(m16, m14)

                RowCountLabel.Text = CStr(AppState.PageCount)
        End Select
950:
    End Sub
    Private Sub ExecuteActionButtonClick(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        BatchChangeSize()
    End Sub
    Private Sub ExecuteActionMenuClick(sender As System.Object, e As System.EventArgs) Handles ToolMenuItemTen.Click
        BatchChangeSize()
    End Sub
End Class
