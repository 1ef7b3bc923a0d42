' Manages two lists on this form: a supplier list shown in SecondGrid and selected through
' Quantity, and a delivery-address list in CuttingData.Deliveries shown in ThirdGrid and selected
' through Position. Deliveries are read from F19_手配書_納入先.DAT in AppState.MemoFolder and written
' back to it, keeping the file's ';' comment lines around the records. Both arrays are 1-based
' with slot 0 unused, and their record counts live in AppState.Count13 and AppState.Count14. A
' grid click sets the selection index; the add, update, delete, move and standard-flag handlers
' act on that index, redraw the grid and usually reset it to 0.
Imports VB = Microsoft.VisualBasic

Partial Public Class OrderSheetForm
    Inherits Form

    ''' <summary>
    ''' 1-based index of the selected delivery row, with 0 meaning no row is selected.
    ''' OnGridCellClick sets it, the move handlers shift it with the record, and most other handlers
    ''' reset it to 0 when they finish.
    ''' </summary>
    Public Position As Integer

    ''' <summary>
    ''' Swaps the supplier record at Quantity with the one at otherRow, field by field, through the
    ''' one-slot SupplierSwap buffer. Quantity is left unchanged, and the grid's current cell is set
    ''' to row Quantity - 1, which is the zero-based grid row of that record.
    ''' </summary>
    Private Sub SwapSupplierRows(ByVal otherRow As Object)
        Dim i As Integer
        ReDim CuttingData.SupplierSwap(1)
        CuttingData.SupplierSwap(1).Name = CuttingData.F22_手配先(Quantity).手配先
        CuttingData.SupplierSwap(1).Contact = CuttingData.F22_手配先(Quantity).担当名
        CuttingData.SupplierSwap(1).StandardFlag = CuttingData.F22_手配先(Quantity).標準区分
        CuttingData.F22_手配先(Quantity).手配先 = CuttingData.F22_手配先(otherRow).手配先
        CuttingData.F22_手配先(Quantity).担当名 = CuttingData.F22_手配先(otherRow).担当名
        CuttingData.F22_手配先(Quantity).標準区分 = CuttingData.F22_手配先(otherRow).標準区分
        CuttingData.F22_手配先(otherRow).手配先 = CuttingData.SupplierSwap(1).Name
        CuttingData.F22_手配先(otherRow).担当名 = CuttingData.SupplierSwap(1).Contact
        CuttingData.F22_手配先(otherRow).標準区分 = CuttingData.SupplierSwap(1).StandardFlag
        ' The grid is redrawn before the current cell is set, so the cell points at the refreshed
        ' row.
        RefreshVendorGrid()
        i = Quantity - 1
        SecondGrid.CurrentCell = SecondGrid.Item(0, i)
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Marks the selected supplier row as the only "標準" row. If Quantity is 0, it shows a message
    ''' asking for a row and returns without changing anything.
    ''' </summary>
    Private Sub SetStandardSupplier(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourteenthButton.Click
        Dim i As Integer
        Dim tahensouyotekiname As String

        If Quantity = 0 Then
            tahensouyotekiname = ""
            tahensouyotekiname = tahensouyotekiname & "標準手配先に変更する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(tahensouyotekiname, MsgBoxStyle.OkOnly, "標準手配先の行不明")
            Exit Sub
        End If
        tahensouyotekiname = ""
        ' Every row is rewritten, not just the selected one, so exactly one row is "標準". For
        ' example, with Count13 = 3 and Quantity = 2, the flags become "選択", "標準", "選択".
        For i = 1 To AppState.Count13
            If i = Quantity Then
                tahensouyotekiname = "標準"
            Else
                tahensouyotekiname = "選択"
            End If
            CuttingData.F22_手配先(i).標準区分 = tahensouyotekiname
        Next i

        RefreshVendorGrid()
        SecondGrid.ClearSelection()
        ' Resetting Quantity means the next action needs a fresh row selection.
        Quantity = 0
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Only the selected row is set back to "選択". The other rows are not touched, so after this
    ''' call the list may have no "標準" row at all.
    ''' </summary>
    Private Sub UnsetStandardSupplier(ByVal sender As Object, ByVal e As System.EventArgs) Handles FifteenthButton.Click
        Dim tahensouyotekiname As String

        If Quantity = 0 Then
            tahensouyotekiname = ""
            tahensouyotekiname = tahensouyotekiname & "標準手配先を解除する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(tahensouyotekiname, MsgBoxStyle.OkOnly, "標準手配先の解除行不明")
            Exit Sub
        End If
        CuttingData.F22_手配先(Quantity).標準区分 = "選択"
        RefreshVendorGrid()
        SecondGrid.ClearSelection()
        Quantity = 0
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds CuttingData.Deliveries and AppState.Count14 from the delivery file. Records are
    ''' stored from index 1 upward.
    ''' </summary>
    Private Sub LoadDeliveryFile()

        '  F19_手配書_納入先.DAT ﾌｧｲﾙ をArrayに読込む
        Dim ba As String
        Dim wm() As String
        Dim w0 As Integer
        Dim ck, wx, wy, wb As String
        Dim d0 As String
        Dim tx3, tx4 As String
        Dim d4 As String

        ck = ""
        wx = ""
        wy = ""
        wb = ""
        d0 = ""
        tx3 = ""
        d4 = ""
        ReDim wm(4)

        ' The array starts with slots 1 to 100 for records. After reading, it is trimmed to
        ' exactly Count14 records.
        ReDim CuttingData.Deliveries(100)
        AppState.Count14 = 0
        w0 = FreeFile()
        ba = AppState.MemoFolder & "\F19_手配書_納入先.DAT"

        ' The file is opened for reading, so it must already exist; if it does not, FileOpen
        ' throws before the Try block starts.
        FileOpen(w0, ba, OpenMode.Input)
        ' Finally closes the file number even if a malformed line throws while it is being parsed.
        Try
        Do Until EOF(w0)
            tx4 = LineInput(w0)
            ' Lines shorter than two characters are skipped before the quotes are stripped.
            If Len(tx4) < 2 Then Continue Do
            RegistrationModule.StripEnclosingQuotes(tx4, tx3)
            d0 = VB.Mid(tx3, 1, 1)
            'データー項目の取り出し
            If d0 = ";" OrElse Trim(tx3) = "" Then
            Else
                AppState.Count14 = AppState.Count14 + 1
                ' Each data line must have at least five comma-separated fields; indexing wm(4)
                ' needs them. Trim removes the padding that SaveDeliveryFile adds, so saving and
                ' then loading gives back the same values.
                wm = VB.Split(tx3, ",")
                'データーレコードを項目に分割
                ck = Trim(wm(0))          '納入先
                wx = Trim(wm(1))
                wy = Trim(wm(2))
                wb = Trim(wm(3))
                d4 = Trim(wm(4))
                CuttingData.Deliveries(AppState.Count14).CompanyName = ck
                CuttingData.Deliveries(AppState.Count14).ContactName = wx
                CuttingData.Deliveries(AppState.Count14).Address = wy
                CuttingData.Deliveries(AppState.Count14).Phone = wb
                CuttingData.Deliveries(AppState.Count14).StandardFlag = d4
            End If
        Loop
        Finally
            FileClose(w0)
        End Try

        ReDim Preserve CuttingData.Deliveries(AppState.Count14)

        AppState.CurrentProjectName = AppState.CurrentProjectName   '.............stop用
    End Sub

    ''' <summary>
    ''' Rewrites the delivery file from CuttingData.Deliveries. The ';' lines found before the first
    ''' data line are written first, then every record, then the ';' lines found after it.
    ''' </summary>
    Private Sub SaveDeliveryFile()

        '  F19_手配書_納入先.DAT ﾌｧｲﾙ にArrayを書き出す
        Dim ba As String
        Dim w0 As Integer
        ' Holds the comment lines from the existing file at indices 1 to 50.
        Dim wm(50) As String
        Dim w22, w23, w24 As Integer
        Dim w20, w21, w25 As Integer
        Dim phase As String
        Dim ck, wx, wy, wb As String
        Dim d0, d3 As String
        Dim tx2, tx4 As String
        Dim d4 As String
        Dim r2, r3 As String
        Dim u4 As Integer

        tx2 = ""

        w0 = FreeFile()
        ba = AppState.MemoFolder & "\F19_手配書_納入先.DAT"

        FileOpen(w0, ba, OpenMode.Input)
        phase = "前処理中"
        w22 = 0
        w23 = 0
        w24 = 0
        ' First pass, on the current file: phase switches to "後処理中" at the first data line. From
        ' then on every ';' line counts toward w23 instead of w22, even a ';' line that sat
        ' between two data lines.
        Do Until EOF(w0)
            tx4 = LineInput(w0)
            If Len(tx4) < 2 Then Continue Do
            RegistrationModule.StripEnclosingQuotes(tx4, tx2)
            d0 = VB.Mid(tx2, 1, 1)
            'データー項目の取り出し
            If d0 = ";" Then
                Select Case phase
                    Case "前処理中"
                        w22 = w22 + 1
                    Case "後処理中"
                        w23 = w23 + 1
                End Select
                w24 = w24 + 1
                wm(w24) = tx2
            Else
                phase = "後処理中"
            End If
        Loop
        FileClose(w0)

        AppState.CurrentProjectName = AppState.CurrentProjectName
        d0 = ""

        w0 = FreeFile()

        ' Output mode truncates the file, so the comment lines must already have been captured in
        ' wm by the first pass.
        FileOpen(w0, ba, OpenMode.Output)
        w21 = 0
        ck = ""
        wx = ""
        wy = ""
        wb = ""
        d4 = ""
        u4 = 0
        r3 = ""
        r2 = ""
        For w20 = 1 To w22
            d0 = wm(w20)
            ' Comment lines come back from StripEnclosingQuotes without their surrounding quotes,
            ' so each one is wrapped in double quotes again when it is written.
            PrintLine(w0, """" & d0 & """")
        Next
        ' Each record is written as four padded fields and the unpadded StandardFlag, joined by
        ' commas and wrapped in quotes. The widths 32, 16, 16 and 14 match the byte limits checked
        ' in ValidateEntry.
        For w25 = 1 To AppState.Count14
            d0 = ""
            ck = CuttingData.Deliveries(w25).CompanyName    '納入先
            wx = CuttingData.Deliveries(w25).ContactName
            wy = CuttingData.Deliveries(w25).Address
            wb = CuttingData.Deliveries(w25).Phone
            d4 = CuttingData.Deliveries(w25).StandardFlag
            r3 = ck
            u4 = 32
            PadToByteWidth(r3, u4, r2)
            AppState.CurrentProjectName = AppState.CurrentProjectName
            d0 = d0 & r2 & ","
            r3 = wx
            u4 = 16
            PadToByteWidth(r3, u4, r2)
            d0 = d0 & r2 & ","
            r3 = wy
            u4 = 16
            PadToByteWidth(r3, u4, r2)
            d0 = d0 & r2 & ","
            r3 = wb
            u4 = 14
            PadToByteWidth(r3, u4, r2)
            d0 = d0 & r2 & ","
            d0 = d0 & d4
            d3 = """" & d0 & """"
            PrintLine(w0, d3)
        Next w25
        ' The trailing comment lines sit in wm directly after the leading ones, at indices w22 + 1
        ' to w22 + w23.
        For w25 = w22 + 1 To w22 + w23
            d0 = wm(w25)
            PrintLine(w0, """" & d0 & """")
        Next
        FileClose(w0)
    End Sub

    ''' <summary>
    ''' Redraws ThirdGrid from CuttingData.Deliveries: one row per record, row j - 1 for record j.
    ''' It also loads the text boxes from the row marked "標準".
    ''' </summary>
    Private Sub RefreshGrid()
        Dim i As Integer
        Dim j As Integer
        Dim hyoujikaisu As Integer
        Dim tahensouyoteki, tahensouyotekisya As String
        Dim tahensouyotekishouryaku1 As String
        Dim tahensouyotekisetumei1, tahensouyotekisetumei2 As String
        Dim tahensouyotekisuu As String
        Dim wy, am3 As Integer
        Dim tp As Integer
        hyoujikaisu = 19

        ' Margins are derived from the grid height minus the 30-pixel header, divided by the
        ' 19-pixel row height. For example, a height of 410 gives 380 / 19 = 20, so MarginTop is
        ' 20, MarginBottom is 10 and MarginLeft is 19.
        wy = ThirdGrid.Height
        am3 = wy - 30
        AppState.MarginTop = Int(am3 / hyoujikaisu)
        AppState.MarginBottom = Int(AppState.MarginTop / 2)
        AppState.MarginLeft = AppState.MarginTop - 1

        ' The grid is hidden while its row count and cells are rebuilt and shown again at the end.
        ThirdGrid.Visible = False
        ThirdGrid.RowCount = AppState.Count14
        ThirdGrid.ColumnHeadersHeight = 30
        ' All six cells of each row are cleared first, so a row whose record has an empty field
        ' shows blank instead of an earlier value.
        For j = 1 To ThirdGrid.RowCount
            tp = j - 1
            ThirdGrid.Rows(tp).Height = hyoujikaisu
            For i = 0 To 5
                ThirdGrid(i, tp).Value = ""
            Next
        Next
        i = 0
        tahensouyoteki = ""
        tahensouyotekishouryaku1 = ""
        tahensouyotekisetumei1 = ""
        tahensouyotekisetumei2 = ""
        tahensouyotekisya = ""
        tahensouyotekisuu = ""
        For j = 1 To AppState.Count14

            i = j - 1
            tahensouyoteki = CuttingData.Deliveries(j).CompanyName
            tahensouyotekishouryaku1 = CuttingData.Deliveries(j).ContactName
            tahensouyotekisetumei1 = CuttingData.Deliveries(j).Address
            tahensouyotekisetumei2 = CuttingData.Deliveries(j).Phone
            tahensouyotekisya = CuttingData.Deliveries(j).StandardFlag

            ' The "標準" row gets a "○" mark and is copied into the edit boxes; if several rows are
            ' "標準", the last one wins. Other rows get a full-width space.
            If tahensouyotekisya = "標準" Then
                tahensouyotekisuu = "○"
                ThirdTextBox.Text = tahensouyoteki
                FourthTextBox.Text = tahensouyotekishouryaku1
                FifthTextBox.Text = tahensouyotekisetumei1
                SixthTextBox.Text = tahensouyotekisetumei2
            Else
                tahensouyotekisuu = "　"
            End If

            ' Column 0 shows the 1-based record number.
            ThirdGrid(0, i).Value = j
            ThirdGrid(1, i).Value = tahensouyoteki
            ThirdGrid(2, i).Value = tahensouyotekishouryaku1
            ThirdGrid(3, i).Value = tahensouyotekisetumei1
            ThirdGrid(4, i).Value = tahensouyotekisetumei2
            ThirdGrid(5, i).Value = tahensouyotekisuu

        Next
        ThirdGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        ThirdGrid.Visible = True

        AppState.CurrentProjectName = AppState.CurrentProjectName
        '  stop用

    End Sub

    ''' <summary>
    ''' Checks the four edit boxes for a company name and for Shift_JIS byte lengths. On success it
    ''' sets result to "内容ＯＫ"; on any failure it shows a message and leaves result as the caller set
    ''' it. buttonName only appears in the message text.
    ''' </summary>
    Private Sub ValidateEntry(ByVal buttonName As Object, ByRef result As Object)
        Dim tahensouyoteki As String
        Dim tahensouyotekishouryaku1 As String
        Dim tahensouyotekisetumei1, tahensouyotekisetumei2 As String
        Dim bytecount As Integer
        Dim bikou As String
        Dim tx5 As String


        ' An empty company box fails the check; the other three boxes may be empty.
        If ThirdTextBox.Text = "" Then
            tx5 = ""
            tx5 = tx5 & "手配先（会社名）を入力した後 " & vbCrLf & vbCrLf
            tx5 = tx5 & "『 " & buttonName & " 』を押して下さい。" & vbCrLf & vbCrLf
            MsgBox(tx5, MsgBoxStyle.OkOnly, "会社名が無い")
            Exit Sub
        End If

        tahensouyoteki = Trim(ThirdTextBox.Text)
        ' In Shift_JIS a full-width character counts as 2 bytes and a half-width one as 1. So 16
        ' full-width characters (32 bytes) pass the company-name limit, while 17 (34 bytes) fail.
        bytecount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(tahensouyoteki)

        If bytecount > 32 Then
            bikou = ""
            bikou = bikou & "会社住所の最大長さは(半角換算) " & 32.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            bikou = bikou & "現在入力されている文字数 " & bytecount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(bikou, MsgBoxStyle.OkOnly, "会社住所が長すぎる")
            Exit Sub
        End If

        tahensouyotekishouryaku1 = Trim(FourthTextBox.Text)
        bytecount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(tahensouyotekishouryaku1)
        If bytecount > 16 Then
            bikou = ""
            bikou = bikou & "担当名称の最大長さは(半角換算) " & 16.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            bikou = bikou & "現在入力されている文字数 " & bytecount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(bikou, MsgBoxStyle.OkOnly, "担当名称が長すぎる")
            Exit Sub
        End If

        tahensouyotekisetumei1 = Trim(FifthTextBox.Text)
        bytecount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(tahensouyotekisetumei1)
        If bytecount > 16 Then
            bikou = ""
            bikou = bikou & "住所の最大長さは(半角換算) " & 16.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            bikou = bikou & "現在入力されている文字数 " & bytecount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(bikou, MsgBoxStyle.OkOnly, "住所が長すぎる")
            Exit Sub
        End If

        tahensouyotekisetumei2 = Trim(SixthTextBox.Text)
        bytecount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(tahensouyotekisetumei2)
        If bytecount > 14 Then
            bikou = ""
            bikou = bikou & "電話番号の最大長さは(半角換算) " & 14.ToString & " 文字以内です。" & vbCrLf & vbCrLf
            bikou = bikou & "現在入力されている文字数 " & bytecount.ToString & " 文字" & vbCrLf & vbCrLf
            MsgBox(bikou, MsgBoxStyle.OkOnly, "電話番号が長すぎる")
            Exit Sub
        End If
        result = "内容ＯＫ"
    End Sub


    ''' <summary>
    ''' Appends the edit-box values as a new last record, but only after ValidateEntry accepts them.
    ''' The caller presets tx2 to "内容不十分" so that any failed check leaves that value and the handler
    ''' exits.
    ''' </summary>
    Private Sub AddEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwentyFirstButton.Click
        Dim tx1 As String
        Dim tx2 As String
        tx1 = "追加ﾎﾞﾀﾝ"
        tx2 = "内容不十分"
        ValidateEntry(tx1, tx2)
        If tx2 = "内容不十分" Then
            Exit Sub
        ElseIf tx2 = "内容ＯＫ" Then
            AppState.Count14 = AppState.Count14 + 1
            ' ReDim Preserve grows the array by one slot and keeps the existing records.
            ' StandardFlag is not assigned for the new record here.
            ReDim Preserve CuttingData.Deliveries(AppState.Count14)
            CuttingData.Deliveries(AppState.Count14).CompanyName = Trim(ThirdTextBox.Text)
            CuttingData.Deliveries(AppState.Count14).ContactName = Trim(FourthTextBox.Text)
            CuttingData.Deliveries(AppState.Count14).Address = Trim(FifthTextBox.Text)
            CuttingData.Deliveries(AppState.Count14).Phone = Trim(SixthTextBox.Text)

            RefreshGrid()
            ThirdTextBox.Text = ""
            FourthTextBox.Text = ""
            FifthTextBox.Text = ""
            SixthTextBox.Text = ""
        End If
        Position = 0
        ThirdGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Removes the record at Position by copying every other record into a freshly sized array. It
    ''' refuses when only one record is left, or when no row is selected.
    ''' </summary>
    Private Sub DeleteEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwentiethButton.Click
        Dim el, w10 As Integer
        Dim sakujyousuu As String

        If AppState.Count14 = 1 Then
            sakujyousuu = ""
            sakujyousuu += "これ以上の削除は不可能です。" & vbCrLf & vbCrLf
            MsgBox(sakujyousuu, MsgBoxStyle.OkOnly, "削除不可能")
            ThirdTextBox.Text = ""
            FourthTextBox.Text = ""
            FifthTextBox.Text = ""
            SixthTextBox.Text = ""
            Exit Sub
        End If
        If Position = 0 Then
            sakujyousuu = ""
            sakujyousuu += "削除する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(sakujyousuu, MsgBoxStyle.OkOnly, "削除行不明")
            Exit Sub
        End If

        ThirdTextBox.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        SixthTextBox.Text = ""

        ' DeliveryBackup holds a copy of all records, because Deliveries is about to be
        ' re-dimensioned without Preserve, which clears it.
        ReDim CuttingData.DeliveryBackup(AppState.Count14)
        For el = 1 To AppState.Count14
            CuttingData.DeliveryBackup(el) = CuttingData.Deliveries(el)
        Next

        ReDim CuttingData.Deliveries(AppState.Count14 - 1)
        w10 = 0
        ' Records after the removed one each move up one slot. For example, with Count14 = 4 and
        ' Position = 2, the new slots 1 to 3 receive records 1, 3 and 4.
        For el = 1 To AppState.Count14
            If el <> Position Then
                w10 = w10 + 1
                CuttingData.Deliveries(w10) = CuttingData.DeliveryBackup(el)
            End If
        Next
        AppState.Count14 = AppState.Count14 - 1
        Erase CuttingData.DeliveryBackup

        RefreshGrid()
        ThirdTextBox.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        SixthTextBox.Text = ""
        Position = 0
        ThirdGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Maps a clicked row to Position = RowIndex + 1 and fills the edit boxes from that record. A
    ''' click on the column header (RowIndex -1) is ignored.
    ''' </summary>
    Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ThirdGrid.CellClick
        Dim vp As Integer
        Dim tahensouyoteki, tahensouyotekiname As String
        Dim tahensouyotekishujytuku, tahensouyotekisetunei As String
        If e.RowIndex < 0 Then Exit Sub
        vp = e.RowIndex
        Position = vp + 1
        tahensouyoteki = CuttingData.Deliveries(Position).CompanyName
        tahensouyotekishujytuku = CuttingData.Deliveries(Position).ContactName
        tahensouyotekiname = CuttingData.Deliveries(Position).Address
        tahensouyotekisetunei = CuttingData.Deliveries(Position).Phone
        ThirdTextBox.Text = tahensouyoteki
        FourthTextBox.Text = tahensouyotekishujytuku
        FifthTextBox.Text = tahensouyotekiname
        SixthTextBox.Text = tahensouyotekisetunei
    End Sub

    ''' <summary>
    ''' Overwrites the four text fields of the record at Position with the edit-box values after
    ''' ValidateEntry accepts them. StandardFlag is kept. A row must be selected first.
    ''' </summary>
    Private Sub UpdateEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles NineteenthButton.Click
        Dim tx1 As String
        Dim tx2 As String
        tx1 = "修正ﾎﾞﾀﾝ"
        tx2 = "内容不十分"
        If Position = 0 Then
            MsgBox("修正する行を指示して下さい。" & vbCrLf & vbCrLf, MsgBoxStyle.OkOnly, "修正行不明")
            Exit Sub
        End If
        ValidateEntry(tx1, tx2)
        If tx2 = "内容不十分" Then
            Exit Sub
        ElseIf tx2 = "内容ＯＫ" Then
            CuttingData.Deliveries(Position).CompanyName = Trim(ThirdTextBox.Text)
            CuttingData.Deliveries(Position).ContactName = Trim(FourthTextBox.Text)
            CuttingData.Deliveries(Position).Address = Trim(FifthTextBox.Text)
            CuttingData.Deliveries(Position).Phone = Trim(SixthTextBox.Text)
            RefreshGrid()
            ThirdTextBox.Text = ""
            FourthTextBox.Text = ""
            FifthTextBox.Text = ""
            SixthTextBox.Text = ""
            Position = 0
            ThirdGrid.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Clears the edit boxes and the selection without touching any record.
    ''' </summary>
    Private Sub ClearInputs(ByVal sender As Object, ByVal e As System.EventArgs) Handles SixteenthButton.Click
        ThirdTextBox.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        SixthTextBox.Text = ""
        ThirdGrid.ClearSelection()
        Position = 0
    End Sub

    ''' <summary>
    ''' Moves the selected record up one place. Position is decremented first; if that reaches 0,
    ''' the record is already first, so the original value saved in w0 is restored and nothing
    ''' moves.
    ''' </summary>
    Private Sub MoveEntryUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles EighteenthButton.Click
        Dim jikkansyuujisuu As String
        Dim w0 As Integer
        jikkansyuujisuu = ""
        w0 = 0

        If Position = 0 Then
            jikkansyuujisuu = jikkansyuujisuu & "　 『 納入先 』 欄内をｸﾘｯｸし　 " & vbCrLf & vbCrLf
            jikkansyuujisuu = jikkansyuujisuu & " 移動したい行を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(jikkansyuujisuu, MsgBoxStyle.OkOnly, "移動したい行を選択")
            Exit Sub
        End If

        w0 = Position
        Position = Position - 1
        If Position = 0 Then
            jikkansyuujisuu = "  最上位にありますので" & vbCrLf & vbCrLf
            jikkansyuujisuu = jikkansyuujisuu & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(jikkansyuujisuu, MsgBoxStyle.OkOnly, "移動不可能")
            Position = w0
            Exit Sub
        End If
        ' Swaps the record at the new, lower Position with the one at w0. Position keeps pointing
        ' at the moved record, so pressing the button again keeps moving the same record.
        SwapEntries(w0)
    End Sub

    ''' <summary>
    ''' Swaps all five fields of the records at Position and otherRow through the one-slot
    ''' DeliverySwap buffer. Afterwards it moves the grid's current cell to row Position - 1, so the
    ''' highlighted row follows the moved record. For example, moving up from Position 3 swaps
    ''' records 2 and 3 and highlights grid row 1.
    ''' </summary>
    Private Sub SwapEntries(ByVal otherRow As Object)
        Dim i As Integer
        ReDim CuttingData.DeliverySwap(1)
        CuttingData.DeliverySwap(1).CompanyName = CuttingData.Deliveries(Position).CompanyName
        CuttingData.DeliverySwap(1).ContactName = CuttingData.Deliveries(Position).ContactName
        CuttingData.DeliverySwap(1).Address = CuttingData.Deliveries(Position).Address
        CuttingData.DeliverySwap(1).Phone = CuttingData.Deliveries(Position).Phone
        CuttingData.DeliverySwap(1).StandardFlag = CuttingData.Deliveries(Position).StandardFlag
        CuttingData.Deliveries(Position).CompanyName = CuttingData.Deliveries(otherRow).CompanyName
        CuttingData.Deliveries(Position).ContactName = CuttingData.Deliveries(otherRow).ContactName
        CuttingData.Deliveries(Position).Address = CuttingData.Deliveries(otherRow).Address
        CuttingData.Deliveries(Position).Phone = CuttingData.Deliveries(otherRow).Phone
        CuttingData.Deliveries(Position).StandardFlag = CuttingData.Deliveries(otherRow).StandardFlag
        CuttingData.Deliveries(otherRow).CompanyName = CuttingData.DeliverySwap(1).CompanyName
        CuttingData.Deliveries(otherRow).ContactName = CuttingData.DeliverySwap(1).ContactName
        CuttingData.Deliveries(otherRow).Address = CuttingData.DeliverySwap(1).Address
        CuttingData.Deliveries(otherRow).Phone = CuttingData.DeliverySwap(1).Phone
        CuttingData.Deliveries(otherRow).StandardFlag = CuttingData.DeliverySwap(1).StandardFlag
        RefreshGrid()
        i = Position - 1
        ThirdGrid.CurrentCell = ThirdGrid.Item(0, i)
        ' Only the edit boxes are cleared; Position is kept so the record can be moved again.
        ThirdTextBox.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        SixthTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Mirror of MoveEntryUp: Position is incremented, and when it passes Count14 the record is
    ''' already last, so the original value is restored.
    ''' </summary>
    Private Sub MoveEntryDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeventeenthButton.Click
        Dim jikkansyuujisuu As String
        Dim w0 As Integer
        jikkansyuujisuu = ""
        w0 = 0

        If Position = 0 Then
            jikkansyuujisuu = jikkansyuujisuu & "　 『 納入先 』 欄内をｸﾘｯｸし　 " & vbCrLf & vbCrLf
            jikkansyuujisuu = jikkansyuujisuu & " 移動したい行を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(jikkansyuujisuu, MsgBoxStyle.OkOnly, "移動したい行を選択")
            Exit Sub
        End If

        w0 = Position
        Position = Position + 1
        If Position > AppState.Count14 Then
            jikkansyuujisuu = "  最下位にありますので" & vbCrLf & vbCrLf
            jikkansyuujisuu = jikkansyuujisuu & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(jikkansyuujisuu, MsgBoxStyle.OkOnly, "移動不可能")
            Position = w0
            Exit Sub
        End If
        SwapEntries(w0)
    End Sub

    ''' <summary>
    ''' Marks the selected delivery as the only "標準" record by rewriting every record's flag, in the
    ''' same way SetStandardSupplier does for suppliers.
    ''' </summary>
    Private Sub SetStandardDelivery(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Dim i As Integer
        Dim tahensouyotekiname As String

        If Position = 0 Then
            tahensouyotekiname = ""
            tahensouyotekiname = tahensouyotekiname & "標準納入先に変更する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(tahensouyotekiname, MsgBoxStyle.OkOnly, "標準納入先の行不明")
            Exit Sub
        End If
        tahensouyotekiname = ""
        For i = 1 To AppState.Count14
            If i = Position Then
                tahensouyotekiname = "標準"
            Else
                tahensouyotekiname = "選択"
            End If
            CuttingData.Deliveries(i).StandardFlag = tahensouyotekiname
        Next i

        RefreshGrid()
        ThirdGrid.ClearSelection()
        Position = 0
    End Sub

    ''' <summary>
    ''' Clears the "標準" flag of the selected delivery only, which can leave no standard delivery at
    ''' all. It also clears the edit boxes that RefreshGrid may have filled.
    ''' </summary>
    Private Sub UnsetStandardDelivery(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwentySecondButton.Click
        Dim tahensouyotekiname As String

        If Position = 0 Then
            tahensouyotekiname = ""
            tahensouyotekiname = tahensouyotekiname & "標準納入先を解除する行を指示して下さい。" & vbCrLf & vbCrLf
            MsgBox(tahensouyotekiname, MsgBoxStyle.OkOnly, "標準納入先の解除行不明")
            Exit Sub
        End If
        CuttingData.Deliveries(Position).StandardFlag = "選択"
        RefreshGrid()
        ThirdGrid.ClearSelection()
        Position = 0
        ThirdTextBox.Text = ""
        FourthTextBox.Text = ""
        FifthTextBox.Text = ""
        SixthTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Builds CuttingData.Statuses with one entry for each result that has files. Each entry
    ''' records the result's index and a completion state taken from LoadSummaryFile, which is
    ''' called with the result's folder under AppState.ExportFolder.
    ''' </summary>
    Private Sub LoadCompletionStatus()
        Dim w60 As Short
        Dim filePath As String
        Dim amount As Integer
        Dim w45 As Integer
        Dim _104juryoufile As String
        Dim tokuidesuu As Short
        Dim w63 As Integer

        filePath = ""

        w60 = 0
        amount = 0

        AppState.Count15 = 0
        ReDim CuttingData.Statuses(50)
        AppState.Count16 = 0
        ReDim CuttingData.Indexes(100)

        _104juryoufile = ""
        tokuidesuu = 0

        ' w60 carries the 1-based result index into the status entry as a Short.
        For w45 = 1 To CuttingData.ResultCount
            w60 = CShort(w45)
            filePath = AppState.ExportFolder & "\" & CuttingData.Results(w45).FolderName
            ' The amount is entry w45's own plan count, so an entry without a plan is skipped.
            amount = CuttingData.Results(w45).FileCount
            If amount > 0 Then

                AppState.Count15 = AppState.Count15 + 1
                ' Statuses starts with slots 1 to 50 and grows by 50 whenever the count passes its
                ' upper bound. It is trimmed to the final count after the loop.
                If AppState.Count15 > UBound(CuttingData.Statuses) Then ReDim Preserve CuttingData.Statuses(AppState.Count15 + 50)
                CuttingData.Statuses(AppState.Count15).EntryIndex = w60
                ' The out value is reset for each call. If LoadSummaryFile returns neither "有り"
                ' nor "無し", the Status of that entry is left unset.
                _104juryoufile = ""
                LoadSummaryFile(filePath, amount, _104juryoufile)
                Select Case _104juryoufile
                    Case "有り"
                        CuttingData.Statuses(AppState.Count15).Status = "完了"
                        tokuidesuu = tokuidesuu + 1
                    Case "無し"
                        CuttingData.Statuses(AppState.Count15).Status = "未完了"
                End Select
            End If

        Next
        ReDim Preserve CuttingData.Statuses(AppState.Count15)
        ReDim Preserve CuttingData.Indexes(AppState.Count16)

        ' Sets each Indexes slot from 1 to Count16 to its own position.
        For w63 = 1 To AppState.Count16
            CuttingData.Indexes(w63).Number = CType(w63, Short)
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName
        'stop用

    End Sub

End Class
