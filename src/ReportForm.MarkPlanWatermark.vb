' Stamps the trial-period text as a watermark when AppState.TitleText marks an unregistered user;
' a registered user gets nothing drawn. The surface is late-bound, so its drawing calls resolve at
' run time.
Partial Public Class ReportForm
    Inherits Form

    Private Sub DrawWatermark(ByVal target As Object)
        Select Case AppState.TitleText
            Case "登録ﾕｰｻﾞｰ"
            Case "未登録ﾕｰｻﾞｰ"

                ' Four copies, each 20 right and 25 down from the last: i=1 lands at (_leftMargin,
                ' Measure11+10), i=4 at (_leftMargin+60, Measure11+85).
                For i = 1 To 4
                    _currentText = "試用期間中"
                    _measuredWidth = target.MeasureString(_currentText, AppState.TinyFont).Width
                    _currentX = _leftMargin + (i * 20) - 20
                    Offset = AppState.Measure11 + (i * 25) - 15
                    target.TranslateTransform(_currentX, Offset)
                    ' Scaling only Y draws the text twice as tall.
                    target.ScaleTransform(1.0, 2.0)
                    target.DrawString(_currentText, AppState.TitleFont, Brushes.Black, 0, 0)
                    ' Resetting keeps offsets from piling up across copies.
                    target.ResetTransform()
                Next

                _currentText = "試用期間中"
                _measuredWidth = target.MeasureString(_currentText, AppState.TinyFont).Width
                _currentX = _leftMargin + 5
                Offset = AppState.Measure11 + 100
                target.TranslateTransform(_currentX, Offset)
                target.ScaleTransform(1.0, 2.0)
                target.DrawString(_currentText, AppState.TitleFont, Brushes.Black, 0, 0)
                target.ResetTransform()

                _currentX = _leftMargin + 40
                Offset = AppState.Measure11 + 150
                ' Both 0 and 360 run, so 13 copies fan around one point.
                For i = 0 To 360 Step 30
                    target.TranslateTransform(_currentX, Offset)
                    target.ScaleTransform(1.0, 1.0)
                    target.RotateTransform(i)
                    target.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    target.ResetTransform()
                Next
                ' This shift is not reset, so it stays on the surface after the method returns.
                target.TranslateTransform(-AppState.Measure01, -AppState.Measure02)
                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

End Class
