' Draws page-header text onto a late-bound print surface e1, using the shared fields TableTop,
' CellLeft, CellTop and TextWidth between steps. Both routines set TableTop before calling
' DrawTable. DrawDateStamp then measures, places and draws each header string at offsets from
' TableTop and MarginLeft.
Partial Public Class DateStampForm
    Inherits Form

    '出力先変更フォームの印刷処理

    Dim TableTop As Single          'フォームの上座標
    Dim CellLeft As Single
    Dim CellTop As Single
    Dim TextWidth As Single         '指定文字列の幅

    Private Sub DrawDateStamp(ByVal e1 As Object)
        Dim stampX As Short
        Dim stampY As Short

        'プリントイメージの設定
        TableTop = 33

        DrawTable(e1)

        '右側に作成日印字
        CellText = "作成日：" & Date.Now.ToShortDateString & "    "
        CellText = CellText & "作成時刻：" & Date.Now.ToShortTimeString

        TextWidth = e1.MeasureString(CellText, AppState.SmallBodyFont).Width
        ' Right-aligns the stamp. For example, MarginLeft 10, PrintHeight 200 and width 50 give
        ' 159, so the text ends one unit before MarginLeft + PrintHeight.
        CellLeft = MarginLeft + PrintHeight - TextWidth - 1
        CellTop = TableTop - 5
        e1.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, CellTop)

        CellText = TitleTextBox.Text
        CellLeft = MarginLeft + 1
        e1.DrawString(CellText, AppState.SmallBodyFont, Brushes.Black, CellLeft, CellTop)

        CellText = AppState.Text37
        TextWidth = e1.MeasureString(CellText, AppState.HeadingFont).Width
        ' Centres the heading on MarginLeft + PrintHeight / 2 by subtracting half its measured
        ' width.
        CellLeft = MarginLeft + (PrintHeight / 2) - (TextWidth / 2)
        CellTop = TableTop - 17
        e1.DrawString(CellText, AppState.HeadingFont, Brushes.Black, CellLeft, CellTop)

        ''よろずやを縦に印字
        stampX = CShort(MarginLeft - 3.5)
        stampY = CShort(TableTop + 10.6)

        ' These transforms apply in order, so the string is drawn at stampX, stampY with a doubled
        ' x scale and turned 270 degrees.
        e1.TranslateTransform(stampX, stampY)
        e1.ScaleTransform(2.0, 1.0)
        e1.RotateTransform(270)
        e1.DrawString(" よろずや 2019", AppState.MicroFont, Brushes.Black, 0, 0)
        ' Clears the rotation and scaling so later text is not rotated; the next line then sets a
        ' fixed offset.
        e1.ResetTransform()
        e1.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)

        CellLeft = MarginLeft + 81
        CellTop = TableTop - 3.0
        '作業の対象印字
        CellText = AppState.ReportFolder
        e1.DrawString(CellText, AppState.TinyFont, Brushes.Black, CellLeft, CellTop)

        '指定されている出力先フォルダを印字
        CellTop = CellTop - 2.3
        CellText = "現在のﾃﾞｰﾀﾌｫﾙﾀﾞｰ"
        e1.DrawString(CellText, AppState.TinyFont, Brushes.Black, CellLeft, CellTop)

    End Sub
    Private Sub DrawTitleStamp(ByVal e1 As Object)

        'プリントイメージの設定
        TableTop = 15

        DrawTable(e1)

    End Sub

End Class
