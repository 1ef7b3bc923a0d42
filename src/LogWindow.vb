''' <summary>
''' The screen-ID and access log: each screen sets its ID ("F10", "F31" …) at Load and logs the access.
''' Setting the ID loads the screen's sort conditions (PartMaterialSortForm.LoadSettingsFile).
''' The window is not shown; it keeps the lines it was given.
''' </summary>
Public Class LogWindow
    Inherits System.Windows.Forms.Form

    Private ReadOnly _lines As New System.Windows.Forms.ListBox With {.Dock = DockStyle.Fill}
    Private _screenId As String = ""

    Public Sub New()
        Controls.Add(_lines)
        Text = "ﾛｸﾞ"
    End Sub

    Public Sub SetScreenId(ByVal id As String)
        _screenId = id
        My.Forms.PartMaterialSortForm.LoadSettingsFile(id)
    End Sub

    Public Sub WriteAccessLog()
        _lines.Items.Add(Now.ToString("yyyy/MM/dd HH:mm:ss") & "  " & _screenId)
    End Sub
End Class
