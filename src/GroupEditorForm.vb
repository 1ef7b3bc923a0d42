<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any Handles clause on one of these fields follows the field. Assigning
    ''' a new control detaches the handlers from the old one and attaches them to the new one.
    ''' Each field is Nothing until it is assigned.
    ''' </summary>
    Friend WithEvents _tabControlMain As TabControl
    Friend WithEvents _tabPageMain As TabPage
    Friend WithEvents _button7 As Button
    Friend WithEvents _button6 As Button
    Friend WithEvents _button4 As Button
    Friend WithEvents _button3 As Button
    Friend WithEvents _button1 As Button
    Friend WithEvents _button14 As Button
    Friend WithEvents _label5 As Label
    Friend WithEvents _label6 As Label
    Friend WithEvents _label7 As Label
    Friend WithEvents _label8 As Label
    Friend WithEvents _label9 As Label
    Friend WithEvents _label10 As Label
    Friend WithEvents _label11 As Label
    Friend WithEvents _textBox2 As TextBox
    Friend WithEvents _textBox3 As TextBox
    Friend WithEvents _textBox4 As TextBox
    Friend WithEvents _button15 As Button
    Friend WithEvents _button16 As Button
    Friend WithEvents _button17 As Button
    Friend WithEvents _label15 As Label
    Friend WithEvents _dataGridViewMain As DataGridView
    Friend WithEvents _textBox6 As TextBox
    Friend WithEvents _listBox1 As ListBox
    Friend WithEvents _label16 As Label
    Friend WithEvents _button18 As Button
    Friend WithEvents _button19 As Button
    Friend WithEvents _button21 As Button
    Friend WithEvents _textBox7 As TextBox
    Friend WithEvents _textBox8 As TextBox
    Friend WithEvents _textBox10 As TextBox
    Friend WithEvents _listBox2 As ListBox
    Friend WithEvents _column1 As DataGridViewTextBoxColumn
    Friend WithEvents _column2 As DataGridViewTextBoxColumn
    Friend WithEvents _column3 As DataGridViewTextBoxColumn
    Friend WithEvents _label18 As Label
    Friend WithEvents _tabPage3 As TabPage
    Friend WithEvents _textBox1 As TextBox
    Friend WithEvents _label33 As Label
    Friend WithEvents _checkedListBox1 As CheckedListBox
    Friend WithEvents _textBox11 As TextBox
    Friend WithEvents _label19 As Label
    Friend WithEvents _label20 As Label
    Friend WithEvents _label21 As Label
    Friend WithEvents _label22 As Label
    Friend WithEvents _label23 As Label
    Friend WithEvents _label24 As Label
    Friend WithEvents _label25 As Label
    Friend WithEvents _label26 As Label
    Friend WithEvents _label27 As Label
    Friend WithEvents _label28 As Label
    Friend WithEvents _label29 As Label
    Friend WithEvents _label30 As Label
    Friend WithEvents _label31 As Label
    Friend WithEvents _label32 As Label
    Friend WithEvents _label34 As Label
    Friend WithEvents _label35 As Label
    Friend WithEvents _label36 As Label
    ''' <summary>
    ''' The print document and the page setup and print dialogs are separate fields. Settings
    ''' chosen in a dialog reach the document only through whatever the dialog's Document
    ''' property is set to.
    ''' </summary>
    Friend WithEvents _printDocumentMain As System.Drawing.Printing.PrintDocument
    Friend WithEvents _pageSetupDialogMain As PageSetupDialog
    Friend WithEvents _printDialogMain As PrintDialog
    Friend WithEvents _tabPage4 As TabPage
    Friend WithEvents _groupBox4 As GroupBox
    Friend WithEvents _radioButton10 As RadioButton
    Friend WithEvents _radioButton9 As RadioButton
    Friend WithEvents _radioButton8 As RadioButton
    Friend WithEvents _radioButton7 As RadioButton
    Friend WithEvents _button22 As Button
    Friend WithEvents _textBox12 As TextBox
    Friend WithEvents _textBox13 As TextBox
    Friend WithEvents _button88 As Button
    Friend WithEvents _button89 As Button
    Friend WithEvents _textBox88 As TextBox
    Friend WithEvents _groupBox88 As GroupBox
    Friend WithEvents _radioButton3 As RadioButton
    Friend WithEvents _radioButton4 As RadioButton
    Friend WithEvents _radioButton5 As RadioButton
    Friend WithEvents _radioButton6 As RadioButton
    Friend WithEvents _radioButton11 As RadioButton
    Friend WithEvents _label12 As Label
    Friend WithEvents _label17 As Label
    Friend WithEvents _label37 As Label
    Friend WithEvents _textBox90 As TextBox
    Friend WithEvents _button90 As Button
    Friend WithEvents _button91 As Button
    Friend WithEvents _textBox91 As TextBox
    Friend WithEvents _textBox5 As TextBox
    Friend WithEvents _label38 As Label
    Friend WithEvents _label39 As Label
    Friend WithEvents _button92 As Button
    Friend WithEvents _textBox92 As TextBox
    Friend WithEvents _textBox9 As TextBox
    Friend WithEvents _textBox14 As TextBox
    Friend WithEvents _button94 As Button
    Friend WithEvents _button5 As Button
    Friend WithEvents _textBox93 As TextBox
    Friend WithEvents _button93 As Button
    Friend WithEvents _button20 As Button
    Friend WithEvents _textBox94 As TextBox
    Friend WithEvents _textBox95 As TextBox
    Friend WithEvents _textBox15 As TextBox
    Friend WithEvents _label40 As Label
    Friend WithEvents _label41 As Label
    Friend WithEvents _button2 As Button
    Friend WithEvents _groupBox5 As GroupBox
    Friend WithEvents _textBox16 As TextBox
    Friend WithEvents _label13 As Label
    Friend WithEvents _listBox3 As ListBox
    Friend WithEvents _button24 As Button
    Friend WithEvents _button23 As Button
    Friend WithEvents _label42 As Label
    Friend WithEvents _label14 As Label
    Friend WithEvents _label44 As Label
    Friend WithEvents _label43 As Label
    Friend WithEvents _textBox17 As TextBox
    Friend WithEvents _groupBox6 As GroupBox
    Friend WithEvents _textBox19 As TextBox
    Friend WithEvents _button25 As Button
    Friend WithEvents _button26 As Button
    Friend WithEvents _textBox18 As TextBox
    Friend WithEvents _button9 As Button
    ''' <summary>
    ''' The two folder dialogs are independent, so each keeps its own last selected path.
    ''' </summary>
    Friend WithEvents _folderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents _folderBrowserDialog2 As FolderBrowserDialog
    Friend WithEvents _label46 As Label
    Friend WithEvents _label45 As Label
    Friend WithEvents _label48 As Label
    Friend WithEvents _textBox21 As TextBox
    Friend WithEvents _button28 As Button
    Friend WithEvents _button29 As Button
    Friend WithEvents _label47 As Label
    Friend WithEvents _textBox20 As TextBox
    Friend WithEvents _button10 As Button
    Friend WithEvents _button27 As Button
    Friend WithEvents _button30 As Button
    Friend WithEvents _tabPage2 As TabPage
    Friend WithEvents _groupBox2 As GroupBox
    Friend WithEvents _label4 As Label
    Friend WithEvents _label3 As Label
    Friend WithEvents _label2 As Label
    Friend WithEvents _label1 As Label
    Friend WithEvents _button11 As Button
    Friend WithEvents _textBox22 As TextBox
    Friend WithEvents _textBox23 As TextBox
    Friend WithEvents _label49 As Label
    Friend WithEvents _groupBox1 As GroupBox
    Friend WithEvents _radioButton2 As RadioButton
    Friend WithEvents _radioButton1 As RadioButton
    Friend WithEvents _button8 As Button
    Friend WithEvents _textBox24 As TextBox
    Friend WithEvents _textBox25 As TextBox
    Friend WithEvents _button12 As Button
    Friend WithEvents _groupBox3 As GroupBox
    Friend WithEvents _textBox26 As TextBox
    Friend WithEvents _button13 As Button
    Friend WithEvents _groupBox7 As GroupBox
    Friend WithEvents _textBox27 As TextBox
    Friend WithEvents _button31 As Button
    Friend WithEvents _label50 As Label

    ''' <summary>
    ''' Like most fields here, these strings are Nothing until assigned. Comparing with = treats
    ''' Nothing as equal to an empty string, but String methods do not.
    ''' </summary>
    Private _pageTitle As String
    ''' <summary>
    ''' The array fields have no size and stay Nothing until assigned, so UBound or For Each on
    ''' them throws before then.
    ''' </summary>
    Private _displayNames() As String
    Private _pagePaths() As String
    Private _selectedCode As String
    Private _printerName As String
    Private _categoryNames() As String
    ''' <summary>
    ''' Short holds at most 32767. Conversion into it throws OverflowException when the value is
    ''' larger, unless integer overflow checks are turned off.
    ''' </summary>
    Private _remarkCount As Short
    Private _groupName As String
    Private _abbreviation As String
    Private _calcMethod As String
    Private _calcFormula As String
    Private _fileNameSuffix As String
    Private _additionalMark As String
    Private _changeReason As String
    ''' <summary>
    ''' Margins and positions are Single because the System.Drawing drawing calls take Single
    ''' coordinates, so they pass without conversion.
    ''' </summary>
    Private _leftMargin As Single
    Private _lastSavedPath As String
    ''' <summary>
    ''' These three fields are public and unchecked, so any code holding the form can change
    ''' them at any time, including while printing runs.
    ''' </summary>
    Public PageWidth As Integer
    Public GroupCount As Integer
    Public PageNumber As Integer
    ''' <summary>
    ''' This is the only String field given an initial value. It starts as an empty string,
    ''' while every other String field starts as Nothing, so calling a String member such as
    ''' Length on those before assignment throws.
    ''' </summary>
    Private _printStatus As String = ""
    Private _keyword As String
    Private _filterText As String
    Private _startX As Single
    Private _rightMargin As Single
    Private _bottomMargin As Single
    Private _headerHeight As Single
    Private _contentLeft As Single
    Private _contentTop As Single
    Private _columnWidth As Single
    Private _frameWidth As Single
    ''' <summary>
    ''' PrinterSettings.Copies is also Short, so this value can be passed without conversion. A
    ''' Short holds at most 32767.
    ''' </summary>
    Private _copies As Short
    ''' <summary>
    ''' These counters and indexes are Short like the others, so loops over them are limited to
    ''' 32767 items.
    ''' </summary>
    Private _columnIndex As Short
    Private _lastPage As Short
    Private _boxLeft As Single
    Private _boxWidth As Single
    Private _boxTop As Single
    Private _headerOffset As Single
    Private _gapWidth As Single
    Private _lineStartY As Single
    Private _indentWidth As Single
    Private _lineEndY As Single
    Private _drawX As Single
    Private _drawY As Single
    Private _measuredWidth As Single
    Private _indent As Single
    Private _lineOffset As Single
    Private _currentText As String
    ''' <summary>
    ''' Const values are fixed when compiled and cannot be changed at run time, and the 10, 23,
    ''' 61 and 76 are used as written.
    ''' </summary>
    Private Const _defaultPadding As Single = 10.0F
    Private Const _defaultRowHeight As Single = 23.0F
    Private Const _defaultLabelWidth As Single = 61.0F
    Private Const _defaultInputWidth As Single = 76.0F
    Private _baseX As Single
    Private _baseY As Single
    Private _stepX As Single
    Private _stepY As Single
    Private _scaleFactor As Single
    ''' <summary>
    ''' Line and item counts kept as Short share the 32767 limit.
    ''' </summary>
    Private _linesPerColumn As Short
    Private _firstIndex As Short
    Private _lastIndex As Short
    Private _itemCounter As Short
    Private _halfPageItems As Short
    Private _endRow As Short
    Private _endColumn As Short
    Private _printStatus2 As String
    Private _originalCode As String
    Private _logText As String
    Private _cursorX As Single
    Private _cursorY As Single
    Private _cursorYOffset As Single
    Private _maxValue As Single
    Private _selectedIndex As Short
    Private _externalFolder As String
    Private _databaseName As String
    Private _settingsFolder As String
    Private _columnName As String
    Private _lastWriteText As String
    Private _sortMode As String

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing a component throws, so the form's
        ' own handle and resources are still released.
        Try
            ' disposing is False when the call comes from the finalizer, when other managed
            ' objects may already be finalized. The container is therefore touched only on an
            ' explicit Dispose, and only if it was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base class follows the same rule
            ' for its own managed resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
