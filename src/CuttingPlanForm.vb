Partial Public Class CuttingPlanForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend makes these fields reachable from anywhere in the assembly. With WithEvents, methods
    ''' in any part of this partial class can handle their events through Handles clauses. Assigning
    ''' another control to one of these fields moves those handlers from the old control to the new
    ''' one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents MainGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' DataGridView fields hold Nothing until they are assigned, so any member access before that
    ''' throws NullReferenceException.
    ''' </summary>
    Friend WithEvents SecondaryGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A Button raises Click on a mouse click, on Space or Enter while it has focus, and through
    ''' PerformClick, so one Handles method serves all three paths.
    ''' </summary>
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Labels take no focus and are skipped in tab order. With UseMnemonic on, a single ampersand
    ''' in Text becomes a hidden access-key marker, so a literal ampersand must be doubled.
    ''' </summary>
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Inside this class the name HelpButton means this Button field and hides the Form's Boolean
    ''' HelpButton property, which must be reached through MyBase.HelpButton.
    ''' </summary>
    Friend WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents NextButton As System.Windows.Forms.Button
    Friend WithEvents PreviousButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents PasteButton As System.Windows.Forms.Button
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents UndoButton As System.Windows.Forms.Button
    Friend WithEvents RedoButton As System.Windows.Forms.Button
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneLabel As System.Windows.Forms.Label
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FaxLabel As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ZipLabel As System.Windows.Forms.Label
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RegionLabel As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents ScanButton As System.Windows.Forms.Button
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents SyncButton As System.Windows.Forms.Button
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents RunButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents StopButton As System.Windows.Forms.Button
    ''' <summary>
    ''' TextChanged fires on each keystroke and also whenever code assigns Text, so a handler that
    ''' filters on it also runs during programmatic resets and fills.
    ''' </summary>
    Friend WithEvents FilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A grid column can belong to only one DataGridView's Columns collection at a time. Adding it
    ''' to a second grid throws InvalidOperationException, so each grid needs its own column
    ''' instances.
    ''' </summary>
    Friend WithEvents IdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A TabPage shows only after it is added to a TabControl's TabPages collection, and removing
    ''' it hides the page without disposing it.
    ''' </summary>
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    ''' <summary>
    ''' ReportDocument raises PrintPage once per page. A handler must set HasMorePages to True for
    ''' another page to follow, and it must leave it False on the last page, or printing never ends.
    ''' </summary>
    Friend WithEvents ReportDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons with AutoCheck on clear each other only within the same parent container, so
    ''' the control each one is added to decides which buttons form a single choice.
    ''' </summary>
    Friend WithEvents OptionOneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionTwoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OptionThreeRadio As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A GroupBox is a container, so moving, hiding or disabling it moves, hides or disables every
    ''' child control placed inside it.
    ''' </summary>
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FilterOneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FilterTwoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShowButton As System.Windows.Forms.Button
    Friend WithEvents LabelOne As System.Windows.Forms.Label
    Friend WithEvents LabelTwo As System.Windows.Forms.Label
    Friend WithEvents LabelThree As System.Windows.Forms.Label
    Friend WithEvents LabelFour As System.Windows.Forms.Label
    Friend WithEvents LabelFive As System.Windows.Forms.Label
    Friend WithEvents LabelSix As System.Windows.Forms.Label
    Friend WithEvents ResizeButton As System.Windows.Forms.Button
    Friend WithEvents RotateButton As System.Windows.Forms.Button
    Friend WithEvents ZoomInButton As System.Windows.Forms.Button
    Friend WithEvents ZoomOutButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Value must stay between Minimum and Maximum. A value outside that range throws
    ''' ArgumentOutOfRangeException, so clamp progress figures before assigning them.
    ''' </summary>
    Friend WithEvents LoadProgressBar As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' If these cells hold numbers or dates as strings, automatic column sorting compares them as
    ''' text, so "10" sorts before "9".
    ''' </summary>
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
