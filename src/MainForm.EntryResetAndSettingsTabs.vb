Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Not on the form: DecimalRounder leaves the fraction digits of a plate's area here, and
    ''' nothing reads them back.
    ''' </summary>
    Friend ReadOnly FractionTextBox As New TextBox

#Region "入力行の初期設定"

    ''' <summary>
    ''' フォーカス設定を除く、必要な初期設定: every box of the entry row back to the background colour,
    ''' so only the box the caller highlights next stands out.
    ''' </summary>
    Private Sub qm()
        Call ResetDisplay()
    End Sub

    ''' <summary>
    ''' The results of the row just entered are cleared for the next row.
    ''' </summary>
    Private Sub qn()
        Call ClearInput()
    End Sub

    ''' <summary>
    ''' データ無視時の再処理 / 次の行: the next row (or the same row again after "いいえ") begins.
    ''' </summary>
    Private Sub ql()
        Call ShowInputForm()
    End Sub

    Private Sub ResetDisplay()
        For Each box As TextBox In New TextBox() {TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
            box.BackColor = AppState.BackgroundColor
        Next
    End Sub

    ''' <summary>
    ''' Clears what the row computed (unit weight, weight, single/assembly) and the hint box. Mark,
    ''' size, length and count stay: the mark follows NoteText06 when the member changes, and the
    ''' length box clears the count per NoteText07.
    ''' </summary>
    Private Sub ClearInput()
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox10.Text = ""
        TextBox10.TextAlign = HorizontalAlignment.Center
        TextBox12.Text = ""
        TextBox12.BackColor = AppState.BackgroundColor
        TextBox12.Visible = False
    End Sub

    ''' <summary>
    ''' New file: every box of the entry row is emptied.
    ''' </summary>
    Private Sub ClearInputData()
        For Each box As TextBox In New TextBox() {TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10}
            box.Text = ""
        Next
        Call ClearInput()
    End Sub

    ''' <summary>
    ''' Starts the entry of one row: CopyCount becomes the row's number (the callers set it to the
    ''' row before, or lower it by one to enter the same row again), shown in the No box, and the
    ''' mark box is highlighted for input.
    ''' </summary>
    Friend Sub ShowInputForm()
        AppState.CopyCount = AppState.CopyCount + 1
        Select Case AppState.OutputFolderName
            Case "後ろに追加中"
                TextBox2.Text = CStr(AppState.PaperWidth + AppState.PaperHeight + 1)
            Case Else
                TextBox2.Text = CStr(AppState.CopyCount)
        End Select
        Call ResetDisplay()
        TextBox3.BackColor = AppState.WarningColor
        TextBox3.Focus()
        TextBox3.SelectionStart = TextBox3.Text.Length
    End Sub

#End Region

#Region "ﾌｧｲﾙ名の入力"

    ''' <summary>
    ''' Asks the name of a new member file in the data folder. On OK, Option06 (path), ReportFolder,
    ''' Option07 (name before the first dot) and the file-name label are set and the name is
    ''' returned; on cancel the argument becomes "ﾌｧｲﾙ名入力はｷｬﾝｾﾙ".
    ''' </summary>
    Public Sub PromptFileName(ByRef fileName As String)
        Dim pos As Integer
        SaveFileDialog1.InitialDirectory = AppState.ReportFolder
        SaveFileDialog1.Filter = "MEI(*.MEI)|*.MEI"
        SaveFileDialog1.FileName = ""
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            AppState.Option06 = SaveFileDialog1.FileName.Replace("/", "\")
            pos = InStrRev(AppState.Option06, "\")
            AppState.ReportFolder = Mid(AppState.Option06, 1, pos - 1)
            AppState.Option07 = Split(Mid(AppState.Option06, pos + 1), ".")(0)
            Label5.Text = AppState.Option07
            fileName = AppState.Option07
        Else
            fileName = "ﾌｧｲﾙ名入力はｷｬﾝｾﾙ"
        End If
    End Sub

#End Region

#Region "諸管理の設定"

    ''' <summary>
    ''' 設定変更: the radio groups of the main window and of the settings tabs take effect, and the
    ''' settings tabs are shown or put away.
    ''' </summary>
    Private Sub SettingsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        Call ApplySettings()
        TabControl1.Visible = Not TabControl1.Visible
    End Sub

    Private Sub ApplySettings()
        If RadioButton1.Checked Then AppState.LabelText01 = "行う" Else AppState.LabelText01 = "行わない"
        If RadioButton3.Checked Then AppState.LabelText02 = "行う" Else AppState.LabelText02 = "行わない"
        If RadioButton7.Checked Then AppState.LabelText03 = "行う" Else AppState.LabelText03 = "行わない"
        If RadioButton10.Checked Then AppState.LabelText04 = "Jis準拠" Else AppState.LabelText04 = "四捨五入"
        If SettingsRadioOne.Checked Then
            AppState.LabelText05 = "行う"
            Call ShowHelpTooltip()
        Else
            AppState.LabelText05 = "行わない"
            Call HideHelpTooltip()
        End If
        If RadioButton5.Checked Then AppState.LabelText06 = "都度確認" Else AppState.LabelText06 = "確認無し"
        If ListRadioTwo.Checked Then AppState.LabelText07 = "-" Else AppState.LabelText07 = "/"
        If ViewRadioTwo.Checked Then AppState.PathPart02 = "有り" Else AppState.PathPart02 = "無し"
    End Sub

    ''' <summary>
    ''' Reads F01_諸管理.DAT (one value per non-";" line, in the order SaveHistoryData writes) into
    ''' the radio groups, then applies them.
    ''' </summary>
    Private Sub LoadPrintSettings()
        Dim fileNo As Integer
        Dim lineText As String
        Dim itemText As String = ""
        Dim valueText As String
        Dim recNo As Integer = 0

        fileNo = FreeFile()
        FileOpen(fileNo, AppState.MemoFolder & "\F01_諸管理.DAT", OpenMode.Input)
        Do Until EOF(fileNo)
            lineText = LineInput(fileNo)
            Call RegistrationModule.StripEnclosingQuotes(lineText, itemText)
            If Mid(itemText, 1, 1) = ";" Then Continue Do
            valueText = Mid(itemText, InStr(itemText, "=") + 1)
            recNo = recNo + 1
            Select Case recNo
                Case 1 : If valueText = "行う" Then RadioButton1.Checked = True Else RadioButton2.Checked = True
                Case 2 : If valueText = "行う" Then RadioButton3.Checked = True Else RadioButton4.Checked = True
                Case 3 : If valueText = "都度確認" Then RadioButton5.Checked = True Else RadioButton6.Checked = True
                Case 4 : If valueText = "行う" Then RadioButton7.Checked = True Else RadioButton8.Checked = True
                Case 5 : If valueText = "Jis準拠" Then RadioButton10.Checked = True Else RadioButton9.Checked = True
                Case 6 : If valueText = "行う" Then SettingsRadioOne.Checked = True Else SettingsRadioTwo.Checked = True
                Case 7 : If valueText = "着色する" Then ModeRadioOne.Checked = True Else ModeRadioTwo.Checked = True
                Case 8 : If valueText = "-" Then ListRadioTwo.Checked = True Else ListRadioOne.Checked = True
                Case 9 : If valueText = "有り" Then ViewRadioTwo.Checked = True Else ViewRadioOne.Checked = True
                Case 10 : If valueText = "----" Then SecondRadioOne.Checked = True Else SecondRadioTwo.Checked = True
            End Select
        Loop
        FileClose(fileNo)

        Call ApplySettings()
    End Sub

    ''' <summary>
    ''' Writes the radio groups back to F01_諸管理.DAT (keys and comments kept).
    ''' </summary>
    Private Sub SaveHistoryData()
        ReDim AppState.SheetNames(10)
        AppState.SheetNames(1) = AppState.LabelText01
        AppState.SheetNames(2) = AppState.LabelText02
        AppState.SheetNames(3) = AppState.LabelText06
        AppState.SheetNames(4) = AppState.LabelText03
        AppState.SheetNames(5) = AppState.LabelText04
        AppState.SheetNames(6) = AppState.LabelText05
        If ModeRadioOne.Checked Then AppState.SheetNames(7) = "着色する" Else AppState.SheetNames(7) = "行わない"
        AppState.SheetNames(8) = AppState.LabelText07
        AppState.SheetNames(9) = AppState.PathPart02
        AppState.SheetNames(10) = AppState.PathPart06
        Call RegistrationModule.WriteFormattedFile(10, AppState.MemoFolder & "\F01_諸管理.DAT")
        ReDim AppState.SheetNames(1)
    End Sub

    ''' <summary>
    ''' Writes the two input-time choices that LoadInputManagement reads back to
    ''' F01_入力時の管理.DAT.
    ''' </summary>
    Private Sub SaveOptionData()
        ReDim AppState.SheetNames(2)
        AppState.SheetNames(1) = AppState.NoteText06
        AppState.SheetNames(2) = AppState.NoteText07
        Call RegistrationModule.WriteFormattedFile(2, AppState.MemoFolder & "\F01_入力時の管理.DAT")
        ReDim AppState.SheetNames(1)
    End Sub

    ''' <summary>
    ''' Writes back the two folders of F01_ﾄﾞﾗｲﾌﾞ.DAT that change while the program runs: data
    ''' line (6) becomes LogFolder (set to the current folder when the program was moved) and (7)
    ''' ReportFolder (the folder a file was last opened from or saved to). Every other line, the
    ''' registration marks included, is written back as it was read.
    ''' </summary>
    Private Sub SaveWorkData()
        Dim fileNo As Integer
        Dim filePath As String = AppState.MemoFolder & "\F01_ﾄﾞﾗｲﾌﾞ.DAT"
        Dim lines As New List(Of String)
        Dim itemText As String = ""
        Dim recNo As Integer = 0

        fileNo = FreeFile()
        FileOpen(fileNo, filePath, OpenMode.Input)
        Do Until EOF(fileNo)
            Call RegistrationModule.StripEnclosingQuotes(LineInput(fileNo), itemText)
            If Mid(itemText, 1, 1) <> ";" Then
                recNo = recNo + 1
                If recNo = 6 Then itemText = Mid(itemText, 1, InStr(itemText, "=")) & AppState.LogFolder
                If recNo = 7 Then itemText = Mid(itemText, 1, InStr(itemText, "=")) & AppState.ReportFolder
            End If
            lines.Add(itemText)
        Loop
        FileClose(fileNo)

        fileNo = FreeFile()
        FileOpen(fileNo, filePath, OpenMode.Output)
        For Each itemText In lines
            PrintLine(fileNo, """" & itemText & """")
        Next
        FileClose(fileNo)
    End Sub

#End Region

End Class
