' When the exit button is clicked, this sets the closing state, saves the detail file unless the
' flag says it is unneeded, writes each data file in turn, closes both material forms, then ends
' the process.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "

#End Region


    Private Sub OnExitClicked(sender As Object, e As EventArgs) Handles ToolStripButton13.Click

        ExitApplication()

    End Sub
    Sub ExitApplication()

        _closingState = "終了OK"
        ' Only the exact string "保存は不必要" skips the detail save. Any other value triggers
        ' SaveDetailFile.
        Select Case AppState.SaveNotRequired
            Case "保存は不必要"
            Case Else
                SaveDetailFile()
        End Select
        SaveWorkData()
        RewriteConditionFile()
        SaveSettingsFile()
        SaveHistoryData()
        SaveOptionData()
        SaveMaterialMaster()
        SaveMaterials()
        SaveInitData()
        My.Forms.MaterialMasterForm.Close()
        My.Forms.MaterialForm.Close()
        End
    End Sub
End Class
