' Lays out the order sheet's print frame, sorts loaded order items by Length, and shows a due date
' in Japanese era form. UpdateLayout sets the margin, pitch and row fields from FormStyle. It
' checks the resulting frame against the page figures in AppState and PrintSetup, then writes the
' values, with warning colours on overflow, into the form's inputs. Both sort routines reorder
' CuttingData.LoadedItems within the array and share CuttingData.OrderItemSwap as their holding
' slot.
Partial Public Class OrderSheetForm
    Inherits Form

    Private LeftWidth As Single
    Private ContentHeight As Single
    Private TopOffset As Single
    Private LeftOffset As Single
    Private ContentWidth As Single
    Private LineHeight As Single
    Private ColumnCount As Int16
    Private RowCount As Int16
    ''' <summary>
    ''' The left margin reduced by any width overflow, shown in SearchResultInput; it equals
    ''' LeftWidth when the frame fits.
    ''' </summary>
    Private AdjustedWidth As Single
    Private AdjustedHeight As Single
    Private StyleExtraHeight As Single
    ''' <summary>
    ''' Set only by ShowJapaneseDate; clearing the label does not reset it.
    ''' </summary>
    Private SelectedDate As DateTime

    ''' <summary>
    ''' Shell-style sort over LoadedItems(1..count), where index 0 is never read. Each gap repeats passes
    ''' until none swaps, and a larger Length moves toward index 1. A count of 0 or 1 gives gap 0
    ''' and leaves the array untouched.
    ''' </summary>
    Private Sub SortAscending(ByVal as_kreh As Object)
        ' ReDim gives a fresh two-slot array, and only slot 1 holds an item during a swap.
        ReDim CuttingData.OrderItemSwap(1)
        Dim in_kres As Single
        Dim is_kres As Single
        Dim ir_kres As Single
        Dim j_kres As Single
        Dim i_kres As Single
        in_kres = as_kreh
        ir_kres = in_kres
        ' The \ operator turns the count into a whole number before halving, so a count of 7 gives
        ' gaps 3 and then 1.
        is_kres = ir_kres \ 2
        Do While is_kres > 0
            j_kres = ir_kres - is_kres
            Dim ip_kres As Single
            Do
                ip_kres = 0
                For i_kres = 1 To j_kres
                    If CuttingData.LoadedItems(i_kres).Length < CuttingData.LoadedItems(i_kres + is_kres).Length Then
                        CuttingData.OrderItemSwap(1) = CuttingData.LoadedItems(i_kres)
                        CuttingData.LoadedItems(i_kres) = CuttingData.LoadedItems(i_kres + is_kres)
                        CuttingData.LoadedItems(i_kres + is_kres) = CuttingData.OrderItemSwap(1)
                        ip_kres = i_kres
                    End If
                Next
                ' The next pass stops below the last swapped position, because no pair beyond it
                ' changed; a pass with no swap leaves ip at 0 and ends this gap.
                j_kres = ip_kres - is_kres
            Loop While ip_kres <> 0
            is_kres = is_kres \ 2
        Loop
    End Sub

    ''' <summary>
    ''' Same walk as SortAscending with the comparison reversed, so a smaller Length moves toward
    ''' index 1.
    ''' </summary>
    Private Sub SortDescending(ByVal as_kreh As Object)
        ReDim CuttingData.OrderItemSwap(1)
        Dim in_kres As Single
        Dim is_kres As Single
        Dim ir_kres As Single
        Dim j_kres As Single
        Dim i_kres As Single
        in_kres = as_kreh
        ir_kres = in_kres
        is_kres = ir_kres \ 2
        Do While is_kres > 0
            j_kres = ir_kres - is_kres
            Dim ip_kres As Single
            Do
                ip_kres = 0
                For i_kres = 1 To j_kres
                    ' Equal Lengths never swap, so their relative order within a gap pass is kept.
                    If CuttingData.LoadedItems(i_kres).Length > CuttingData.LoadedItems(i_kres + is_kres).Length Then
                        CuttingData.OrderItemSwap(1) = CuttingData.LoadedItems(i_kres)
                        CuttingData.LoadedItems(i_kres) = CuttingData.LoadedItems(i_kres + is_kres)
                        CuttingData.LoadedItems(i_kres + is_kres) = CuttingData.OrderItemSwap(1)
                        ip_kres = i_kres
                    End If
                Next
                j_kres = ip_kres - is_kres
            Loop While ip_kres <> 0
            is_kres = is_kres \ 2
        Loop
    End Sub

    Private Sub UpdateLayout()
        Dim do_kres As Single
        Dim if_kres As Single
        Dim in_kres As Single
        Dim is_kres As Single
        Dim add_kres As Single
        Dim iix As Single
        Dim by_kres As Single
        Dim ic_kres As Double
        Dim id_kres As Double
        Dim iiy, iiz As Single
        Dim iiia, iiib, iiic, iiid As Single
        do_kres = AppState.Measure01
        if_kres = AppState.Measure05
        in_kres = AppState.Measure02
        is_kres = AppState.Measure06
        iiia = PrintSetup.LeftMargin
        iiib = PrintSetup.TopMargin
        iiic = PrintSetup.PageWidth
        iiid = PrintSetup.PageHeight
        '基本様式の場合
        LeftWidth = 25 '　　　　'左余白初期値　ラジオで使用
        ContentHeight = 90 '　　　　'上余白初期値　ラジオで使用
        TopOffset = 0 '　　　　　'右余白初期値　ラジオで使用
        LeftOffset = 0 '　　　　　'下余白初期値　ラジオで使用
        LineHeight = 5.7 '　　　　　'行間初期値　ラジオで使用
        ' For KM, the three extra lines give 90 + 3 × 5.7 = 107.1. Any other FormStyle leaves
        ' RowCount at its prior value and ContentHeight at 90.
        Select Case FormStyle
            Case "基本様式"
                RowCount = 35
                ContentHeight = ContentHeight
            Case "KM様式"
                RowCount = 32
                StyleExtraHeight = LineHeight * 3
                ContentHeight = ContentHeight + StyleExtraHeight
        End Select


        'ページ合わせ済み
        ContentWidth = 179 '　　　長さ初期値　固定し使用者による設定をしない
        ic_kres = 1.5
        id_kres = 1.5
        ' The frame needs 25 + 179 + 1.5 = 205.5. If Measure01 plus LeftMargin is 200,
        ' AdjustedWidth becomes 25 − 5.5 = 19.5 and the two boxes are coloured to flag it.
        iiz = LeftWidth + ContentWidth + ic_kres
        iix = AppState.Measure01 + PrintSetup.LeftMargin
        If iiz > iix Then
            AdjustedWidth = LeftWidth - (iiz - iix)
            Me.BasePositionXInput.BackColor = Color.Pink
            Me.SearchResultInput.BackColor = Color.Yellow
        Else
            AdjustedWidth = LeftWidth
            Me.BasePositionXInput.BackColor = SystemColors.Control
            Me.SearchResultInput.BackColor = SystemColors.Control
        End If
        Me.BasePositionXInput.Text = Format(Me.LeftWidth, "F1") '　表記変換　小数点一位まで　左余白

        Me.FrameWidthInput.Text = Format(Me.ContentWidth, "F1") '　表記変換　小数点一位まで　幅
        Me.AllowanceXInput.Text = Format(ic_kres, "F1") '　表記変換　小数点一位まで　右余白
        Me.SearchResultInput.Text = Format(Me.AdjustedWidth, "F1") '　表記変換　小数点一位まで　拘束幅
        'ページ合わせ済み
        ColumnCount = 2
        add_kres = RowCount * LineHeight
        ' Both styles total the same height: 90 + 35 × 5.7 + 1.5 = 291 for the basic form, and
        ' 107.1 + 32 × 5.7 + 1.5 = 291 for KM.
        iiy = ContentHeight + add_kres + id_kres
        by_kres = AppState.Measure02 + PrintSetup.TopMargin
        If iiy > by_kres Then
            ' With Measure02 plus TopMargin at 280, the 11 excess trims the basic form's top space
            ' from 90 to 79.
            AdjustedHeight = ContentHeight - (iiy - by_kres)
            Me.BasePositionYInput.BackColor = Color.Pink
            Me.AdjustedPositionYInput.BackColor = Color.Yellow
        Else
            AdjustedHeight = ContentHeight
            Me.BasePositionYInput.BackColor = SystemColors.Control
            Me.AdjustedPositionYInput.BackColor = SystemColors.Control
        End If
        AppState.CurrentProjectName = AppState.CurrentProjectName

        Me.BasePositionYInput.Text = Format(ContentHeight, "F1") '　表記変換　小数点一位まで　上余白
        Me.RowCountInput.Text = RowCount.ToString & "行" '　表記変換　小数点一位まで
        Me.LinePitchInput.Text = Format(LineHeight, "F1") '　表記変換　小数点一位まで
        ' This shows the height of all rows together, not the single line pitch.
        Me.FrameHeightInput.Text = Format(add_kres, "F1") '　表記変換　小数点一位まで　行間
        Me.AllowanceYInput.Text = Format(id_kres, "F1") '　表記変換　小数点一位まで　下余白
        Me.AdjustedPositionYInput.Text = Format(AdjustedHeight, "F1") '　表記変換　小数点一位まで　上余白
        AppState.CurrentProjectName = AppState.CurrentProjectName
    End Sub

    Private Sub ShowJapaneseDate(sender As Object, e As EventArgs) _
   Handles DateSelector.ValueChanged
        SelectedDate = DateSelector.Value
        Dim fmt As New Globalization.JapaneseCalendar
        Dim ct As New Globalization.CultureInfo("ja-JP")
        ct.DateTimeFormat.Calendar = fmt

        Dim dt As DateTime
        dt = DateTime.Now
        ' With JapaneseCalendar set on ja-JP, gg prints the era name and yy the year within that
        ' era, followed by the month and day.
        DueDateInput.Text = SelectedDate.ToString("ggyy年MM月dd日", ct)
    End Sub

    Private Sub ClearDateLabel(sender As Object, e As EventArgs) _
   Handles ClearButton.Click
        ' Only the shown text is blanked; SelectedDate keeps the last picked value.
        DueDateInput.Text = ""
    End Sub
End Class
