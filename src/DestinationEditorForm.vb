' Declares the print-destination editing form's controls as Friend WithEvents fields, and handles
' the form's FormClosing event. The fields cover page range, copies, orientation, paper, margins,
' quality, color, duplex, collation, scaling, printer and media choices, text boxes for notes,
' search, file name and output path, and the print, preview, browse, apply, cancel and close
' buttons. Because the class is Partial, its other declarations can use these fields as if they
' were declared there. When the form closes, the handler checks the shared _exitState field and
' only calls CloseAndReturn for one specific value.
Imports System.Drawing.Printing

Partial Public Class DestinationEditorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is declared WithEvents, so a handler whose Handles clause names the field stays
    ''' attached when a new control instance is assigned to it. Friend access lets other code in the
    ''' same assembly reach every control directly.
    ''' </summary>
    Friend WithEvents StatusLabel2 As System.Windows.Forms.Label
    Friend WithEvents RangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondOptionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents FromPageBox As System.Windows.Forms.TextBox
    Friend WithEvents ToPageBox As System.Windows.Forms.TextBox
    Friend WithEvents CopiesBox As System.Windows.Forms.TextBox
    Friend WithEvents FromPageLabel As System.Windows.Forms.Label
    Friend WithEvents ToPageLabel As System.Windows.Forms.Label
    Friend WithEvents CopiesLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PortraitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LandscapeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PaperGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PaperA4Radio As System.Windows.Forms.RadioButton
    Friend WithEvents PaperLetterRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MarginGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MarginNarrowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MarginNormalRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MarginWideRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MarginCustomRadio As System.Windows.Forms.RadioButton
    Friend WithEvents QualityGroup As System.Windows.Forms.GroupBox
    Friend WithEvents QualityDraftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents QualityNormalRadio As System.Windows.Forms.RadioButton
    Friend WithEvents QualityHighRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ColorGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ColorRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MonochromeRadio As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Label01 through Label29 are numbered, so their names say nothing about their roles. Check a
    ''' label's text and position on the form before reusing or removing it.
    ''' </summary>
    Friend WithEvents Label01 As System.Windows.Forms.Label
    Friend WithEvents Label02 As System.Windows.Forms.Label
    Friend WithEvents Label03 As System.Windows.Forms.Label
    Friend WithEvents Label04 As System.Windows.Forms.Label
    Friend WithEvents Label05 As System.Windows.Forms.Label
    Friend WithEvents Label06 As System.Windows.Forms.Label
    Friend WithEvents Label07 As System.Windows.Forms.Label
    Friend WithEvents Label08 As System.Windows.Forms.Label
    Friend WithEvents Label09 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NoteBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteLabel2 As System.Windows.Forms.Label
    Friend WithEvents PrintButton2 As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Document and PrintDialog are the printing components rather than visible controls. Because
    ''' Document is WithEvents, a handler can bind to its events with a Handles Document clause.
    ''' </summary>
    Friend WithEvents Document As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents DuplexGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DuplexNoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DuplexLongEdgeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DuplexShortEdgeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CustomScaleBox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PageRangeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents FileNameBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents OutputPathBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CollateGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CollateOnRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CollateOffRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PrinterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents MediaComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AutoRotateRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PreviewPanel As System.Windows.Forms.Panel
    Friend WithEvents ScalingGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FitToPageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ActualSizeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CloseButton2 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label

    '全体の記録-----------------------------------------------------------------------------
    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
        ' This handler runs on every close, whether it comes from the close box, from code or from
        ' shutdown. It calls CloseAndReturn only when _exitState equals the literal "終了No"
        ' exactly. If _exitState is Nothing, VB compares it as an empty string, so the test is
        ' simply false and nothing is thrown. The handler never sets e.Cancel itself, so this
        ' check on its own does not stop the form from closing.
        If _exitState = "終了No" Then CloseAndReturn()
    End Sub
    '---------------------------------------------------------------------------------------

End Class
