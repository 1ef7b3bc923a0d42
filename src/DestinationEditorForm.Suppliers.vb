' Keeps the supplier list (CuttingData.Suppliers, counted by AppState.Count13) editable through
' HistoryGrid and two text boxes, and loads delivery destinations from a data file into LogGrid.
' _pageWidth holds the 1-based number of the supplier row last clicked in the grid, and 0 means no
' row is chosen. Each add, update, delete, move or standard-flag handler reads or changes
' _pageWidth, edits the array, then calls RebuildDestinationGrid so the grid matches the array
' again. RewriteDestinationFile saves the array back to disk between the file's existing header
' and footer comment lines, and SaveBasicConditions writes the form's basic settings.
Option Strict Off
Option Explicit On
Partial Public Class DestinationEditorForm
	Inherits System.Windows.Forms.Form
	'手配先登録ﾌｫｰﾑ
	
	Dim TopOffset As Single
	Dim BodyHeight As Single
	Dim ExtraOffsetX As Single
	Dim ExtraOffsetY As Single
	Dim ContentWidth As Single
	Dim RowHeightMm As Single
	Dim ColumnCount As Short
	Dim RowsPerPage As Short
	Dim ComputedWidth As Single
	Dim ComputedHeight As Single
	Dim StyleExtraHeight As Single
	Dim RowsPerPageValue As Integer
	Dim IssueDate As Date
	
	''' <summary>
	''' Fills HistoryGrid from Suppliers(1..Count13), putting supplier i in grid row i-1. The margin
	''' values come from the grid height: a 410-pixel grid gives Int(380/19)=20 visible rows, so
	''' MarginTop=20, MarginBottom=10 and MarginLeft=19.
	''' </summary>
	Private Sub RebuildDestinationGrid()
		Dim rowIndex As Integer
		Dim i As Integer
		Dim companyName As String
		Dim contactName As String
		Dim standardFlag As String
		Dim mark As String
		Dim col As Integer
		Dim rowHeight As Integer
		Dim gridHeight As Integer
		Dim gridRow As Integer
		
		rowHeight = 19
		gridHeight = HistoryGrid.Height
		AppState.MarginTop = Int((gridHeight - 30) / rowHeight)
		AppState.MarginBottom = Int(AppState.MarginTop / 2)
		AppState.MarginLeft = AppState.MarginTop - 1
		' The grid is hidden while its rows are rewritten and shown again at the end, so it is
		' redrawn once.
		HistoryGrid.Visible = False
		HistoryGrid.RowCount = AppState.Count13
		HistoryGrid.ColumnHeadersHeight = 30
		For i = 1 To HistoryGrid.RowCount
			gridRow = i - 1
			HistoryGrid.Rows(gridRow).Height = rowHeight
			For col = 0 To 2
				HistoryGrid.Item(col, gridRow).Value = ""
			Next 
		Next 
		AppState.CurrentProjectName = AppState.CurrentProjectName
		rowIndex = 0
		companyName = ""
		contactName = ""
		standardFlag = ""
		mark = ""
		For i = 1 To AppState.Count13
			rowIndex = i - 1
			companyName = CuttingData.Suppliers(i).CompanyName
			contactName = CuttingData.Suppliers(i).ContactName
			standardFlag = CuttingData.Suppliers(i).StandardFlag
			' The row flagged 標準 gets the ○ mark and is also copied into the input boxes, so if
			' several rows carry the flag, the last one wins.
			If standardFlag = "標準" Then
				mark = "○"
				CodeTextBox.Text = companyName
				OwnerTextBox.Text = contactName
			Else
				mark = "　"
			End If
			' Column 0 shows the 1-based number, the same number OnGridCellClick stores in
			' _pageWidth.
			HistoryGrid.Item(0, rowIndex).Value = i
			HistoryGrid.Item(1, rowIndex).Value = companyName
			HistoryGrid.Item(2, rowIndex).Value = contactName
			HistoryGrid.Item(3, rowIndex).Value = mark
		Next 
		HistoryGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
		HistoryGrid.Visible = True
	End Sub
	''' <summary>
	''' Reads delivery addresses into DeliveryList(1 To Count14). Quotes are stripped before the ";"
	''' test, so quoted comment lines are also skipped.
	''' </summary>
	Private Sub LoadDeliveryDestinations()
		Dim fileNumber As Integer
		Dim fields() As String
		Dim firstChar As String
		Dim deliveryName As String
		Dim phone As String
		Dim lineText As String
		Dim strippedLine As String
		Dim address As String
		Dim filePath As String
		Dim contact As String
		Dim standardFlag As String
		
		firstChar = ""
		strippedLine = ""
		deliveryName = ""
		address = ""
		phone = ""
		contact = ""
		standardFlag = ""
		ReDim fields(4)
		' Element 0 is never filled: records go from index 1 up, and the array is cut back to
		' Count14 after the read.
		ReDim CuttingData.DeliveryList(100)
		AppState.Count14 = 0
		fileNumber = FreeFile()
		filePath = AppState.MemoFolder & "\F31_手配書_納入先.DAT"
		FileOpen(fileNumber, filePath, OpenMode.Input)
		Do Until EOF(fileNumber)
			lineText = LineInput(fileNumber)
			' Each line must have at least five comma-separated fields after the quotes are
			' removed, or the fields(4) lookup below fails.
			Call RegistrationModule.StripEnclosingQuotes(lineText, strippedLine)
			firstChar = Mid(strippedLine, 1, 1)
			If firstChar = ";" Then
				GoTo NextLine
			End If
			AppState.Count14 = AppState.Count14 + 1
			fields = Split(strippedLine, ",")
			deliveryName = Trim(fields(0))
			address = Trim(fields(1))
			phone = Trim(fields(2))
			contact = Trim(fields(3))
			standardFlag = Trim(fields(4))
			' The five values go into the record's members one position apart from their names.
			' PopulateDeliveryGrid reads them back with the same offset, so the grid columns still
			' come out in file order.
			CuttingData.DeliveryList(AppState.Count14).CompanyName = deliveryName
			CuttingData.DeliveryList(AppState.Count14).ContactName = address
			CuttingData.DeliveryList(AppState.Count14).Address = phone
			CuttingData.DeliveryList(AppState.Count14).Phone = contact
			CuttingData.DeliveryList(AppState.Count14).StandardMark = standardFlag
NextLine: 
		Loop 
		FileClose(fileNumber)
		ReDim Preserve CuttingData.DeliveryList(AppState.Count14)
		AppState.CurrentProjectName = AppState.CurrentProjectName
	End Sub
	Private Sub PopulateDeliveryGrid()
		Dim rowIndex As Integer
		Dim i As Integer
		Dim deliveryName As String
		Dim phone As String
		Dim address As String
		Dim standardFlag As String
		Dim mark As String
		Dim rowHeight As Integer
		Dim gridHeight As Integer
		Dim gridRow As Integer
		Dim contact As String
		Dim col As Integer
		
		rowHeight = 19
		gridHeight = LogGrid.Height
		' Uses the same visible-row margin formula as RebuildDestinationGrid, but based on
		' LogGrid's height.
		AppState.MarginTop = Int((gridHeight - 30) / rowHeight)
		AppState.MarginBottom = Int(AppState.MarginTop / 2)
		AppState.MarginLeft = AppState.MarginTop - 1
		LogGrid.Visible = False
		LogGrid.RowCount = AppState.Count14
		LogGrid.ColumnHeadersHeight = 30
		For i = 1 To LogGrid.RowCount
			gridRow = i - 1
			LogGrid.Rows(gridRow).Height = rowHeight
			For col = 0 To 5
				LogGrid.Item(col, gridRow).Value = ""
			Next 
		Next 
		rowIndex = 0
		deliveryName = ""
		address = ""
		phone = ""
		contact = ""
		standardFlag = ""
		mark = ""
		For i = 1 To AppState.Count14
			rowIndex = i - 1
			deliveryName = CuttingData.DeliveryList(i).CompanyName
			address = CuttingData.DeliveryList(i).ContactName
			phone = CuttingData.DeliveryList(i).Address
			contact = CuttingData.DeliveryList(i).Phone
			standardFlag = CuttingData.DeliveryList(i).StandardMark
			' The delivery row flagged 標準 fills the four delivery text boxes; with several such
			' rows the last one wins.
			If standardFlag = "標準" Then
				mark = "○"
				StatusTextBox.Text = deliveryName
				TotalTextBox.Text = address
				PriceTextBox.Text = phone
				QuantityTextBox.Text = contact
				AppState.CurrentProjectName = AppState.CurrentProjectName
			Else
				mark = "　"
			End If
			LogGrid.Item(0, rowIndex).Value = i
			LogGrid.Item(1, rowIndex).Value = deliveryName
			LogGrid.Item(2, rowIndex).Value = address
			LogGrid.Item(3, rowIndex).Value = phone
			LogGrid.Item(4, rowIndex).Value = contact
			LogGrid.Item(5, rowIndex).Value = mark
		Next 
		LogGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
		LogGrid.Visible = True
		AppState.CurrentProjectName = AppState.CurrentProjectName
	End Sub
	Private Sub ApplyPrinterSettings()
		' Connects this form's list, document, text box and labels to the shared PrintSetup
		' object, and names its printer-settings file and portrait orientation.
		PrintSetup.SettingsFileName = "F31_手配書_ﾌﾟﾘﾝﾀｰ情報.DAT"
		PrintSetup.PrinterList = ItemsList
		PrintSetup.PrintDoc = Document
		PrintSetup.PrinterNameBox = AmountTextBox
		PrintSetup.PaperOrientation = "用紙縦使い"
		PrintSetup.LabelReportLeft = Label11
		PrintSetup.LabelReportTop = Label03
		PrintSetup.LabelReportRight = Label09
		PrintSetup.LabelReportBottom = Label01
		PrintSetup.LabelPageWidth = Label15
		PrintSetup.LabelPageHeight = Label07
		PrintSetup.LabelLeftMargin = Label13
		PrintSetup.LabelTopMargin = Label05
		PrintSetup.ReportHeaderText = """;         F23_手配書_ﾌﾟﾘﾝﾀｰ情報.DAT         """
	End Sub
	Private Sub FinishIfComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemsList.SelectedIndexChanged
		' Printer selection runs only after CompletionStatus is 完了, so index changes made before
		' then do not trigger it.
		If CompletionStatus = "完了" Then
			Call PrintSetup.SelectPrinter()
		End If
	End Sub
	
	Private Sub AddDestinationClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
		Dim i As Integer
		Dim buttonName As String
		Dim result As String
		Dim inputName As String
		Dim matchResult As String
		buttonName = "追加ﾎﾞﾀﾝ"
		result = "内容不十分"
		' result starts as 内容不十分 and is changed only if every check in ValidateInput passes.
		Call ValidateInput(buttonName, result)
		Select Case result
			Case "内容不十分"
				Exit Sub
			Case "内容ＯＫ"
				inputName = Trim(CodeTextBox.Text)
				matchResult = "不一致"
				' Company names are compared after trimming. A name already in the list is not
				' added again, and the inputs are left as they are.
				For i = 1 To AppState.Count13
					If inputName = Trim(CuttingData.Suppliers(i).CompanyName) Then
						matchResult = "一致"
						Exit For
					End If
				Next 
				Select Case matchResult
					Case "一致"
						GoTo Finish
					Case "不一致"
						AppState.Count13 = AppState.Count13 + 1
						' The new record's StandardFlag is not set here, so it is not 標準 and shows
						' no mark in the grid.
						ReDim Preserve CuttingData.Suppliers(AppState.Count13)
						CuttingData.Suppliers(AppState.Count13).CompanyName = Trim(CodeTextBox.Text)
						CuttingData.Suppliers(AppState.Count13).ContactName = Trim(OwnerTextBox.Text)
						RebuildDestinationGrid()
						CodeTextBox.Text = ""
						OwnerTextBox.Text = ""
						HistoryGrid.ClearSelection()
						' Clears the row choice, because the grid rows were rebuilt.
						_pageWidth = 0
				End Select
		End Select
Finish: 
	End Sub
	''' <summary>
	''' Sets result to 内容ＯＫ only when all three checks pass; any failure shows a message and leaves
	''' result unchanged. Lengths are Shift_JIS byte counts, so a full-width character counts as 2
	''' and a half-width one as 1.
	''' </summary>
	Private Sub ValidateInput(ByVal buttonName As Object, ByRef result As Object)
		Dim inputText As String
		Dim byteCount As Integer
		Dim message As String
		
		If CodeTextBox.Text = "" Then
			message = ""
			message = message & "手配先（会社名）を入力した後 " & vbNewLine & vbNewLine
			message = message & "『 " & buttonName & " 』を押して下さい。" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "会社名が無い")
			Exit Sub
		End If
		inputText = Trim(CodeTextBox.Text)
		byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
		' 42 bytes matches the width RewriteDestinationFile pads company names to: 21 full-width
		' characters are accepted, 22 (44 bytes) are refused.
		If byteCount > 42 Then
			message = ""
			message = message & "会社住所の最大長さは(半角換算) " & 42.ToString & " 文字以内です。" & vbNewLine & vbNewLine
			message = message & "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "会社住所が長すぎる")
			Exit Sub
		End If
		
		inputText = Trim(OwnerTextBox.Text)
		byteCount = System.Text.Encoding.GetEncoding("shift_jis").GetByteCount(inputText)
		' 22 bytes matches the padded width of the contact field in the saved file.
		If byteCount > 22 Then
			message = ""
			message = message & "担当名称の最大長さは(半角換算) " & 22.ToString & " 文字以内です。" & vbNewLine & vbNewLine
			message = message & "現在入力されている文字数 " & byteCount.ToString & " 文字" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "担当名称が長すぎる")
			Exit Sub
		End If
		result = "内容ＯＫ"
	End Sub
	
	Private Sub ClearInputClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.Click
		CodeTextBox.Text = ""
		OwnerTextBox.Text = ""
		HistoryGrid.ClearSelection()
		_pageWidth = 0
	End Sub
	
	Private Sub DeleteRowClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArchiveButton.Click
		Dim message As String
		Dim newIndex As Integer
		Dim rowMessage As String
		Dim i As Integer
		
		' The list always keeps at least one supplier, so deleting the last one is refused.
		If AppState.Count13 = 1 Then
			message = ""
			message = message & "これ以上の削除は不可能です。" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "削除不可能")
			SearchTextBox.Text = ""
			NameTextBox.Text = ""
			Exit Sub
		End If
		If _pageWidth = 0 Then
			rowMessage = ""
			rowMessage = rowMessage & "削除する行を指示して下さい。" & vbNewLine & vbNewLine
			MsgBox(rowMessage, vbOKOnly, "削除行不明")
			Exit Sub
		End If
		SearchTextBox.Text = ""
		NameTextBox.Text = ""
		' Copies every record to SupplierBackup, shrinks Suppliers by one, then copies back all
		' but the chosen row. Example: Count13=4 and _pageWidth=2 leave Suppliers(1..3) = old rows
		' 1, 3, 4.
		ReDim CuttingData.SupplierBackup(AppState.Count13)
		For i = 1 To AppState.Count13
			CuttingData.SupplierBackup(i) = CuttingData.Suppliers(i)
		Next 
		ReDim CuttingData.Suppliers(AppState.Count13 - 1)
		newIndex = 0
		For i = 1 To AppState.Count13
			If i = _pageWidth Then
				GoTo SkipRow
			End If
			newIndex = newIndex + 1
			CuttingData.Suppliers(newIndex) = CuttingData.SupplierBackup(i)
