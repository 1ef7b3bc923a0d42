' Stamps a trial-period watermark on a report page when the application title marks an
' unregistered user. Four rosettes of the small label are drawn at fixed offsets from the left
' margin and a vertical reference, then one large label at 75 degrees. Each is placed by resetting
' and rebuilding the graphics transform.
Partial Public Class ReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is used as a Graphics object; startX places only the first rosette and labelX only the
    ''' large label.
    ''' </summary>
    Private Sub DrawWatermark(ByVal g As Object, ByVal startX As Object, ByVal labelX As Object)
        Select Case AppState.TitleText
            ' Registered users get no watermark.
            Case "登録ﾕｰｻﾞｰ"
            Case "未登録ﾕｰｻﾞｰ"
                ' _currentX and Offset are shared fields that are overwritten here.
                _currentX = CSng(startX)
                ' Example: Measure11 100, Measure13 40 and LineHeight 12 give 108.
                Offset = AppState.Measure11 + AppState.Measure13 / 2 - LineHeight
                ' Thirteen passes, at 0 to 360 degrees in 30-degree steps, fan the text around one
                ' origin.
                For i As Integer = 0 To 360 Step 30
                    g.TranslateTransform(_currentX, Offset)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(i)
                    g.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    ' The reset makes each rotation start from the page origin instead of adding
                    ' to the previous one.
                    g.ResetTransform()
                Next i
                _currentX = _leftMargin + 195
                Offset = AppState.Measure11 - 20
                For i As Integer = 0 To 360 Step 30
                    g.TranslateTransform(_currentX, Offset)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(i)
                    g.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next i
                _currentX = _leftMargin + 245
                Offset = AppState.Measure11 + 60
                For i As Integer = 0 To 360 Step 30
                    g.TranslateTransform(_currentX, Offset)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(i)
                    g.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next i
                _currentX = _leftMargin + 170
                Offset = AppState.Measure11 + 100
                For i As Integer = 0 To 360 Step 30
                    g.TranslateTransform(_currentX, Offset)
                    g.ScaleTransform(1.0, 1.0)
                    g.RotateTransform(i)
                    g.DrawString(" 試用期間中", AppState.SmallBodyFont, Brushes.Black, 0, 0)
                    g.ResetTransform()
                Next i
                g.TranslateTransform(labelX + 5, AppState.Measure11 - LineHeight - 5)
                g.ScaleTransform(1.0, 1.0)
                g.RotateTransform(75)
                g.DrawString("試用期間中", AppState.TitleFont, Brushes.Black, 0, 0)
                g.ResetTransform()
                ' g stays shifted by minus Measure01 and minus Measure02, and any later drawing on
                ' g inherits that shift.
                g.TranslateTransform(AppState.Measure01 * -1, AppState.Measure02 * -1)

                AppState.CurrentProjectName = AppState.CurrentProjectName
        End Select
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


End Class
