Public Class ImportDataTests

    Private Shared ReadOnly Forms As App.Printing.My.MyProject.MyForms = App.Printing.My.MyProject.Forms

    <Fact>
    Public Sub Smoke()
        Dim log As New List(Of String)
        TestData.StartInDataCopy()
        Dim main = Forms.MainForm
        Try
            main.Show()
        Catch ex As Exception
            log.Add("start " & ex.Message)
        End Try
        For k As Integer = 1 To 5
            Try
                TestData.Pump()
            Catch ex As Exception
                log.Add("pump " & ex.Message)
            End Try
        Next
        Dim tries() As Action = {
            Sub() main.ToolStripButton11.PerformClick(),
            Sub() Forms.ClipboardImportForm.ExitButton.PerformClick(),
            Sub() main.ToolbarButtonFive.PerformClick(),
            Sub() Forms.DataFolderForm.ExitEditButton.PerformClick(),
            Sub() main.ToolbarButtonTwo.PerformClick(),
            Sub() Forms.DetailPrintForm.ExitButton.PerformClick(),
            Sub() main.ToolMenuItemThirteen.PerformClick(),
            Sub() Forms.DataCopyForm.CloseButton.PerformClick(),
            Sub() main.ToolbarButtonOne.PerformClick(),
            Sub() Forms.InputForm.Show(),
            Sub() Forms.InputForm.CancelButton.PerformClick()}
        For i As Integer = 0 To tries.Length - 1
            Try
                tries(i)()
                TestData.Pump()
                log.Add(i & " ok")
            Catch ex As Exception
                log.Add(i & " " & ex.ToString())
            End Try
        Next
        File.WriteAllLines("/tmp/g/smoke.txt", log)
    End Sub
End Class
