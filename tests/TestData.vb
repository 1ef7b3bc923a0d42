<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts each test on a fresh copy of the shipped data folder, as the program is started
''' from its data folder. The copy's path holds a '.', as a temporary folder's may. Its program-folder line (6) points
''' into the copy, as an install does, and its report-folder line (7) holds what the program writes back at its exit.
''' Modal message boxes and dialogs are answered by <see cref="Answer"/>.
''' </summary>
Module TestData

    ''' <summary>Caption and text of each message box or dialog that was answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly _answers As New Queue(Of Func(Of Form, Boolean))
    Private WithEvents _timer As Timer

    Private _handlerError As Exception

    Sub New()
        ' An exception in an event handler fails the test (at the next Pump) instead of waiting in
        ' the error dialog.
        AddHandler Application.ThreadException, Sub(sender, e) If _handlerError Is Nothing Then _handlerError = e.Exception
    End Sub

    Public Function StartInDataCopy() As String
        CloseAllForms()
        Dim source As String = Path.Combine(RepoRoot(), "data")
        Dim target As String = Path.Combine(Path.GetTempPath(), "app-printing." & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(source, target)
        Dim driveFile As String = Path.Combine(target, "諸設定", "F01_ﾄﾞﾗｲﾌﾞ.DAT")
        Dim lines() As String = File.ReadAllLines(driveFile)
        For i As Integer = 0 To lines.Length - 1
            If lines(i).StartsWith("""(6),") Then lines(i) = """(6),ﾌﾟﾛｸﾞﾗﾑﾌｫﾙﾀﾞ=" & target & """"
            If lines(i).StartsWith("""(7),") Then lines(i) = """(7),ﾚﾎﾟｰﾄﾌｫﾙﾀﾞ=" & target & "\ﾃﾞｰﾀ"""
        Next
        File.WriteAllLines(driveFile, lines)
        Directory.SetCurrentDirectory(target)
        Messages.Clear()
        _answers.Clear()
        StartTimer()
        Return target
    End Function

    ''' <summary>
    ''' Disposes every default form instance a test left, so the next start loads afresh. Dispose
    ''' raises no FormClosing, so the main window's exit (which ends the process) does not run.
    ''' </summary>
    Public Sub CloseAllForms()
        Dim forms As Object = App.Printing.My.MyProject.Forms
        For Each p As Reflection.PropertyInfo In forms.GetType().GetProperties()
            If p.CanWrite AndAlso GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(forms, Nothing, Nothing)
        Next
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            f.Dispose()
        Next
    End Sub

    Public Function RepoRoot() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(d.FullName, "data", "諸設定"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>Opens the main window from the program's start, as the program does.</summary>
    Public Function StartProgram() As App.Printing.MainForm
        StartInDataCopy()
        Dim main As App.Printing.MainForm = App.Printing.My.MyProject.Forms.MainForm
        main.Show()
        Pump()
        Return main
    End Function

    ''' <summary>Queues the answers for the next modal message boxes or dialogs, in order.</summary>
    Public Sub Answer(ParamArray results() As DialogResult)
        For Each r As DialogResult In results
            _answers.Enqueue(Box(r))
        Next
        StartTimer()
    End Sub

    ''' <summary>
    ''' Queues answering steps for the next modal windows, in order: each step takes the open modal
    ''' window and answers it (True), or leaves it for later (False).
    ''' </summary>
    Public Sub Answer(ParamArray steps() As Func(Of Form, Boolean))
        For Each s As Func(Of Form, Boolean) In steps
            _answers.Enqueue(s)
        Next
        StartTimer()
    End Sub

    ''' <summary>A message box (or any dialog) closed with the given result.</summary>
    Public Function Box(result As DialogResult) As Func(Of Form, Boolean)
        Return Function(f)
                   f.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>A file dialog (Mono's FileDialog) answered with the given full path.</summary>
    Public Function FileName(dialog As FileDialog, fullPath As String) As Func(Of Form, Boolean)
        Return Function(f)
                   Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
                   Dim combo As ComboBox = CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox)
                   If combo.FindForm() IsNot f Then Return False
                   combo.Text = fullPath
                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                   Return True
               End Function
    End Function

    Private Sub StartTimer()
        If _timer Is Nothing Then
            _timer = New Timer With {.Interval = 50}
            _timer.Start()
        End If
    End Sub

    Private _unansweredSince As Date = Date.MaxValue

    ''' <summary>
    ''' Answers the next modal window with the next queued answer. A modal window that no answer
    ''' meets for 10 s is cancelled and recorded as "UNANSWERED", so a test fails instead of hanging.
    ''' </summary>
    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim text As String = f.Text
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If field IsNot Nothing Then text &= ": " & CStr(field.GetValue(f))
            If _answers.Count > 0 AndAlso _answers.Peek()(f) Then
                Messages.Add(text)
                _answers.Dequeue()
                _unansweredSince = Date.MaxValue
            ElseIf _unansweredSince = Date.MaxValue Then
                _unansweredSince = Now
            ElseIf (Now - _unansweredSince).TotalSeconds > 10 Then
                Messages.Add("UNANSWERED " & text)
                f.DialogResult = DialogResult.Cancel
                _unansweredSince = Date.MaxValue
            End If
            Return
        Next
        _unansweredSince = Date.MaxValue
    End Sub

    ''' <summary>Runs the message loop until the condition holds (or the seconds pass).</summary>
    Public Sub Wait(condition As Func(Of Boolean), Optional seconds As Integer = 5)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Pump()
            If condition() Then Return
            Threading.Thread.Sleep(20)
        Loop While Now < until
    End Sub

    ''' <summary>A key typed into a control: its KeyPress handlers run as for a real key.</summary>
    Public Sub Key(target As Control, ch As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New KeyPressEventArgs(ch)})
        Pump()
    End Sub

    Public Sub Pump()
        Try
            For i As Integer = 1 To 20
                Application.DoEvents()
            Next
            If _handlerError IsNot Nothing Then Throw New Exception("An event handler failed: " & _handlerError.Message, _handlerError)
        Catch
            ' The failed windows' timers would go on failing: close them, then fail the test.
            _handlerError = Nothing
            CloseAllForms()
            Throw
        End Try
    End Sub
End Module
