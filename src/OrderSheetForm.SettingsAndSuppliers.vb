' Maintains an order sheet's basic settings and its list of suppliers, holding both in fields and
' shared arrays between file reads and writes. On load, LoadBasicSettings reads twelve positional
' values from the basic-conditions file into the public fields and radio buttons, LoadVendorRows
' fills CuttingData.F22_手配先 from the supplier file with AppState.Count13 as its 1-based count, and
' ApplyDefaultValues may then overwrite the settings on a first run. Radio and text-box handlers
' keep the fields in step with the screen, and a company text box keeps its new text only when the
' Shift_JIS byte count fits a limit, otherwise it falls back to the value saved at the last click.
' The supplier grid is rebuilt from the array after every add, update or delete, and Quantity
' carries the selected 1-based row between the click, edit and move handlers.
Partial Public Class OrderSheetForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Settings held as the literal option strings that LoadBasicSettings matches and
    ''' SaveBasicSettings writes, so a changed spelling breaks the radio-button restore on the next
    ''' load.
    ''' </summary>
    Public CompanyAddress, CompanyName, CompanyPhone, CompanyEmail, InitialTab, PrintPosition As String
    ''' <summary>
    ''' The Previous* fields hold each company value as it was when its text box was last clicked,
    ''' and the Validate* methods put it back when new input is too long.
    ''' </summary>
    Public FormStyle, SortOrder, Remarks, ItemInfoOption, PreviousAddress, PreviousCompanyName, PreviousPhone, PreviousEmail As String
    ''' <summary>
    ''' Selected supplier row as a 1-based index into CuttingData.F22_手配先; 0 means no row is
    ''' selected, and the delete, update and move handlers refuse to act on 0.
    ''' </summary>
    Public Quantity As Integer

    ''' <summary>
    ''' _lastAction is set to "終了No" on load and read by HandleFormClosing; CreateOption is the
    ''' twelfth saved setting.
    ''' </summary>
    Private StatusText, _lastAction, CreateOption As String

    ''' <summary>
    ''' Trims as_s and pads it with half-width spaces so its Shift_JIS byte length equals byte_s,
    ''' returning the result through result_s; for example "部品" is 4 bytes, so with byte_s 10 six
    ''' spaces are added.
    ''' </summary>
    Public Sub PadToByteWidth(ByVal as_s As Object, ByVal byte_s As Object, ByRef result_s As Object)
        '共通の文字列処理
        'trim(as_s)    文字の前後に空白を入れたものから空白を除く
        'byte_s - byte_xに「 byte」文字数分の穴埋め文字を追加する
        Dim trim_str As String = ""
        Dim byte_x As Integer = 0

        ' Trim drops both leading and trailing spaces, so the pad count is measured on the visible
        ' text only.
        trim_str = Trim(as_s)
        ' Shift_JIS counts a half-width character as 1 byte and a full-width one as 2, which is
        ' the column width the padding aims at.
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)

        ' The trimmed text must not exceed byte_s bytes: a negative count makes New String throw
        ' ArgumentOutOfRangeException.
        result_s = trim_str + New String(" "c, byte_s - byte_x)

        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub
    ''' <summary>
    ''' Writes the twelve basic settings to the conditions file through AppState.SheetNames, using
    ''' slot 1 to 12 in the same order that LoadBasicSettings assigns by line count.
    ''' </summary>
    Private Sub SaveBasicSettings()
        Dim AxB1処理数 As Short = 12
        'F19_手配書の基本条件ファイルに書き込みを済まして置く
        Dim cDatPass As String
        ' Same path that LoadBasicSettings reads, so a save here is what the next form load picks
        ' up.
        cDatPass = AppState.MemoFolder + "\F19_手配書の基本条件.DAT"
        ' Index 0 is left unused; slots 1 to 12 carry the values, and the count 12 is passed to
        ' the writer below.
        ReDim AppState.SheetNames(AxB1処理数)
        AppState.SheetNames(1) = CompanyAddress
        AppState.SheetNames(2) = CompanyName
        AppState.SheetNames(3) = CompanyPhone
        AppState.SheetNames(4) = CompanyEmail
        AppState.SheetNames(5) = AppState.Text36
        AppState.SheetNames(6) = InitialTab
        AppState.SheetNames(7) = PrintPosition
        AppState.SheetNames(8) = FormStyle
        AppState.SheetNames(9) = SortOrder
        AppState.SheetNames(10) = ItemInfoOption
        AppState.SheetNames(11) = Remarks
        AppState.SheetNames(12) = CreateOption

        ' The writer receives the count and the path and takes the values from
        ' AppState.SheetNames, which therefore must be filled before this call.
        Call RegistrationModule.WriteFormattedFile(AxB1処理数, cDatPass)

        ' Shrinks the shared buffer back to two elements after the write, discarding the settings
        ' copied into it.
        ReDim AppState.SheetNames(1)
    End Sub

    ''' <summary>
    ''' Calls CloseForm only while _lastAction still holds the value set at load.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _lastAction = "終了No" Then
            Call CloseForm()
        End If

    End Sub


    ''' <summary>
    ''' Load order matters: settings and supplier rows are read before their grids are drawn, and
    ''' ApplyDefaultValues runs last so its first-run defaults replace whatever LoadBasicSettings
    ''' put on screen.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Arms the check in HandleFormClosing.
        _lastAction = "終了No"
        'ファンクションキーの表示
        FunctionKeyLabel.Text = "F19"
        Me.CenterToScreen()

        ' Also selects the starting tab and radio buttons from the file, which fires their
        ' CheckedChanged handlers.
        Call LoadBasicSettings()
        Call LoadVendorRows()

        ' The grid needs AppState.Count13 from LoadVendorRows to size its rows.
        Call RefreshVendorGrid()
        SecondGrid.ClearSelection()

        Call LoadDeliveryFile()
        Call RefreshGrid()
        ThirdGrid.ClearSelection()

        Call LoadCompletionStatus()
        Call RefreshGrid2()
        Call PopulateCheckList()

        ' Printer configuration is set up before PrintSetup loads its settings file and
        ' initialises the printer list.
        Call ConfigurePrinterSettings()
        PrintSetup.LoadSettingsFile()
        PrintSetup.InitPrinters()
        ThirdButton.Focus()

        ' The first two limits shown, 42 and 22, are the byte limits ValidateVendorInput enforces
        ' for the supplier name and contact name.
        NinthLabel.Text = "(Max" + (42).ToString + ")"
        TenthLabel.Text = "(Max" + (22).ToString + ")"
        TwelfthLabel.Text = "(Max" + (32).ToString + ")"
        ThirteenthLabel.Text = "(Max" + (16).ToString + ")"
        FourteenthLabel.Text = "(Max" + (16).ToString + ")"
        FifteenthLabel.Text = "(Max" + (14).ToString + ")"

        ' Starts with no supplier row selected.
        Quantity = 0
        SeventhTextBox.Text = AppState.Designer
        EighthTextBox.Text = AppState.Checker
        NinthTextBox.Text = AppState.Option07
        StatusText = "完了"

        ' Lays out the form for the FormStyle loaded above.
        Call UpdateLayout()
        Call ApplyDefaultValues()

    End Sub
    ''' <summary>
    ''' On a first run fills in default company details and options, marks the defaults as applied
    ''' and saves the init data; nothing happens when DetailText05 is "未実施" or DetailText16 already
    ''' holds something else.
    ''' </summary>
    Private Sub ApplyDefaultValues()
        ' This branch is empty, so when DetailText05 is "未実施" no defaults are applied even if
        ' DetailText16 is also "未実施".
        If AppState.DetailText05 = "未実施" Then

        ElseIf AppState.DetailText16 = "未実施" Then
            AppState.CurrentProjectName = AppState.CurrentProjectName

            ' Fixed sample company details go both into the fields and their text boxes so the
            ' screen and the values saved later agree.
            CompanyAddress = "〒100-0001 架空県見本市中町一丁目1番1号"
            TwelfthTextBox.Text = CompanyAddress
            CompanyName = "サンプル工業株式会社"
            EleventhTextBox.Text = CompanyName
            CompanyPhone = "TEL (000)000-0000 FAX (000)000-0001"
            TenthTextBox.Text = CompanyPhone
            CompanyEmail = "info@sample.example"
            ThirteenthTextBox.Text = CompanyEmail


            ' Each option field is set and its matching radio button checked; checking a button
            ' also runs its CheckedChanged handler, which writes the same string again.
            AppState.Text36 = "そのままの画面"
            TwelfthRadioButton.Checked = True
            InitialTab = "手配明細"
            ModeRadioFirst.Checked = True
            PrintPosition = "左に印刷"
            EighthRadioButton.Checked = True
            FormStyle = "基本様式"
            FourthRadioButton.Checked = True
            SortOrder = "長い順"
            SecondRadioButton.Checked = True
            ItemInfoOption = "物件情報を書く"
            ThirteenthRadioButton.Checked = True
            CreateOption = "作成しない"
            NoOrderFileRadio.Checked = True

            ' Printer settings are reconfigured before a fixed saved printer name is set and the
            ' printer list is reinitialised with it.
            Call ConfigurePrinterSettings()


            PrintSetup.SavedPrinterName = "Canon98765"
            PrintSetup.InitPrinters()

            ' Replacing "未実施" with the current time stops this branch from running again once
            ' SaveInitData has stored it.
            AppState.DetailText16 = Date.Now.ToString
            My.Forms.MainForm.SaveInitData()
        End If

        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub
    ''' <summary>
    ''' Reads the supplier file into CuttingData.F22_手配先 from index 1, one element per data line
    ''' with its supplier, contact name and standard flag, and sets AppState.Count13 to the number
    ''' of rows read.
    ''' </summary>
    Private Sub LoadVendorRows()
        'F19_手配先情報を手配先配列に読み込む

        Dim ansu As Integer = 0
        Dim str1 As String = ""
        Dim 手配先 As String = ""
        Dim 担当名称 As String = ""
        Dim kouza As String = ""

        Dim 間 As String = ""
        Dim str2 As String = ""
        Dim AxB As Object = ""
        Dim AxC As Object = ""
        str1 = ""
        手配先 = ""
        担当名称 = ""
        kouza = ""

        Dim alp(2) As String
        ' Room for at most 100 data rows; the array is trimmed to the real count after the loop.
        ReDim CuttingData.F22_手配先(100)

        AppState.Count13 = 0
        'データファイルを読み込み、 手配先　配列に各項目値をセットする

        ansu = FreeFile()

        間 = AppState.MemoFolder + "\F19_手配書_手配先.DAT"


        ' The file must exist in the memo folder; FileOpen fails otherwise and no rows are loaded.
        FileOpen(ansu, 間, OpenMode.Input)

        Do While Not EOF(ansu)

            '１行読込み、コメント行ならは飛ばし、データ読み込みを継続する
            str1 = LineInput(ansu)
            ' Raw lines shorter than two characters are skipped before any further processing.
            If Len(str1) < 2 Then Continue Do
            AxB = str1
            AxC = str2


            ' The raw line goes in as the first argument and the text parsed below is what the
            ' second argument holds after the call.
            Call RegistrationModule.StripEnclosingQuotes(AxB, AxC)

            str2 = AxC
            str1 = AxB
            ' Only the first character of the processed line is tested: a leading ";" marks a
            ' comment, as does a line that is blank after trimming.
            str1 = Mid(str2, 1, 1)
            'コメント行かどうかの判断処理　( if文の直後にコメント行なら読まず次に移る、データ行ならば下の処理を行う )
            If str1 = ";" OrElse Trim(str2) = "" Then

            Else

                AppState.Count13 = AppState.Count13 + 1

                ' Each data line must hold at least three comma-separated fields, supplier,
                ' contact name and standard flag; fewer makes alp(1) or alp(2) throw
                ' IndexOutOfRangeException.
                alp = Split(str2, ",")
                手配先 = Trim(alp(0))
                担当名称 = Trim(alp(1))
                kouza = Trim(alp(2))
                ' Rows are stored from index 1 upward, leaving index 0 unused, matching the
                ' 1-based Quantity used by the handlers.
                CuttingData.F22_手配先(AppState.Count13).手配先 = 手配先
                CuttingData.F22_手配先(AppState.Count13).担当名 = 担当名称
                CuttingData.F22_手配先(AppState.Count13).標準区分 = kouza

            End If

        Loop

        FileClose(ansu)

        ' Trims the array to exactly Count13 + 1 elements, so the add handler can grow it by one
        ' with ReDim Preserve.
        ReDim Preserve CuttingData.F22_手配先(AppState.Count13)

    End Sub
    ''' <summary>
    ''' Rebuilds the supplier grid from CuttingData.F22_手配先: grid row i - 1 shows array element i
    ''' with its number, supplier, contact name and a "○" mark for the standard supplier, whose
    ''' names are also copied into the two input boxes.
    ''' </summary>
    Private Sub RefreshVendorGrid()
        '手配先配列を手配先一覧に表示する
        Dim gyou As Integer
        Dim i As Integer
        Dim 手配先 As String
        Dim 担当名 As String
        Dim 区分 As String
        Dim 標準印 As String
        Dim 行高さ As Integer = 19
        Dim 一覧高さ As Integer = SecondGrid.Height

        ' Works out how many 19-pixel rows fit below the 30-pixel header; for a grid 220 pixels
        ' high, (220 - 30) / 19 gives 10, so MarginTop is 10, MarginBottom 5 and MarginLeft 9.
        AppState.MarginTop = CInt(Int((一覧高さ - 30) / 行高さ))
        AppState.MarginBottom = CInt(Int(AppState.MarginTop / 2))
        AppState.MarginLeft = AppState.MarginTop - 1

        ' Hidden while rows are resized and filled, then shown again at the end.
        SecondGrid.Visible = False
        ' One grid row per supplier; with Count13 at 0 the grid is empty and both loops below do
        ' nothing.
        SecondGrid.RowCount = AppState.Count13
        SecondGrid.ColumnHeadersHeight = 30

        Dim 行 As Integer
        Dim 列 As Integer
        ' Sets each row height and blanks the first three cells before the values are written.
        For i = 1 To SecondGrid.RowCount
            行 = i - 1
            SecondGrid.Rows(行).Height = 行高さ
            For 列 = 0 To 2
                SecondGrid(列, 行).Value = ""
            Next
        Next

        AppState.CurrentProjectName = AppState.CurrentProjectName

        gyou = 0
        手配先 = ""
        担当名 = ""
        区分 = ""
        標準印 = ""

        ' When more than one row is flagged "標準", each later one overwrites the input boxes, so
        ' the last such row ends up shown there.
        For i = 1 To AppState.Count13
            gyou = i - 1
            手配先 = CuttingData.F22_手配先(i).手配先
            担当名 = CuttingData.F22_手配先(i).担当名
            区分 = CuttingData.F22_手配先(i).標準区分
            If 区分 = "標準" Then
                標準印 = "○"
                FirstTextBox.Text = 手配先
                SecondTextBox.Text = 担当名
            Else
                標準印 = "　"
            End If
            ' Column 0 shows the 1-based index that SelectVendorRow turns back into Quantity.
            SecondGrid(0, gyou).Value = i
            SecondGrid(1, gyou).Value = 手配先
            SecondGrid(2, gyou).Value = 担当名
            SecondGrid(3, gyou).Value = 標準印
        Next

        ' Alternate rows are coloured for readability once all values are in place.
        SecondGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        SecondGrid.Visible = True

    End Sub
    ''' <summary>
    ''' Reads the basic-conditions file, assigning each non-comment line's value after "=" to a
    ''' setting by its position, first to twelfth, then shows the values in the text boxes and
    ''' checks the radio button matching each option string.
    ''' </summary>
    Private Sub LoadBasicSettings()
        'F19.基本条件読込む　手配書に出す項目を読込む
        Dim ansu As Integer
        Dim AxB As Object = ""
        Dim AxC As Object = ""
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim 項目 As String = ""
        Dim データ As String = ""
        Dim idx As Integer = 0

        'データファイルを読み込む
        ansu = FreeFile()

        Dim t間 As String = AppState.MemoFolder + "\F19_手配書の基本条件.DAT"

        ' The file must exist; FileOpen fails otherwise.
        FileOpen(ansu, t間, OpenMode.Input)
        idx = 0
        ' The key before "=" is not used to pick the setting, so reordering lines or inserting an
        ' extra non-comment line shifts every later value into the wrong setting.
        Do While Not EOF(ansu)

            '１行読込み、コメント行なら飛ばし、データ読み込みを継続する
            str1 = LineInput(ansu)
            AxB = str1
            AxC = str2

            ' As in LoadVendorRows, the text parsed below is what the second argument holds after
            ' this call.
            Call RegistrationModule.StripEnclosingQuotes(AxB, AxC)

            str2 = AxC
            str1 = AxB
            ' Only a leading ";" marks a comment here; unlike LoadVendorRows, short lines are not
            ' skipped and still take a slot.
            str1 = Mid(str2, 1, 1)

            ' Comment lines neither advance idx nor change any setting.
            If str1 = ";" Then
                'コメント行かどうかの判断処理　( if文の直後にコメント行なら読まず次に移る、データ行ならば下の処理を行う )

            Else

                ' A non-comment line without "=" gives an empty key and the whole line as the value.
                Dim aa As Integer = str2.IndexOf("=")
                項目 = str2.Substring(0, Math.Max(aa, 0))
                データ = str2.Substring(aa + 1)
                ' idx counts data lines from 1; a thirteenth or later data line matches no Case
                ' and is ignored.
                idx = idx + 1

                ' Positions 1 to 12 are the same slots SaveBasicSettings writes, so the two
                ' methods must keep the same order.
                Select Case idx
                    Case 1
                        CompanyAddress = データ
                    Case 2
                        CompanyName = データ
                    Case 3
                        CompanyPhone = データ
                    Case 4
                        CompanyEmail = データ
                    Case 5
                        AppState.Text36 = データ
                    Case 6
                        InitialTab = データ
                    Case 7
                        PrintPosition = データ
                    Case 8
                        FormStyle = データ
                    Case 9
                        SortOrder = データ
                    Case 10
                        ItemInfoOption = データ
                    Case 11
                        Remarks = データ
                    Case 12
                        CreateOption = データ
                End Select
            End If

        Loop
        'ファイルを閉じる
        FileClose(ansu)
        ' Text boxes are filled only after the file is closed, from the values just read.
        TwelfthTextBox.Text = CompanyAddress
        EleventhTextBox.Text = CompanyName
        TenthTextBox.Text = CompanyPhone
        ThirteenthTextBox.Text = CompanyEmail

        '納品書記述　発注者（発行元）
        PaperSizeInput.Text = Remarks
        ' A value matching no Case leaves every radio button of that group as it was, and the
        ' field keeps the unmatched string.
        Select Case AppState.Text36
            Case "そのままの画面"
                TwelfthRadioButton.Checked = True
            Case "直ちに戻る"
                EleventhRadioButton.Checked = True
        End Select

        ' The starting tab is selected together with its radio button, so the tab shown on opening
        ' follows the saved setting.
        Select Case InitialTab
            Case "手配先"
                TenthRadioButton.Checked = True
                MainTabControl.SelectedTab = FirstTabPage
            Case "納入先"
                NinthRadioButton.Checked = True
                MainTabControl.SelectedTab = FourthTabPage
            Case "手配明細"
                ModeRadioFirst.Checked = True
                MainTabControl.SelectedTab = SecondTabPage
        End Select
        Select Case PrintPosition
            Case "左に印刷"
                EighthRadioButton.Checked = True
            Case "上に印刷"
                SeventhRadioButton.Checked = True
            Case "両方に印刷"
                SixthRadioButton.Checked = True
            Case "印刷しない"
                FifthRadioButton.Checked = True
        End Select
        Select Case FormStyle
            Case "基本様式"
                FourthRadioButton.Checked = True
            Case "KM様式"
                ThirdRadioButton.Checked = True
        End Select
        Select Case SortOrder
            Case "長い順"
                SecondRadioButton.Checked = True
            Case "短い順"
                FirstRadioButton.Checked = True
        End Select
        Select Case ItemInfoOption
            Case "物件情報は書かない"
                FourteenthRadioButton.Checked = True
            Case "物件情報を書く"
                ThirteenthRadioButton.Checked = True
        End Select

        Select Case CreateOption
            Case "作成する"
                CreateOrderFileRadio.Checked = True
            Case "作成しない"
                NoOrderFileRadio.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' These handlers do not test Checked, so each also runs when its button is being cleared, not
    ''' only when it is selected.
    ''' </summary>
    Private Sub OnScreenModeChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwelfthRadioButton.CheckedChanged
        AppState.Text36 = "そのままの画面"
    End Sub

    Private Sub OnReturnModeChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles EleventhRadioButton.CheckedChanged
        AppState.Text36 = "直ちに戻る"
    End Sub

    Private Sub OnVendorTabChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TenthRadioButton.CheckedChanged
        InitialTab = "手配先"
    End Sub

    Private Sub OnDeliveryTabChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NinthRadioButton.CheckedChanged
        InitialTab = "納入先"
    End Sub
    Private Sub OnDetailTabChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeRadioFirst.CheckedChanged
        InitialTab = "手配明細"
    End Sub

    Private Sub OnPrintLeftChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles EighthRadioButton.CheckedChanged
        PrintPosition = "左に印刷"
    End Sub

    Private Sub OnPrintTopChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeventhRadioButton.CheckedChanged
        PrintPosition = "上に印刷"
    End Sub

    Private Sub OnPrintBothChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SixthRadioButton.CheckedChanged
        PrintPosition = "両方に印刷"
    End Sub

    Private Sub OnPrintNoneChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles FifthRadioButton.CheckedChanged
        PrintPosition = "印刷しない"
    End Sub

    ''' <summary>
    ''' Changing the style also relays out the form through UpdateLayout.
    ''' </summary>
    Private Sub OnBasicStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthRadioButton.CheckedChanged

        FormStyle = "基本様式"
        Call UpdateLayout()

    End Sub

    Private Sub OnKmStyleChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirdRadioButton.CheckedChanged
        FormStyle = "KM様式"
        Call UpdateLayout()


    End Sub

    Private Sub OnLongFirstChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondRadioButton.CheckedChanged
        SortOrder = "長い順"

    End Sub

    Private Sub OnShortFirstChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstRadioButton.CheckedChanged
        SortOrder = "短い順"


    End Sub

    Private Sub OnNoItemInfoChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourteenthRadioButton.CheckedChanged
        ItemInfoOption = "物件情報は書かない"

    End Sub

    Private Sub OnItemInfoChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirteenthRadioButton.CheckedChanged
        ItemInfoOption = "物件情報を書く"


    End Sub
    ''' <summary>
    ''' Returns the four company text boxes to white so only the box being edited stays highlighted.
    ''' </summary>
    Private Sub ResetFieldColors()
        TwelfthTextBox.BackColor = Color.White
        EleventhTextBox.BackColor = Color.White
        TenthTextBox.BackColor = Color.White
        ThirteenthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Saves the current address as the value to restore if the next entry is too long, then
    ''' highlights this box.
    ''' </summary>
    Private Sub OnAddressMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TwelfthTextBox.MouseClick
        PreviousAddress = CompanyAddress

        Call ResetFieldColors()
        TwelfthTextBox.BackColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Enter accepts the address; marking the key handled keeps the character out of the text box.
    ''' </summary>
    Private Sub OnAddressKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TwelfthTextBox.KeyPress
        '_KeyPress　[Enter]キーを押されたか?
        Dim keycode As String = e.KeyChar
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)

                e.Handled = True
                Call ValidateAddress()

                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub

    ''' <summary>
    ''' Clicking this button accepts the address in the same way as pressing Enter.
    ''' </summary>
    Private Sub OnAddressLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TenthButton.Click


        Call ValidateAddress()


    End Sub
    ''' <summary>
    ''' Accepts the trimmed address when it is at most 60 Shift_JIS bytes, otherwise shows the byte
    ''' count and restores the text saved at the last click; CompanyAddress only changes on success.
    ''' </summary>
    Private Sub ValidateAddress()

        ' Held as a String; comparing it with the Integer byte count below converts it to a
        ' number.
        Dim 入力文字数の最大 As String = CStr(60)
        'DOC会社住所入力域に戻っているとき)
        'DOC入力欄に入れられたテキストがOKならそのまま処理続行、NGならばその前のデータに戻す
        Dim trim_str As String = ""
        Dim byte_x As Integer = 0

        trim_str = Trim(TwelfthTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)
        ' Example: 29 full-width characters are 58 bytes and pass, while 31 are 62 bytes and are
        ' refused; when the box was never clicked, PreviousAddress is still empty and the box is
        ' cleared instead.
        If byte_x <= 入力文字数の最大 Then
            CompanyAddress = Trim(TwelfthTextBox.Text)
        Else

            Dim msg_naiyou As String = ""
            msg_naiyou = msg_naiyou + "会社住所は半角 " + 入力文字数の最大.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "会社住所が長すぎる")
            'もとに戻す
            TwelfthTextBox.Text = PreviousAddress
        End If
        ' On both outcomes the highlight is cleared and focus moves away from the box.
        Call ResetFieldColors()
        ThirdButton.Focus()

    End Sub

    ''' <summary>
    ''' Same flow as the address box, using PreviousCompanyName as the restore value.
    ''' </summary>
    Private Sub OnCompanyNameMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles EleventhTextBox.MouseClick
        PreviousCompanyName = CompanyName

        Call ResetFieldColors()
        EleventhTextBox.BackColor = Color.Yellow

    End Sub

    Private Sub OnCompanyNameKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EleventhTextBox.KeyPress
        '_KeyPress　[Enter]キーを押されたか?
        Dim keycode As String = e.KeyChar
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                Call ValidateCompanyName()

                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub

    Private Sub OnCompanyNameLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwelfthButton.Click

        Call ValidateCompanyName()

    End Sub
    ''' <summary>
    ''' Same check as ValidateAddress with a limit of 40 Shift_JIS bytes, for example 20 full-width
    ''' characters, updating CompanyName only on success.
    ''' </summary>
    Private Sub ValidateCompanyName()

        Dim 入力文字数の最大 As String = CStr(40)
        'DOC会社名入力域に戻っているとき)
        'DOC入力欄に入れられたテキストがOKならそのまま処理続行、NGならばその前のデータに戻す
        Dim trim_str As String = ""
        Dim byte_x As Integer = 0

        trim_str = Trim(EleventhTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)
        If byte_x <= 入力文字数の最大 Then
            CompanyName = Trim(EleventhTextBox.Text)
        Else

            Dim msg_naiyou As String = ""
            msg_naiyou = msg_naiyou + "会社名は半角 " + 入力文字数の最大.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "会社名が長すぎる")
            'もとに戻す
            EleventhTextBox.Text = PreviousCompanyName
        End If
        Call ResetFieldColors()
        ThirdButton.Focus()

    End Sub


    ''' <summary>
    ''' Same flow as the address box, using PreviousPhone as the restore value.
    ''' </summary>
    Private Sub OnPhoneMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TenthTextBox.MouseClick
        PreviousPhone = CompanyPhone

        Call ResetFieldColors()
        TenthTextBox.BackColor = Color.Yellow

    End Sub

    Private Sub OnPhoneKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TenthTextBox.KeyPress
        '_KeyPress　[Enter]キーを押されたか?
        Dim keycode As String = e.KeyChar
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                Call ValidatePhone()

                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub

    Private Sub OnPhoneLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EleventhButton.Click

        Call ValidatePhone()

    End Sub
    ''' <summary>
    ''' Same check as ValidateAddress with a limit of 40 Shift_JIS bytes, updating CompanyPhone only
    ''' on success.
    ''' </summary>
    Private Sub ValidatePhone()

        Dim 入力文字数の最大 As String = CStr(40)
        'DOC会社連絡先入力域に戻っているとき)
        'DOC入力欄に入れられたテキストがOKならそのまま処理続行、NGならばその前のデータに戻す
        Dim trim_str As String = ""
        Dim byte_x As Integer = 0

        trim_str = Trim(TenthTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)
        If byte_x <= 入力文字数の最大 Then
            CompanyPhone = Trim(TenthTextBox.Text)
        Else

            Dim msg_naiyou As String = ""
            msg_naiyou = msg_naiyou + "会社連絡先は半角 " + 入力文字数の最大.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "会社連絡先が長すぎる")
            'もとに戻す
            TenthTextBox.Text = PreviousPhone
        End If
        Call ResetFieldColors()
        ThirdButton.Focus()

    End Sub

    ''' <summary>
    ''' Same flow as the address box, using PreviousEmail as the restore value.
    ''' </summary>
    Private Sub OnEmailMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ThirteenthTextBox.MouseClick
        PreviousEmail = CompanyEmail

        Call ResetFieldColors()
        ThirteenthTextBox.BackColor = Color.Yellow

    End Sub

    Private Sub OnEmailKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ThirteenthTextBox.KeyPress
        '_KeyPress　[Enter]キーを押されたか?
        Dim keycode As String = e.KeyChar
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
                Call ValidateEmail()

                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub
    Private Sub OnEmailLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThirteenthButton.Click
        'メール連絡先入力に問題がないか？
        Call ValidateEmail()

    End Sub
    ''' <summary>
    ''' Same check as ValidateAddress with a limit of 30 Shift_JIS bytes, updating CompanyEmail only
    ''' on success.
    ''' </summary>
    Private Sub ValidateEmail()

        Dim 入力文字数の最大 As String = CStr(30)
        'DOCメール連絡先入力域に戻っているとき)
        'DOC入力欄に入れられたテキストがOKならそのまま処理続行、NGならばその前のデータに戻す
        Dim trim_str As String = ""
        Dim byte_x As Integer = 0


        trim_str = Trim(ThirteenthTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)
        If byte_x <= 入力文字数の最大 Then
            CompanyEmail = Trim(ThirteenthTextBox.Text)
        Else

            Dim msg_naiyou As String = ""
            msg_naiyou = msg_naiyou + "ﾒｰﾙ連絡先は半角 " + 入力文字数の最大.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "ﾒｰﾙ連絡先が長すぎる")
            'もとに戻す
            ThirteenthTextBox.Text = PreviousEmail
        End If
        Call ResetFieldColors()
        ThirdButton.Focus()

    End Sub


    ''' <summary>
    ''' Turns the clicked grid row into Quantity and copies that supplier into the input boxes;
    ''' clicks on the header row have RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub SelectVendorRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SecondGrid.CellClick
        'DataGridViewをクリックした時の処理

        If e.RowIndex < 0 Then Exit Sub
        Dim 行番号 As Integer = e.RowIndex

        ' Grid rows are 0-based and the array is 1-based, so grid row 0 selects element 1.
        Quantity = 行番号 + 1
        Dim str1 As String = CuttingData.F22_手配先(Quantity).手配先
        Dim str2 As String = CuttingData.F22_手配先(Quantity).担当名

        FirstTextBox.Text = str1
        SecondTextBox.Text = str2


    End Sub

    ''' <summary>
    ''' Appends the input boxes as a new supplier row after validation, redraws the grid and clears
    ''' the selection.
    ''' </summary>
    Private Sub AddVendorRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles NinthButton.Click
        '新しい行を追加する
        Dim msg_button As String = "追加ﾎﾞﾀﾝ"
        ' Preset to the failure value; ValidateVendorInput replaces it only when every check
        ' passes.
        Dim msg_result As String = "内容不十分"
        Call ValidateVendorInput(msg_button, msg_result)
        Select Case msg_result
            Case "内容不十分"
                Exit Sub
            Case "内容ＯＫ"
                ' The new row gets no standard flag, so it shows a blank mark in the grid.
                AppState.Count13 = AppState.Count13 + 1
                ReDim Preserve CuttingData.F22_手配先(AppState.Count13)
                CuttingData.F22_手配先(AppState.Count13).手配先 = Trim(FirstTextBox.Text)
                CuttingData.F22_手配先(AppState.Count13).担当名 = Trim(SecondTextBox.Text)
                Call RefreshVendorGrid()
                FirstTextBox.Text = ""
                SecondTextBox.Text = ""
                SecondGrid.ClearSelection()
                Quantity = 0
        End Select


    End Sub
    ''' <summary>
    ''' Sets mes_res to "内容ＯＫ" only when the supplier box is not empty, the trimmed supplier is at
    ''' most 42 Shift_JIS bytes and the trimmed contact name at most 22; on any failure it shows a
    ''' message and leaves mes_res unchanged. The empty test is on the raw text, so a box holding
    ''' only spaces passes and is stored as an empty name.
    ''' </summary>
    Private Sub ValidateVendorInput(ByVal mes_but As Object, ByRef mes_res As Object)
        '追加入力処理

        If FirstTextBox.Text = "" Then
            Dim msgtext As String = ""
            msgtext = ""
            msgtext = msgtext + "手配先（会社名）を入力した後 " + vbCrLf + vbCrLf
            ' mes_but names the button the user pressed, so the message fits both add and update.
            msgtext = msgtext + "『 " + mes_but + " 』を押して下さい。" + vbCrLf + vbCrLf

            MsgBox(msgtext, MsgBoxStyle.OkOnly, "会社名が無い")
            Exit Sub
        End If

        Dim trim_str As String = ""
        Dim byte_x As Integer = 0
        trim_str = Trim(FirstTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str)

        ' The limit is 42 bytes, for example 21 full-width characters, matching the "(Max42)"
        ' label set on load.
        Const 入力文字数の最大会社住所 As Integer = 42
        If byte_x > 入力文字数の最大会社住所 Then
            Dim msg_naiyou As String = ""
            msg_naiyou = ""
            msg_naiyou = msg_naiyou + "会社住所の最大長さは(半角換算) " + 入力文字数の最大会社住所.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "会社住所が長すぎる")
            Exit Sub
        End If

        Dim trim_str2 As String = Trim(SecondTextBox.Text)
        byte_x = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(trim_str2)

        ' An empty contact name is allowed; only its length is limited.
        Const 入力文字数の最大担当名称 As Integer = 22
        If byte_x > 入力文字数の最大担当名称 Then
            Dim msg_naiyou As String = ""
            msg_naiyou = ""
            msg_naiyou = msg_naiyou + "担当名称の最大長さは(半角換算) " + 入力文字数の最大担当名称.ToString + " 文字以内です。" + vbCrLf + vbCrLf
            msg_naiyou = msg_naiyou + "現在入力されている文字数 " + byte_x.ToString + " 文字" + vbCrLf + vbCrLf
            MsgBox(msg_naiyou, MsgBoxStyle.OkOnly, "担当名称が長すぎる")
            Exit Sub
        End If

        mes_res = "内容ＯＫ"
    End Sub

    ''' <summary>
    ''' Removes the selected supplier row by copying the array aside and rebuilding it without that
    ''' row, then redraws the grid; at least one row is always kept.
    ''' </summary>
    Private Sub DeleteVendorRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles EighthButton.Click
        '１行削除する
        Dim msgtext As String = ""
        Dim kariarray As Integer = 0

        ' The one-row check comes before the selection check, so with a single row the deletion is
        ' refused even when no row is selected.
        If AppState.Count13 = 1 Then
            '削除処理　この手配書の基本設定は１名様は置いておく
            msgtext = ""
            msgtext = msgtext + "これ以上の削除は不可能です。" + vbCrLf + vbCrLf
            MsgBox(msgtext, MsgBoxStyle.OkOnly, "削除不可能")

            FirstTextBox.Text = ""
            SecondTextBox.Text = ""
            Exit Sub
        End If
        If Quantity = 0 Then
            msgtext = ""
            msgtext = msgtext + "削除する行を指示して下さい。" + vbCrLf + vbCrLf
            MsgBox(msgtext, MsgBoxStyle.OkOnly, "削除行不明")
            Exit Sub
        End If
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""

        ' The backup copy lets the original array be resized before rows are copied back.
        ReDim CuttingData.手配先退避(AppState.Count13)

        For バッファ = 1 To AppState.Count13
            CuttingData.手配先退避(バッファ) = CuttingData.F22_手配先(バッファ)

        Next

        ReDim CuttingData.F22_手配先(AppState.Count13 - 1)
        kariarray = 0
        ' Example: with 4 rows and Quantity 2, elements 1, 3 and 4 become elements 1, 2 and 3.
        For バッファ = 1 To AppState.Count13

            If バッファ <> Quantity Then

                kariarray = kariarray + 1
                CuttingData.F22_手配先(kariarray) = CuttingData.手配先退避(バッファ)
            End If
        Next


        ' Count13 drops only after the rebuild, since the loop above must visit every old row.
        AppState.Count13 = AppState.Count13 - 1
        Erase CuttingData.手配先退避
        Call RefreshVendorGrid()
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
        SecondGrid.ClearSelection() '選択状態を解除

        Quantity = 0

    End Sub

    ''' <summary>
    ''' Replaces the selected row's supplier and contact name after validation, keeping its standard
    ''' flag, then redraws and clears the selection.
    ''' </summary>
    Private Sub UpdateVendorRow(ByVal sender As Object, ByVal e As System.EventArgs) Handles SeventhButton.Click
        '修正が発生されたとき
        Dim msg_button As String = "修正ﾎﾞﾀﾝ"
        ' Checked before validation so no messages about length appear when no row is chosen.
        If Quantity = 0 Then
            MsgBox("修正する行を指示して下さい。", MsgBoxStyle.OkOnly, "修正行不明")
            Exit Sub
        End If
        Dim msg_result As String = "内容不十分"
        Call ValidateVendorInput(msg_button, msg_result)
        Select Case msg_result
            Case "内容不十分"
                Exit Sub
            Case "内容ＯＫ"
                CuttingData.F22_手配先(Quantity).手配先 = Trim(FirstTextBox.Text)
                CuttingData.F22_手配先(Quantity).担当名 = Trim(SecondTextBox.Text)
                Call RefreshVendorGrid()
                FirstTextBox.Text = ""
                SecondTextBox.Text = ""
                SecondGrid.ClearSelection()
                Quantity = 0
        End Select


    End Sub

    ''' <summary>
    ''' Drops the current selection so a following update or delete has no target row.
    ''' </summary>
    Private Sub ClearVendorInput(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthButton.Click
        '修正ﾎﾞﾀﾝを押された後の直後なら解除する
        FirstTextBox.Text = ""
        SecondTextBox.Text = ""
        SecondGrid.ClearSelection()
        Quantity = 0

    End Sub

    ''' <summary>
    ''' Moves the selected row up by one: Quantity is lowered to the destination row and
    ''' SwapSupplierRows receives the source row.
    ''' </summary>
    Private Sub MoveRowUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles SixthButton.Click
        '上へ移動する
        Dim msgtext As String = ""
        Dim 移動元 As Integer = 0
        If Quantity = 0 Then

            msgtext = msgtext + "　 『 手配先 』 欄内をｸﾘｯｸし　 " + vbCrLf + vbCrLf
            msgtext = msgtext + " 移動したい行を選択して下さい。" + vbCrLf + vbCrLf

            MsgBox(msgtext, MsgBoxStyle.OkOnly, "移動したい行を選択")
            Exit Sub

        End If
        移動元 = Quantity
        Quantity = Quantity - 1

        ' Row 1 is the top, so lowering it to 0 is refused and the selection is restored.
        If Quantity = 0 Then

            msgtext = "  最上位にありますので" + vbCrLf + vbCrLf
            msgtext = msgtext + "それ以上移動不可能です。" + vbCrLf + vbCrLf

            MsgBox(msgtext, MsgBoxStyle.OkOnly, "移動不可能")
            Quantity = 移動元
            Exit Sub

        End If

        ' Example: with row 3 selected, SwapSupplierRows gets 3 while Quantity already holds 2.
        Call SwapSupplierRows(移動元)
    End Sub

    ''' <summary>
    ''' Moves the selected row down by one, with Quantity raised to the destination row before
    ''' SwapSupplierRows receives the source row.
    ''' </summary>
    Private Sub MoveRowDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles FifthButton.Click
        '下へ移動する
        Dim msgtext As String = ""
        Dim 移動元 As Integer = 0
        If Quantity = 0 Then

            msgtext = msgtext + "　 『 手配先 』 欄内をｸﾘｯｸし　 " + vbCrLf + vbCrLf
            msgtext = msgtext + " 移動したい行を選択して下さい。" + vbCrLf + vbCrLf

            MsgBox(msgtext, MsgBoxStyle.OkOnly, "移動したい行を選択")
            Exit Sub

        End If
        移動元 = Quantity
        Quantity = Quantity + 1
        ' The last row is Count13, so moving past it is refused and the selection is restored.
        If Quantity > AppState.Count13 Then

            msgtext = "  最下位にありますので" + vbCrLf + vbCrLf
            msgtext = msgtext + "それ以上移動不可能です。" + vbCrLf + vbCrLf

            MsgBox(msgtext, MsgBoxStyle.OkOnly, "移動不可能")
            Quantity = 移動元
            Exit Sub

        End If
        ' Example: with row 2 of 4 selected, SwapSupplierRows gets 2 while Quantity already holds
        ' 3.
        Call SwapSupplierRows(移動元)

    End Sub

End Class
