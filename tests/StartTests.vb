''' <summary>
''' Starts the program on a fresh data copy and checks that the main window and both list windows
''' show, that Option03 holds 諸設定, and that the title reads 未登録ﾕｰｻﾞｰ.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithItsListWindowsUnregistered()
        Dim main = TestData.StartProgram()
        Dim forms = App.Printing.My.MyProject.Forms

        Assert.True(main.Visible)
        Assert.True(forms.MaterialMasterForm.Visible)
        Assert.True(forms.MaterialForm.Visible)
        Assert.Equal("諸設定", AppState.Option03)
        Assert.Equal("未登録ﾕｰｻﾞｰ", AppState.TitleText)
    End Sub
End Class
