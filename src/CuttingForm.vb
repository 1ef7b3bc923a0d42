' Designer-side half of a Windows Forms window for cutting work: it declares the dialog's
' radio-button groups, grid columns, text boxes and buttons, and the private working state kept
' between the form's event handlers. Dispose releases the designer's component container before
' the base form tears down its own resources. The constructor's only step is InitializeComponent,
' so the control fields are populated only once that call returns. Counters, lengths, paths and
' record arrays all start at their type defaults, apart from the step text.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CuttingForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False (finalizer path) managed components are skipped, and the
            ' Nothing check covers a form that never created a container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers attach through Handles clauses; assigning a different
    ''' control to one of these fields moves those handlers onto it.
    ''' </summary>
    Friend WithEvents firstGroupTopRadio As RadioButton
    Friend WithEvents firstGroupBox As GroupBox
    Friend WithEvents firstGroupAllRowsRadio As RadioButton
    Friend WithEvents firstGroupRemainingRadio As RadioButton
    Friend WithEvents firstGroupFreeRadio As RadioButton
    Friend WithEvents firstGroupBottomRadio As RadioButton
    Friend WithEvents secondGroupBox As GroupBox
    Friend WithEvents secondGroupBottomRadio As RadioButton
    Friend WithEvents secondGroupTopRadio As RadioButton
    Friend WithEvents applyButton2 As Button
    Friend WithEvents partNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents quantityColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents unitColumn As DataGridViewTextBoxColumn
    Friend WithEvents widthColumn As DataGridViewTextBoxColumn
    Friend WithEvents heightColumn As DataGridViewTextBoxColumn
    Friend WithEvents lengthColumn As DataGridViewTextBoxColumn
    Friend WithEvents weightColumn As DataGridViewTextBoxColumn
    Friend WithEvents codeColumn As DataGridViewTextBoxColumn
    Friend WithEvents noteColumn As DataGridViewTextBoxColumn
    Friend WithEvents sizeColumn As DataGridViewTextBoxColumn
    Friend WithEvents stockColumn As DataGridViewTextBoxColumn
    Friend WithEvents orderColumn As DataGridViewTextBoxColumn
    Friend WithEvents dueDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents supplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents costColumn As DataGridViewTextBoxColumn
    Friend WithEvents totalColumn As DataGridViewTextBoxColumn
    Friend WithEvents statusColumn As DataGridViewTextBoxColumn
    Friend WithEvents remarkColumn As DataGridViewTextBoxColumn
    Friend WithEvents referenceColumn As DataGridViewTextBoxColumn
    Friend WithEvents inputTextBox As TextBox
    Friend WithEvents confirmButton2 As Button
    Friend WithEvents helpToolTip As ToolTip
    Friend WithEvents noteTextBox As TextBox
    Friend WithEvents noteLabel2 As Label
    Friend WithEvents titleTextBox As TextBox
    Friend WithEvents titleLabel As Label
    Friend WithEvents detailTabPage As TabPage
    Friend WithEvents recordGroupBox As GroupBox
    Friend WithEvents recordYesRadio As RadioButton
    Friend WithEvents recordNoRadio As RadioButton
    Friend WithEvents statusLabel2 As Label
    Friend WithEvents itemCodeColumn As DataGridViewTextBoxColumn
    Friend WithEvents itemNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents colorColumn As DataGridViewTextBoxColumn
    Friend WithEvents materialColumn As DataGridViewTextBoxColumn

#Region "宣言"

    ''' <summary>
    ''' These indexes default to 0, which is also a valid first index, so a zero here does not prove
    ''' a value was ever set.
    ''' </summary>
    Private _pageIndex, _currentIndex, _currentRowIndex As Integer
    Private _currentLength, _materialLength, _remainingLength, _rowHeight As Single
    ''' <summary>
    ''' These strings start as Nothing; in VB, Nothing = "" is True, but calling a String method
    ''' such as Length on Nothing throws.
    ''' </summary>
    Private _jFileName, _iFileName, _codeText, _editState, _noteText, _dateText, _selectionMode As String
    Private _selectedIndex As Integer
    Private _firstCandidateValue, _ratioValue, _thirdCandidateValue As Single
    Private _firstCandidateIndex, _secondCandidateIndex, _errorCount As Integer
    Private _currentCutLength As Single
    Private _currentCutIndex As Integer
    Private _endIndex As Integer
    Private _lengthLabels As String()
    Private _pageValues As String()
    Private _labelSwap As String()
    Private BaseLength, OverallPercent, ConvertedPercent As Single
    Private _clickSource As String
    ''' <summary>
    ''' Int16 holds only -32768 to 32767, so values outside that range overflow when stored here.
    ''' </summary>
    Private _flags As Int16
    Private _filterText, _formatText As String
    Private _outputPath As String
    Private _inputPath, _searchText As String

    ''' <summary>
    ''' Starting at "" rather than Nothing lets String methods run on this field before any step is
    ''' assigned.
    ''' </summary>
    Private _currentStep As String = ""
    Private _pieceCount As Integer
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until ReDim; reading Length or an element before
    ''' that throws, and ReDim without Preserve discards existing records.
    ''' </summary>
    Private _pieces(), _listRows(), _pieceSwap() As CutRecord
    ''' <summary>Number of distinct material lengths RefreshResultGrid tallies in LengthSummary.</summary>
    Private _lengthSummaryCount As Integer

#End Region

    ''' <summary>
    ''' Any setup added here belongs after InitializeComponent, since the control fields stay
    ''' Nothing until that call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
