''' <summary>
''' Collects the four section dimensions of a built-up BH or BT member, entered either as four boxes
''' filled in turn with Enter or as one "*"-separated string, and registers the size in the BH.DAT
''' part file. On load, the input mode and eight min/max dimension limits are read into AppState,
''' and the main, master and material forms are disabled. A finished entry is checked against those
''' limits, and its weight per metre is built from plate unit weights looked up in PL.DAT. BH.DAT is
''' then searched for the same category and size: new sizes or changed weights are written back in
''' sorted order, and the code polls the material master lists until the entry appears.
''' AppState.TagText02 records whether a full entry was completed. ConfirmButton, CancelButton and a
''' confirmed bulk delete all end in CompleteAndClose, which re-enables the other forms, saves the
''' settings file and closes.
''' </summary>
Public Class InputForm

    ''' <summary>
    ''' Load order matters: the settings file is read before the status labels are reset, because
    ''' checking a mode radio inside the reader can raise its CheckedChanged handler, which itself
    ''' rewrites Caption03 and the status label.
    ''' </summary>
    Private Sub Form06_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormCodeLabel.Text = "F06"

        ' These three forms stay disabled while this form is open; CompleteAndClose is the only
        ' place in this form that enables them again.
        My.Forms.MainForm.Enabled = False
        My.Forms.MaterialMasterForm.Enabled = False
        My.Forms.MaterialForm.Enabled = False

        ' The title suffix mirrors the rounding mode that F06_重量の計算 later applies; any other
        ' LabelText04 value leaves the designer title unchanged.
        Select Case AppState.LabelText04
            Case "四捨五入"
                Me.Text = "BH・BTの入力ﾌｫｰﾑ (四)"
            Case "Jis準拠"
                Me.Text = "BH・BTの入力ﾌｫｰﾑ (J)"
        End Select

        WebPreviewPicture.Visible = False
        FlangePreviewPicture.Visible = False
        Me.CenterToScreen()

        Call F06_既登録データの確認()

        DuplicateStatusLabel.Text = "不明"
        SizeKeyLabel.Text = ""
        ResultWeightLabel.Text = ""
        LookupResultLabel.Text = ""
        FoundStatusRadio.Text = ""
        FoundStatusRadio.Checked = False

        ' Both master list selections are stored one higher than their index, so "no selection"
        ' (-1) is stored as 0; F06_正規の手続きでの入力に不足 subtracts 1 to restore them exactly on cancel.
        AppState.LayoutMode01 = My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex + 1
        AppState.LayoutMode02 = My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex + 1
        ' Until a dimension entry passes the limit check, ConfirmButton takes the cancel path that
        ' restores the saved list selections.
        AppState.TagText02 = "正規の手続きでの入力完了ではない"
    End Sub

    ''' <summary>
    ''' Only H or T (either case) is acted on; it fixes the category in Caption08, shows the
    ''' matching preview picture and moves focus to the first dimension field of the current input
    ''' mode. Any other key is left for the box to handle normally.
    ''' </summary>
    Private Sub F06_部材区分_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TypeInputBox.KeyPress

        Dim KEYCODE As String = e.KeyChar
        Select Case e.KeyChar
            Case "h"c, "H"c
                ' The typed character is blanked here, and the box text is then set directly to
                ' the uppercase letter, so the box always holds exactly one letter.
                e.KeyChar = ""
                TypeInputBox.Text = "H"
                TypeInputBox.BackColor = AppState.BackgroundColor
                AppState.Caption08 = "BH"
                WebPreviewPicture.Left = 208
                WebPreviewPicture.Top = 40
                WebPreviewPicture.Visible = True

                ' Caption03 selects which field receives focus next; with any other mode value the
                ' category is set but focus stays in the type box.
                Select Case AppState.Caption03
                    Case "数字のみ連続"
                        WebHeightBox.Text = ""
                        WebHeightBox.BackColor = AppState.WarningColor
                        WebHeightBox.Focus()
                    Case "入力に*を使用"
                        StarSizeBox.Text = ""
                        StarSizeBox.BackColor = AppState.WarningColor
                        StarSizeBox.Focus()
                End Select
            Case "t"c, "T"c
                e.KeyChar = ""
                TypeInputBox.Text = "T"
                TypeInputBox.BackColor = AppState.BackgroundColor
                AppState.Caption08 = "BT"
                FlangePreviewPicture.Left = 208
                FlangePreviewPicture.Top = 40
                FlangePreviewPicture.Visible = True

                Select Case AppState.Caption03
                    Case "数字のみ連続"
                        WebHeightBox.Text = ""
                        WebHeightBox.BackColor = AppState.WarningColor
                        WebHeightBox.Focus()
                    Case "入力に*を使用"
                        StarSizeBox.Text = ""
                        StarSizeBox.BackColor = AppState.WarningColor
                        StarSizeBox.Focus()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Reads the control file positionally: values are assigned in the order they appear, not by
    ''' the name in front of the "=", so reordering lines in the file changes which setting each
    ''' value lands in.
    ''' </summary>
    Private Sub F06_既登録データの確認()

        Dim IMSI As String = ""
        Dim NLOOP As Object
        Dim MOJI As String = ""
        Dim NSTART, NCount, IFILENO As Object
        Dim DATASTR, FILEMEI As String
        Dim STRDATA As String = ""

        'F06_ﾌｫｰﾑ_BHBT.DATから、各種データを取得する

        IFILENO = FreeFile()
        ' The same path is rewritten by F06_入力点検データの格納 when the form closes, so a mode change made
        ' here persists to the next load.
        Dim FILENAME As String = AppState.MemoFolder & "\F06_ﾌｫｰﾑ_BHBT.DAT"

        FileOpen(IFILENO, FILENAME, OpenMode.Input)
        NLOOP = 0
        Do Until EOF(IFILENO)
            FILEMEI = LineInput(IFILENO)
            Call RegistrationModule.StripEnclosingQuotes(FILEMEI, STRDATA)
            MOJI = Mid(STRDATA, 1, 1)
            ' Skipped comment lines do not advance NLOOP, so they may sit anywhere without
            ' shifting the positional assignment below.
            If MOJI = Chr(&H3B) Then GoTo LOOP_NEXT
            '「;」は、コントロールファイル内で、コメントやメモとして、使われている
            NCount = Len(STRDATA) 'NCount:文字の長さ
            NSTART = InStr(STRDATA, Chr(&H3D)) '[=]の位置を返す
            '[=]は、[データ名]=[データ内容]という形で使われているから
            DATASTR = Mid(STRDATA, NSTART + 1, NCount - NSTART + 1)
            NLOOP = NLOOP + 1
            Select Case NLOOP
                Case 1
                    AppState.Caption03 = DATASTR
                Case 2
                    ' Val reads only a leading number, so a non-numeric value becomes 0.
                    AppState.Gap01 = CDbl(Val(DATASTR))
                Case 3
                    AppState.Gap02 = CDbl(Val(DATASTR))
                Case 4
                    AppState.Gap03 = CDbl(Val(DATASTR))
                Case 5
                    AppState.Gap04 = CDbl(Val(DATASTR))
                Case 6
                    AppState.Gap05 = CDbl(Val(DATASTR))
                Case 7
                    AppState.Gap06 = CDbl(Val(DATASTR))
                Case 8
                    AppState.Gap07 = CDbl(Val(DATASTR))
                Case 9
                    AppState.Gap08 = CDbl(Val(DATASTR))
            End Select
LOOP_NEXT:
        Loop
        FileClose(IFILENO)

        ' An unrecognised mode string leaves both radios and the designer layout as they are.
        Select Case AppState.Caption03
            Case "数字のみ連続"
                DigitsModeRadio.Checked = True
                Call F06_数字入力欄の表示()
            Case "入力に*を使用"
                StarModeRadio.Checked = True
                Call F06_記号入力欄の表示()
        End Select
    End Sub

    ''' <summary>
    ''' Layout for the four-box mode: shows the separate dimension boxes, hides the single "*" box,
    ''' and clears the type box so each new entry starts with H or T.
    ''' </summary>
    Private Sub F06_数字入力欄の表示()

        Dim A, B As Boolean

        A = True
        B = False

        WebHeightBox.Visible = A
        FlangeWidthBox.Visible = A
        WebThicknessBox.Visible = A
        FlangeThicknessBox.Visible = A
        WebHeightLabel.Visible = A
        FlangeWidthLabel.Visible = A
        WebThicknessLabel.Visible = A
        FlangeThicknessLabel.Visible = A

        StarSizeBox.Visible = B
        DimensionInputLabel.Visible = B

        TypeInputBox.Text = ""
        ' WarningColor marks the field currently awaiting input; each field's Enter handler
        ' switches it back to BackgroundColor.
        TypeInputBox.BackColor = AppState.WarningColor
        TypeInputBox.Focus()
    End Sub

    ''' <summary>
    ''' Layout for the "*" mode: a single box at a fixed position replaces the four dimension boxes
    ''' and their labels, and the type box is cleared and focused as in the four-box layout.
    ''' </summary>
    Private Sub F06_記号入力欄の表示()

        Dim A, B As Boolean

        A = True
        B = False

        DimensionInputLabel.Visible = A
        FlangeThicknessLabel.Left = 16
        DimensionInputLabel.Top = 86

        StarSizeBox.Visible = A
        StarSizeBox.Left = 76
        StarSizeBox.Top = 84

        WebHeightBox.Visible = B
        FlangeWidthBox.Visible = B
        WebThicknessBox.Visible = B
        FlangeThicknessBox.Visible = B
        WebHeightLabel.Visible = B
        FlangeWidthLabel.Visible = B
        WebThicknessLabel.Visible = B
        FlangeThicknessLabel.Visible = B

        TypeInputBox.Text = ""
        TypeInputBox.BackColor = AppState.WarningColor
        TypeInputBox.Focus()
    End Sub

    ''' <summary>
    ''' TagText02 is set to the completed value only after a size passes the limit check and has
    ''' been registered; otherwise closing goes through the path that first restores the master list
    ''' selections.
    ''' </summary>
    Private Sub F06_終了_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click

        Select Case AppState.TagText02
            Case "正規の手続きでの入力完了"
                Call CompleteAndClose()
            Case "正規の手続きでの入力完了ではない"
                Call F06_正規の手続きでの入力に不足()
            Case Else
                Stop
        End Select
    End Sub

    ''' <summary>
    ''' Settings are saved on every close, and LabelText01 then decides whether focus returns to
    ''' MainForm or MainForm reopens the input form for another entry.
    ''' </summary>
    Public Sub CompleteAndClose()

        My.Forms.MainForm.Enabled = True
        My.Forms.MaterialMasterForm.Enabled = True
        My.Forms.MaterialForm.Enabled = True

        Call F06_入力点検データの格納()

        Select Case AppState.LabelText01
            Case "行う"
                My.Forms.MainForm.RadioButton2.Focus()
            Case "行わない"
                Call My.Forms.MainForm.ShowInputForm()
        End Select
        Me.Close()
    End Sub

    Private Sub F06_終了_Click2(sender As Object, e As EventArgs) Handles CancelButton.Click

        Call F06_正規の手続きでの入力に不足()

    End Sub

    ''' <summary>
    ''' Puts the master form's list selections back to the indices captured at load (stored plus
    ''' one), then closes through the normal path.
    ''' </summary>
    Private Sub F06_正規の手続きでの入力に不足()

        My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = AppState.LayoutMode01 - 1
        My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = AppState.LayoutMode02 - 1

        CompleteAndClose()

    End Sub

    ''' <summary>
    ''' Writes the mode and the eight limits through the shared SheetNames buffer, in the exact
    ''' order the loader assigns them positionally. Index 0 is left unused, and the buffer is shrunk
    ''' again once the file is written.
    ''' </summary>
    Private Sub F06_入力点検データの格納()

        Dim ファイル名2 As String

        Dim NDATA As Short

        NDATA = 9
        ファイル名2 = AppState.MemoFolder & "\F06_ﾌｫｰﾑ_BHBT.DAT"
        ReDim AppState.SheetNames(NDATA)
        AppState.SheetNames(1) = AppState.Caption03
        ' Str puts a leading space before a positive number, which Trim removes, so 900 is written
        ' as "900".
        AppState.SheetNames(2) = Trim(Str(AppState.Gap01))
        AppState.SheetNames(3) = Trim(Str(AppState.Gap02))
        AppState.SheetNames(4) = Trim(Str(AppState.Gap03))
        AppState.SheetNames(5) = Trim(Str(AppState.Gap04))
        AppState.SheetNames(6) = Trim(Str(AppState.Gap05))
        AppState.SheetNames(7) = Trim(Str(AppState.Gap06))
        AppState.SheetNames(8) = Trim(Str(AppState.Gap07))
        AppState.SheetNames(9) = Trim(Str(AppState.Gap08))
        Call RegistrationModule.WriteFormattedFile(NDATA, ファイル名2)
        ReDim AppState.SheetNames(1)

    End Sub

    ''' <summary>
    ''' Switching mode discards any partial entry state shown: the layout is rebuilt, the previews
    ''' are hidden and the duplicate status returns to unknown.
    ''' </summary>
    Private Sub F06_入力方法_2(sender As Object, e As EventArgs) Handles DigitsModeRadio.CheckedChanged

        AppState.Caption03 = "数字のみ連続"
        Call F06_数字入力欄の表示()
        WebPreviewPicture.Visible = False
        FlangePreviewPicture.Visible = False
        DuplicateStatusLabel.Text = "不明"
    End Sub

    Private Sub F06_入力方法_3(sender As Object, e As EventArgs) Handles StarModeRadio.CheckedChanged

        AppState.Caption03 = "入力に*を使用"
        Call F06_記号入力欄の表示()
        WebPreviewPicture.Visible = False
        FlangePreviewPicture.Visible = False
        DuplicateStatusLabel.Text = "不明"
    End Sub

    ''' <summary>
    ''' Enter in each dimension box extends the running size key in Caption04 and moves to the next
    ''' box. Example: web height "400" gives "400x", flange width "200" then gives "400x200x".
    ''' </summary>
    Private Sub F06_ウェブ高入力後_Click(sender As Object, e As KeyPressEventArgs) Handles WebHeightBox.KeyPress

        Dim KEYCODE As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(&HD)
                e.KeyChar = ""
                WebHeightBox.BackColor = AppState.BackgroundColor
                AppState.Caption04 = Trim(WebHeightBox.Text) & "x"
                SizeKeyLabel.Text = AppState.Caption04
                FlangeWidthBox.Text = ""
                FlangeWidthBox.BackColor = AppState.WarningColor
                FlangeWidthBox.Focus()
                Exit Sub
        End Select
    End Sub

    Private Sub F06_フランジ幅入力後_Click(sender As Object, e As KeyPressEventArgs) Handles FlangeWidthBox.KeyPress

        Dim KEYCODE As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(&HD)
                e.KeyChar = ""
                FlangeWidthBox.BackColor = AppState.BackgroundColor
                ' The key is rebuilt from all box texts each time rather than appended, so
                ' re-entering an earlier box still produces a consistent prefix.
                AppState.Caption04 = Trim(WebHeightBox.Text) & "x" & Trim(FlangeWidthBox.Text) & "x"
                SizeKeyLabel.Text = AppState.Caption04
                WebThicknessBox.Text = ""
                WebThicknessBox.BackColor = AppState.WarningColor
                WebThicknessBox.Focus()
                Exit Sub
        End Select
    End Sub

    Private Sub F06_ウェブ厚入力後_Click(sender As Object, e As KeyPressEventArgs) Handles WebThicknessBox.KeyPress

        Dim KEYCODE As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(&HD)
                e.KeyChar = ""
                WebThicknessBox.BackColor = AppState.BackgroundColor
                AppState.Caption04 = Trim(WebHeightBox.Text) & "x" & Trim(FlangeWidthBox.Text) & "x" & Trim(WebThicknessBox.Text) & "x"
                SizeKeyLabel.Text = AppState.Caption04
                FlangeThicknessBox.Text = ""
                FlangeThicknessBox.BackColor = AppState.WarningColor
                FlangeThicknessBox.Focus()
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Final step of the four-box mode. Val parses each box into LineThickness1 to 4 (height,
    ''' flange width, web thickness, flange thickness); those values are checked, weighed and looked
    ''' up in BH.DAT, and then ConfirmButton is highlighted.
    ''' </summary>
    Private Sub F06_フランジ厚入力後_Click(sender As Object, e As KeyPressEventArgs) Handles FlangeThicknessBox.KeyPress

        Dim KEYCODE As String = e.KeyChar
        Select Case e.KeyChar
            Case Chr(&HD)
                e.KeyChar = ""
                FlangeThicknessBox.BackColor = AppState.BackgroundColor

                AppState.LineThickness1 = Val(WebHeightBox.Text)
                AppState.LineThickness2 = Val(FlangeWidthBox.Text)
                AppState.LineThickness3 = Val(WebThicknessBox.Text)
                AppState.LineThickness4 = Val(FlangeThicknessBox.Text)

                F06_入力された数値の点検()
                ' On a limit failure the message has already been shown, and all boxes are cleared
                ' so the entry restarts from the type letter.
                If AppState.TagText01 = "不適切" Then
                    Call 水平寸法入力前の処理()
                    Exit Sub
                End If
                ' Caption09 uses the trimmed typed text, not the parsed numbers, so "9.0" and "9"
                ' give different size keys and match different BH.DAT records. Example: 400, 200,
                ' 9, 12 gives "400x200x9x12".
                AppState.Caption09 = Trim(WebHeightBox.Text) & "x" & Trim(FlangeWidthBox.Text) & "x" & Trim(WebThicknessBox.Text)
                AppState.Caption09 = AppState.Caption09 & "x" & Trim(FlangeThicknessBox.Text)
                SizeKeyLabel.Text = AppState.Caption09

                ' If no H or T was entered, Caption08 matches neither case and UnitPrice keeps
                ' whatever value it last held.
                Select Case AppState.Caption08
                    Case "BH"
                        Call F06_BHの単位重量の計算()
                    Case "BT"
                        Call F06_BTの単位重量の計算()
                End Select
                Call F06_既登録ﾃﾞｰﾀの点検()
                AppState.TagText02 = "正規の手続きでの入力完了"
                ConfirmButton.BackColor = Color.Yellow
                ConfirmButton.Focus()
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Each dimension must satisfy Min &lt; value &lt;= Max, using the limit pairs read at load.
    ''' Example: with web limits 900 and 200, a height of 900 passes and 200 fails. Only the first
    ''' failing dimension is reported, after which the method returns with TagText01 set to "不適切".
    ''' </summary>
    Private Sub F06_入力された数値の点検()
        AppState.TagText01 = "適切"

        If AppState.Gap01 < AppState.LineThickness1 Or AppState.LineThickness1 <= AppState.Gap02 Then
            Dim STR2 As String
            STR2 = "入力された寸法値が不適切です" & vbCrLf & vbCrLf
            STR2 = STR2 & "ウェブ寸法の制限値は、以下の通りです。" & vbCrLf & vbCrLf
            STR2 = STR2 & "ｳｪﾌﾞ寸法の許容値(Max) = " & Trim(Str(AppState.Gap01)) & vbCrLf & vbCrLf
            STR2 = STR2 & "　　　　　〃　　　　　　(Min) = " & Trim(Str(AppState.Gap02)) & vbCrLf & vbCrLf
            STR2 = STR2 & "入力されたｳｪﾌﾞ寸法 = " & Trim(Str(AppState.LineThickness1)) & vbCrLf & vbCrLf
            MsgBox(STR2, , "ｳｪﾌﾞ寸法が不適切")
            AppState.TagText01 = "不適切"
            Exit Sub
        End If

        If AppState.Gap03 < AppState.LineThickness2 Or AppState.LineThickness2 <= AppState.Gap04 Then
            Dim STR2 As String
            STR2 = "入力された寸法値が不適切です" & vbCrLf & vbCrLf
            STR2 = STR2 & "フランジ寸法の制限値は、以下の通りです。" & vbCrLf & vbCrLf
            STR2 = STR2 & "ﾌﾗﾝｼﾞ寸法の許容値(Max) = " & Trim(Str(AppState.Gap03)) & vbCrLf & vbCrLf
            STR2 = STR2 & "　　　　　　〃　　　　　　(Min) = " & Trim(Str(AppState.Gap04)) & vbCrLf & vbCrLf
            STR2 = STR2 & "入力されたﾌﾗﾝｼﾞ寸法 = " & Trim(Str(AppState.LineThickness2)) & vbCrLf & vbCrLf
            MsgBox(STR2, , "ﾌﾗﾝｼﾞ寸法が不適切")
            AppState.TagText01 = "不適切"
            Exit Sub
        End If

        If AppState.Gap05 < AppState.LineThickness3 Or AppState.LineThickness3 <= AppState.Gap06 Then
            Dim STR2 As String
            STR2 = "入力された寸法値が不適切です" & vbCrLf & vbCrLf
            STR2 = STR2 & "ウェブ厚みの制限値は、以下の通りです。" & vbCrLf & vbCrLf
            STR2 = STR2 & "ｳｪﾌﾞ厚みの許容値(Max) = " & Trim(Str(AppState.Gap05)) & vbCrLf & vbCrLf
            STR2 = STR2 & "　　　　　〃　　　　　　(Min) = " & Trim(Str(AppState.Gap06)) & vbCrLf & vbCrLf
            STR2 = STR2 & "入力されたｳｪﾌﾞ厚み = " & Trim(Str(AppState.LineThickness3)) & vbCrLf & vbCrLf
            MsgBox(STR2, , "ｳｪﾌﾞ厚みが不適切")
            AppState.TagText01 = "不適切"
            Exit Sub
        End If

        If AppState.Gap07 < AppState.LineThickness4 Or AppState.LineThickness4 <= AppState.Gap08 Then
            Dim STR2 As String
            STR2 = "入力された寸法値が不適切です" & vbCrLf & vbCrLf
            STR2 = STR2 & "フランジ厚みの制限値は、以下の通りです。" & vbCrLf & vbCrLf
            STR2 = STR2 & "ﾌﾗﾝｼﾞ厚みの許容値(Max) = " & Trim(Str(AppState.Gap07)) & vbCrLf & vbCrLf
            STR2 = STR2 & "　　　　　　〃　　　　　　(Min) = " & Trim(Str(AppState.Gap08)) & vbCrLf & vbCrLf
            STR2 = STR2 & "入力されたﾌﾗﾝｼﾞ厚み = " & Trim(Str(AppState.LineThickness4)) & vbCrLf & vbCrLf
            MsgBox(STR2, , "ﾌﾗﾝｼﾞ厚みが不適切")
            AppState.TagText01 = "不適切"
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' In the "*" mode, Enter splits the text on "*" and requires exactly four parts.
    ''' "400*200*9*12" gives UBound 3 and is accepted; "400*200*9" (UBound 2) or a trailing "*"
    ''' (UBound 4) is rejected and the box is cleared.
    ''' </summary>
    Private Sub 水平寸法入力後の処理_3(sender As Object, e As KeyPressEventArgs) Handles StarSizeBox.KeyPress
        Dim KEYCODE As String = e.KeyChar
        Dim STR As String
        Dim NTEN As Short
        Dim STR2 As String
        Dim WRK() As String
        Dim STR3 As String

        Select Case e.KeyChar
            Case Chr(&HD)
                e.KeyChar = ""
                StarSizeBox.BackColor = AppState.BackgroundColor
                ReDim WRK(3)
                STR = Trim(StarSizeBox.Text)
                WRK = Split(STR, "*")
                NTEN = UBound(WRK)
                If NTEN <> 3 Then
                    STR2 = "入力された文字列が不適切です" & vbCrLf & vbCrLf
                    STR2 = STR2 & "入力形式に従って文字列を作成" & vbCrLf & vbCrLf
                    STR2 = STR2 & "『 Enter 』 ｷｰで確定させて下さい。" & vbCrLf & vbCrLf
                    MsgBox(STR2, , "文字列が不適切")
                    StarSizeBox.Text = ""
                    StarSizeBox.BackColor = AppState.WarningColor
                    StarSizeBox.Focus()
                Else
                    ' Each part is trimmed, so "400 * 200 * 9 * 12" builds the same key
                    ' "400x200x9x12" as the compact form.
                    AppState.Caption09 = Trim(WRK(0)) & "x" & Trim(WRK(1)) & "x" & Trim(WRK(2))
                    AppState.Caption09 = AppState.Caption09 & "x" & Trim(WRK(3))
                    SizeKeyLabel.Text = AppState.Caption09
                    AppState.LineThickness1 = Val(WRK(0))
                    AppState.LineThickness2 = Val(WRK(1))
                    AppState.LineThickness3 = Val(WRK(2))
                    AppState.LineThickness4 = Val(WRK(3))
                    F06_入力された数値の点検()
                    If AppState.TagText01 = "不適切" Then
                        Call 水平寸法入力前の処理()
                        Exit Sub
                    End If
                    Select Case AppState.Caption08
                        Case "BH"
                            Call F06_BHの単位重量の計算()
                        Case "BT"
                            Call F06_BTの単位重量の計算()
                    End Select
                    Call F06_既登録ﾃﾞｰﾀの点検()
                    AppState.TagText02 = "正規の手続きでの入力完了"
                    ConfirmButton.BackColor = Color.Yellow
                    ConfirmButton.Focus()
                End If
            ' KeyPress fires before the "*" is inserted, so it is appended here to preview the
            ' key; the character is not suppressed and still reaches the box. Example: "400"
            ' followed by "*" shows "400x".
            Case "*"c
                STR3 = StarSizeBox.Text & "*"
                SizeKeyLabel.Text = STR3.Replace("*", "x")
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' BT weight per metre is one web plate plus one flange. The web height is the overall height
    ''' minus one flange thickness, so 400x200x9x12 gives a 388 mm web.
    ''' </summary>
    Private Sub F06_BTの単位重量の計算()
        Dim WEBHEIGHT, 単位重量, FW, 単位重量F, FF As Single

        WEBHEIGHT = AppState.LineThickness1 - AppState.LineThickness4
        AppState.ScaleX = 1000
        ' The web plate is treated as 1000 mm long by the web height wide; its thickness string in
        ' Caption05 selects the plate unit weight.
        AppState.ScaleY = WEBHEIGHT
        AppState.Caption05 = CStr(AppState.LineThickness3)
        Call F06_板厚データの点検()
        CuttingData.UnitWeight = CuttingData.UnitWeight
        ' Caption07 is set by F06_板厚データの点検; a thickness not found in PL.DAT marks its box in aqua
        ' to show that the fallback formula was used.
        Select Case AppState.Caption07
            Case "有った"
            Case "無かった"
                WebThicknessBox.BackColor = Color.Aqua
            Case Else
        End Select
        ' The plate area in square metres, 1 × width / 1000, is the input to rounding. Example: a
        ' 388 mm web gives 0.388.
        DecimalRounder.InputValue = AppState.ScaleX / 1000 * (AppState.ScaleY / 1000)
        Call F06_重量の計算()

        単位重量 = CuttingData.Weight
        FW = 単位重量

        AppState.ScaleX = 1000
        AppState.ScaleY = AppState.LineThickness2
        AppState.Caption05 = CStr(AppState.LineThickness4)
        Call F06_板厚データの点検()
        Select Case AppState.Caption07
            Case "有った"
            Case "無かった"
                FlangeThicknessBox.BackColor = Color.Aqua
            Case Else
        End Select
        DecimalRounder.InputValue = AppState.ScaleX / 1000 * (AppState.ScaleY / 1000)
        Call F06_重量の計算()

        単位重量F = CuttingData.Weight
        FF = 単位重量F
        ' UnitPrice carries the member's total weight per metre; F06_既登録ﾃﾞｰﾀの点検 compares it with
        ' the stored value and writes it into BH.DAT.
        AppState.UnitPrice = FW + FF
        ResultWeightLabel.Text = CStr(AppState.UnitPrice)
    End Sub

    ''' <summary>
    ''' BH weight per metre is one web plate plus two flanges. The web height is the overall height
    ''' minus both flange thicknesses, so 400x200x9x12 gives 376 mm and an area input of 0.376.
    ''' </summary>
    Private Sub F06_BHの単位重量の計算()
        Dim WEBHEIGHT, 単位重量, FW, 単位重量F, FF As Single

        WEBHEIGHT = AppState.LineThickness1 - AppState.LineThickness4 * 2
        AppState.ScaleX = 1000
        AppState.ScaleY = WEBHEIGHT
        AppState.Caption05 = CStr(AppState.LineThickness3)
        Call F06_板厚データの点検()
        Select Case AppState.Caption07
            Case "有った"
            Case "無かった"
                WebThicknessBox.BackColor = Color.Aqua
            Case Else
        End Select
        DecimalRounder.InputValue = AppState.ScaleX / 1000 * (AppState.ScaleY / 1000)
        Call F06_重量の計算()

        単位重量 = CuttingData.Weight
        FW = 単位重量

        AppState.ScaleX = 1000
        AppState.ScaleY = AppState.LineThickness2
        AppState.Caption05 = CStr(AppState.LineThickness4)
        Call F06_板厚データの点検()
        Select Case AppState.Caption07
            Case "有った"
            Case "無かった"
                FlangeThicknessBox.BackColor = Color.Aqua
            Case Else
        End Select
        DecimalRounder.InputValue = AppState.ScaleX / 1000 * (AppState.ScaleY / 1000)
        Call F06_重量の計算()

        単位重量F = CuttingData.Weight
        ' Both flanges are identical plates, so the single-flange weight is doubled.
        FF = 単位重量F * 2
        AppState.UnitPrice = FW + FF
        ResultWeightLabel.Text = CStr(AppState.UnitPrice)
    End Sub

    ''' <summary>
    ''' DecimalRounder.InputValue must be set before this call. The rounding mode chooses whether
    ''' the rounded or the truncated value, times 1000, feeds WeightCalculator; with any other mode
    ''' RawWeight keeps its previous value.
    ''' </summary>
    Private Sub F06_重量の計算()

        Call DecimalRounder.RoundByDigits()
        Select Case AppState.LabelText04
            Case "四捨五入"
                CuttingData.RawWeight = CSng(DecimalRounder.RoundedValue * 1000)
            Case "Jis準拠"
                CuttingData.RawWeight = CSng(DecimalRounder.TruncatedValue * 1000)
        End Select
        Call WeightCalculator.ApplyRoundingMode()
    End Sub

    ''' <summary>
    ''' Finds the unit weight for the plate thickness held in Caption05 and leaves it in
    ''' CuttingData.UnitWeight and Caption06; Caption07 reports whether PL.DAT held a record for it.
    ''' </summary>
    Private Sub F06_板厚データの点検()

        Dim IFILENO As Short
        Dim STR As String
        Dim FILENAME As String
        Dim NITEM As Short

        FILENAME = AppState.TemplateFolder & "\PL.DAT"
        IFILENO = FreeFile()

        Dim 板データ(1000) As CuttingData.PartRecord

        IFILENO = FreeFile()
        FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
        ' The record count is the file length divided by the fixed record length, so trailing
        ' bytes shorter than one record are ignored. Records are 1-based, matching FileGet's
        ' record numbers.
        NITEM = LOF(IFILENO) \ Len(CuttingData.CurrentRecord)
        For NCount As Integer = 1 To NITEM
            FileGet(IFILENO, CuttingData.CurrentRecord, NCount)
            板データ(NCount) = CuttingData.CurrentRecord
        Next NCount
        FileClose(IFILENO)
        '配列は、最後に『0』が入る
        ReDim Preserve 板データ(NITEM)

        AppState.Caption07 = "無かった"
        For NLOOP As Integer = 1 To NITEM
            STR = Trim(板データ(NLOOP).PartName)
            ' The match is an exact string comparison against the trimmed PartName, so "9" matches
            ' a record named "9" but not one named "9.0".
            If AppState.Caption05 = STR Then
                AppState.Caption06 = CStr(板データ(NLOOP).StandardUnitWeight)
                AppState.Caption07 = "有った"
                Exit For
            End If
        Next NLOOP

        Select Case AppState.Caption07
            Case "有った"
            Case "無かった"
                ' Fallback when the thickness is not listed: thickness in mm / 10 × 78.5. Example:
                ' 9 mm gives 70.65.
                AppState.Caption06 = CStr(CDbl(AppState.Caption05) / 10 * 78.5)
        End Select
        CuttingData.UnitWeight = CSng(AppState.Caption06)

    End Sub

    ''' <summary>
    ''' Loads every BH.DAT record into the shared CuttingData.Records, then looks for the current
    ''' category and size. There are three outcomes: new (append and rewrite), same size with a
    ''' different weight (overwrite that record and rewrite), or identical (nothing written).
    ''' Afterwards it polls the master lists until the size shows up.
    ''' </summary>
    Private Sub F06_既登録ﾃﾞｰﾀの点検()

        Dim Mojiretu_A As String
        Dim NITEM As Short
        Dim 状況 As String
        Dim Mojiretu_H As String
        Dim Mojiretu_W As String
        Dim FILENAME As String
        Dim IFILENO As Short

        FILENAME = AppState.TemplateFolder & "\BH.DAT"
        IFILENO = FreeFile()

        ReDim CuttingData.Records(3000)

        IFILENO = FreeFile()
        FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
        NITEM = LOF(IFILENO) \ Len(CuttingData.CurrentRecord)
        For NCount As Integer = 1 To NITEM
            FileGet(IFILENO, CuttingData.CurrentRecord, NCount)
            CuttingData.Records(NCount) = CuttingData.CurrentRecord
        Next NCount
        FileClose(IFILENO)
        '配列は、最後に『0』が入る
        ReDim Preserve CuttingData.Records(NITEM)

        状況 = "無かった"
        For NLOOP As Integer = 1 To NITEM
            Mojiretu_H = Trim(CuttingData.Records(NLOOP).Category)
            Mojiretu_W = Trim(CuttingData.Records(NLOOP).PartName)
            ' Both the category and the size key must match exactly after trimming; the first
            ' match wins, and its record number is kept in Caption10 for the overwrite case.
            If Mojiretu_H = AppState.Caption08 And AppState.Caption09 = Mojiretu_W Then
                AppState.Caption10 = CStr(NLOOP)
                状況 = "有った"
                Mojiretu_A = CStr(CuttingData.Records(NLOOP).StandardUnitWeight)
                ' The stored standard unit weight is compared with the freshly computed total; any
                ' difference marks the record for correction rather than for a new entry.
                If Mojiretu_A = CDbl(AppState.UnitPrice) Then
                Else
                    状況 = "有ったが単位重量違い"
                End If
                Exit For
            End If
        Next NLOOP
        Select Case 状況
            Case "無かった"
                DuplicateStatusLabel.Text = "無かった"
                ' LastRecordNumber becomes the record count that 既登録ナンバーの表示 sorts and writes, so a
                ' new entry grows it by one.
                CuttingData.LastRecordNumber = NITEM + 1
                ReDim Preserve CuttingData.Records(CuttingData.LastRecordNumber)

                CuttingData.Records(CuttingData.LastRecordNumber).Category = AppState.Caption08
                CuttingData.Records(CuttingData.LastRecordNumber).PartName = AppState.Caption09
                CuttingData.Records(CuttingData.LastRecordNumber).StandardUnitWeight = CSng(AppState.UnitPrice)
                ' New and corrected records both get the UmCode "Non99".
                CuttingData.Records(CuttingData.LastRecordNumber).UmCode = "Non99"
                Call 既登録ナンバーの表示()
            Case "有ったが単位重量違い"
                DuplicateStatusLabel.Text = "単位重量訂正"
                CuttingData.LastRecordNumber = NITEM

                CuttingData.Records(CInt(AppState.Caption10)).Category = AppState.Caption08
                CuttingData.Records(CInt(AppState.Caption10)).PartName = AppState.Caption09
                CuttingData.Records(CInt(AppState.Caption10)).StandardUnitWeight = CSng(AppState.UnitPrice)
                CuttingData.Records(CInt(AppState.Caption10)).UmCode = "Non99"
                Call 既登録ナンバーの表示()
            Case "有った"
                ' For an exact match nothing is written, so the radio is checked here directly;
                ' BCコードの表示2 waits for that flag before it refreshes the lists.
                FoundStatusRadio.Checked = True
                DuplicateStatusLabel.Text = "あった！！"
        End Select

        ' Repeats the master list refresh until an item containing both the category and the size
        ' is found. LineThickness5 counts the attempts and is shown in LookupResultLabel, and
        ' DoEvents keeps the UI responsive between tries.
        AppState.Caption11 = "なかった"
        AppState.LineThickness5 = 0
        Do
            Call BCコードの表示2()
            If AppState.Caption11 = "あった" Then
                Exit Do
            End If
            Application.DoEvents()
            Continue Do
        Loop
        FoundStatusRadio.Checked = False
        LookupResultLabel.Text = CStr(AppState.LineThickness5)

    End Sub

    ''' <summary>
    ''' Waits until FoundStatusRadio is checked, then rebuilds the master group list through
    ''' MainForm.LoadMaterialMaster, selects the "BH" group and searches MaterialListBox. On a hit
    ''' it sets Caption11 to "あった" and selects that item.
    ''' </summary>
    Private Sub BCコードの表示2()

        Do
            FoundStatusRadio.Update()
            FoundStatusRadio.Refresh()
            If FoundStatusRadio.Checked = True Then
                Exit Do
            End If
            Application.DoEvents()
            Continue Do
        Loop
        My.Forms.MaterialMasterForm.GroupListBox.Items.Clear()
        Call My.Forms.MainForm.LoadMaterialMaster()
        Dim NA, FOUNDBC, FOUNDGL As Short
        Dim FOUNDBUHIN As Boolean
        Dim FOUNDBUHINSAIZU As Boolean
        Dim MojiretuF As String
        Dim NGL, NBUHIN As Integer
        For NGL = 1 To CuttingData.MasterCount
            MojiretuF = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items(NGL - 1))
            If MojiretuF = "BH" Then
                FOUNDGL = NGL
                Exit For
            End If
        Next NGL
        ' If no "BH" group exists, FOUNDGL stays 0 and the selection is cleared with index -1.
        My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = FOUNDGL - 1
        Application.DoEvents()
        AppState.LineThickness5 = AppState.LineThickness5 + 1
        For NBUHIN = 1 To CuttingData.部材レコード件数
            MojiretuF = Trim(My.Forms.MaterialMasterForm.MaterialListBox.Items(NBUHIN - 1))
            ' This is a substring test, so an item is accepted if its text contains both the
            ' category and the size key anywhere; "1400x200x9x12" also contains "400x200x9x12".
            FOUNDBUHIN = MojiretuF.Contains(AppState.Caption08)
            FOUNDBUHINSAIZU = MojiretuF.Contains(AppState.Caption09)
            If FOUNDBUHIN And FOUNDBUHINSAIZU Then
                AppState.Caption11 = "あった"
                FOUNDBC = NBUHIN
                Exit For
            End If
        Next NBUHIN
        NA = NA
        ' With no hit, FOUNDBC stays 0 and the list selection is cleared with index -1.
        My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = FOUNDBC - 1
        NA = NA

    End Sub

    ''' <summary>
    ''' Builds a Decimal sort key for every record, sorts Records by it, and replaces BH.DAT with
    ''' the sorted records. It then checks FoundStatusRadio to release the list polling in the
    ''' caller.
    ''' </summary>
    Private Sub 既登録ナンバーの表示()

        Dim FILENAME As String
        Dim IFILENO As Short
        Dim T(3) As String
        ReDim AppState.UnitPrices(CuttingData.LastRecordNumber)
        Dim Mojiretu_W5, Mojiretu_W4, Mojiretu_W3, Mojiretu_W2, Mojiretu_W1 As Decimal
        Dim Mojiretu_W, 区分 As String
        Dim NFILE_EXIST As Boolean

        For NCount As Integer = 1 To CuttingData.LastRecordNumber
            区分 = Trim(CuttingData.Records(NCount).Category)
            Mojiretu_W = Trim(CuttingData.Records(NCount).PartName)
            ' The size key must hold four "x"-separated numbers: height, flange width, web
            ' thickness and flange thickness.
            T = Split(Mojiretu_W, "x")
            ' The category sits in the top digit, so every BH record sorts before every BT record.
            Select Case 区分
                Case "BH"
                    Mojiretu_W1 = 10000000000000000000D
                Case "BT"
                    Mojiretu_W1 = 20000000000000000000D
                Case Else
                    Stop
            End Select
            ' Each dimension gets its own decimal field, so the order is height, then width, then
            ' the two thicknesses, provided each value stays below its field's range. Example: BH
            ' 400x200x9x12 gives 1e19 + 4e16 + 2e11 + 9e5 + 120.
            Mojiretu_W2 = Val(T(0)) * 100000000000000.0 'サイズ
            Mojiretu_W3 = Val(T(1)) * 1000000000.0 'サイズ
            Mojiretu_W4 = Val(T(2)) * 100000.0 'サイズ
            Mojiretu_W5 = Val(T(3)) * 10.0 'サイズ
            AppState.UnitPrices(NCount) = Mojiretu_W1 + Mojiretu_W2 + Mojiretu_W3 + Mojiretu_W4 + Mojiretu_W5
        Next NCount
        Call CDの並べ替え()

        FILENAME = AppState.TemplateFolder & "\BH.DAT"
        NFILE_EXIST = My.Computer.FileSystem.FileExists(FILENAME)
        If NFILE_EXIST = True Then
            ' The file is deleted first so that a shorter record set leaves no stale records past
            ' the new end.
            My.Computer.FileSystem.DeleteFile(FILENAME)
        Else
        End If
        IFILENO = FreeFile()
        FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
        For NLOOP As Integer = 1 To CuttingData.LastRecordNumber
            CuttingData.CurrentRecord = CuttingData.Records(NLOOP)
            FilePut(IFILENO, CuttingData.CurrentRecord, NLOOP)
        Next NLOOP
        FileClose(IFILENO)
        ReDim AppState.UnitPrices(1)
        Application.DoEvents()
        ' Checking the radio ends the wait loop at the start of BCコードの表示2; F06_既登録ﾃﾞｰﾀの点検 unchecks
        ' it once the size has been found in the list.
        FoundStatusRadio.Checked = True
        Do
            FoundStatusRadio.Update()
            FoundStatusRadio.Refresh()
            If FoundStatusRadio.Checked = True Then
                Exit Do
            End If
            Application.DoEvents()
            Continue Do
        Loop
    End Sub

    ''' <summary>
    ''' Gap-halving sort over UnitPrices(1..LastRecordNumber). It swaps each key together with its
    ''' CuttingData.Records entry so the two arrays stay aligned. Example: 5 records use gaps 2 and
    ''' then 1.
    ''' </summary>
    Private Sub CDの並べ替え()

        'シェルソート
        Dim WK既登録部材データ(1) As CuttingData.PartRecord
        Dim WKCD(1) As Decimal
        Dim NMAX, NROUND, NLOOP, NUSHRO, NADD, MA As Single
        NLOOP = 1
        NMAX = CuttingData.LastRecordNumber
        NUSHRO = NMAX
        NROUND = NUSHRO \ 2
        Do Until NROUND <= 0
            MA = NUSHRO - NROUND
            Do
                NADD = 0
                ' Compares each element with the one a gap further on. Within a gap, passes repeat
                ' until one makes no swap.
                For NLOOP = 1 To MA
                    If AppState.UnitPrices(NLOOP) > AppState.UnitPrices(NLOOP + NROUND) Then
                        WKCD(1) = AppState.UnitPrices(NLOOP)
                        AppState.UnitPrices(NLOOP) = AppState.UnitPrices(NLOOP + NROUND)
                        AppState.UnitPrices(NLOOP + NROUND) = WKCD(1)
                        WK既登録部材データ(1) = CuttingData.Records(NLOOP)
                        CuttingData.Records(NLOOP) = CuttingData.Records(NLOOP + NROUND)
                        CuttingData.Records(NLOOP + NROUND) = WK既登録部材データ(1)
                        NADD = NLOOP
                    End If
                Next NLOOP
                ' The next pass stops at the last swap position minus the gap, because pairs
                ' beyond it were already in order on this pass; no swap sets MA negative and ends
                ' the gap.
                MA = NADD - NROUND
            Loop Until NADD = 0
            NROUND = NROUND \ 2
        Loop
    End Sub

    ''' <summary>
    ''' After a Yes (MsgBox returns 6; No defaults), rewrites BH.DAT keeping the first BH record in
    ''' file order plus all BT records. When the file is in the ascending key order written by
    ''' 既登録ナンバーの表示, that first BH record is the smallest BH size. The lists are then reloaded and
    ''' the form closes.
    ''' </summary>
    Private Sub F06_一括削除_H_Click(sender As Object, e As EventArgs) Handles DeleteBhButton.Click
        Dim NA As Integer
        Dim MSG As String
        Dim BYTE1 As String = vbYesNo + vbDefaultButton2

        MSG = "部材ﾏｽﾀｰに登録されている" & " 『 BHﾃﾞｰﾀ 』 のうち" & vbCrLf & vbCrLf
        MSG = MSG & "もっとも小さいｻｲｽﾞの 『 BHﾃﾞｰﾀ 』 １個と" & vbCrLf & vbCrLf
        MSG = MSG & "全ての 『 BTﾃﾞｰﾀ 』 を残し" & vbCrLf & vbCrLf
        MSG = MSG & "一括削除します。" & vbCrLf & vbCrLf
        NA = MsgBox(MSG, BYTE1, "ＢＨﾃﾞｰﾀの一括削除")

        Dim MAX As Short
        Dim FILENAME As String
        Dim NJUNIASR, BUHIN_G, GYO, IFILENO As Short
        Dim NFILE_EXIST As Boolean
        Dim Mojiretu_W As String
        Select Case NA
            Case 6 'Yesだった場合
                ' Only the first group named "BH" has its SiteStock reset.
                For NLOOP As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(CuttingData.MaterialList(NLOOP).GroupName)
                    If Mojiretu_W = "BH" Then
                        CuttingData.MaterialList(NLOOP).SiteStock = "0" '前に表示された登録状況を初期化
                        Exit For
                    End If
                Next NLOOP
                Call 登録状況のクリア()

                ' Moves the group selection to the first group not named "BH" before the file is
                ' rewritten. If every group is "BH", GYO stays 0 and the selection is cleared.
                For NLOOP As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items(NLOOP - 1))
                    If Mojiretu_W = "BH" Then
                    Else
                        GYO = NLOOP
                        Exit For
                    End If
                Next NLOOP
                My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = GYO - 1
                Application.DoEvents()

                ' Both buffers have indices up to 1000, and MAX comes from the file size.
                Dim ジュニア(1000), ジュニア_L(1000) As CuttingData.PartRecord

                FILENAME = AppState.TemplateFolder & "\BH.DAT"
                IFILENO = FreeFile()
                FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
                MAX = LOF(IFILENO) \ Len(CuttingData.CurrentRecord)
                For NLOOP As Integer = 1 To MAX
                    FileGet(IFILENO, CuttingData.CurrentRecord, NLOOP)
                    ジュニア(NLOOP) = CuttingData.CurrentRecord
                Next NLOOP
                FileClose(IFILENO)
                NJUNIASR = 0
                BUHIN_G = 1
                For NLOOP As Integer = 1 To MAX
                    ' BUHIN_G turns off after the first BH record, so only one BH record is kept
                    ' while every BT record is still copied, in their original order.
                    If BUHIN_G = 1 And Trim(ジュニア(NLOOP).Category) = "BH" Then
                        NJUNIASR = NJUNIASR + 1
                        ジュニア_L(NJUNIASR) = ジュニア(NLOOP)
                        BUHIN_G = BUHIN_G + 1
                    End If
                    If Trim(ジュニア(NLOOP).Category) = "BT" Then
                        NJUNIASR = NJUNIASR + 1
                        ジュニア_L(NJUNIASR) = ジュニア(NLOOP)
                    End If
                Next NLOOP

                NFILE_EXIST = My.Computer.FileSystem.FileExists(FILENAME)
                If NFILE_EXIST = True Then
                    My.Computer.FileSystem.DeleteFile(FILENAME)
                Else
                End If

                IFILENO = FreeFile()
                FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
                For NLOOP As Integer = 1 To NJUNIASR
                    CuttingData.CurrentRecord = ジュニア_L(NLOOP)
                    FilePut(IFILENO, CuttingData.CurrentRecord, NLOOP)
                Next NLOOP
                FileClose(IFILENO)
                My.Forms.MaterialMasterForm.GroupListBox.Items.Clear()
                Call My.Forms.MainForm.LoadMaterialMaster()
                For NGL As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items(NGL - 1))
                    If Mojiretu_W = "BH" Then
                        GYO = NGL
                        Exit For
                    End If
                Next NGL
                ' Reselects the "BH" group and its first item in the reloaded lists before
                ' closing.
                My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = GYO - 1
                Application.DoEvents()
                My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 0
                Call CompleteAndClose()
            Case 7 'Noだった場合
        End Select
        ' This reset runs for No as well as after a completed delete.
        WebPreviewPicture.Visible = False
        FlangePreviewPicture.Visible = False
        Call F06_数字入力欄の表示()
    End Sub

    ''' <summary>
    ''' Mirror of the BH bulk delete: BH.DAT is rewritten with the first BT record in file order and
    ''' every BH record. Group handling and list reselection match the BH version.
    ''' </summary>
    Private Sub F06_一括削除_T_click(sender As Object, e As EventArgs) Handles DeleteBtButton.Click

        Dim NA As Integer
        Dim MSG As String
        Dim BYTE1 As String = vbYesNo + vbDefaultButton2

        MSG = "部材ﾏｽﾀｰに登録されている" & " 『 BHﾃﾞｰﾀ 』 のうち" & vbCrLf & vbCrLf
        MSG = MSG & "もっとも小さいｻｲｽﾞの 『 BTﾃﾞｰﾀ 』 １個と" & vbCrLf & vbCrLf
        MSG = MSG & "全ての 『 BHﾃﾞｰﾀ 』 を残し" & vbCrLf & vbCrLf
        MSG = MSG & "一括削除します。" & vbCrLf & vbCrLf
        NA = MsgBox(MSG, BYTE1, "ＢＴﾃﾞｰﾀの一括削除")

        Dim MAX As Short
        Dim FILENAME As String
        Dim NJUNIASR, BUHIN_G, GYO, IFILENO As Short
        Dim NFILE_EXIST As Boolean
        Dim Mojiretu_W As String
        Select Case NA
            Case 6 'Yesだった場合
                '登録状況
                For NLOOP As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(CuttingData.MaterialList(NLOOP).GroupName)
                    If Mojiretu_W = "BH" Then
                        CuttingData.MaterialList(NLOOP).SiteStock = "0" '前に表示された登録状況を初期化
                        Exit For
                    End If
                Next NLOOP
                Call 登録状況のクリア()

                For NLOOP As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items(NLOOP - 1))
                    If Mojiretu_W = "BH" Then
                    Else
                        GYO = NLOOP
                        Exit For
                    End If
                Next NLOOP
                My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = GYO - 1
                Application.DoEvents()

                Dim ジュニア(1000), ジュニア_L(1000) As CuttingData.PartRecord

                FILENAME = AppState.TemplateFolder & "\BH.DAT"
                IFILENO = FreeFile()
                FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
                MAX = LOF(IFILENO) \ Len(CuttingData.CurrentRecord)
                For NLOOP As Integer = 1 To MAX
                    FileGet(IFILENO, CuttingData.CurrentRecord, NLOOP)
                    ジュニア(NLOOP) = CuttingData.CurrentRecord
                Next NLOOP
                FileClose(IFILENO)
                NJUNIASR = 0
                BUHIN_G = 1
                For NLOOP As Integer = 1 To MAX
                    ' Here the single kept record is the first BT one, and the BH records are all
                    ' copied.
                    If BUHIN_G = 1 And Trim(ジュニア(NLOOP).Category) = "BT" Then
                        NJUNIASR = NJUNIASR + 1
                        ジュニア_L(NJUNIASR) = ジュニア(NLOOP)
                        BUHIN_G = BUHIN_G + 1
                    End If
                    If Trim(ジュニア(NLOOP).Category) = "BH" Then
                        NJUNIASR = NJUNIASR + 1
                        ジュニア_L(NJUNIASR) = ジュニア(NLOOP)
                    End If
                Next NLOOP

                'ﾌｧｲﾙ名
                NFILE_EXIST = My.Computer.FileSystem.FileExists(FILENAME)
                If NFILE_EXIST = True Then
                    My.Computer.FileSystem.DeleteFile(FILENAME)
                Else
                End If

                IFILENO = FreeFile()
                FileOpen(IFILENO, FILENAME, OpenMode.Random, , , Len(CuttingData.CurrentRecord))
                For NLOOP As Integer = 1 To NJUNIASR
                    CuttingData.CurrentRecord = ジュニア_L(NLOOP)
                    FilePut(IFILENO, CuttingData.CurrentRecord, NLOOP)
                Next NLOOP
                FileClose(IFILENO)
                My.Forms.MaterialMasterForm.GroupListBox.Items.Clear()
                Call My.Forms.MainForm.LoadMaterialMaster()
                For NGL As Integer = 1 To CuttingData.MasterCount
                    Mojiretu_W = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items(NGL - 1))
                    If Mojiretu_W = "BH" Then
                        GYO = NGL
                        Exit For
                    End If
                Next NGL
                My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = GYO - 1
                Application.DoEvents()
                My.Forms.MaterialMasterForm.MaterialListBox.SelectedIndex = 0
                Call CompleteAndClose()
            Case 7 'Noだった場合
        End Select

        ' The input boxes are cleared whether or not the delete ran.
        Call 水平寸法入力前の処理()

    End Sub

    ''' <summary>
    ''' A mouse click on any dimension box discards the entry in progress and restarts it from the
    ''' type letter.
    ''' </summary>
    Private Sub 水平寸法入力前の処理_2(sender As Object, e As MouseEventArgs) Handles WebHeightBox.MouseClick
        Call 水平寸法入力前の処理()
    End Sub

    Private Sub 水平寸法入力前の処理_1(sender As Object, e As MouseEventArgs) Handles FlangeWidthBox.MouseClick
        Call 水平寸法入力前の処理()
    End Sub

    Private Sub 水平寸法入力前の処理_3(sender As Object, e As MouseEventArgs) Handles WebThicknessBox.MouseClick
        Call 水平寸法入力前の処理()
    End Sub

    Private Sub 水平寸法入力前の処理_6(sender As Object, e As MouseEventArgs) Handles FlangeThicknessBox.MouseClick
        Call 水平寸法入力前の処理()
    End Sub

    Private Sub 水平寸法入力前の処理_8(sender As Object, e As MouseEventArgs) Handles StarSizeBox.MouseClick
        Call 水平寸法入力前の処理()
    End Sub

    ''' <summary>
    ''' Clears all five dimension boxes and their colours, then rebuilds the layout for the current
    ''' mode, which also clears and focuses the type box. ConfirmButton loses its highlight, and the
    ''' entry is marked incomplete again.
    ''' </summary>
    Private Sub 水平寸法入力前の処理()

        WebPreviewPicture.Visible = False
        FlangePreviewPicture.Visible = False
        WebHeightBox.Text = ""
        FlangeWidthBox.Text = ""
        WebThicknessBox.Text = ""
        FlangeThicknessBox.Text = ""
        StarSizeBox.Text = ""
        WebHeightBox.BackColor = AppState.BackgroundColor
        FlangeWidthBox.BackColor = AppState.BackgroundColor
        WebThicknessBox.BackColor = AppState.BackgroundColor
        FlangeThicknessBox.BackColor = AppState.BackgroundColor
        StarSizeBox.BackColor = AppState.BackgroundColor

        Select Case AppState.Caption03
            Case "数字のみ連続"
                Call F06_数字入力欄の表示()
            Case "入力に*を使用"
                Call F06_記号入力欄の表示()
        End Select
        ConfirmButton.BackColor = CancelButton.BackColor
        AppState.TagText02 = "正規の手続きでの入力完了ではない"
    End Sub

    ''' <summary>
    ''' Clears the registration status shown for the last size (ﾘｽﾄの中に同一ｻｲｽﾞが存在？) back
    ''' to its load-time value, after a bulk delete reset the group's stored status.
    ''' </summary>
    Private Sub 登録状況のクリア()
        DuplicateStatusLabel.Text = "不明"
    End Sub

End Class
