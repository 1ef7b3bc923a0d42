' Windows Forms form whose constructor builds its designer controls and whose Dispose override
' frees the designer's component container before the base form cleans up. Its fields keep page,
' margin, column, cursor, print and naming state as Single, Short, Integer, String and String
' array values that other members of the class can share.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class GroupEditorForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private _components As System.ComponentModel.IContainer

    Private _pageTitle As String
    Private _displayNames() As String
    Private _pagePaths() As String
    Private _selectedCode As String
    Private _printerName As String
    Private _categoryNames() As String
    Private _remarkCount As Short
    Private _groupName As String
    Private _abbreviation As String
    Private _calcMethod As String
    Private _calcFormula As String
    Private _fileNameSuffix As String
    Private _additionalMark As String
    Private _changeReason As String
    Private _leftMargin As Single
    Private _lastSavedPath As String
    ''' <summary>
    ''' These three are public fields rather than properties, so any code holding the form can read
    ''' or assign them directly, with no range check.
    ''' </summary>
    Public PageWidth As Integer
    Public GroupCount As Integer
    Public PageNumber As Integer
    ''' <summary>
    ''' Starts as an empty string, so it is not Nothing before its first assignment, unlike
    ''' _printStatus2, which starts as Nothing.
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
    Private _copies As Short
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
    Private Const _defaultPadding As Single = 10.0F
    Private Const _defaultRowHeight As Single = 23.0F
    Private Const _defaultLabelWidth As Single = 61.0F
    Private Const _defaultInputWidth As Single = 76.0F
    Private _baseX As Single
    Private _baseY As Single
    Private _stepX As Single
    Private _stepY As Single
    Private _scaleFactor As Single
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

    ''' <summary>
    ''' Any code added to this constructor belongs after InitializeComponent, since the controls it
    ''' creates do not exist before it runs.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even when disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the container is left
            ' alone. The Nothing check covers a form whose designer code never created the
            ' container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Form then releases its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
