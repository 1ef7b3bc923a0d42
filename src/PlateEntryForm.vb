''' <summary>
''' Collects a steel plate's width and height for the current part and computes the weight of one
''' plate. While it is shown, it stays on top and disables the main, material and group-list forms.
''' Enter in the width box stores the width and moves to the height box. Enter there runs
''' CalculateWeight, which turns the area into a weight through DecimalRounder and WeightCalculator.
''' Confirm copies the size text and weight back to MainForm when an entry mode is active, and
''' either button re-enables the other forms before closing.
''' </summary>
Public Class PlateEntryForm

    ''' <summary>
    ''' Holds the size text built in CalculateWeight; ConfirmButton_Click copies it to MainForm, so
    ''' it holds nothing until a calculation has run.
    ''' </summary>
    Dim sizeText As String

    Private Sub Form05_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.TopMost = True
        AppState.Caption01 = "ﾌｫｰﾑ表示中"
        My.Forms.MaterialMasterForm.GroupListBox.Enabled = False
        AppState.Caption02 = "重量計算前"

        My.Forms.MainForm.Enabled = False
        My.Forms.MaterialForm.Enabled = False
        Me.CenterToScreen()

        PartNameLabel.Text = CuttingData.PartName
        QuantityLabel.Text = CuttingData.UnitWeight
        UnitModeLabel.Text = AppState.LabelText04

        ResultLabel.Text = ""
        CalculatedSizeLabel.Text = ""

        ' The warning colour marks the box that expects input next; each Enter moves it on to the
        ' next box.
        PlateWidthBox.BackColor = AppState.WarningColor
        PlateWidthBox.Focus()

        ' A zero offset leaves the box empty, and any other value is prefilled; OffsetY fills the
        ' width box and OffsetX fills the height box.
        If AppState.OffsetY = 0 Then
        Else
            PlateWidthBox.Text = AppState.OffsetY
        End If

        If AppState.OffsetX = 0 Then
        Else
            PlateHeightBox.Text = AppState.OffsetX
        End If


        AppState.CurrentProjectName = AppState.CurrentProjectName

    End Sub


    ''' <summary>
    ''' Selects the first list item whose trimmed text equals "PL", searching from the top; with no
    ''' match the current selection is left as it was.
    ''' </summary>
    Private Sub SelectPlateItem()
        Dim foundIndex As Integer

        Dim targetName As String = "PL"
        Dim searchResult As String = "見つからない"

        For i = 0 To My.Forms.MaterialMasterForm.GroupListBox.Items.Count - 1
            Dim itemName As String  ' 品名

            itemName = Trim(My.Forms.MaterialMasterForm.GroupListBox.Items.Item(i))
            If targetName = itemName Then
                foundIndex = i
                searchResult = "見つかった"
                Exit For
            End If
        Next

        If searchResult = "見つかった" Then
            My.Forms.MaterialMasterForm.GroupListBox.SelectedIndex = foundIndex
        End If
    End Sub

    Private Sub PlateWidthBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PlateWidthBox.KeyPress


        Dim keyText As String
        keyText = e.KeyChar

        Select Case e.KeyChar
            Case ChrW(Keys.Enter) 'Enter キーをコード値に変換

                ' Clearing KeyChar stops the text box from also handling the Enter key.
                e.KeyChar = ChrW(0) 'Enter キーのコード値を消す
                ' Val reads only the leading number, so "1500mm" gives 1500 and text with no
                ' number gives 0; CalculateWeight uses this ScaleX, so a width typed without
                ' pressing Enter is not picked up.
                AppState.ScaleX = Val(PlateWidthBox.Text)

                '枠の色戻す
                PlateWidthBox.BackColor = AppState.BackgroundColor
                PlateHeightBox.BackColor = AppState.WarningColor
                PlateHeightBox.Focus()
                AppState.CurrentProjectName = AppState.CurrentProjectName

        End Select

    End Sub

    Private Sub PlateHeightBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PlateHeightBox.KeyPress


        Dim keyText As String
        keyText = e.KeyChar

        Select Case e.KeyChar
            Case ChrW(Keys.Enter) 'Enter キーをコード値に変換
                e.KeyChar = ChrW(0) 'Enter キーのコード値を消す

                ' Runs the calculation before the caption is set, so the status shows calculated
                ' only after CalculateWeight returns.
                Call CalculateWeight()

                AppState.Caption02 = "重量計算済"

        End Select


    End Sub

    ''' <summary>
    ''' Public, so other code can rerun the calculation with the values currently in the boxes.
    ''' </summary>
    Public Sub CalculateWeight()

        AppState.ScaleY = Val(PlateHeightBox.Text)

        '枠の色戻す
        PlateHeightBox.BackColor = AppState.BackgroundColor

        '確認

        sizeText = CuttingData.PartName & "x" & PlateWidthBox.Text & "x" & PlateHeightBox.Text
        CalculatedSizeLabel.Text = sizeText

        '一枚重量計算
        ResultLabel.Text = ""
        UnitModeLabel.Text = AppState.LabelText04

        '一枚重量を求める
        DecimalRounder.InputValue = (AppState.ScaleX / 1000) * (AppState.ScaleY / 1000)

        'プレ－ト一枚重量計算
        DecimalRounder.RoundByDigits()

        ' A mode other than these two sets neither ZoomRatio nor JisPieceWeight before
        ' ApplyRoundingMode runs.
        Select Case AppState.LabelText04
            Case "四捨五入"
                AppState.ZoomRatio = CType(DecimalRounder.RoundedValue, Single) * CuttingData.UnitWeight    'プレート一枚重量(小数点第二位四捨五入)
            Case "Jis準拠"
                CuttingData.JisPieceWeight = CType(DecimalRounder.TruncatedValue * 1000, Single)
        End Select

        '一枚重量表示
        WeightCalculator.ApplyRoundingMode()
        ResultLabel.Text = CuttingData.PieceWeight

        Dim tempText As String
        tempText = ""

        tempText = tempText

        ConfirmButton.Focus()

    End Sub

    Private Sub ConfirmButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfirmButton.Click

        Me.TopMost = False
        AppState.Caption01 = "ﾌｫｰﾑ非表示中"
        My.Forms.MaterialMasterForm.GroupListBox.Enabled = True
        My.Forms.MainForm.Enabled = True
        My.Forms.MaterialForm.Enabled = True

        ' Only the entry and edit modes receive the result; the form-load state closes without
        ' copying, and any other mode reaches Stop.
        Select Case AppState.OutputFolderName
            Case "新規物件入力中", "後ろに追加中", "最後に追加中", "その行を修正"

                My.Forms.MainForm.TextBox4.Text = sizeText
                My.Forms.MainForm.TextBox7.Text = CuttingData.PieceWeight
                My.Forms.MainForm.TextBox4.BackColor = AppState.BackgroundColor
                My.Forms.MainForm.TextBox6.BackColor = AppState.WarningColor
                My.Forms.MainForm.TextBox6.Focus()

            Case "ﾌｫｰﾑﾛｰﾄﾞ状態"

            Case Else
                Stop
        End Select


        Close()

    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.TopMost = False
        AppState.Caption01 = "ﾌｫｰﾑ非表示中"


        My.Forms.MaterialMasterForm.GroupListBox.Enabled = True
        My.Forms.MainForm.Enabled = True
        My.Forms.MaterialForm.Enabled = True


        Close()

    End Sub

    Private Sub CalculatedSizeLabel_Click(sender As Object, e As EventArgs) Handles CalculatedSizeLabel.Click

    End Sub


    Private Sub PlateHeightBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PlateHeightBox.TextChanged

    End Sub
End Class
