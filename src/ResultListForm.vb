''' <summary>
''' Keeps ResultList and CloseButton fitted to the window height on load and after each resize.
''' Closing stores the window's position and height in AppState, marks it closed, and focuses
''' CuttingPlanForm's grid.
''' </summary>
Public Class ResultListForm

    ''' <summary>
    ''' リサイズ終了時
    ''' </summary>
    Private Sub Form29_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        LayoutControls()
    End Sub

    ''' <summary>
    ''' F29_取合い結果より
    ''' </summary>
    Private Sub Form29_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LayoutControls()
    End Sub

    ''' <summary>
    ''' リサイズとロードの重複部分
    ''' </summary>
    Public Sub LayoutControls()

        ' For a 500-high form with a 30-high button, the button top is 428 and the list spans 20
        ' to 422.
        CloseButton.Top = Me.Height - CloseButton.Height - 42
        ResultList.Top = 20
        ResultList.Height = Me.Height - CloseButton.Height - 68

    End Sub

    ''' <summary>
    ''' F29_取合い結果より
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        'F2_登録へ
        MaterialPlanForm.DetailList.Hide()

        ' Count18, Count17 and Count19 receive top, left and height. The width is not saved.
        AppState.Count18 = Me.Top
        AppState.Count17 = Me.Left
        AppState.Count19 = Me.Height
        AppState.Text46 = "閉じた状態"
        AppState.CurrentProjectName = AppState.CurrentProjectName
        CuttingPlanForm.MainGrid.Focus()
        ' The form is hidden, not disposed, so the same instance stays available.
        Me.Hide()
    End Sub

End Class
