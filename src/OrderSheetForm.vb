' Handles closing the order-sheet form: it persists several settings files, rewrites the supplier
' list file, then hands control back to the planning forms and disposes itself. The supplier
' rewrite runs in two passes over the same file. The first pass reads it and keeps only the ";"
' lines, split into header and footer counts. The second pass reopens it for output and writes the
' header, then one line per CuttingData.F22_手配先 entry up to Count13, then the footer. The many
' WithEvents fields are the form's controls, so Handles clauses in this class can attach to their
' events.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Partial Public Class OrderSheetForm
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで必要です"
	Friend WithEvents ExitButton As System.Windows.Forms.Button
	Friend WithEvents ModeRadioFirst As System.Windows.Forms.RadioButton
	Friend WithEvents ColumnNumber As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DeliveryContactColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DeliveryAddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DeliveryPhoneColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DeliveryStandardColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FrameShapes As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents BannerShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents DetailShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents MemberList As System.Windows.Forms.CheckedListBox
	Friend WithEvents OrderSheetDocument As System.Drawing.Printing.PrintDocument
	Friend WithEvents DetailsTab As System.Windows.Forms.TabPage
	Friend WithEvents BottomMarginValueLabel As System.Windows.Forms.Label
	Friend WithEvents BottomMarginCaption As System.Windows.Forms.Label
	Friend WithEvents RightMarginValueLabel As System.Windows.Forms.Label
	Friend WithEvents RightMarginCaption As System.Windows.Forms.Label
	Friend WithEvents PrintHeightValueLabel As System.Windows.Forms.Label
	Friend WithEvents PrintHeightCaption As System.Windows.Forms.Label
	Friend WithEvents PaperHeightValueLabel As System.Windows.Forms.Label
	Friend WithEvents PaperHeightCaption As System.Windows.Forms.Label
	Friend WithEvents TopMarginValueLabel As System.Windows.Forms.Label
	Friend WithEvents TopMarginCaption As System.Windows.Forms.Label
	Friend WithEvents LeftMarginValueLabel As System.Windows.Forms.Label
	Friend WithEvents LeftMarginCaption As System.Windows.Forms.Label
	Friend WithEvents PrintWidthValueLabel As System.Windows.Forms.Label
	Friend WithEvents PrintWidthCaption As System.Windows.Forms.Label
	Friend WithEvents PaperWidthValueLabel As System.Windows.Forms.Label
	Friend WithEvents PaperWidthCaption As System.Windows.Forms.Label
	Friend WithEvents PaperSizeInput As System.Windows.Forms.TextBox
	Friend WithEvents PaperSizeCaption As System.Windows.Forms.Label
	Friend WithEvents PrinterNameInput As System.Windows.Forms.TextBox
	Friend WithEvents PrinterCaption As System.Windows.Forms.Label
	Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PageLayoutDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintOptionsDialog As System.Windows.Forms.PrintDialog
	Friend WithEvents SaveButton As System.Windows.Forms.Button
	Friend WithEvents SaveHint As System.Windows.Forms.Label
	Friend WithEvents SaveStatus As System.Windows.Forms.Label
	Friend WithEvents SaveNameInput As System.Windows.Forms.TextBox
	Friend WithEvents SaveNameCaption As System.Windows.Forms.Label
	Friend WithEvents SearchInput As System.Windows.Forms.TextBox
	Friend WithEvents SearchResultInput As System.Windows.Forms.TextBox
	Friend WithEvents SearchCaption As System.Windows.Forms.Label
	Friend WithEvents AllowanceXInput As System.Windows.Forms.TextBox
	Friend WithEvents AllowanceXCaption As System.Windows.Forms.Label
	Friend WithEvents FrameWidthInput As System.Windows.Forms.TextBox
	Friend WithEvents FrameWidthCaption As System.Windows.Forms.Label
	Friend WithEvents BasePositionXInput As System.Windows.Forms.TextBox
	Friend WithEvents BasePositionXCaption As System.Windows.Forms.Label
	Friend WithEvents AdjustedPositionYInput As System.Windows.Forms.TextBox
	Friend WithEvents AdjustedPositionYCaption As System.Windows.Forms.Label
	Friend WithEvents AllowanceYInput As System.Windows.Forms.TextBox
	Friend WithEvents AllowanceYCaption As System.Windows.Forms.Label
	Friend WithEvents FrameHeightInput As System.Windows.Forms.TextBox
	Friend WithEvents FrameHeightCaption As System.Windows.Forms.Label
	Friend WithEvents BasePositionYInput As System.Windows.Forms.TextBox
	Friend WithEvents BasePositionYCaption As System.Windows.Forms.Label
    Friend WithEvents LinePitchInput As System.Windows.Forms.TextBox
    Friend WithEvents LinePitchCaption As System.Windows.Forms.Label
	Friend WithEvents RowCountInput As System.Windows.Forms.TextBox
	Friend WithEvents RowCountCaption As System.Windows.Forms.Label
	Friend WithEvents DueDateInput As System.Windows.Forms.TextBox
	Friend WithEvents DueDateCaption As System.Windows.Forms.Label
	Friend WithEvents DateSelector As System.Windows.Forms.DateTimePicker
	Friend WithEvents ClearButton As System.Windows.Forms.Button
	Friend WithEvents ItemNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents MemberSizeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents MaterialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents LengthColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents AdjustmentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents TotalQuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PieceWeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderWeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CutWeightColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WeightPerMeterColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents ItemIndexColumn As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents FunctionKeyLabel As System.Windows.Forms.Label
	Friend WithEvents OrderFileGroup As System.Windows.Forms.GroupBox
	Friend WithEvents CreateOrderFileRadio As System.Windows.Forms.RadioButton
	Friend WithEvents NoOrderFileRadio As System.Windows.Forms.RadioButton
	Friend WithEvents ResetButton As System.Windows.Forms.Button
