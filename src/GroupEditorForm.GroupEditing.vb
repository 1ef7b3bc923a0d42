' Handles the group-editing side of the form: saving an edited part entry, sorting parts by
' display name, print option choices, and switching the form into new-group, rename or delete
' mode. SaveEntryClicked checks the abbreviation in PrintHeightBox for length and reserved words,
' then writes the field values into CuttingData.Parts(AppState.Mode01) and saves the material file
' under the name built by BuildDisplayName. The mode handlers hide MainTabs, stack the relevant
' buttons from a top of 300, disable the other controls, and move the mouse pointer onto
' SetupButton. The duplicate and reserved-name checks report through a ByRef string that the
' caller reads afterwards. The move-up and move-down handlers treat PageWidth as the 1-based index
' of the selected master; they swap masters, then save and reload the list.
Imports System.Text
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form
#Region "グループ編集時の作業変数"
#End Region
    ''' <summary>
    ''' Both TitleBox and AuthorBox must be non-blank, otherwise nothing happens and no message is
    ''' shown. Every later failure shows a message and exits before any part data is written, so
    ''' Parts is only changed once all checks pass.
    ''' </summary>
    Private Sub SaveEntryClicked(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        '新しいグループの入力
        If TitleBox.Text = "" Or AuthorBox.Text = "" Then Exit Sub

        '字数制限に引っかかっても、ＢＨ・ＢＴは使用不可

        Dim wstr As String
        Dim str As String, CP1 As String
        ' _originalCode holds the abbreviation the entry had before editing; it is used to skip
        ' the checks when the value is unchanged and to restore the box after a rejection.
        CP1 = Trim(_originalCode)
        Dim str3 As String
        wstr = ""
        If Trim(PrintHeightBox.Text) = "" Then
            Beep()
            wstr = "略号欄を記入して下さい。（半角5文字以内）" & vbCrLf & " " & vbCrLf
            MsgBox(wstr, , "略号未記入")
            Exit Sub
        End If
        str = Trim(PrintHeightBox.Text)
        str3 = str
        AppState.CurrentProjectName = AppState.CurrentProjectName


        ' An unchanged abbreviation jumps past the length and reserved-word checks and goes
        ' straight to the dimension check.
        If CP1 = str Then
            'そのままのデータだったら、チェックは通過したことになる
            GoTo CCWWEEEDD
        End If

        Dim K As Short
        Dim str6 As String
        ' The limit counts Shift_JIS bytes, not characters: a half-width character is 1 byte and a
        ' full-width one is 2. For example, "AB12" counts 4 and passes, two full-width characters
        ' count 4 and pass, and three full-width characters count 6 and are rejected.
        K = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(str3)
        Select Case K
            Case 0

            Case 1 To 5
                '略号は、最高5文字
                str6 = str
                Select Case str6
                    ' Only these exact spellings are refused; the comparison is case-sensitive, so
                    ' only the all-upper and all-lower forms listed here match.
                    Case "BH", "bh", "BT", "bt", "PL", "pl"
                        Beep()
                        wstr = ""
                        wstr = wstr & "入力された略号　→　" & str & vbCrLf & vbCrLf
                        wstr = wstr & "『BH』・『bh』・『BT』・『bt』" & vbCrLf & vbCrLf
                        wstr = wstr & "『PL』・『pl』は、使用不可能です。" & vbCrLf & vbCrLf
                        K = MsgBox(wstr, , "予約語確認")
                        PrintHeightBox.Text = _originalCode
                        Exit Sub
                End Select
            Case Else
                '最長でも、５文字まで
                Beep()
                wstr = ""
                wstr = wstr & "入力された略号　→　" & str & vbCrLf & vbCrLf
                wstr = wstr & "文字数は、" & K.ToString & "　文字です．" & vbCrLf & vbCrLf
                wstr = wstr & "略号は、半角文字　（　5　文字）以内です．" & vbCrLf & vbCrLf
                K = MsgBox(wstr, , "一般注意")
                PrintHeightBox.Text = _originalCode
                Exit Sub
        End Select
CCWWEEEDD:
        Dim cresas As String
        ' The dimension check runs only for the per-metre weight method. ValidateDimension must
        ' change cresas from "不適当" to "適切" for the save to continue.
        If CuttingData.CalcMethod = "単位重量(Kg/m)に、長さを掛ける" Then
            cresas = "不適当"
            Call ValidateDimension(Trim(TitleBox.Text), cresas)
            Select Case cresas
                Case "適切"
                Case "不適当"
                    Exit Sub
            End Select
        End If

        Dim str0 As String, zenkaku As String, hankaku As String
        str0 = ""
        zenkaku = Trim(TitleBox.Text)
        ' The size text is stored with each "*" turned into "x", so "100*50" is stored as
        ' "100x50".
        hankaku = zenkaku.Replace("*", "x")

        CuttingData.Parts(AppState.Mode01).Code = str
        CuttingData.Parts(AppState.Mode01).Size = hankaku
        CuttingData.Parts(AppState.Mode01).Remark = Trim(SourceBox.Text)

        Dim Ttanni As Single
        ' Val reads the leading number of the text, so "12.5kg" gives 12.5 and text with no
        ' leading number gives 0.
        Ttanni = Val(AuthorBox.Text)
        CuttingData.Parts(AppState.Mode01).UnitWeight = Ttanni


        Dim lngret As Short
        lngret = AppState.Mode01

        ' BuildDisplayName fills str0 through its ByRef argument. The same name goes into
        ' _displayNames at the same index and becomes the argument to SaveMaterialFile.
        Call BuildDisplayName(lngret, str0)

        _displayNames(AppState.Mode01) = str0

        AppState.CurrentProjectName = AppState.CurrentProjectName
        Call SaveMaterialFile(str0)

    End Sub

    ''' <summary>
    ''' Sorts _displayNames[1..PartCount] ascending with a gap sort and swaps CuttingData.Parts in
    ''' step, so each name stays paired with its part. The gap halves each round; for PartCount 5
    ''' the gaps are 2 and then 1, and the loop ends when integer division gives 0.
    ''' </summary>
    Private Sub SortEntries()
        ' SwapParts(1) is the temporary slot for exchanging two Parts entries.
        ReDim CuttingData.SwapParts(1)
        Dim total As Single, limit As Single, count As Single, gap As Single
        Dim I As Single = 1
        total = CuttingData.PartCount
        count = total
        gap = count \ 2
        Do While gap > 0
            limit = count - gap
            Dim switched As Single
            Do
                switched = 0
                Dim temp As String
                For I = 1 To limit
                    If _displayNames(I) > _displayNames(I + gap) Then
                        temp = _displayNames(I)
                        _displayNames(I) = _displayNames(I + gap)
                        _displayNames(I + gap) = temp
                        CuttingData.SwapParts(1) = CuttingData.Parts(I)
                        CuttingData.Parts(I) = CuttingData.Parts(I + gap)
                        CuttingData.Parts(I + gap) = CuttingData.SwapParts(1)
                        ' switched keeps the index of the last swap, so the next pass at this gap
                        ' stops at switched - gap; the pass repeats until a pass makes no swap.
                        switched = I
                    End If
                Next
                limit = switched - gap
            Loop Until switched = 0
            gap = gap \ 2
        Loop
    End Sub

    Private Sub OnCategoryChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceList.SelectedIndexChanged
        Dim idx As Short
        ' The list index starts at 0 and _categoryNames starts at 1, so the first item maps to
        ' _categoryNames(1).
        idx = SourceList.SelectedIndex + 1
        SourceBox.Text = _categoryNames(idx)
    End Sub

    ''' <summary>
    ''' CheckedChanged is raised when a radio is unchecked as well as when it is checked, and these
    ''' handlers do not test Checked before setting _keyword.
    ''' </summary>
    Private Sub OnPrintLeftChecked(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles GrayscaleRadio.CheckedChanged
        _keyword = "左に印刷"
    End Sub
    Private Sub OnPrintTopChecked(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles ColorRadio.CheckedChanged
        _keyword = "上に印刷"
    End Sub
    Private Sub OnPrintBothChecked(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles LandscapeRadio.CheckedChanged
        _keyword = "両方に印刷"
    End Sub
    Private Sub OnPrintNoneChecked(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles PortraitRadio.CheckedChanged
        _keyword = "印刷しない"
    End Sub
    Private Sub OnCompleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsList.SelectedIndexChanged
        ' Printer selection opens on a change of OptionsList only when _printStatus is "完了".
        If _printStatus = "完了" Then
            PrintSetup.SelectPrinter()

        End If
    End Sub

    Private Sub OnPrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpButton.Click
        ' The print and preview handlers differ only in the AppState.PreviewLabel value they set
        ' before calling ExecutePrint.
        AppState.PreviewLabel = "印刷"
        ExecutePrint()
    End Sub
    Private Sub OnPreviewClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        AppState.PreviewLabel = "ﾌﾟﾚﾋﾞｭｰ"
        ExecutePrint()
    End Sub


#Region "グループの編集"
    Private Sub OnNewGroupClick(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        '新しいグループの入力
        _logText = "ｸﾞﾙｰﾌﾟの新規作成"
        MainTabs.Visible = False
        ' New-group mode stacks PrintButton, SetupButton and MarginBox 40 pixels apart from a top
        ' of 300, and places DuplexGroup to the right of MarginBox.
        PrintButton.Top = 300
        SetupButton.Top = PrintButton.Top + 40
        MarginBox.Top = SetupButton.Top + 40
        MarginBox.Left = PrintButton.Left
        DuplexGroup.Top = PrintButton.Top
        DuplexGroup.Left = MarginBox.Left + MarginBox.Width + 20
        ShrinkRadio.Checked = True
        Dim sq As Boolean = False
        ' Turns off the list, grid and action buttons so only the entry fields can be used.
        ' PrintTitleBox and PrintHeightBox are then made writable and all five input boxes are
        ' cleared.
        Call SetControlsEnabled(sq)
        PrintTitleBox.ReadOnly = False
        PrintHeightBox.ReadOnly = False
        PrintTitleBox.Text = ""
        PrintHeightBox.Text = ""
        TitleBox.Text = ""
        SourceBox.Text = ""
        AuthorBox.Text = ""
        Call ApplyEditColors()

        ' The pointer goes to the centre of SetupButton. The position is the form's screen
        ' position plus the button's position, with _cursorYOffset added to the vertical value.
        _cursorX = Me.Left + SetupButton.Left + SetupButton.Width / 2
        _cursorY = Me.Top + SetupButton.Top + SetupButton.Height / 2 + _cursorYOffset
        Dim CBPoint1 As Point
        CBPoint1 = New Point(_cursorX, _cursorY)
        Cursor.Position = CBPoint1

        PrintTitleBox.Focus()
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub ApplyEditColors()
        PrintTitleBox.BackColor = AppState.WarningColor
        PrintHeightBox.BackColor = AppState.WarningColor
        TitleBox.BackColor = AppState.WarningColor
        SourceBox.BackColor = AppState.WarningColor
        AuthorBox.BackColor = AppState.WarningColor
    End Sub
    ''' <summary>
    ''' Sets Enabled on a fixed set of list and button controls. Controls not named here keep their
    ''' state.
    ''' </summary>
    Private Sub SetControlsEnabled(ByVal Zs)
        ItemsList.Enabled = Zs
        ResultsGrid.Enabled = Zs
        ImportButton.Enabled = Zs
        BrowseButton.Enabled = Zs
        OpenButton.Enabled = Zs
        CloseButton.Enabled = Zs
        AddButton.Enabled = Zs
        RemoveButton.Enabled = Zs
        MoveUpButton.Enabled = Zs
        PreviewButton.Enabled = Zs

    End Sub

    ''' <summary>
    ''' Walks only the form's direct child controls; controls inside containers follow their
    ''' container's Enabled state. Passing True also clears PrintTitleBox and PrintHeightBox, resets
    ''' their colours and locks PrintTitleBox.
    ''' </summary>
    Private Sub SetAllControlsEnabled(ByVal Zs)
        Dim ct As Control
        For Each ct In Me.Controls
            ct.Enabled = Zs
        Next
        If Zs = True Then
            PrintTitleBox.Text = ""
            PrintTitleBox.BackColor = AppState.FormBackColor
            PrintHeightBox.Text = ""
            PrintHeightBox.BackColor = AppState.BackgroundColor
            PrintTitleBox.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Compares Zs with every master GroupName, trimmed and ignoring case. Ds is set only when a
    ''' match is found, so the caller must pass "比較不一致" in for the no-match case to be recognised.
    ''' </summary>
    Private Sub CheckGroupNameDuplicate(ByVal Zs, ByRef Ds)
        Zs = Zs.ToUpper()
        Dim R As Integer

        Dim wstr As String

        For R = 1 To CuttingData.MasterCount
            wstr = Trim(CuttingData.Masters(R).GroupName).ToUpper()
            If wstr = Zs Then
                Ds = "比較一致"
                Exit For    '名称はみつかった
            End If
        Next
        Select Case Ds
            Case "比較不一致"
            Case "比較一致"
                Beep()
                Dim msgstring As String
                msgstring = ""
                msgstring = msgstring & "入力されたグループ名　→　" & _groupName & vbCrLf & vbCrLf & vbCrLf
                msgstring = msgstring & "     新規に入力されたｸﾞﾙｰﾌﾟ名は" & vbCrLf & vbCrLf
                msgstring = msgstring & "既存のｸﾞﾙｰﾌﾟ名と重複しており不適切です" & vbCrLf & vbCrLf
                msgstring = msgstring & "        名前を変更して下さい。" & vbCrLf & vbCrLf
                Dim wString As String, msgstyle As Short
                wString = 16
                msgstyle = MsgBox(msgstring, wString, "名称重複")
                Exit Sub
        End Select
    End Sub




    ''' <summary>
    ''' Opens each master's &lt;FileName&gt;.DAT in AppState.TemplateFolder as a random-access file
    ''' with records the size of PartBuffer. It compares each record's Code with Zs, trimmed and
    ''' ignoring case, and stops at the first match. As with the group-name check, Ds is set only on
    ''' a match.
    ''' </summary>
    Private Sub CheckCodeDuplicate(ByVal Zs, ByRef Ds)
        'ｸﾞﾙｰﾌﾟの略号の比較をチェックする

        Zs = Zs.ToUpper()
        Dim KOUMOKU As String, K As Integer
        Dim IndexX As Short   'インデックス番号
        Dim FF As String   ' FILE NAME
        Dim FFF As String   ' FILE NAME
        Dim aw00 As Integer
        For K = 1 To CuttingData.MasterCount
            FF = "\" & Trim(CuttingData.Masters(K).FileName) & ".DAT"
            FFF = AppState.TemplateFolder & FF

            IndexX = FreeFile()
            FileOpen(IndexX, FFF, OpenMode.Random, , , Len(CuttingData.PartBuffer))
            ' Record count is the file length divided by the record length, with the remainder
            ' dropped. This overwrites CuttingData.PartCount and PartBuffer, which other methods
            ' read as shared state.
            CuttingData.PartCount = LOF(IndexX) \ Len(CuttingData.PartBuffer)


            For aw00 = 1 To CuttingData.PartCount
                FileGet(IndexX, CuttingData.PartBuffer, aw00)
                KOUMOKU = Trim(CuttingData.PartBuffer.Code).ToUpper()
                If KOUMOKU = Zs Then
                    Ds = "比較一致"
                    Exit For
                End If
            Next
            AppState.CurrentProjectName = AppState.CurrentProjectName
            Dim STB1(0) As Integer
            STB1(0) = IndexX
            ' Each file is closed before the next one is opened, including the file where a match
            ' was found.
            FileClose(STB1)
            If Ds = "比較一致" Then
                Exit For
            End If
        Next
        Select Case Ds
            Case "比較不一致"
            Case "比較一致"
                Beep()
                Dim msgstring As String
                msgstring = ""
                msgstring = msgstring & "入力された略号　→　" & _abbreviation & vbCrLf & vbCrLf & vbCrLf
                msgstring = msgstring & "     新規に入力された略号は" & vbCrLf & vbCrLf
                msgstring = msgstring & "既存の略号と重複しており不適切です。" & vbCrLf & vbCrLf
                msgstring = msgstring & "        名前を変更して下さい。" & vbCrLf & vbCrLf
                Dim wString As String, msgstyle As Short
                wString = 16
                msgstyle = MsgBox(msgstring, wString, "名称重複")
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Zs starts as "条件適合" and becomes "条件不適合" for any answer other than exactly "1" to "4",
    ''' including a blank answer or Cancel. _calcMethod and _calcFormula change only on a valid
    ''' answer.
    ''' </summary>
    Private Sub ChooseCalcMethod(ByRef Zs)
        Zs = "条件適合"

        Dim ms As String
        ms = ""
        ms = ms & "１．単位重量(Kg/m)に、長さを掛ける" & vbCrLf & vbCrLf
        ms = ms & "２．縦・横寸法に、単位重量(Kg/㎡)を掛ける" & vbCrLf & vbCrLf
        ms = ms & "３．面積(㎡)に、単位重量(Kg/㎡)を掛ける" & vbCrLf & vbCrLf
        ms = ms & "４．本数（数量）に、重量(Kg/本)を掛ける" & vbCrLf & vbCrLf
        ms = ms & "番号を、半角文字で、入力後 『ﾘﾀｰﾝｷｰ』 で確定して下さい．" & vbCrLf & vbCrLf

        Dim DEF As String
        DEF = "番号を、半角文字で、入力後 『ﾘﾀｰﾝｷｰ』 で確定して下さい．" & vbCrLf & vbCrLf


        'ＩＮＰＵＴＢＯＸを表示し、ユーザーからの入力を要求する
        Dim ans As String
        ans = InputBox(ms, "『計算方法』　の設定変更")

        Select Case ans
            Case "1"
                _calcMethod = "単位重量(Kg/m)に、長さを掛ける"
                _calcFormula = "(Kg/m)x長さ"
            Case "2"
                _calcMethod = "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                _calcFormula = "縦x横x(Kg/㎡)"
            Case "3"
                _calcMethod = "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                _calcFormula = "(㎡)x(Kg/㎡)"
            Case "4"
                _calcMethod = "本数（数量）に、重量(Kg/本)を掛ける"
                _calcFormula = "本数x(Kg/本)"
            Case Else
                System.Media.SystemSounds.Exclamation.Play()
                MsgBox(DEF, , "計算方法の指定ＮＧ")
                Zs = "条件不適合"
        End Select
    End Sub

    Private Sub CheckReservedName(ByRef Zs)
        '    ここは略号のコントロール
        Dim Lbl As String
        Lbl = ""
        Dim szStr As String
        szStr = _selectedCode
        Dim nazwaGroupy As String
        ' Upper-casing _selectedCode makes "bh" and "bt" match as well. Only BH and BT are refused
        ' here, and Zs is otherwise left as the caller set it.
        nazwaGroupy = UCase(szStr)
        Select Case nazwaGroupy
            Case "BH", "BT"
                System.Media.SystemSounds.Beep.Play()
                Lbl = Lbl & "グループ名称　『ＢＨ』・『ＢＴ』　" & vbCrLf & vbCrLf
                Lbl = Lbl & vbCrLf & vbCrLf
                Lbl = Lbl & "特殊目的に使用しますので、" & vbCrLf & vbCrLf
                Lbl = Lbl & "編集不可能です．" & vbCrLf & vbCrLf
                Dim DEF As String
                DEF = 16
                Dim DEX As Short
                DEX = MsgBox(Lbl, DEF, "ＢＨ編集不可能メッセージ")
                Zs = "不適切"
        End Select
        Exit Sub
    End Sub

    Private Sub OnRenameClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        'グループの名称の変更
        Dim wstr As String, msgstyle As Short
        ' The reserved-name check here is case-sensitive and covers BH, BT and PL.
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "PL", "pl"
                Beep()
                wstr = ""
                wstr = wstr & "以下のｸﾞﾙｰﾌﾟのｸﾞﾙｰﾌﾟ名は、変更できません。" & vbCrLf & vbCrLf
                wstr = wstr & "『BH』・『bh』・『BT』・『bt』・『PL』・『pl』" & vbCrLf & vbCrLf
                msgstyle = MsgBox(wstr, , "予約語は変更不可能")
                Exit Sub
        End Select

        _logText = "ｸﾞﾙｰﾌﾟ名称の変更"

        MainTabs.Visible = False

        LoadButton.Top = 300
        LoadButton.Left = 14
        SetupButton.Top = LoadButton.Top + 40
        SetupButton.Text = "変更作業のｷｬﾝｾﾙ"
        BottomBox.Top = SetupButton.Top + 40
        BottomBox.Left = SetupButton.Left

        Dim Dum As Boolean = False
        ' Disables every top-level control and then re-enables only the ones rename mode needs:
        ' LoadButton, SetupButton, BottomBox, the title box and its labels, LeftBox and ListLabel.
        Call SetAllControlsEnabled(Dum)
        LoadButton.Enabled = True
        SetupButton.Enabled = True
        BottomBox.Enabled = True

        PrintTitleBox.Enabled = True

        PrintTitleBox.BackColor = Color.FromArgb(255, 128, 128)
        SubtitleLabel.Enabled = True

        ColumnLabel.Enabled = True

        TitleBox.Text = ""
        SourceBox.Text = ""
        AuthorBox.Text = ""
        _cursorX = Me.Left + SetupButton.Left + SetupButton.Width / 2
        _cursorY = Me.Top + SetupButton.Top + SetupButton.Height / 2 + _cursorYOffset
        Dim CBPoint1 As Point
        CBPoint1 = New Point(_cursorX, _cursorY)
        Cursor.Position = CBPoint1

        ItemLabel.Enabled = True
        ItemLabel.Top = LoadButton.Top
        ItemLabel.Left = LoadButton.Left + LoadButton.Width + 10

        LeftBox.Enabled = True
        LeftBox.Top = LoadButton.Top + 20
        LeftBox.Left = ItemLabel.Left

        ListLabel.Enabled = True
        ListLabel.Top = LoadButton.Top + 20
        ListLabel.Left = LeftBox.Left + LeftBox.Width + 7

        LeftBox.Focus()
        GroupCount = PageWidth

    End Sub

    ''' <summary>
    ''' Collects the distinct trimmed Codes of Parts[1..PartCount] into gt, starting with
    ''' Parts(1).Code, then shrinks gt to the count found. The fixed size allows at most 100
    ''' distinct codes, at indexes 1 to 100. Ds always ends as "不一致".
    ''' </summary>
    Private Sub BuildUniqueLists(ByVal Zs, ByRef Ds)
        '同じ名前が在るかチェックする
        Ds = "不一致"

        Dim gRID As Short, u As Short
        Dim CheckGid As Integer, EX6 As Integer
        Const MaximumNumberOfGroup = 100
        Dim g(MaximumNumberOfGroup), gt(MaximumNumberOfGroup) As Object

        gRID = 0
        gRID = gRID + 1
        gt(gRID) = CuttingData.Parts(1).Code

        For CheckGid = 1 To CuttingData.PartCount
            u = -1
            For EX6 = 1 To gRID
                If Trim(gt(EX6)) = Trim(CuttingData.Parts(CheckGid).Code) Then u = EX6 : Exit For
            Next

            If u = -1 Then  '見つからない場合は、新たに名称を追加する

                gRID = gRID + 1
                gt(gRID) = CuttingData.Parts(CheckGid).Code
            End If
        Next

        ReDim Preserve g(gRID)
        ReDim Preserve gt(gRID)


    End Sub

    Private Sub OnDeleteClick(ByVal sendr As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        '画面上に表示されているグループを削除する
        Dim wstr As String, msgstyle As Short
        ' Uses the same reserved list as rename; these groups cannot be deleted.
        Select Case _selectedCode
            Case "BH", "bh", "BT", "bt", "PL", "pl"
                Beep()
                wstr = ""
                wstr = wstr & "以下のｸﾞﾙｰﾌﾟは、削除できません。" & vbCrLf & vbCrLf
                wstr = wstr & "『BH』・『bh』・『BT』・『bt』・『PL』・『pl』" & vbCrLf & vbCrLf
                msgstyle = MsgBox(wstr, , "予約語は変更不可能")
                Exit Sub
        End Select

        _logText = "現在選択ｸﾞﾙｰﾌﾟの削除"

        MainTabs.Visible = False

        SaveButton.Top = 300
        SaveButton.Left = 14
        SetupButton.Top = SaveButton.Top + 40
        SetupButton.Text = "削除作業のｷｬﾝｾﾙ"
        TopBox.Top = SetupButton.Top + 40
        TopBox.Left = SaveButton.Left

        Dim Dum As Boolean = False
        ' Delete mode follows the rename layout, with SaveButton and TopBox in place of LoadButton
        ' and BottomBox.
        Call SetAllControlsEnabled(Dum)
        SaveButton.Enabled = True
        SetupButton.Enabled = True
        TopBox.Enabled = True

        PrintTitleBox.Enabled = True

        PrintTitleBox.BackColor = Color.FromArgb(255, 128, 128)
        SubtitleLabel.Enabled = True

        ColumnLabel.Enabled = True

        TitleBox.Text = ""
        SourceBox.Text = ""
        AuthorBox.Text = ""
        _cursorX = Me.Left + SetupButton.Left + SetupButton.Width / 2
        _cursorY = Me.Top + SetupButton.Top + SetupButton.Height / 2 + _cursorYOffset
        Dim CBPoint1 As Point
        CBPoint1 = New Point(_cursorX, _cursorY)
        Cursor.Position = CBPoint1
    End Sub

    Private Sub OnMoveUpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim wstr As String = ""
        Dim gcount As Short = CuttingData.MaterialCount
        If ItemsList.SelectedIndex = -1 Then
            wstr = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            wstr = wstr & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(wstr, , "移動したい項目を選択")
            Exit Sub
        End If
        ' PageNumber keeps the current 1-based position and PageWidth becomes the target. For
        ' example, PageWidth 3 swaps Masters(2) and Masters(3), and the list then selects index 1,
        ' which is position 2. At the top, the target becomes 0 and PageWidth is restored.
        PageNumber = PageWidth
        PageWidth = PageWidth - 1
        If PageWidth = 0 Then
            wstr = "  最上位にありますので" & vbCrLf & vbCrLf
            wstr = wstr & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(wstr, , "移動不可能")
            PageWidth = PageNumber
            Exit Sub
        End If
        CuttingData.SwapMaterials(1) = CuttingData.Masters(PageWidth)
        CuttingData.Masters(PageWidth) = CuttingData.Masters(PageNumber)
        CuttingData.Masters(PageNumber) = CuttingData.SwapMaterials(1)
        Dim sel As Short
        sel = PageWidth
        ItemsList.Visible = False
        ' The swapped order is saved first and then read back to rebuild ItemsList. The list is
        ' hidden during the rebuild, and sel carries the new position across the reload.
        SaveMaterialMaster()
        ItemsList.Items.Clear()
        LoadMaterialMaster()
        PageWidth = sel
        ItemsList.SelectedIndex = PageWidth - 1
        ItemsList.Visible = True
    End Sub

    Private Sub OnMoveDownClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        Dim wstr As String = ""
        If ItemsList.SelectedIndex = -1 Then
            wstr = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
            wstr = wstr & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
            MsgBox(wstr, , "移動したい項目を選択")
            Exit Sub
        End If
        PageNumber = PageWidth
        PageWidth = PageWidth + 1
        ' Moving down is refused once the target would pass MasterCount; otherwise the swap, save
        ' and reload match the move-up handler.
        If PageWidth > CuttingData.MasterCount Then
            wstr = "  最下位にありますので" & vbCrLf & vbCrLf
            wstr = wstr & "それ以上移動不可能です。" & vbCrLf & vbCrLf
            MsgBox(wstr, , "移動不可能")
            PageWidth = PageNumber
            Exit Sub
        End If
        CuttingData.SwapMaterials(1) = CuttingData.Masters(PageWidth)
        CuttingData.Masters(PageWidth) = CuttingData.Masters(PageNumber)
        CuttingData.Masters(PageNumber) = CuttingData.SwapMaterials(1)
        Dim sel As Short
        sel = PageWidth
        ItemsList.Visible = False
        SaveMaterialMaster()
        ItemsList.Items.Clear()
        LoadMaterialMaster()
        PageWidth = sel
        ItemsList.SelectedIndex = PageWidth - 1
        ItemsList.Visible = True
    End Sub

    ''' <summary>
    ''' Gives DetailBox a background colour for each of the four calculation-method strings written
    ''' by ChooseCalcMethod, then shows the string. Any other string reaches Stop before the text is
    ''' set.
    ''' </summary>
    Private Sub ApplyCalcMethodColor(ByVal Zs)
        Select Case Zs
            Case "単位重量(Kg/m)に、長さを掛ける"
                DetailBox.BackColor = Color.WhiteSmoke
            Case "縦・横寸法に、単位重量(Kg/㎡)を掛ける"
                DetailBox.BackColor = Color.Yellow
            Case "面積(㎡)に、単位重量(Kg/㎡)を掛ける"
                DetailBox.BackColor = Color.Aquamarine
            Case "本数（数量）に、重量(Kg/本)を掛ける"
                DetailBox.BackColor = Color.GreenYellow
            Case Else
                Stop
        End Select
        DetailBox.Text = Zs
    End Sub

#End Region

End Class
