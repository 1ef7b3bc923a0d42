Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithItsListWindowsUnregistered()
        TestData.StartInDataCopy()
        Dim forms = App.Printing.My.MyProject.Forms
        forms.MainForm.Show()
        TestData.Pump()

        Assert.True(forms.MainForm.Visible)
        Assert.True(forms.MaterialMasterForm.Visible)
        Assert.True(forms.MaterialForm.Visible)
        Assert.Equal("諸設定", AppState.Option03)
        Assert.Equal("未登録ﾕｰｻﾞｰ", AppState.TitleText)
        forms.MainForm.Close()
    End Sub
End Class
