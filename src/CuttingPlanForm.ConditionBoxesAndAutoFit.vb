' Handles the form's numeric input boxes, prints a member sort-key list, and runs automatic
' cutting layout. Each KeyPress handler acts on Enter: it parses the text, rounds it, checks it
' against a fixed range and stores it in AppState; a '*' key clears the box instead. Each click
' handler marks its box with WarningColor, and a successful Enter restores BackgroundColor.
' PrintCuttingList resets _pageLimit and _pageNumber2 before printing or previewing, and
' DrawPrintPage advances _pageLimit so each page continues the record list. RunAutoFit first calls
' ValidateSelection, which calls SelectNextInstructedRow and then ValidateCutFeasibility, and only
' on "実施可能" goes on to RunNesting.
Option Strict Off
Option Explicit On
Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Global index of the last record drawn. PrintCuttingList sets it to 0, and each row that
    ''' DrawPrintPage handles adds 1, so a new page starts from the record after the last one
    ''' printed.
    ''' </summary>
    Private _pageLimit As Integer

    ''' <summary>
    ''' Accepts whole millimetres from 0 to 1000 into AppState.Count02. This value is later added to
    ''' the required stock length in ValidateCutFeasibility.
    ''' </summary>
    Private Sub OnGripAllowanceKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles EmailTextBox.KeyPress

        Dim Mword As String
        Dim Ng As Integer

        Dim OL As Integer = 0
        Dim OH As Integer = 1000

        Select Case eventArgs.KeyChar
            Case Chr(13)
                'リターンキーが押された場合
                ' char = Chr(0) でキー入力を無効化します
                eventArgs.KeyChar = Chr(0)
                ' Val reads only the leading numeric part, and storing its Double in an Integer
                ' rounds to the nearest value, with halves going to even. For example "12.7"
                ' becomes 13, so the following Int does nothing. Text with no leading digits gives
                ' 0, which passes the range check.
                Ng = Val(EmailTextBox.Text)
                Ng = Int(Ng)
                If OL <= Ng And Ng <= OH Then
                    AppState.Count02 = Ng
                    ' Writing the stored value back makes the box show the normalized number
                    ' rather than what was typed.
                    EmailTextBox.Text = AppState.Count02
                    EmailTextBox.BackColor = AppState.BackgroundColor
                    ScanButton.Focus()
                    If AppState.Count06 = 0 Then Exit Sub
                Else
                    Mword = "入力された 『 にぎり代 』" & vbCrLf & vbCrLf
                    Mword = Mword & Ng.ToString & "　　←　は" & vbCrLf & vbCrLf
                    Mword &= "にぎり代の限界値" & vbCrLf & vbCrLf
                    Mword = Mword & OL.ToString & " mm ～ "
                    Mword = Mword & OH.ToString & " mm の範囲外です" & vbCrLf & vbCrLf

                    MsgBox(Mword, , "にぎり代が範囲外")
                    ' On rejection, the previous stored value is put back and focus stays in the
                    ' box so the user can retype.
                    EmailTextBox.Text = AppState.Count02
                    EmailTextBox.Focus()

                End If
            Case "*"c '（*キーが押された場合）
                eventArgs.KeyChar = Chr(0)
                ' The '*' key is swallowed by setting KeyChar to Chr(0) and empties the box.
                ' Nothing is stored until Enter is pressed.
                EmailTextBox.Text = ""

            Case Else

        End Select

    End Sub

    Private Sub OnGripAllowanceClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CityTextBox.MouseClick

        ' All inputs are reset first, so only the clicked box shows WarningColor while it is being
        ' edited.
        Call ResetInputColors()

        CityTextBox.BackColor = AppState.WarningColor

    End Sub

    Private Sub OnYieldRateKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CityTextBox.KeyPress

        Dim Mword As String
        Dim Yg As Single

        Dim OL As Single = 0.0!
        Dim OH As Single = 9.9!

        Select Case eventArgs.KeyChar
            Case Chr(13)
                'リターンキーが押された場合
                ' char = Chr(0) でキー入力を無効化します
                eventArgs.KeyChar = Chr(0)
                Yg = Val(CityTextBox.Text)
                ' Rounds to one decimal place, half up. For example 3.46 → 34.6 + 0.5 = 35.1 → Int
                ' 35 → 3.5. The rounded value, not the typed one, is what gets checked against 0.0
                ' to 9.9 and then stored.
                Yg = Int(Yg * 10 + 0.5) / 10
                If OL <= Yg And Yg <= OH Then
                    AppState.Padding18 = Yg
                    CityTextBox.Text = AppState.Padding18
                    CityTextBox.BackColor = AppState.BackgroundColor
                    ScanButton.Focus()
                    If AppState.Count06 = 0 Then Exit Sub
                Else
                    Mword = "入力された歩留基準" & vbCrLf & vbCrLf
                    Mword = Mword & Yg.ToString & "　　←　は" & vbCrLf & vbCrLf
                    Mword &= "歩留基準の限界値" & vbCrLf & vbCrLf
                    Mword = Mword & OL.ToString & " % ～ "
                    Mword = Mword & OH.ToString & " % の範囲外です" & vbCrLf & vbCrLf

                    MsgBox(Mword, , "歩留基準が範囲外")
                    CityTextBox.Text = AppState.Padding18
                    CityTextBox.Focus()

                End If
            Case "*"c '（*キーが押された場合）
                eventArgs.KeyChar = Chr(0)
                CityTextBox.Text = ""

            Case Else

        End Select

    End Sub

    Private Sub OnYieldRateClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CountryTextBox.MouseClick

        Call ResetInputColors()

        CountryTextBox.BackColor = AppState.WarningColor
    End Sub

    Private Sub OnPitchKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CountryTextBox.KeyPress

        Dim Mword As String
        Dim Mkg As Single

        Dim OL As Single = 0.1!
        Dim OH As Single = 0.3!

        Select Case eventArgs.KeyChar
            Case Chr(13)
                'リターンキーが押された場合
                ' char = Chr(0) でキー入力を無効化します
                eventArgs.KeyChar = Chr(0)
                Mkg = Val(CountryTextBox.Text)
                ' Uses the same rounding to tenths, so the 0.1 to 0.3 range admits only 0.1, 0.2
                ' and 0.3. An entry of 0.04 rounds to 0 and is rejected, while 0.25 → 2.5 + 0.5 =
                ' 3.0 → 0.3 is accepted.
                Mkg = Int(Mkg * 10 + 0.5) / 10
                If OL <= Mkg And Mkg <= OH Then
                    AppState.Padding19 = Mkg
                    CountryTextBox.Text = AppState.Padding19
                    CountryTextBox.BackColor = AppState.BackgroundColor
                    ScanButton.Focus()
                    If AppState.Count06 = 0 Then Exit Sub
                Else

                    Mword = "入力されたおまかせﾋﾟｯﾁ" & vbCrLf & vbCrLf
                    Mword = Mword & Mkg.ToString & "　　←　は" & vbCrLf & vbCrLf
                    Mword &= "おまかせﾋﾟｯﾁの限界値" & vbCrLf & vbCrLf
                    Mword = Mword & OL.ToString & " % ～ "
                    Mword = Mword & OH.ToString & " % の範囲外です" & vbCrLf & vbCrLf

                    MsgBox(Mword, , "おまかせﾋﾟｯﾁが範囲外")
                    CountryTextBox.Text = AppState.Padding19
                    CountryTextBox.Focus()

                End If
            Case "*"c '（*キーが押された場合）
                eventArgs.KeyChar = Chr(0)
                CountryTextBox.Text = ""

            Case Else

        End Select

    End Sub

    Private Sub OnPitchClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CodeTextBox.MouseClick

        Call ResetInputColors()

        CodeTextBox.BackColor = AppState.WarningColor
    End Sub

    Private Sub OnRepeatCountKeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CodeTextBox.KeyPress

        Dim Mword As String
        Dim Kurig As Integer

        Dim OL As Integer = 5
        Dim OH As Integer = 60

        Select Case eventArgs.KeyChar
            Case Chr(13)
                'リターンキーが押された場合
                ' char = Chr(0) でキー入力を無効化します
                eventArgs.KeyChar = Chr(0)
                ' Uses the same Integer rounding as the grip allowance box; a typed 4.6 becomes 5
                ' and lands just inside the 5 to 60 range.
                Kurig = Val(CodeTextBox.Text)
                Kurig = Int(Kurig)
                If OL <= Kurig And Kurig <= OH Then
                    ' Count03 and Count04 both receive the accepted value.
                    AppState.Count03 = Kurig : AppState.Count04 = AppState.Count03
                    CodeTextBox.Text = AppState.Count03
                    CodeTextBox.BackColor = AppState.BackgroundColor
                    ScanButton.Focus()

                    If AppState.Count06 = 0 Then Exit Sub
                Else
                    Mword = "入力された 『 繰返し回数 』" & vbCrLf & vbCrLf
                    Mword = Mword & Kurig.ToString & "　　←　は" & vbCrLf & vbCrLf
                    Mword &= "繰返し回数の限界値" & vbCrLf & vbCrLf
                    Mword = Mword & OL.ToString & " 回 ～ "
                    Mword = Mword & OH.ToString & " 回 の範囲外です" & vbCrLf & vbCrLf

                    MsgBox(Mword, , "繰返し回数が範囲外")
                    CodeTextBox.Text = AppState.Count03
                    CodeTextBox.Focus()

                End If
            Case "*"c '（*キーが押された場合）
                eventArgs.KeyChar = Chr(0)
                CodeTextBox.Text = ""

            Case Else

        End Select


    End Sub


    Private Sub OnPrintClick2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ShowButton.Click

        ' Text10 is the mode switch that PrintCuttingList reads. It must be set before that call,
        ' because any value other than the two recognised strings prints nothing.
        AppState.Text10 = "印刷"

        Call PrintCuttingList()

    End Sub

    Private Sub OnPrintPreviewClick2(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonSearch.Click

        AppState.Text10 = "印刷ﾌﾟﾚﾋﾞｭｰ"

        Call PrintCuttingList()

    End Sub

    Public Sub PrintCuttingList()

        'フチを20mmに設定する
        '(1インチは25.4ｍｍ、1/100インチは0.254mm)
        With ReportDocument.DefaultPageSettings.Margins

            ' Margins are in hundredths of an inch, so 20 mm / 25.4 × 100 ≈ 78.74. That is stored
            ' in the integer margin as 79, about 20.07 mm.
            .Left = 20 / 25.4F * 100
            .Top = 20 / 25.4F * 100
            .Right = 20 / 25.4F * 100
            .Bottom = 20 / 25.4F * 100
        End With

        'ページ数カウントリセット
        _dateText = "部材の並び順を印刷"
        ' Resetting both counters makes every print or preview job start again from record 1.
        _pageNumber2 = 0
        _pageLimit = 0


        Select Case AppState.Text10

            Case "印刷"
                ReportDocument.Print() '印刷命令
            Case "印刷ﾌﾟﾚﾋﾞｭｰ"
                ' Preview attaches the same ReportDocument to the preview form, records "Form10"
                ' in Text45, shows the preview and hides this form.
                My.Forms.PrintPreviewForm.PreviewControl.Document = ReportDocument

                AppState.Text45 = "Form10"
                My.Forms.PrintPreviewForm.Show()
                Me.Hide()

        End Select


    End Sub


    ''' <summary>
    ''' Draws one page of the sort-key list. The object passed as sender supplies Graphics and
    ''' receives HasMorePages through late binding. The page shows a 41-row grid, column headings,
    ''' the date and time, a header block, and then up to 41 records starting after _pageLimit.
    ''' </summary>
    Private Sub DrawPrintPage(ByVal sender As Object)

        Dim K_str, SS, M1 As String
        Dim DateTim_Str, Date_Str, Time_Str As String
        Dim MSETX, YSET As Single
        Dim Mdt1, Mdt2, Mdt3, Mdt4, Mc_x As Object
        Dim K_X, K_Y, KH As Single
        Dim i, k As Integer
        Dim Zno As Integer
        Dim G As Object
        Dim Xs, Xe, ym, yh As Single
        Dim Cell_W_Size, Cell_H_Size, Cell_W_Width As Single
        Dim MOJI_W_KANKAKU, MOJI_H_KANKAKU As Single
        Dim SZ As System.Drawing.SizeF
        Dim SW As Single

        G = MillimeterGraphics.Wrap(sender.Graphics)

        ReportDocument.OriginAtMargins = False

        G.TranslateTransform((AppState.Measure01 * -1), (AppState.Measure02) * -1) '座標を原点位置に

        ' From here on, every coordinate below is in millimetres.
        G.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        '*********************************
        '　　　ソーター キー用紙の表示
        '*********************************

        Dim Hss_max As Integer = 42 'ヘッダー用行数の予約
        ' Grid geometry in millimetres: the left edge is at 15, the top edge at 45, and the width
        ' is 180.
        Cell_W_Size = 15.0!
        Cell_H_Size = 45.0!
        Cell_W_Width = 180.0!

        ' Grid height is 42 rows of DefaultScale each. It is used both for the vertical lines and
        ' as Measure13.
        Dim Write_Max As Single = AppState.DefaultScale * Hss_max

        Dim CELL_H_PITCH As Single = 6.5! '文字ピッチ

        ' The grid geometry is written into AppState immediately before
        ' RowPrinter.DrawCornerMarks(G) is called.
        AppState.Measure10 = Cell_W_Size
        AppState.Measure11 = Cell_H_Size
        AppState.Measure12 = Cell_W_Width
        AppState.Measure13 = Write_Max
        AppState.Measure14 = 1.5!
        RowPrinter.DrawCornerMarks(G)

        '@--- グリッドの表示 ---

        MOJI_W_KANKAKU = 0.5!
        MOJI_H_KANKAKU = 1.0!

        Xs = Cell_W_Size
        Xe = Cell_W_Size + Cell_W_Width
        ' Draws hairlines at Cell_H_Size + i × DefaultScale for i from 1 to 41. The Case Hss_max
        ' branch is empty, so no line is drawn for i = 42.
        For i = 1 To Hss_max
            ym = Cell_H_Size + i * AppState.DefaultScale
            yh = ym
            Select Case i
                Case 1
                    G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)
                Case 2 To Hss_max - 1
                    G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)
                Case Hss_max
            End Select
        Next

        ' Column boundaries: Mdt1 = 27, Mdt2 = 72, Mdt3 = 102, Mdt4 = 177 and Mc_x = 195. These
        ' give a 12 mm number column, a 45 mm size column, a 30 mm material column and a 75 mm
        ' sort-key column.
        Mdt1 = Cell_W_Size + 12 : Mdt2 = Mdt1 + 45 : Mdt3 = Mdt2 + 30 : Mdt4 = Mdt3 + 75 : Mc_x = Cell_W_Size + Cell_W_Width

        '  カッターラインの表示（縦棒）
        Xs = Mdt1 : Xe = Xs : ym = Cell_H_Size : yh = Cell_H_Size + Write_Max
        ' Each vertical divider runs from the grid top at 45 mm down to 45 + Write_Max.
        G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)

        Xs = Mdt2 : Xe = Xs
        G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)


        Xs = Mdt3 : Xe = Xs
        G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)


        Xs = Mdt4 : Xe = Xs
        G.DrawLine(AppState.HairlinePen, Xs, ym, Xe, yh)

        '@--- グリッド内の文字表示 ----
        '  項目の表示

        YSET = Cell_H_Size + MOJI_H_KANKAKU

        SS = "番号"
        SZ = G.MeasureString(SS, AppState.SmallBodyFont)
        SW = SZ.Width

        ' Centres the heading in its column as column start + half the column width − half the
        ' text width. For 番号 this is 15 + 6 − SW/2.
        MSETX = Cell_W_Size + (Mdt1 - Cell_W_Size) / 2 - SW / 2
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)

        YSET = Cell_H_Size + MOJI_H_KANKAKU

        SS = "部 材 サ イ ズ "
        SZ = G.MeasureString(SS, AppState.SmallBodyFont)
        SW = SZ.Width

        MSETX = Mdt1 + (Mdt2 - Mdt1) / 2 - SW / 2
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)



        YSET = Cell_H_Size + MOJI_H_KANKAKU

        SS = "材  質"
        SZ = G.MeasureString(SS, AppState.SmallBodyFont)
        SW = SZ.Width

        MSETX = Mdt2 + (Mdt3 - Mdt2) / 2 - SW / 2
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)


        YSET = Cell_H_Size + MOJI_H_KANKAKU

        SS = "ソ　ー　ト　キ　ー"
        SZ = G.MeasureString(SS, AppState.SmallBodyFont)
        SW = SZ.Width

        MSETX = Mdt3 + (Mdt4 - Mdt3) / 2 - SW / 2
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)
        ''''''''''''''''''''''''''''
        ' 日付 と 時間の作成
        ''''''''''''''''''''''''''''
        ' 作成日時をスペースで区切る。
        DateTim_Str = System.DateTime.Now.ToString()
        Dim DTime_Str(2) As String
        ' Relies on the current culture's default DateTime text having a space between date and
        ' time. Element 0 becomes the date and element 1 the time.
        DTime_Str = Split(DateTim_Str, " ")
        ' 0:Date, 1:Time
        Date_Str = DTime_Str(0)
        Time_Str = DTime_Str(1)
        SS = "作成日:" & Date_Str
        ' Date goes at x = 195 − 40 = 155 and y = 45 − 13 + 1 = 33; the time line sits one
        ' DefaultScale lower.
        MSETX = Mc_x - 40 : YSET = Cell_H_Size - 13.0! + MOJI_H_KANKAKU
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)

        SS = "時　間:" & Time_Str
        MSETX = Mc_x - 40 : YSET = Cell_H_Size - 13.0! + MOJI_H_KANKAKU + (AppState.DefaultScale)
        G.DrawString(SS, AppState.SmallBodyFont, Brushes.Black, MSETX, YSET)


        '@=（２）=　部材の並び順の表示
        K_str = "部材ｻｲｽﾞの並び順 → " & AppState.Text09
        ' Header lines start at y = 45 − 34 + 1 = 12 and each step adds 6.5 mm, giving 12, 18.5,
        ' 25, 31.5 and 38. The page number shares the last line with the file name, at x = 97.
        MSETX = Cell_W_Size : YSET = Cell_H_Size - 34.0! + MOJI_H_KANKAKU
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)

        K_str = "部材のｿｰﾄｷｰ      → " & AppState.Text07 & " (" & AppState.Text08 & ")"
        MSETX = Cell_W_Size : YSET += CELL_H_PITCH
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)

        K_str = "物件名称：" & AppState.Designer
        MSETX = Cell_W_Size : YSET += CELL_H_PITCH
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)

        K_str = "区分名称：" & AppState.Checker
        MSETX = Cell_W_Size : YSET += CELL_H_PITCH
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)

        K_str = "ﾌｧｲﾙ名称：" & AppState.Option07
        MSETX = Cell_W_Size : YSET += CELL_H_PITCH
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)


        K_str = "ﾍﾟｰｼﾞ:" & CStr(_pageNumber2)
        MSETX = Cell_W_Size + 82
        G.DrawString(K_str, AppState.BodyFont, Brushes.Black, MSETX, YSET)


        '@---------------------------------------------------
        '@  グリッド内の文字表示 ---- 部材の表示
        '@---------------------------------------------------
        KH = (Cell_H_Size + MOJI_H_KANKAKU)

        i = 0
        ' Each pass advances both the global record index k and the on-page row i. Rows 1 to 41
        ' are drawn at KH + DefaultScale × i. With 100 records, page 1 holds records 1–41, page 2
        ' holds 42–82, and page 3 holds 83–100, stopping when _pageLimit reaches ResultCount.
        Do

            _pageLimit = _pageLimit + 1
            k = _pageLimit
            i = i + 1

            If i <= Hss_max - 1 Then  '登録番号は３桁で印刷

                Zno = i
                ' Record numbers are padded to three digits, so 7 prints as "007"; numbers above
                ' 999 simply print wider.
                K_str = k.ToString.PadLeft(3, "0"c)
                MSETX = CSng(Cell_W_Size + MOJI_W_KANKAKU + 2.0)
                K_X = MSETX : K_Y = KH + AppState.DefaultScale * Zno
                G.DrawString(K_str, AppState.SmallBodyFont, Brushes.Black, K_X, K_Y)

                ' Records in gr_tasho_col are read by the 1-based global index k, not the on-page
                ' row.
                M1 = Trim(CuttingData.gr_tasho_col(k).SizeText)
                MSETX = Mdt1 + MOJI_W_KANKAKU
                K_X = MSETX : K_Y = KH + AppState.DefaultScale * Zno
                G.DrawString(M1, AppState.SmallBodyFont, Brushes.Black, K_X, K_Y)

                M1 = Trim(CuttingData.gr_tasho_col(k).Material)
                MSETX = Mdt2 + MOJI_W_KANKAKU
                K_X = MSETX : K_Y = KH + AppState.DefaultScale * Zno
                G.DrawString(M1, AppState.SmallBodyFont, Brushes.Black, K_X, K_Y)

                M1 = Trim(CuttingData.gr_tasho_col(k).SortKey)
                MSETX = Mdt3 + MOJI_W_KANKAKU
                K_X = MSETX : K_Y = KH + AppState.DefaultScale * Zno
                G.DrawString(M1, AppState.SmallBodyFont, Brushes.Black, K_X, K_Y)

                If i = Hss_max - 1 Then
                    ' On the last grid row, another page is requested only if records remain. When
                    ' record 41 is also the last record, 41 < 41 gives False.
                    sender.HasMorePages = (_pageLimit < CuttingData.ResultCount)
                    Exit Sub
                End If

            End If

            If _pageLimit = CuttingData.ResultCount Then
                sender.HasMorePages = False
                Exit Sub
            End If
        Loop

    End Sub
    '@======================================================
    '@     取り合いが実施可能かの判定
    '@======================================================
    Private Sub ValidateCutFeasibility(ByRef M As Object)
        Dim mg As String

        mg = ""
        ' Leaves M as "実施可能" unless one of three checks fails. The checks are: Count06 is 0 (with
        ' a message), Count05 is 0 (silently), or the required length exceeds the first stock's
        ' length (with a message and StatusNote set to "未選択").
        M = "実施可能" '作図命令
        If AppState.Count06 = 0 Then '割りチェックが実施されていない場合
            M = "実施不可能"

            mg = "『 mﾋﾟｯﾁ 』 ボタンを押すなどをして" & vbCrLf & vbCrLf
            mg &= "     素材の候補を入力して下さい。" & vbCrLf & vbCrLf

            MsgBox(mg, , "素材の候補が未選択")
            Exit Sub

        End If

        Dim KL_Debug As Single
        ' Only Stocks(1) is compared, and the message labels it as the longest stock.
        Dim KL_max As Single = CuttingData.Stocks(1).Length '選択されている素材

        '@=（１）=  製品の候補があるかチェックする
        If AppState.Count05 = 0 Then
            M = "実施不可能"

            Exit Sub
        End If

        ' Required length is the first product's length + Padding17 − Count01 + the grip allowance
        ' Count02. For example 5000 + 10 − 0 + 100 = 5110, which fails against a 5000 mm stock.
        KL_Debug = (CuttingData.Products(1).Length + AppState.Padding17 - AppState.Count01 + AppState.Count02)

        If KL_Debug > KL_max Then
            M = "実施不可能"
            mg = "(1).最低必要な素材長さ = " & KL_Debug.ToString & vbCrLf & vbCrLf
            mg = mg & "(2).最も長い素材の長さ = " & KL_max.ToString & vbCrLf & vbCrLf

            mg &= " 上記の組み合わせでは、取り合い不可能です。 " & vbCrLf & vbCrLf

            MsgBox(mg, , "素材より、製品が長い")
            M = "実施不可能"
            AppState.StatusNote = "未選択"
            Exit Sub
        End If

    End Sub

    Private Sub SelectNextInstructedRow()
        '@２）前回の未選択部材を選択する ------------------------------------------------
        Dim Kini As Int16
        Dim R As Integer
        Dim Mfilt1 As String
        Dim k As Int16
        Dim Mword As String = "指示無し"

        ' Starts at the row in Mode01 (1-based) and reads grid row k − 1, so Mode01 must lie
        ' between 1 and ResultCount.
        k = AppState.Mode01
        Kini = 0
        Do '@（１）選択マークのある部材の検索
            R = k - 1
            ' A "○" in column 5 marks a row chosen for planning. The found row becomes Mode01, and
            ' Text01 is set to that plan entry's file path under ExportFolder.
            Select Case CStr(MainGrid(5, R).Value)
                Case "○"
                    AppState.Mode01 = R + 1
                    AppState.Text01 = AppState.ExportFolder & "\" & CuttingData.PlanEntries(AppState.Mode01).FileName

                    Mword = "指示有り"
                    Exit Do
                Case Else
            End Select
            ' Kini counts wrap-arounds from ResultCount back to row 1. The search stops once it
            ' exceeds 3, so a grid without any "○" is scanned a little over four times before
            ' giving up.
            If Kini > 3 Then
                Exit Do
            End If
            k += 1
            If k > CuttingData.ResultCount Then
                Kini += 1
                k = 1
            End If

            ' DoEvents runs on every step so the window stays responsive during the repeated scan.
            System.Windows.Forms.Application.DoEvents()

        Loop

        Select Case Mword
            Case "指示無し"
                AppState.StatusNote = "未選択"
                Mfilt1 = "材料計画の対象ｻｲｽﾞが分かりません。" & vbCrLf & vbCrLf
                Mfilt1 = Mfilt1 & " 『 部材ｻｲｽﾞ 』 欄内のｻｲｽﾞをｸﾘｯｸして下さい。" & vbCrLf & vbCrLf
                MsgBox(Mfilt1, , "対象ｻｲｽﾞが未選択")

            Case "指示有り"
                ' Moves the grid cursor to column 1 of the chosen row and refreshes the tally.
                ' StatusNote is then set to "選択済み", which ValidateSelection reads next.
                MainGrid.CurrentCell = MainGrid(1, AppState.Mode01 - 1) '① 部材一覧表の該当部材にカーソルを設定する。
                RefreshTally()
                AppState.StatusNote = "選択済み"
        End Select

    End Sub

    Private Sub ValidateSelection(ByRef Mret As Object)

        ' Starts pessimistic, so any early exit reports "実施不可能".
        Mret = "実施不可能"
        Call SelectNextInstructedRow()

        ' StatusNote set by SelectNextInstructedRow decides whether the feasibility check runs at
        ' all.
        Select Case AppState.StatusNote
            Case "選択済み"

            Case "未選択"

                Exit Sub
        End Select

        ' Mret ends as whatever ValidateCutFeasibility assigns.
        Call ValidateCutFeasibility(Mret)
        Select Case Mret
            Case "実施可能"
                Mret = "実施可能"
            Case "実施不可能"

                Exit Sub
        End Select

    End Sub
    Private Sub OnAutoFitButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScanButton.Click

        TextBoxFileName.Text = "" '計算時間カウント用枠
        Dim st As DateTime = DateTime.Now

        'Form画面の表示中は材料計画のデータラインにカーソルがいかないようにする。
        MainGrid.Enabled = False
        AppState.Path11 = "材料計画画面よりの自動取合い"
        Call RunAutoFit()

        MainGrid.Enabled = True
        _statusText = "表示中"

        '★計算時間
        Dim t As System.TimeSpan = System.DateTime.Now - st
        ' Elapsed time is shown in seconds with two decimals, so 1.234 s appears as "1.23 秒".
        TextBoxFileName.Text = t.TotalSeconds.ToString("0.00 秒")

    End Sub

    Public Sub RunAutoFit()

        Dim Mes As String
        Dim Mret As String = ""
        ' Only "実施可能" lets the run continue. Any other result returns focus to ScanButton and
        ' stops before nesting.
        Me.ValidateSelection(Mret) '製品ｻｲｽﾞ選択サブ

        Select Case Mret
            Case "実施可能"

            Case "実施不可能"

                Me.ScanButton.Focus()

                Exit Sub

        End Select

        '@==================================================================================
        '@ メイン部　ー　カット方向チェック
        '@==================================================================================

        MessageLabel.Text = ""
        MessageLabel.Visible = False
        LoadProgressBar.Visible = False

        ' Path08 and Path09 are set to "一般取合い" before RunNesting is called.
        AppState.Path08 = "一般取合い"
        AppState.Path09 = "一般取合い"
        Call RunNesting()

        ImportButton.Visible = True
        Mes = "No,  総合歩留  歩留基準  切断代"
        ' After nesting, the result list form is cleared and given a header line and a blank line.
        My.Forms.ResultListForm.ResultList.Items.Clear()
        My.Forms.ResultListForm.ResultList.Items.Add(Mes)
        My.Forms.ResultListForm.ResultList.Items.Add(" ")
    End Sub
End Class