#End Region
	''' <summary>
	''' Clicking ThirdButton runs the whole close sequence in CloseForm.
	''' </summary>
	Private Sub OnExitClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdButton.Click
        CloseForm()
    End Sub
    Private Sub CloseForm()
        ' _lastAction is set before any file is written or any other form is shown.
        _lastAction = "終了OK"
        ' The three writes run in this order before any other form is shown, so an exception in
        ' one of them stops the close while this form is still open.
        SaveBasicSettings()
        RewriteVendorFile()
        SaveDeliveryFile()
        My.Forms.CuttingPlanForm.Show()
        My.Forms.MaterialPlanForm.Show()
        ' ResultListForm is shown again only when Text46 holds exactly "開いた状態".
        If Text46 = "開いた状態" Then
            My.Forms.ResultListForm.Show()
        End If
        ' Hide comes before the focus call so focus can move to CuttingPlanForm's MainGrid;
        ' Dispose is last, so nothing on this instance should be used after it.
        Me.Hide()
        My.Forms.CuttingPlanForm.MainGrid.Focus()
        Me.Dispose()
	End Sub
	''' <summary>
	''' Rewrites the supplier list file in place. Lines starting with ";" before the first data line
	''' are the header. Those after it are the footer. Every old data line is dropped and replaced
	''' from CuttingData.F22_手配先.
	''' </summary>
	Private Sub RewriteVendorFile()
		' recordCount is an Object, so its +1 and its use as an array index depend on late binding
		' under Option Strict Off.
		Dim recordCount As Object
		Dim headerCount, footerCount As Integer
		Dim firstChar As String
		Dim fileNo As Object
		firstChar = ""
		Dim outLine, itemName, phase, lineText As String
		Dim cleanText As String = ""
		Dim padded, itemCode As String
		Dim width As Integer
		' Filled from index 1 up, all header lines before all footer lines; the two write loops
		' rely on that order.
		Dim savedLines(50) As String
		' The file number is fetched again before reopening, because this one is released by the
		' first FileClose.
		fileNo = FreeFile()
		Dim record, itemDetail, padSource As String
		Dim fileName As String = MemoFolder + "\" + "F19_手配書_手配先.DAT"
		' The file is read to the end and closed before being reopened, because Output mode
		' truncates it.
		FileOpen(fileNo, fileName, OpenMode.Input) ' 入力モードでオープン
		' phase switches to "後処理中" at the first non-";" line and never switches back, so every
		' later ";" line counts as footer, even one between data lines.
		phase = "前処理中"
		headerCount = 0 : footerCount = 0 : recordCount = 0
		Do Until EOF(fileNo)
			' The ";" test runs on the unquoted text. A line too short to hold its quotes is skipped.
			lineText = LineInput(fileNo) : If Len(lineText) < 2 Then Continue Do
			' Only cleanText, as filled by StripEnclosingQuotes, is tested and stored, so saved
			' lines carry no quotes and the write loops add them back.
			StripEnclosingQuotes(lineText, cleanText) : firstChar = Mid(cleanText, 1, 1)
			If firstChar = ";" Then
				Select Case phase
					Case "前処理中"
						headerCount += 1
					Case "後処理中"
						footerCount += 1
				End Select
				' Example: lines ";A", ";B", "d1", ";C", "d2", ";D" give headerCount 2,
				' footerCount 2 and savedLines(1..4) = A, B, C, D; index 0 stays unused because
				' the count is raised before the store.
				recordCount = recordCount + 1 : savedLines(recordCount) = cleanText
			Else
				' Data lines are never kept; the write pass rebuilds all of them from CuttingData.
				phase = "後処理中"
			End If
		Loop
		FileClose(fileNo)
		CurrentProjectName = CurrentProjectName

		record = ""
		' Output mode creates the file or empties an existing one, so from here on only what this
		' routine writes survives.
		fileNo = FreeFile() : FileOpen(fileNo, fileName, OpenMode.Output) ' 出力モードでオープン
		' 名称 , コード, カテゴリ+生産方式+価格+仕入先
		itemName = "" : itemCode = "" : itemDetail = "" : width = 0 : padSource = "" : padded = ""

		' 制御文字出力
		For headerIndex As Integer = 1 To headerCount
			' Header lines go back out first, in their original order, each wrapped in double
			' quotes.
			record = savedLines(headerIndex)
			PrintLine(fileNo, """" + record + """")
		Next

		' データ登録
		For itemIndex As Integer = 1 To Count13
			' F22_手配先 is read from index 1 through Count13; if Count13 is 0, the file ends up
			' holding only header and footer lines.
			record = ""
			itemName = CuttingData.F22_手配先(itemIndex).手配先 : itemCode = CuttingData.F22_手配先(itemIndex).担当名 : itemDetail = CuttingData.F22_手配先(itemIndex).標準区分
			' プラスティック弁当容器 , A-51238 , パック+射出+3000+仕入先名
			padSource = itemName : width = 42 : PadToByteWidth(padSource, width, padded)
			' The 手配先 text is run through PadToByteWidth with width 42 and the result is taken
			' from padded.
			CurrentProjectName = CurrentProjectName : record = record + padded + ","
			' The 担当名 text goes through the same helper with width 22; padded is reused, so its
			' earlier value has already been copied into record.
			padSource = itemCode : width = 22 : PadToByteWidth(padSource, width, padded)
			record = record + padded + ","
			' 標準区分 is appended as is, so the line is: padded 手配先, comma, padded 担当名, comma, 標準区分.
			record = record + itemDetail
			' The whole record is wrapped in one pair of quotes, like the header and footer lines.
			outLine = """" + record + """"
			PrintLine(fileNo, outLine)
		Next

		' 制御文字出力（後処理）
		For footerIndex As Integer = headerCount + 1 To headerCount + footerCount
			' Footer lines sit right after the header lines in savedLines; in the example,
			' headerCount 2 and footerCount 2 give indices 3 to 4, which are C and D.
			record = savedLines(footerIndex)
			PrintLine(fileNo, """" + record + """")
		Next
		' The new file is complete only once this close runs; until then, Output mode has already
		' emptied the old content.
		FileClose(fileNo)
	End Sub
End Class
