Partial Class DateStampForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeControls()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private _components As System.ComponentModel.IContainer


    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OptionsTabs As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTab As System.Windows.Forms.TabPage
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents PreviewGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SourceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnsTab As System.Windows.Forms.TabPage
    Friend WithEvents AddColumnButton As System.Windows.Forms.Button
    Friend WithEvents RemoveColumnButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents WidthLabel As System.Windows.Forms.Label
    Friend WithEvents HeightLabel As System.Windows.Forms.Label
    Friend WithEvents WidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrientationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PortraitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LandscapeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CopiesLabel As System.Windows.Forms.Label
    Friend WithEvents FieldsList As System.Windows.Forms.CheckedListBox
    Friend WithEvents LeftMarginLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginLabel As System.Windows.Forms.Label
    Friend WithEvents BottomMarginLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaperSizeLabel As System.Windows.Forms.Label
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleLabel As System.Windows.Forms.Label
    Friend WithEvents PageRangeLabel As System.Windows.Forms.Label
    Friend WithEvents FromPageLabel As System.Windows.Forms.Label
    Friend WithEvents ToPageLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents Document As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrinterDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents FooterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LeftMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GrayscaleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AllPagesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CurrentPageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CopiesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ScaleValueLabel As System.Windows.Forms.Label
    Friend WithEvents PaperSizeList As System.Windows.Forms.ListBox
    Friend WithEvents RangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RangeAllRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RangeSelectionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents RangePagesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DuplexRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DuplexGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SimplexRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TumbleRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ClearSelectionButton As System.Windows.Forms.Button
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormatColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WidthColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlignColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PasteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SelectRowsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SelectCellsRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchLabel As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents ViewGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ShowGridCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ShowHeadersCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ShowTotalsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents WrapTextCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ExportGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ExportCsvRadio As System.Windows.Forms.RadioButton
End Class
