' Handles the main form's new-project button, loading and clicking of the detail grid, a form
' settings file, and the member master file. The new-project path saves unless the save state says
' saving is unnecessary, clears the data and the grid, asks for a file name, and opens the
' registration form unless that prompt was cancelled. The settings are read by position into
' ShortSetting01–18 and FormatCode, which also place the three windows; SaveWindowBounds updates
' them and SaveSettingsFile writes them back in the same order. Member records are read from a
' fixed-length random-access file into MaterialList, which SaveMaterialMaster writes back and then
' shrinks, so a load must come before the list is used again.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleNewProjectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' Starts as "必要", so a save happens unless ResolveSaveState overwrites it.
        Dim w保存要否 As String = "必要"
        Dim wファイル名 As String

        Call ResolveSaveState(w保存要否)
        Select Case w保存要否
            Case "必要"

                ' Runs before ClearInputData below, so the current rows are written before they
                ' are discarded.
                Call SaveDetailFile()

            Case "必要無し"

        End Select


        Call ClearInputData()

        Call ResetDisplay()

        CopyCount = 0
        lblProjectName.BackColor = BackgroundColor
        lblProjectName.Text = ""
        ' PageCount must be 0 before ClearGrid, which sizes the grid from it and leaves a single
        ' empty row.
        PageCount = 0
        DetailRows = Nothing

        CurrentProjectName = CurrentProjectName

        wファイル名 = ""
        PageCount = 0
        txtRowCount.Text = PageCount

        Call ClearGrid()

        Call PromptFileName(wファイル名)
        ' PromptFileName signals a cancel with this fixed text instead of a name; returning here
        ' leaves the data cleared but does not open the registration form.
        If wファイル名 = "ﾌｧｲﾙ名入力はｷｬﾝｾﾙ" Then
            Exit Sub
        End If

        OutputFolderName = "新規物件入力中"
        NoteText05 = "ﾌｧｲﾙの新規作成"
        ItemRegistrationForm.Show()

    End Sub

    ''' <summary>
    ''' Only the "保存は不必要" state changes the argument, to "必要無し"; every other listed state and any
    ''' unlisted value leave the caller's value as it was.
    ''' </summary>
    Private Sub ResolveSaveState(ByRef as1 As Object)

        Select Case SaveNotRequired
            Case "保存は不必要"
                as1 = "必要無し"
            Case "新規入力中"

            Case "最後に追加中"

            Case "後ろに追加中"

            Case "その行を修正"

            Case "行削除を実施"

            Case "ｻｲｽﾞごとその行を修正中"

            Case "ﾏｰｸの一括変更を実施"

            Case "ｻｲｽﾞの一括変更を実施"

            Case "材質の一括変更を実施"

            Case "ﾃﾞｰﾀの前に複写を実施"

            Case "ﾃﾞｰﾀの後に複写を実施"

            Case "ﾃﾞｰﾀを切取り直後のため実施"

            Case "単組の一括変更を実施"

            Case "ﾃﾞｰﾀの追加を行った"

        End Select
    End Sub


    Private Sub ClearGrid()

        ' The grid is hidden while its cells are rewritten and shown again at the end.
        dgrid.Visible = False
        ' One row more than PageCount, so with PageCount 0 the loop below does not run and row 0
        ' still exists for the CurrentCell assignment.
        dgrid.RowCount = PageCount + 1

        Dim y As Integer
        Dim x As Integer
        Dim w行 As Integer

        For y = 1 To PageCount
            w行 = y - 1

            ' Only the first nine columns are blanked.
            For x = 0 To 8

                dgrid(x, w行).Value = ""

            Next x

        Next y

        Call ConfigureGrid()

        dgrid.CurrentCell = dgrid(0, 0)
        dgrid.Visible = True

        ReDim LegacyRows(0)

    End Sub

    ''' <summary>
    ''' Fills the edit boxes from the DetailRows entry under the clicked row and shows the selected
    ''' position.
    ''' </summary>
    Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        Dim wStop As Integer
        Dim y As Integer

        '左の選択位置と管理テーブルの位置

        If PageCount >= 1 Then

            Dim wgrid行 As Integer
            wgrid行 = dgrid.CurrentRow.Index

            ' Grid rows are zero-based while DetailRows is read from index 1, so grid row 0 maps
            ' to DetailRows(1).
            y = wgrid行 + 1

            Dim w管理行 As Integer

            w管理行 = y

            ' The extra empty row that ClearGrid adds sits at y = PageCount + 1; clicking it fills
            ' no boxes.
            If y > PageCount Then
                wStop = wStop
            Else

                txtRowNo.Text = w管理行
                txtMarkName.Text = Trim(DetailRows(w管理行).MarkName)
                txtMaterial.Text = Trim(DetailRows(w管理行).MaterialName)

                Dim w数量 As Single

                w数量 = DetailRows(w管理行).Length

                _currentSize = w数量
                _currentLabel = Trim(DetailRows(w管理行).MaterialName)


                CurrentFormula = Trim(DetailRows(w管理行).WeightFormula)

                CurrentProjectName = CurrentProjectName


                Select Case CurrentFormula

                    ' Only this formula puts the Length value into the unit-weight box; the area
                    ' and count formulas blank it.
                    Case "(Kg/m)x長さ"
                        txtUnitWeight.Text = w数量

                    Case "縦x横x(Kg/㎡)", "(㎡)x(Kg/㎡)"
                        txtUnitWeight.Text = ""


                    Case "本数x(Kg/本)"
                        txtUnitWeight.Text = ""

                    Case Else
                        Stop

                End Select

                txtItemCount.Text = DetailRows(w管理行).ItemCount

                txtLength.Text = DetailRows(w管理行).PieceWeight
                txtWidth.Text = DetailRows(w管理行).Width
                txtRemarks.Text = Trim(DetailRows(w管理行).Remarks)


                ' Marker display is done only when LabelText03 is "行う"; otherwise txtMarker keeps
                ' whatever it showed before.
                If LabelText03 = "行う" Then

                    Dim wId As String


                    wId = Trim(DetailRows(w管理行).MarkerId)

                    Select Case wId
                        Case "TN"
                            txtMarker.TextAlign = HorizontalAlignment.Left
                            txtMarker.Text = "○"
                        Case "KM"
                            txtMarker.TextAlign = HorizontalAlignment.Right
                            txtMarker.Text = "●"
                        Case "No"
                            txtMarker.TextAlign = HorizontalAlignment.Center
                            txtMarker.Text = "--"
                        ' Unknown ids are shown as raw text and keep the alignment left by the
                        ' previous click.
                        Case Else
                            txtMarker.Text = wId

                    End Select

                End If

                wStop = wStop

            End If

        End If
        ' With no rows loaded y stays 0, so the label shows position 0.
        lblPosition.Text = "現在の選択位置 " & Trim(Str(y))

    End Sub

    ''' <summary>
    ''' Reads settings by their position among non-comment lines, not by the key before "=".
    ''' </summary>
    Private Sub LoadSettingsFile()


        Dim w行データ As String
        Dim w設定ファイル名 As String

        Dim w数値 As String = ""
        Dim w数 As String
        Dim wファイル番号 As Integer
        Dim wファイル行数 As Integer
        Dim wインデックス As Integer
        Dim w = 0
        Dim w位置 As Object
        wファイル番号 = FreeFile()

        w設定ファイル名 = MemoFolder & "\F01_ﾌｫｰﾑ01.DAT"

        FileOpen(wファイル番号, w設定ファイル名, OpenMode.Input)

        Do While EOF(wファイル番号) = False
            w行データ = LineInput(wファイル番号)

            Call StripEnclosingQuotes(w行データ, w数値)

            ' Lines whose first character is ";" are skipped and do not advance the counter.
            If Mid(w数値, 1, 1) = ";" Then
            Else
                wファイル行数 = Len(w数値)
                wインデックス = InStr(w数値, "=")
                ' The length is at least as long as the text after "=", so Mid returns the rest of
                ' the line; for "X=120" the length is 5, "=" is at 2, w位置 is 4, and Mid from 3
                ' gives "120". A line without "=" has InStr 0 and yields the whole line.
                w位置 = wファイル行数 - wインデックス + 1
                w数 = Mid(w数値, wインデックス + 1, w位置)
                w = w + 1
                ' The Nth non-comment line goes to ShortSettingN; the 19th is kept as text in
                ' FormatCode and any later lines are ignored. Val turns non-numeric text into 0.
                Select Case w
                    Case 1
                        ShortSetting01 = Val(w数)
                    Case 2
                        ShortSetting02 = Val(w数)
                    Case 3
                        ShortSetting03 = Val(w数)
                    Case 4
                        ShortSetting04 = Val(w数)
                    Case 5
                        ShortSetting05 = Val(w数)
                    Case 6
                        ShortSetting06 = Val(w数)
                    Case 7
                        ShortSetting07 = Val(w数)
                    Case 8
                        ShortSetting08 = Val(w数)
                    Case 9
                        ShortSetting09 = Val(w数)
                    Case 10
                        ShortSetting10 = Val(w数)
                    Case 11
                        ShortSetting11 = Val(w数)
                    Case 12
                        ShortSetting12 = Val(w数)
                    Case 13
                        ShortSetting13 = Val(w数)
                    Case 14
                        ShortSetting14 = Val(w数)
                    Case 15
                        ShortSetting15 = Val(w数)
                    Case 16
                        ShortSetting16 = Val(w数)
                    Case 17
                        ShortSetting17 = Val(w数)
                    Case 18
                        ShortSetting18 = Val(w数)
                    Case 19
                        FormatCode = w数
                End Select

            End If

        Loop

        FileClose(wファイル番号)

        ' Runs only after the file has been read, since the layout uses the loaded values.
        Call ApplyWindowLayout()

    End Sub

    Private Sub ApplyWindowLayout()


        ' Manual start position is needed for the Location set next to take effect.
        Me.StartPosition = FormStartPosition.Manual
        ' Point takes x then y, so setting 05 is the left edge and 04 the top, matching what
        ' SaveWindowBounds stores.
        Me.Location = New Point(ShortSetting05, ShortSetting04)
        Me.Height = ShortSetting06

        MaterialMasterForm.StartPosition = FormStartPosition.Manual
        MaterialMasterForm.Location = New Point(ShortSetting11, ShortSetting10)
        MaterialMasterForm.Height = ShortSetting12

        MaterialMasterForm.Show()
        MaterialForm.StartPosition = FormStartPosition.Manual
        MaterialForm.Location = New Point(ShortSetting17, ShortSetting16)
        MaterialForm.Height = ShortSetting18
        MaterialForm.Show()
    End Sub

    Private Sub SaveSettingsFile()

        Dim w管理 As Int16
        Dim w設定ファイル名 As String

        w管理 = 19

        w設定ファイル名 = MemoFolder & "\F01_ﾌｫｰﾑ01.DAT"

        ' Slot 0 is unused; slots 1–19 follow the order that LoadSettingsFile reads them in.
        ReDim SheetNames(w管理)

        ' Str puts a leading space before non-negative numbers, which Trim removes.
        SheetNames(1) = Trim(Str(ShortSetting01))
        SheetNames(2) = Trim(Str(ShortSetting02))
        SheetNames(3) = Trim(Str(ShortSetting03))
        SheetNames(4) = Trim(Str(ShortSetting04))
        SheetNames(5) = Trim(Str(ShortSetting05))
        SheetNames(6) = Trim(Str(ShortSetting06))
        SheetNames(7) = Trim(Str(ShortSetting07))
        SheetNames(8) = Trim(Str(ShortSetting08))
        SheetNames(9) = Trim(Str(ShortSetting09))
        SheetNames(10) = Trim(Str(ShortSetting10))
        SheetNames(11) = Trim(Str(ShortSetting11))
        SheetNames(12) = Trim(Str(ShortSetting12))
        SheetNames(13) = Trim(Str(ShortSetting13))
        SheetNames(14) = Trim(Str(ShortSetting14))
        SheetNames(15) = Trim(Str(ShortSetting15))
        SheetNames(16) = Trim(Str(ShortSetting16))
        SheetNames(17) = Trim(Str(ShortSetting17))
        SheetNames(18) = Trim(Str(ShortSetting18))
        SheetNames(19) = FormatCode

        Call WriteFormattedFile(w管理, w設定ファイル名)

        ' The array is shrunk only after the file has been written.
        ReDim SheetNames(1)

    End Sub

    '-------------画面位置保存
    Private Sub SaveWindowBounds(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

        ' Resize events before startup is marked complete leave the loaded settings unchanged.
        If StartupStatus = "起動完了" Then

            ShortSetting04 = Me.Top
            ShortSetting05 = Me.Left
            ShortSetting06 = Me.Height

        End If

    End Sub


    'F02_部材ﾏｽﾀｰを読んでリストに表示する
    Public Sub LoadMaterialMaster()
        MaterialMasterForm.GroupListBox.Items.Clear()

        MasterFileName = MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"

        Dim wsasizu As String

        Dim wファイル番号 As Int16 = FreeFile()

        ' Room for 1000 records is reserved up front, then trimmed to the real count after
        ' reading; index 0 is not filled.
        ReDim MaterialList(1000)

        wファイル番号 = FreeFile()

        FileOpen(wファイル番号, MasterFileName, OpenMode.Random, , , Len(MaterialBuffer))

        ' The record count is the file length divided by the record length, so a partial trailing
        ' record is not read.
        MasterCount = LOF(wファイル番号) \ Len(MaterialBuffer)

        For i As Integer = 1 To MasterCount

            FileGet(wファイル番号, MaterialBuffer, i)
            MaterialList(i) = MaterialBuffer

        Next i

        FileClose(wファイル番号)

        ReDim Preserve MaterialList(MasterCount)

        For i As Integer = 1 To MasterCount

            wsasizu = MaterialList(i).SizeCode
            MaterialMasterForm.GroupListBox.Items.Add(wsasizu)

        Next i

        CurrentProjectName = CurrentProjectName

    End Sub

    ''' <summary>
    ''' Turns a dimension text such as "H 200x100x5x8" into a fixed-width key; the text before the
    ''' first space is dropped, and the input must contain a space for Substring to get a valid
    ''' length.
    ''' </summary>
    Public Sub FormatDimensionKey(ByVal ws部材寸法 As Object, ByRef wキー As Object)

        Dim w寸法X1 As String
        Dim wi As Integer
        Dim w寸法X(3) As String

        Dim wLGTH As Integer
        Dim wInStr As String

        Dim w厚み As String = ""
        Dim w横1 As String = ""
        Dim w長さ As String = ""
        Dim w本数 As String = ""


        Dim wList() As String

        wList = New String(3) {}

        wLGTH = CType(ws部材寸法, Object).indexof(" ")
        wInStr = CType(ws部材寸法, Object).substring(0, wLGTH)

        w寸法X1 = CType(ws部材寸法, Object).substring(wLGTH + 1)


        '部材寸法定型化

        wList = Split(w寸法X1, "x")

        '文字列数値の数量設定
        Select Case UBound(wList)

            ' Missing parts default to "1": one part is length only, two add width, three add
            ' thickness, four add the count.
            Case 0
                w長さ = wList(0)
                w横1 = "1"
                w厚み = "1"
                w本数 = "1"

            Case 1
                w長さ = wList(0)
                w横1 = wList(1)

                w厚み = "1"
                w本数 = "1"

            Case 2
                w長さ = wList(0)
                w横1 = wList(1)
                w厚み = wList(2)
                w本数 = "1"

            Case 3
                w長さ = wList(0)
                w横1 = wList(1)

                w厚み = wList(2)

                w本数 = wList(3)

            Case Else

                Stop

        End Select

        Dim W文字 As String
        Dim wカッコ As String

        Dim w合計(3) As String
        Dim w数値 As String
        Dim w1 As String

        w寸法X(3) = Trim(w長さ)
        w寸法X(2) = Trim(w横1)
        w寸法X(1) = Trim(w厚み)
        w寸法X(0) = Trim(w本数)

        wカッコ = ""

        ' For each part only its leading digits and dots are kept; reading stops at the first
        ' other character.
        For wi = 3 To 0 Step -1
            w数値 = ""

            W文字 = w寸法X(wi)
            For wj As Integer = 1 To Len(W文字)

                w1 = Mid(W文字, wj, 1)

                Select Case w1
                    Case 0 To 9, "."
                        w数値 = w数値 & w1

                    ' The bracketed tail of a part is kept as the key suffix; parts are scanned
                    ' from length down to count, so a later bracket replaces an earlier one.
                    Case "("
                        wカッコ = W文字.Substring(wj - 1)

                        CurrentProjectName = CurrentProjectName

                        Exit For

                    Case Else

                        Exit For

                End Select
            Next wj
            w合計(wi) = w数値


        Next wi


        '---数値の掛け算計算
        Dim w計算 As Decimal
        Dim w尺(3) As Decimal
        ' Each part is shifted into its own digit range so that the numbers do not mix while width
        ' stays below 100000 and thickness and count stay below 10000. For 200x100x5x8 this gives
        ' 20000000000000000 + 100000000000 + 500000 + 80 = 20000100000500080.
        w尺(3) = (Val(w合計(3))) * 10 ^ 14
        w尺(2) = (Val(w合計(2))) * 10 ^ 9
        w尺(1) = (Val(w合計(1))) * 10 ^ 5
        w尺(0) = (Val(w合計(0))) * 10 ^ 1

        w計算 = w尺(3) + w尺(2) + w尺(1) + w尺(0)

        wキー = w計算.ToString
        ' The 17-digit sum from the example becomes "020000100000500080"; zero-padding to 18
        ' places makes keys sort as text in numeric order when each part fits its range.
        wキー = CType(wキー, Object).padleft(18, "0") & wカッコ

        ' The key, with any bracket suffix, is then filled out to 26 characters with "#".
        wキー = CType(wキー, Object).padright(26, "#")

        CurrentProjectName = CurrentProjectName

    End Sub

    Public Sub SaveMaterialMaster()

        MasterFileName = MemoFolder & "\F02_部材ﾏｽﾀｰNew.DAT"

        Dim wファイル番号 As Int16 = FreeFile()

        ' Uses the same record length as LoadMaterialMaster, so records 1..MasterCount overwrite
        ' the same slots; records already in the file beyond MasterCount stay there.
        FileOpen(wファイル番号, MasterFileName, OpenMode.Random, , , Len(MaterialBuffer))

        For i As Integer = 1 To MasterCount

            MaterialBuffer = MaterialList(i)
            FilePut(wファイル番号, MaterialBuffer, i)

        Next i

        FileClose(wファイル番号)

        ' After saving, the list no longer holds the records, so LoadMaterialMaster has to run
        ' again before MaterialList is read.
        ReDim Preserve MaterialList(1)

    End Sub

End Class
