' Edits and picks from an ordered list of material names kept in CuttingData.zai, which is 1-based
' with its count in CuttingData.zaino. MaterialList shows that list, and list row i matches array
' slot i+1. Selecting a row copies the name into CuttingData.selectedzai and the main form's
' TextBox9. The move, insert and delete handlers first rewrite the array, then call
' RefreshMaterialList to rebuild the rows, and only then set SelectedIndex. That last step raises
' the selection handler, which refreshes selectedzai.
Option Explicit On
Public Class MaterialForm

    Private Sub MaterialList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialList.SelectedIndexChanged
        ' Turns the 0-based row index into the 1-based array slot. For example, row 0 maps to
        ' zai(1).
        Dim rtid As Short = MaterialList.SelectedIndex + 1
        CuttingData.selectedzai = CuttingData.zai(rtid)

        ' PathPart04 follows the selection only when PathPart05 is "許可する". When it is "許可しない",
        ' PathPart04 is left unchanged.
        Select Case AppState.PathPart05
            Case "許可しない"
            Case "許可する"
                AppState.PathPart04 = Trim(CuttingData.selectedzai)
        End Select

        My.Forms.MainForm.TextBox9.Text = CuttingData.selectedzai
        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub

    Private Sub NoMaterialButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoMaterialButton.Click
        CuttingData.selectedzai = "材質指定無し"
        My.Forms.MainForm.TextBox9.Text = CuttingData.selectedzai
    End Sub

    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        Dim x As Short
        Dim y As Short
        Dim tmp As String

        ' Here x is the 0-based row and y is the matching array slot. The selected entry zai(y)
        ' swaps with the one above it, zai(y-1). For example, with x=2, zai(3) and zai(2) swap,
        ' and row 1 is then selected. On the first row, or with no selection, it only beeps.
        x = MaterialList.SelectedIndex
        y = x + 1
        Select Case x
            Case Is <= 0
                System.Media.SystemSounds.Hand.Play()
            Case Else
                tmp = CuttingData.zai(y - 1)
                CuttingData.zai(y - 1) = CuttingData.zai(y)
                CuttingData.zai(y) = tmp

                Call RefreshMaterialList()
                x = x - 1
        End Select
        ' In the beep case x is unchanged, so the selection stays where it was.
        MaterialList.SelectedIndex = x
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        Dim x As Short
        Dim y As Short
        Dim l As Short
        Dim tmp As String


        ' Swaps zai(y) with the entry below, zai(y+1). With 5 rows, x=4 is the last row and only
        ' beeps. With x=1, zai(2) and zai(3) swap and row 2 becomes selected.
        l = MaterialList.Items.Count
        x = MaterialList.SelectedIndex
        y = x + 1

        Select Case x
            Case Is >= l - 1
                System.Media.SystemSounds.Hand.Play()
            Case Else
                tmp = CuttingData.zai(y + 1)
                CuttingData.zai(y + 1) = CuttingData.zai(y)
                CuttingData.zai(y) = tmp

                Call RefreshMaterialList()
                x = x + 1
                MaterialList.SelectedIndex = x
        End Select

    End Sub

    Private Sub MaterialForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ResizeMaterialList()
        ButtonToolTip.SetToolTip(UpButton, "左のﾘｽﾄをｸﾘｯｸ後上ﾎﾞﾀﾝを押すと､ﾘｽﾄ内の位置を上に上げます．")
    End Sub

    Public Sub ResizeMaterialList()
        ' Keeps the list 50 pixels shorter than the form.
        MaterialList.Height = Me.Height - 50
    End Sub

    Private Sub MaterialForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Layout is saved only once startup has reached "起動完了". Top, Left and Height go into
        ' settings 16, 17 and 18.
        If AppState.StartupStatus = "起動完了" Then
            Call ResizeMaterialList()
            AppState.ShortSetting16 = Me.Top
            AppState.ShortSetting17 = Me.Left
            AppState.ShortSetting18 = Me.Height
        End If
    End Sub

    Public Sub RefreshMaterialList()
        Dim x As Integer
        Dim y As Short
        Dim stxt As String

        MaterialList.Items.Clear()
        ' Each row is the 1-based number, padded to two characters, then two spaces and the name.
        ' For example, 7 gives " 7  name" and 12 gives "12  name". Math.Max stops the pad count
        ' from going negative for numbers of three or more digits.
        For x = 1 To CuttingData.zaino
            CuttingData.selectedzai = CuttingData.zai(x)

            stxt = Trim(Str(x))
            y = Len(stxt)
            stxt = New String(" ", Math.Max(0, 2 - y)) + stxt + "  " + CuttingData.selectedzai

            MaterialList.Items.Add(stxt)
        Next

        ' Selecting row 0 raises the selection handler, so selectedzai ends as the first name, not
        ' the last one assigned in the loop.
        If MaterialList.Items.Count > 0 Then
            MaterialList.SelectedIndex = 0
        End If
    End Sub

    Public Sub SelectCurrentMaterial()
        Dim x As Integer
        Dim lk As String
        Dim selected_point As Integer = 0

        Call RefreshMaterialList()
        ' Selects the first entry whose trimmed name equals PathPart04. If nothing matches, row 0
        ' stays selected.
        For x = 1 To CuttingData.zaino
            lk = Trim(CuttingData.zai(x))
            If lk = AppState.PathPart04 Then
                selected_point = x - 1
                Exit For
            End If
        Next
        If MaterialList.Items.Count > 0 Then
            MaterialList.SelectedIndex = selected_point
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        '削除 
        Dim sp As String
        Dim dmy As Integer
        Dim w As Short
        Dim x As Integer
        Dim lk As String
        Dim deleted_zaiid As Short
        Dim z(CuttingData.zaino) As String

        sp = "『 " + CuttingData.selectedzai + " 』 を、削除します、よろしいですか？"
        ' The default button is No (Button2), so a stray Enter does not delete.
        dmy = CInt(MessageBox.Show(sp, "材質の削除", MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2))

        Select Case dmy

            Case MsgBoxResult.Yes 'YES
                ' 削除
                For x = 1 To CuttingData.zaino
                    z(x) = CuttingData.zai(x)
                Next x

                ' Copies every entry that does not equal selectedzai back into zai from slot 1
                ' onward. Every matching entry is dropped, and deleted_zaiid keeps the 0-based row
                ' of the last match.
                w = 0
                For x = 1 To CuttingData.zaino
                    lk = z(x)
                    If lk = CuttingData.selectedzai Then
                        deleted_zaiid = x - 1
                    Else
                        w = w + 1
                        CuttingData.zai(w) = z(x)
                    End If
                Next
                CuttingData.zaino = w
                Call RefreshMaterialList()
                ' Clamps the selection to the new last row. For example, deleting row 4 of 5
                ' leaves zaino=4, so row 3 is selected. Deleting row 1 selects the entry that
                ' moved up into row 1. An emptied list gives -1, which clears the selection.
                If deleted_zaiid >= CuttingData.zaino - 1 Then
                    deleted_zaiid = CuttingData.zaino - 1
                End If
                MaterialList.SelectedIndex = deleted_zaiid

            Case MsgBoxResult.No

                System.Media.SystemSounds.Hand.Play()
        End Select
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' 追加
        Dim sp As String
        Dim dmy As Integer
        Dim w As Short
        Dim x As Integer
        Dim lk As String
        Dim added_zaiid As Short

        If NameTextBox.Text = "" Then
            ' The box turns yellow only while the message is shown.
            NameTextBox.BackColor = Color.Yellow
            sp = "新しく追加する材質を上の空欄に記入した後で、『 追加 』 ﾎﾞﾀﾝを押して下さい。"
            dmy = CInt(MessageBox.Show(sp, "材質の追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
            NameTextBox.BackColor = Color.White
            Exit Sub
        End If

        Dim z(CuttingData.zaino + 1) As String

        sp = "『 " + CuttingData.selectedzai + " 』 の前に、新しい材質を追加します、よろしいですか？"
        dmy = CInt(MessageBox.Show(sp, "材質の追加", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1))

        Select Case dmy

            Case MsgBoxResult.Yes 'YES
                ' 追加
                For x = 1 To CuttingData.zaino
                    z(x) = CuttingData.zai(x)
                Next x
                ' ReDim without Preserve discards the old contents, which is why the names were
                ' copied into z first.
                ReDim CuttingData.zai(CuttingData.zaino + 1)
                w = 0
                ' Writes the new trimmed name just before the entry equal to selectedzai. For
                ' example, with 3 names and zai(2) selected, the result is zai(1), new, old
                ' zai(2), old zai(3), and row 1 is selected.
                For x = 1 To CuttingData.zaino
                    lk = z(x)
                    If lk = CuttingData.selectedzai Then
                        w = w + 1
                        CuttingData.zai(w) = Trim(NameTextBox.Text)
                        added_zaiid = x - 1
                    End If
                    w = w + 1
                    CuttingData.zai(w) = z(x)
                Next
                ' If no entry matched selectedzai, as with "材質指定無し", w still equals zaino. The new
                ' name is then appended at the end.
                If w = CuttingData.zaino Then
                    w = w + 1
                    CuttingData.zai(w) = Trim(NameTextBox.Text)
                    added_zaiid = w - 1
                End If
                NameTextBox.Text = ""
                CuttingData.zaino = CuttingData.zaino + 1
                Call RefreshMaterialList()

                MaterialList.SelectedIndex = added_zaiid

            Case MsgBoxResult.No

                System.Media.SystemSounds.Hand.Play()
        End Select
    End Sub

    Private Sub ButtonToolTip_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ButtonToolTip.Popup

    End Sub
End Class
