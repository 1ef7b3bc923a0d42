''' <summary>
''' Lists the fixed-length records of the random-access file CuttingData.flnpat and lets the user
''' move the selected record up or down. Each move swaps two entries of CuttingData.noksa, writes
''' the whole array back to the file with hwcwrite, rereads it with hwcsel to rebuild the list, and
''' reselects the moved entry. siindex24 holds the 1-based record number of the selection, and
''' csfln24 holds the record count. Leaving through hwcfrom reselects an item in GroupEditorForm,
''' shows that form and disposes this one.
''' </summary>
Public Class ReorderForm
  ''' <summary>
  ''' Record count, computed from the file length and the record length, and used as the upper bound
  ''' for moves.
  ''' </summary>
  Private csfln24 As Integer
  Private scindex24 As Integer
  ''' <summary>
  ''' 1-based record number of the current list selection, kept in step by SelectedIndexChanged.
  ''' </summary>
  Private siindex24 As Integer
  ''' <summary>
  ''' Position before the pending move, used as the other end of the swap and restored when a move
  ''' is refused.
  ''' </summary>
  Private ensiindex24 As Integer
  ''' <summary>
  ''' Stays "終了No" until hwcfrom runs, so FormClosing returns to the group editor only when the exit
  ''' button has not already done it.
  ''' </summary>
  Private owari24 As String

  Private Sub Form24_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If owari24 = "終了No" Then Call hwcfrom()
  End Sub

  Private Sub Form24_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    owari24 = "終了No"
    KeyLabel.Text = "F24"

    Me.CenterToScreen()
    Call hwcsel()
    ' noksb(1) must exist before any move, since it is the temporary slot for the swap.
    ReDim CuttingData.noksb(1)
  End Sub

  Private Sub hwcsel()

    ItemListBox.Items.Clear()
    ' Records are stored from index 1 and index 0 stays unused. The array is trimmed to the real
    ' count once reading is done.
    ReDim CuttingData.noksa(1000)

    Dim fln As Short = FreeFile()
    FileOpen(fln, CuttingData.flnpat, OpenMode.Random, , , Len(CuttingData.bufhbn))
    ' For example, a 2400-byte file with 80-byte records gives 30 records.
    csfln24 = LOF(fln) \ Len(CuttingData.bufhbn)
    For ie As Integer = 1 To csfln24
      FileGet(fln, CuttingData.bufhbn, ie)
      CuttingData.noksa(ie) = CuttingData.bufhbn
      Dim sfln As String = ""
      sfln = Trim(CuttingData.noksa(ie).Kana)
      ' "Non99" is the stored marker for an empty Kana. It is blanked in memory, and hwcwrite
      ' writes it back for any blank value.
      If sfln = "Non99" Then
        CuttingData.noksa(ie).Kana = ""
      End If
    Next ie
    FileClose(fln)

    ReDim Preserve CuttingData.noksa(csfln24)
    For kfx As Integer = 1 To csfln24
      Dim ie As Short = CShort(kfx)
      Dim sbuhin As String = Trim(CuttingData.noksa(ie).PartCode)
      Dim seigen As String = Trim(CuttingData.noksa(ie).PartName)
      Dim skokinfa As String = Trim(CuttingData.noksa(ie).Kana)
      Dim sHeigen As Single = CuttingData.noksa(ie).Factor
      Dim s1 As String = ""
      s1 = s1 & (ie.ToString).PadLeft(3, " ") & "  "
      '・　英語名
      Dim s10 As String = sbuhin
      ' Width is counted in Shift_JIS bytes, so a 3-byte code such as "AB1" gets 3 leading spaces
      ' and right-aligns in a 6-column field.
      Dim y As Short = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(s10)
      Dim hs0 As String = (New String(" ", 6 - y)) & sbuhin
      s1 = s1 & hs0 & "  "
      '・　汎用仮名()
      Dim s11 As String = ""
      If skokinfa = "" Then
        s11 = ""
      Else
        s11 = "(" & skokinfa & ")"
      End If
      '・　英語(汎用仮名)を文字次数24まで空白文字埋め
      s11 = seigen & s11
      ' PadRight counts characters, not bytes, so full-width names shift the factor column.
      s1 = s1 & s11.PadRight(24, " ")
      '・　公式乗率
      s1 = s1 & sHeigen.ToString
      ItemListBox.Items.Add(s1)
    Next kfx
  End Sub

  Private Sub hwcwrite()
    ItemListBox.Items.Clear()
    Dim fln As Short = FreeFile()
    FileOpen(fln, CuttingData.flnpat, OpenMode.Random, , , Len(CuttingData.bufhbn))
    For ie As Integer = 1 To csfln24
      ' Every record is written back at its array index, so the file order becomes the current
      ' in-memory order.
      CuttingData.bufhbn = CuttingData.noksa(ie)
      If Trim(CuttingData.noksa(ie).Kana) = "" Then
        CuttingData.bufhbn.Kana = "Non99"
      End If
      FilePut(fln, CuttingData.bufhbn, ie)
    Next ie


    FileClose(fln)
    AppState.CurrentProjectName = AppState.CurrentProjectName
  End Sub
  Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
    Call hwcfrom()
  End Sub

  Private Sub hwcfrom()
    owari24 = "終了OK"

    Dim ix As Integer = AppState.Count11 - 1
    ' Selecting the middle item first makes the next assignment a real change in most cases, so
    ' GroupEditorForm's SelectedIndexChanged handling runs for ix.
    My.Forms.GroupEditorForm.ItemsList.SelectedIndex = Int(My.Forms.GroupEditorForm.ItemsList.Items.Count / 2)
    My.Forms.GroupEditorForm.ItemsList.SelectedIndex = ix
    AppState.CurrentProjectName = AppState.CurrentProjectName
    ReDim CuttingData.noksa(1)

    My.Forms.GroupEditorForm.Show()
    My.Forms.GroupEditorForm.TopPrintRadio.Focus()
    Me.Dispose()
  End Sub

  Private Sub MoveUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpButton.Click
    Dim kotei As String = ""
    Dim fsIndex As Short = CuttingData.sfcsindex
    If ItemListBox.SelectedIndex = -1 Then
      kotei = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
      kotei = kotei & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
      MsgBox(kotei, , "移動したい項目を選択")
      Exit Sub
    End If

    ' Moving record 5 up gives ensiindex24 = 5 and siindex24 = 4. Records 4 and 5 are swapped, and
    ' list index 3 is reselected.
    ensiindex24 = siindex24
    siindex24 = siindex24 - 1

    ' Record 1 is already at the top, so the move is refused and the selection number restored.
    If siindex24 = 0 Then
      kotei = "  最上位にありますので" & vbCrLf & vbCrLf
      kotei = kotei & "それ以上移動不可能です。" & vbCrLf & vbCrLf
      MsgBox(kotei, , "移動不可能")
      siindex24 = ensiindex24
      Exit Sub
    End If

    CuttingData.noksb(1) = CuttingData.noksa(siindex24)
    CuttingData.noksa(siindex24) = CuttingData.noksa(ensiindex24)
    CuttingData.noksa(ensiindex24) = CuttingData.noksb(1)

    Dim six As Short = siindex24
    ItemListBox.Visible = False

    ' Writing and then rereading makes the displayed numbers and text match the file. The list is
    ' hidden while it is emptied and refilled.
    Call hwcwrite()
    ItemListBox.Items.Clear()

    Call hwcsel()
    ' Clearing the list raises SelectedIndexChanged and resets siindex24, so the saved value is
    ' put back.
    siindex24 = six
    ItemListBox.SelectedIndex = siindex24 - 1
    ItemListBox.Visible = True
  End Sub

  Private Sub MoveDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDownButton.Click
    Dim kotei As String = ""
    If ItemListBox.SelectedIndex = -1 Then
      kotei = "『読込み項目と順序』　欄内をｸﾘｯｸし" & vbCrLf & vbCrLf
      kotei = kotei & " 移動したい項目を選択して下さい。" & vbCrLf & vbCrLf
      MsgBox(kotei, , "移動したい項目を選択")
      Exit Sub
    End If

    ensiindex24 = siindex24
    siindex24 = siindex24 + 1
    ' The last record, number csfln24, cannot move down.
    If siindex24 > csfln24 Then
      kotei = "  最下位にありますので" & vbCrLf & vbCrLf
      kotei = kotei & "それ以上移動不可能です。" & vbCrLf & vbCrLf
      MsgBox(kotei, , "移動不可能")
      siindex24 = ensiindex24
      Exit Sub
    End If

    CuttingData.noksb(1) = CuttingData.noksa(siindex24)
    CuttingData.noksa(siindex24) = CuttingData.noksa(ensiindex24)
    CuttingData.noksa(ensiindex24) = CuttingData.noksb(1)

    Dim six As Short = siindex24
    ItemListBox.Visible = False
    Call hwcwrite()
    ItemListBox.Items.Clear()
    Call hwcsel()
    siindex24 = six
    ItemListBox.SelectedIndex = siindex24 - 1
    ItemListBox.Visible = True

  End Sub

  Private Sub ItemListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemListBox.SelectedIndexChanged
    ' Converts the 0-based list index to a record number. With no selection the index is -1, which
    ' gives 0.
    Dim selNo As Short = CShort(ItemListBox.SelectedIndex + 1)
    siindex24 = selNo
  End Sub
End Class