SkipRow: 
		Next 
		AppState.Count13 = AppState.Count13 - 1
		' The backup is only needed during the copy, so it is released right after.
		Erase CuttingData.SupplierBackup
		Call RebuildDestinationGrid()
		SearchTextBox.Text = ""
		NameTextBox.Text = ""
		HistoryGrid.ClearSelection()
		_pageWidth = 0
	End Sub
	
	Private Sub UpdateRowClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyButton.Click
		Dim buttonName As String
		Dim result As String
		
		If _pageWidth = 0 Then
			MsgBox("修正する行を指示して下さい。" & vbNewLine & vbNewLine, vbOKOnly, "修正行不明")
			Exit Sub
		End If
		buttonName = "修正ﾎﾞﾀﾝ"
		result = "内容不十分"
		Call ValidateInput(buttonName, result)
		
		Select Case result
			Case "内容不十分"
				Exit Sub
			Case "内容ＯＫ"
				CuttingData.Suppliers(_pageWidth).CompanyName = Trim(CodeTextBox.Text)
				CuttingData.Suppliers(_pageWidth).ContactName = Trim(OwnerTextBox.Text)
				Call RebuildDestinationGrid()
				HistoryGrid.ClearSelection()
				_pageWidth = 0
		End Select
	End Sub
	
	Private Sub MoveUpClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportButton.Click
		Dim message As String
		Dim previousRow As Integer
		
		message = ""
		previousRow = 0
		
		If _pageWidth = 0 Then
			message = message & "　 『 " & "手配先" & " 』 欄内をｸﾘｯｸし　 " & vbNewLine & vbNewLine
			message = message & " 移動したい行を選択して下さい。"
			MsgBox(message, vbOKOnly, "6598_移動したい行を選択")
			Exit Sub
		End If
		' _pageWidth moves to the target row, and previousRow keeps the row being moved. SwapRows
		' exchanges the two, so the chosen row follows the moved record.
		previousRow = _pageWidth
		_pageWidth = _pageWidth - 1
		' Row 1 cannot move up, so the choice goes back to previousRow and nothing is swapped.
		If _pageWidth = 0 Then
			message = "  最上位にありますので" & vbNewLine & vbNewLine
			message = message & "それ以上移動不可能です。"
			MsgBox(message, vbOKOnly, "7463_移動不可能")
			_pageWidth = previousRow
			Exit Sub
		End If
		Call SwapRows(previousRow)
	End Sub
	
	Private Sub MoveDownClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
		Dim message As String
		Dim previousRow As Integer
		
		message = ""
		previousRow = 0
		
		If _pageWidth = 0 Then
			message = message & "　 『 " & "手配先" & " 』 欄内をｸﾘｯｸし　 " & vbNewLine & vbNewLine
			message = message & " 移動したい行を選択して下さい。" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "移動したい行を選択")
			Exit Sub
		End If
		previousRow = _pageWidth
		_pageWidth = _pageWidth + 1
		' Moving past Count13 is refused in the same way and restores the original choice.
		If _pageWidth > AppState.Count13 Then
			message = "  最下位にありますので" & vbNewLine & vbNewLine
			message = message & "それ以上移動不可能です。" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "移動不可能")
			_pageWidth = previousRow
			Exit Sub
		End If
		Call SwapRows(previousRow)
	End Sub
	''' <summary>
	''' Exchanges the name, contact and standard flag of rows _pageWidth and otherRow, using
	''' SupplierSwap(1) as temporary storage. Example: moving row 3 up swaps rows 2 and 3, then puts
	''' the grid's current cell on grid row index 1 (supplier 2).
	''' </summary>
	Private Sub SwapRows(ByVal otherRow As Object)
		ReDim CuttingData.SupplierSwap(1)
		CuttingData.SupplierSwap(1).CompanyName = CuttingData.Suppliers(_pageWidth).CompanyName
		CuttingData.SupplierSwap(1).ContactName = CuttingData.Suppliers(_pageWidth).ContactName
		CuttingData.SupplierSwap(1).StandardFlag = CuttingData.Suppliers(_pageWidth).StandardFlag
		CuttingData.Suppliers(_pageWidth).CompanyName = CuttingData.Suppliers(CInt(otherRow)).CompanyName
		CuttingData.Suppliers(_pageWidth).ContactName = CuttingData.Suppliers(CInt(otherRow)).ContactName
		CuttingData.Suppliers(_pageWidth).StandardFlag = CuttingData.Suppliers(CInt(otherRow)).StandardFlag
		CuttingData.Suppliers(CInt(otherRow)).CompanyName = CuttingData.SupplierSwap(1).CompanyName
		CuttingData.Suppliers(CInt(otherRow)).ContactName = CuttingData.SupplierSwap(1).ContactName
		CuttingData.Suppliers(CInt(otherRow)).StandardFlag = CuttingData.SupplierSwap(1).StandardFlag
		Call RebuildDestinationGrid()
		' The grid is 0-based while _pageWidth is 1-based, hence the minus one.
		Dim currentRow As Integer = _pageWidth - 1
		HistoryGrid.CurrentCell = HistoryGrid.Item(0, currentRow)
		SearchTextBox.Text = ""
		NameTextBox.Text = ""
		
	End Sub
	
	Private Sub SetStandardClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RejectButton.Click
		Dim flag As String
		Dim message As String
		Dim i As Integer
		
		If _pageWidth = 0 Then
			message = ""
			message = message & "標準手配先に変更する行を指示して下さい。" & vbNewLine & vbNewLine
			MsgBox(message, vbOKOnly, "標準手配先の行不明")
			Exit Sub
		End If
		flag = ""
		' Leaves exactly one row flagged 標準, the chosen one, and sets every other row to 選択.
		For i = 1 To AppState.Count13
			If i = _pageWidth Then
				flag = "標準"
			Else
				flag = "選択"
			End If
			CuttingData.Suppliers(i).StandardFlag = flag
		Next 
		Call RebuildDestinationGrid()
		HistoryGrid.ClearSelection()
		_pageWidth = 0
		SearchTextBox.Text = ""
		NameTextBox.Text = ""
	End Sub
	
	Private Sub ClearStandardClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApproveButton.Click
		Dim message As String
		
		If _pageWidth = 0 Then
			message = ""
			message = message & "標準手配先を解除する行を指示して下さい。"
			MsgBox(message, vbOKOnly, "標準手配先の解除行不明")
			Exit Sub
		End If
		' Only the chosen row is set to 選択, so after this no supplier may be flagged 標準.
		CuttingData.Suppliers(_pageWidth).StandardFlag = "選択"
		Call RebuildDestinationGrid()
		HistoryGrid.ClearSelection()
		_pageWidth = 0
		CodeTextBox.Text = ""
		OwnerTextBox.Text = ""
	End Sub
	
	''' <summary>
	''' Works out the print offsets in millimetres. The right edge is 21+182+0.5 = 203.5; if
	''' Measure01 plus the left margin is 200, ComputedWidth is 21-3.5 = 17.5, and otherwise it
	''' stays 21.
	''' </summary>
	Private Sub CalculateLayout()
		Dim measure01 As Single
		Dim measure05 As Single
		Dim measure02 As Single
		Dim measure06 As Single
		Dim widthAllowance As Double
		Dim heightAllowance As Double
		Dim leftMargin As Single
		Dim topMargin As Single
		Dim pageWidth As Single
		Dim pageHeight As Single
		Dim rightEdge As Single
		Dim printableWidth As Single
		Dim bodyLength As Single
		Dim bottomEdge As Single
		Dim printableHeight As Single
		
		measure01 = AppState.Measure01
		measure05 = AppState.Measure05
		measure02 = AppState.Measure02
		measure06 = AppState.Measure06
		widthAllowance = 0.5
		heightAllowance = 1.5
		leftMargin = PrintSetup.LeftMargin
		topMargin = PrintSetup.TopMargin
		pageWidth = PrintSetup.PageWidth
		pageHeight = PrintSetup.PageHeight
		TopOffset = 21
		BodyHeight = 90
		ExtraOffsetX = 0
		ExtraOffsetY = 0
		RowHeightMm = 5.7
		' Both styles reach the same bottom edge. 基本様式 gives 90+35×5.7+1.5 = 291, and KM様式 gives
		' (90+17.1)+32×5.7+1.5 = 291. Any other style keeps the previous RowsPerPage and
		' BodyHeight 90.
		Select Case FormStyle
			Case "基本様式"
				RowsPerPage = 35
				BodyHeight = BodyHeight
			Case "KM様式"
				RowsPerPage = 32
				StyleExtraHeight = RowHeightMm * 3
				BodyHeight = BodyHeight + StyleExtraHeight
		End Select
		RowsPerPageValue = RowsPerPage
		ContentWidth = 182
		AppState.CurrentProjectName = AppState.CurrentProjectName
		rightEdge = TopOffset + ContentWidth + widthAllowance
		printableWidth = AppState.Measure01 + PrintSetup.LeftMargin
		If rightEdge > printableWidth Then
			ComputedWidth = TopOffset - (rightEdge - printableWidth)
		Else
			ComputedWidth = TopOffset
		End If
		AppState.CurrentProjectName = AppState.CurrentProjectName
		ColumnCount = 2
		bodyLength = RowsPerPage * RowHeightMm
		bottomEdge = BodyHeight + bodyLength + heightAllowance
		printableHeight = AppState.Measure02 + PrintSetup.TopMargin
		' Moves the body up by the overflow. Example: if Measure02 plus the top margin is 287,
		' ComputedHeight = BodyHeight-4.
		If bottomEdge > printableHeight Then
			ComputedHeight = BodyHeight - (bottomEdge - printableHeight)
		Else
			ComputedHeight = BodyHeight
		End If
		AppState.CurrentProjectName = AppState.CurrentProjectName
		AppState.CurrentProjectName = AppState.CurrentProjectName
	End Sub
	
	Private Sub OnGridCellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles HistoryGrid.CellClick
		Dim rowIndex As Integer
		Dim companyName As String
		Dim contactName As String
		
		' Clicking the column header gives RowIndex -1; it is ignored so _pageWidth never points
		' at row 0.
		If e.RowIndex < 0 Then Exit Sub
		rowIndex = e.RowIndex
		
		' Stores the 1-based supplier number used by the edit, delete, move and standard handlers,
		' and copies that record into the input boxes for editing.
		_pageWidth = rowIndex + 1
		companyName = CuttingData.Suppliers(_pageWidth).CompanyName
		contactName = CuttingData.Suppliers(_pageWidth).ContactName
		CodeTextBox.Text = companyName
		OwnerTextBox.Text = contactName
		
	End Sub
	
	Private Sub ShowJapaneseDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDatePicker.ValueChanged
		IssueDate = StartDatePicker.Value
		Dim japaneseCalendar As New System.Globalization.JapaneseCalendar
		Dim culture As New System.Globalization.CultureInfo("ja-JP")
		culture.DateTimeFormat.Calendar = japaneseCalendar
		Dim currentTime As Date = DateTime.Now
		' With JapaneseCalendar set on the ja-JP culture, "gg" prints the era name and "yy" the
		' year within the era, not the Western year.
		CommentTextBox.Text = IssueDate.ToString("ggyy年MM月dd日", culture)
	End Sub
	
	Private Sub ClearDueDate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
		CommentTextBox.Text = ""
	End Sub
	
	
	Private Sub SaveBasicConditions()
		Dim itemCount As Short
		Dim filePath As String
		
		itemCount = 19
		filePath = AppState.MemoFolder & "\F31_手配書の基本条件.DAT"
		' The 19 values go in fixed positions 1..19 (index 0 unused), and WriteFormattedFile
		' writes them in that order. Afterwards the array is shrunk back to two elements.
		ReDim AppState.SheetNames(itemCount)
		AppState.SheetNames(1) = _companyAddress
		AppState.SheetNames(2) = _companyName
		AppState.SheetNames(3) = BasicCondition3
		AppState.SheetNames(4) = BasicCondition4
		AppState.SheetNames(5) = AppState.Text47
		AppState.SheetNames(6) = BasicCondition6
		AppState.SheetNames(7) = _printPosition
		AppState.SheetNames(8) = FormStyle
		AppState.SheetNames(9) = _sortOrder
		AppState.SheetNames(10) = _propertyInfoOption
		AppState.SheetNames(11) = BasicCondition11
		AppState.SheetNames(12) = BasicCondition12
		AppState.SheetNames(13) = BasicValue13.ToString
		AppState.SheetNames(14) = BasicValue14.ToString
		AppState.SheetNames(15) = BasicValue15.ToString
		AppState.SheetNames(16) = BasicCondition16
		AppState.SheetNames(17) = BasicCondition17
		AppState.SheetNames(18) = BasicCondition18
		AppState.SheetNames(19) = BasicCondition19
		
		Call RegistrationModule.WriteFormattedFile(itemCount, filePath)
		ReDim AppState.SheetNames(1)
	End Sub
	
	''' <summary>
	''' Rewrites the supplier file in two passes. The first pass keeps its ";" comment lines; the
	''' second writes them back around one record per supplier.
	''' </summary>
	Private Sub RewriteDestinationFile()
		Dim commentCount As Object
		Dim unusedCounter As Integer
		Dim headerCount As Integer
		Dim footerCount As Integer
		Dim unusedIndex As Integer
		Dim firstChar As String
		Dim fileNumber As Object
		Dim spare As String = ""
		Dim recordText As String
		Dim companyName As String
		Dim phase As String
		Dim lineText As String
		Dim strippedLine As String = ""
		Dim paddedText As String
		Dim contactName As String
		Dim padWidth As Integer
		Dim commentLines(50) As String
		Dim outputLine As String
		Dim standardFlag As String
		Dim sourceText As String
		Dim filePath As String
		Dim i As Integer
		
		firstChar = ""
		fileNumber = FreeFile()
		filePath = AppState.MemoFolder & "\F31_手配書_手配先.DAT"
		FileOpen(fileNumber, filePath, OpenMode.Input)
		phase = "前処理中"
		headerCount = 0
		footerCount = 0
		commentCount = 0
		' Comment lines before the first data line count as header. Once any data line is seen,
		' every later comment, including those between records, counts as footer. A file with only
		' comments puts all of them in the header.
		Do Until EOF(fileNumber)
			lineText = LineInput(fileNumber)
			Call RegistrationModule.StripEnclosingQuotes(lineText, strippedLine)
			firstChar = Mid(strippedLine, 1, 1)
			If firstChar = ";" Then
				Select Case phase
					Case "前処理中"
						headerCount = headerCount + 1
					Case "後処理中"
						footerCount = footerCount + 1
				End Select
				commentCount = commentCount + 1
				' Header and footer comments share one array from index 1, header first, so the
				' footer runs from headerCount+1. The array holds at most 50 comments.
				commentLines(commentCount) = strippedLine
			Else
				phase = "後処理中"
			End If
		Loop 
		FileClose(fileNumber)
		AppState.CurrentProjectName = AppState.CurrentProjectName
		outputLine = ""
		fileNumber = FreeFile()
		FileOpen(fileNumber, filePath, OpenMode.Output)
		
		unusedCounter = 0
		companyName = ""
		contactName = ""
		standardFlag = ""
		padWidth = 0
		sourceText = ""
		paddedText = ""
		unusedIndex = 0
		' Comments lost their enclosing quotes when read, so quotes are added again on output.
		For i = 1 To headerCount
			outputLine = commentLines(i)
			PrintLine(fileNumber, """" & outputLine & """")
		Next 
		For i = 1 To AppState.Count13
			outputLine = ""
			companyName = CuttingData.Suppliers(i).CompanyName
			contactName = CuttingData.Suppliers(i).ContactName
			standardFlag = CuttingData.Suppliers(i).StandardFlag
			sourceText = companyName
			' Company names are padded to 42 bytes and contacts to 22, the same limits
			' ValidateInput enforces, which keeps the columns aligned in the file.
			padWidth = 42
			Call OrderSheetForm.PadToByteWidth(sourceText, padWidth, paddedText)
			AppState.CurrentProjectName = AppState.CurrentProjectName
			outputLine = outputLine & paddedText & ","
			sourceText = contactName
			padWidth = 22
			Call OrderSheetForm.PadToByteWidth(sourceText, padWidth, paddedText)
			outputLine = outputLine & paddedText & ","
			outputLine = outputLine & standardFlag
			recordText = """" & outputLine & """"
			PrintLine(fileNumber, recordText)
		Next 
		' Example: 2 header and 1 footer comments write commentLines(3) after the supplier
		' records.
		For i = headerCount + 1 To headerCount + footerCount
			outputLine = commentLines(i)
			PrintLine(fileNumber, """" & outputLine & """")
		Next 
		FileClose(fileNumber)
	End Sub
End Class
