' Builds a fixed-width window titled 総合管理 with a two-page tab control, a row of four bottom
' buttons, a note text box and an F21 caption, all inside this one method. The first page pairs
' two read-only grids that share the same five leading columns (No, file name, creation date,
' property name, classification name); each grid has its own one-item context menu and an editable
' count box. The second page gathers print options: printer and paper readouts, a title list,
' check boxes for members to aggregate, and radio groups for punch position, print classification,
' post-print action, total length and serial numbers. A single PrintDocument is shared by a
' page-setup dialog and a print dialog. Layout is suspended on each container before any property
' is set and resumed in those same containers at the end, and both grids are wrapped in
' BeginInit/EndInit, so a new control must be created, suspended and resumed in those same places.
Partial Class DateStampForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControls()
        ' The container collects components to be disposed together; only the two context menus
        ' are created with it, so the print document and both dialogs stay outside it. The
        ' DebuggerStepThrough attribute above makes the debugger step over this whole method.
        Me._components = New System.ComponentModel.Container()
        ' Resources are read further down under the literal keys Button7.Image, Button6.Image and
        ' $this.Icon, so the form's resource file must keep entries under exactly those keys,
        ' whatever the Name values become.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DateStampForm))
        ' Seven separate style objects. Styles 1 and 4 become the header styles of the two grids,
        ' and the rest become per-column default styles. Styles 1 and 4 carry identical settings
        ' but are distinct instances, so editing one grid's header style object leaves the other
        ' grid alone.
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' Every field receives a new instance here, before any property is set, so that each
        ' cross-reference below points at a real object. These cross-references are Controls.Add,
        ' Columns.AddRange, ContextMenuStrip and Document. Until this method runs, all of these
        ' fields are Nothing.
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.OptionsTabs = New System.Windows.Forms.TabControl()
        Me.GeneralTab = New System.Windows.Forms.TabPage()
        Me.WidthLabel = New System.Windows.Forms.Label()
        Me.HeightLabel = New System.Windows.Forms.Label()
        Me.WidthTextBox = New System.Windows.Forms.TextBox()
        Me.MarginLabel = New System.Windows.Forms.Label()
        Me.OrientationLabel = New System.Windows.Forms.Label()
        Me.HeaderTextBox = New System.Windows.Forms.TextBox()
        Me.OrientationGroup = New System.Windows.Forms.GroupBox()
        Me.PortraitRadio = New System.Windows.Forms.RadioButton()
        Me.LandscapeRadio = New System.Windows.Forms.RadioButton()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.PreviewGrid = New System.Windows.Forms.DataGridView()
        Me.FilterColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ' Passing the container registers the menu with it, so disposing the container also
        ' disposes the menu; GridContextMenu below is built the same way.
        Me.ColumnContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourceGrid = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FormatColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WidthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlignColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SortColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsTab = New System.Windows.Forms.TabPage()
        Me.ViewGroup = New System.Windows.Forms.GroupBox()
        Me.ShowTotalsCheck = New System.Windows.Forms.CheckBox()
        Me.WrapTextCheck = New System.Windows.Forms.CheckBox()
        Me.ShowHeadersCheck = New System.Windows.Forms.CheckBox()
        Me.ShowGridCheck = New System.Windows.Forms.CheckBox()
        Me.SearchTextBox = New System.Windows.Forms.TextBox()
        Me.SearchLabel = New System.Windows.Forms.Label()
        Me.SelectionGroup = New System.Windows.Forms.GroupBox()
        Me.SelectRowsRadio = New System.Windows.Forms.RadioButton()
        Me.SelectCellsRadio = New System.Windows.Forms.RadioButton()
        Me.ClearSelectionButton = New System.Windows.Forms.Button()
        Me.DuplexGroup = New System.Windows.Forms.GroupBox()
        Me.SimplexRadio = New System.Windows.Forms.RadioButton()
        Me.TumbleRadio = New System.Windows.Forms.RadioButton()
        Me.RangeGroup = New System.Windows.Forms.GroupBox()
        Me.RangeAllRadio = New System.Windows.Forms.RadioButton()
        Me.RangeSelectionRadio = New System.Windows.Forms.RadioButton()
        Me.RangePagesRadio = New System.Windows.Forms.RadioButton()
        Me.DuplexRadio = New System.Windows.Forms.RadioButton()
        Me.CopiesTextBox = New System.Windows.Forms.TextBox()
        Me.ScaleValueLabel = New System.Windows.Forms.Label()
        Me.PaperSizeList = New System.Windows.Forms.ListBox()
        Me.MarginsGroup = New System.Windows.Forms.GroupBox()
        Me.ColorRadio = New System.Windows.Forms.RadioButton()
        Me.GrayscaleRadio = New System.Windows.Forms.RadioButton()
        Me.AllPagesRadio = New System.Windows.Forms.RadioButton()
        Me.CurrentPageRadio = New System.Windows.Forms.RadioButton()
        Me.LeftMarginTextBox = New System.Windows.Forms.TextBox()
        Me.FooterTextBox = New System.Windows.Forms.TextBox()
        Me.LeftMarginLabel = New System.Windows.Forms.Label()
        Me.RightMarginLabel = New System.Windows.Forms.Label()
        Me.TopMarginLabel = New System.Windows.Forms.Label()
        Me.BottomMarginLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.HeaderLabel2 = New System.Windows.Forms.Label()
        Me.PaperSizeLabel = New System.Windows.Forms.Label()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.FontLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.ScaleLabel = New System.Windows.Forms.Label()
        Me.PageRangeLabel = New System.Windows.Forms.Label()
        Me.FromPageLabel = New System.Windows.Forms.Label()
        Me.ToPageLabel = New System.Windows.Forms.Label()
        Me.NotesLabel = New System.Windows.Forms.Label()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FieldsList = New System.Windows.Forms.CheckedListBox()
        Me.CopiesLabel = New System.Windows.Forms.Label()
        Me.AddColumnButton = New System.Windows.Forms.Button()
        Me.RemoveColumnButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        ' One PrintDocument is created here and later attached to both the page-setup dialog and
        ' the print dialog.
        Me.Document = New System.Drawing.Printing.PrintDocument()
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.PrinterDialog = New System.Windows.Forms.PrintDialog()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.KeepScreenRadio = New System.Windows.Forms.RadioButton()
        Me.ExportCsvRadio = New System.Windows.Forms.RadioButton()
        Me.ExportGroup = New System.Windows.Forms.GroupBox()
        ' Layout is suspended from the outer tab control down through each group box and finally
        ' the form itself. This stops the many Location, Size and Anchor assignments below from
        ' each triggering a layout pass. Every SuspendLayout here has a matching ResumeLayout at
        ' the end.
        Me.OptionsTabs.SuspendLayout
        Me.GeneralTab.SuspendLayout
        Me.OrientationGroup.SuspendLayout
        ' Both grids go through ISupportInitialize, so their column, style and size settings are
        ' applied as one batch at EndInit rather than one by one.
        CType(Me.PreviewGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ColumnContextMenu.SuspendLayout
        CType(Me.SourceGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GridContextMenu.SuspendLayout
        Me.ColumnsTab.SuspendLayout
        Me.ViewGroup.SuspendLayout
        Me.SelectionGroup.SuspendLayout
        Me.DuplexGroup.SuspendLayout
        Me.RangeGroup.SuspendLayout
        Me.MarginsGroup.SuspendLayout
        Me.ExportGroup.SuspendLayout
        Me.SuspendLayout
        'Button1
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        ' Bottom|Left anchoring keeps the four bottom buttons at a fixed distance from the form's
        ' bottom edge. The row runs ResetButton 487–606, RemoveColumnButton 643–716,
        ' AddColumnButton 722–795 and this button 801–874. That leaves 6 px gaps between the last
        ' three and 16 px below them (581+34=615 inside a 631 px high client area).
        Me.ApplyButton.Location = New System.Drawing.Point(801, 581)
        ' Keyed lookups such as Controls.Find or Controls("Button1") match this Name string, not
        ' the field name ApplyButton; the same split between field name and Name holds for every
        ' control in this method.
        Me.ApplyButton.Name = "Button1"
        Me.ApplyButton.Size = New System.Drawing.Size(73, 34)
        Me.ApplyButton.TabIndex = 0
        Me.ApplyButton.Text = "終　了"
        Me.ApplyButton.UseVisualStyleBackColor = true
        'TabControl1
        Me.OptionsTabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        ' Page order follows the Add order: GeneralTab becomes index 0 and ColumnsTab index 1, and
        ' SelectedIndex = 0 below therefore opens on GeneralTab.
        Me.OptionsTabs.Controls.Add(Me.GeneralTab)
        Me.OptionsTabs.Controls.Add(Me.ColumnsTab)
        ' The tab control spans y 37 to 575 and, anchored Top|Bottom|Left, grows in height with
        ' the form. For example, a form made 100 px taller gives a 638 px tall tab control, while
        ' the width stays at 866.
        Me.OptionsTabs.Location = New System.Drawing.Point(12, 37)
        Me.OptionsTabs.Name = "TabControl1"
        Me.OptionsTabs.SelectedIndex = 0
        Me.OptionsTabs.Size = New System.Drawing.Size(866, 538)
        Me.OptionsTabs.TabIndex = 1
        'TabPage1
        Me.GeneralTab.Controls.Add(Me.WidthLabel)
        ' Children of the first page are two count boxes with their captions, the sort-order
        ' group, two image-only buttons and both grids.
        Me.GeneralTab.Controls.Add(Me.HeightLabel)
        Me.GeneralTab.Controls.Add(Me.WidthTextBox)
        Me.GeneralTab.Controls.Add(Me.MarginLabel)
        Me.GeneralTab.Controls.Add(Me.OrientationLabel)
        Me.GeneralTab.Controls.Add(Me.HeaderTextBox)
        Me.GeneralTab.Controls.Add(Me.OrientationGroup)
        Me.GeneralTab.Controls.Add(Me.CancelButton)
        Me.GeneralTab.Controls.Add(Me.OkButton)
        Me.GeneralTab.Controls.Add(Me.PreviewGrid)
        Me.GeneralTab.Controls.Add(Me.SourceGrid)
        ' Location 4,22 and size 858x512 fill the tab control's display area below the tab strip.
        ' The tab control sizes its pages itself, so these values follow from its 866x538 size (8
        ' px narrower, 26 px shorter).
        Me.GeneralTab.Location = New System.Drawing.Point(4, 22)
        Me.GeneralTab.Name = "TabPage1"
        Me.GeneralTab.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTab.Size = New System.Drawing.Size(858, 512)
        Me.GeneralTab.TabIndex = 0
        ' The tab caption 集計対象ﾌｧｲﾙの選択 reads as choosing the files to aggregate, written in
        ' half-width katakana like many captions here.
        Me.GeneralTab.Text = "集計対象ﾌｧｲﾙの選択"
        Me.GeneralTab.UseVisualStyleBackColor = true
        'Label4
        Me.WidthLabel.AutoSize = true
        ' The 件 unit label sits right of WidthTextBox (x 787–825), with the ﾃﾞｰﾀ数 caption ending
        ' at 783 on its left. Together they frame a data count level with the top edge of
        ' PreviewGrid at y 12.
        Me.WidthLabel.Location = New System.Drawing.Point(829, 15)
        Me.WidthLabel.Name = "Label4"
        Me.WidthLabel.Size = New System.Drawing.Size(17, 12)
        Me.WidthLabel.TabIndex = 12
        Me.WidthLabel.Text = "件"
        Me.WidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.HeightLabel.AutoSize = true
        Me.HeightLabel.Location = New System.Drawing.Point(742, 17)
        Me.HeightLabel.Name = "Label5"
        Me.HeightLabel.Size = New System.Drawing.Size(41, 12)
        Me.HeightLabel.TabIndex = 11
        Me.HeightLabel.Text = "ﾃﾞｰﾀ数"
        Me.HeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TextBox3
        Me.WidthTextBox.Location = New System.Drawing.Point(787, 12)
        Me.WidthTextBox.Name = "TextBox3"
        Me.WidthTextBox.Size = New System.Drawing.Size(38, 19)
        Me.WidthTextBox.TabIndex = 10
        Me.WidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label3
        Me.MarginLabel.AutoSize = true
        ' This second count pair uses the same layout as the first but sits at y 246–251, between
        ' PreviewGrid's bottom edge (12+235=247) and SourceGrid's top at 272.
        Me.MarginLabel.Location = New System.Drawing.Point(829, 249)
        Me.MarginLabel.Name = "Label3"
        Me.MarginLabel.Size = New System.Drawing.Size(17, 12)
        Me.MarginLabel.TabIndex = 9
        Me.MarginLabel.Text = "件"
        Me.MarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label2
        Me.OrientationLabel.AutoSize = true
        Me.OrientationLabel.Location = New System.Drawing.Point(742, 251)
        Me.OrientationLabel.Name = "Label2"
        Me.OrientationLabel.Size = New System.Drawing.Size(41, 12)
        Me.OrientationLabel.TabIndex = 8
        Me.OrientationLabel.Text = "ﾃﾞｰﾀ数"
        Me.OrientationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TextBox2
        Me.HeaderTextBox.Location = New System.Drawing.Point(787, 246)
        Me.HeaderTextBox.Name = "TextBox2"
        Me.HeaderTextBox.Size = New System.Drawing.Size(38, 19)
        Me.HeaderTextBox.TabIndex = 7
        Me.HeaderTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'GroupBox1
        Me.OrientationGroup.Controls.Add(Me.PortraitRadio)
        Me.OrientationGroup.Controls.Add(Me.LandscapeRadio)
        Me.OrientationGroup.Location = New System.Drawing.Point(739, 55)
        Me.OrientationGroup.Name = "GroupBox1"
        Me.OrientationGroup.Size = New System.Drawing.Size(102, 67)
        Me.OrientationGroup.TabIndex = 6
        ' With TabStop false on a GroupBox, the Tab key skips the frame and goes straight to its
        ' radio buttons; every group box in this method sets it the same way.
        Me.OrientationGroup.TabStop = false
        Me.OrientationGroup.Text = "並び順"
        'RadioButton2
        Me.PortraitRadio.AutoSize = true
        Me.PortraitRadio.Location = New System.Drawing.Point(8, 40)
        Me.PortraitRadio.Name = "RadioButton2"
        Me.PortraitRadio.Size = New System.Drawing.Size(88, 16)
        Me.PortraitRadio.TabIndex = 1
        Me.PortraitRadio.TabStop = true
        Me.PortraitRadio.Text = "新しい→古い"
        Me.PortraitRadio.UseVisualStyleBackColor = true
        'RadioButton1
        Me.LandscapeRadio.AutoSize = true
        Me.LandscapeRadio.Location = New System.Drawing.Point(8, 18)
        Me.LandscapeRadio.Name = "RadioButton1"
        Me.LandscapeRadio.Size = New System.Drawing.Size(88, 16)
        Me.LandscapeRadio.TabIndex = 0
        Me.LandscapeRadio.TabStop = true
        Me.LandscapeRadio.Text = "古い→新しい"
        Me.LandscapeRadio.UseVisualStyleBackColor = true
        'Button7
        Me.CancelButton.Image = CType(resources.GetObject("Button7.Image"),System.Drawing.Image)
        Me.CancelButton.Location = New System.Drawing.Point(747, 193)
        Me.CancelButton.Name = "Button7"
        Me.CancelButton.Size = New System.Drawing.Size(73, 47)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.UseVisualStyleBackColor = true
        'Button6
        Me.OkButton.Image = CType(resources.GetObject("Button6.Image"),System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(747, 140)
        Me.OkButton.Name = "Button6"
        Me.OkButton.Size = New System.Drawing.Size(73, 47)
        Me.OkButton.TabIndex = 4
        Me.OkButton.UseVisualStyleBackColor = true
        'DataGridView2
        Me.PreviewGrid.AllowUserToAddRows = false
        Me.PreviewGrid.AllowUserToResizeColumns = false
        Me.PreviewGrid.AllowUserToResizeRows = false
        ' The header style uses centred text on the system control colour, with selection colours
        ' taken from the system highlight colours.
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        ' The last Font argument is the GDI character-set byte; the face name and the 9 pt size
        ' set the header text metrics.
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        ' WrapMode True lets a long header caption break onto a second line inside the fixed 30 px
        ' header height set below.
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PreviewGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.PreviewGrid.ColumnHeadersHeight = 30
        ' DisableResizing holds the header row at exactly the 30 px just assigned; the user cannot
        ' drag it and it does not auto-grow.
        Me.PreviewGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' AddRange order sets the display order: No, file name, creation date, property name,
        ' classification name. The widths 30+150+80+250+180 add up to 690 px inside a 716 px grid,
        ' leaving 26 px.
        Me.PreviewGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FilterColumn, Me.TotalColumn, Me.GroupColumn, Me.NoteColumn, Me.LinkColumn})
        ' Right-clicking PreviewGrid opens ColumnContextMenu, whose single item reads 選択行を削除
        ' (delete selected rows).
        Me.PreviewGrid.ContextMenuStrip = Me.ColumnContextMenu
        Me.PreviewGrid.Location = New System.Drawing.Point(17, 12)
        Me.PreviewGrid.Name = "DataGridView2"
        ' ReadOnly is set on the grid and again on each column, which blocks in-place editing;
        ' rows can still be changed from code.
        Me.PreviewGrid.ReadOnly = true
        ' Row headers are hidden, so there is no selector strip on the left and the No column is
        ' the first cell each row shows.
        Me.PreviewGrid.RowHeadersVisible = false
        Me.PreviewGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PreviewGrid.RowTemplate.Height = 21
        ' With ShowCellToolTips false, cell text cut off by the fixed column widths does not
        ' appear in a tooltip.
        Me.PreviewGrid.ShowCellToolTips = false
        Me.PreviewGrid.Size = New System.Drawing.Size(716, 235)
        Me.PreviewGrid.TabIndex = 3
        'Column7
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FilterColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.FilterColumn.HeaderText = "No"
        Me.FilterColumn.Name = "Column7"
        Me.FilterColumn.ReadOnly = true
        Me.FilterColumn.Width = 30
        'Column8
        Me.TotalColumn.HeaderText = "ﾌｧｲﾙ名称"
        Me.TotalColumn.Name = "Column8"
        Me.TotalColumn.ReadOnly = true
        Me.TotalColumn.Width = 150
        'Column12
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.GroupColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.GroupColumn.HeaderText = "作成日"
        Me.GroupColumn.Name = "Column12"
        Me.GroupColumn.ReadOnly = true
        Me.GroupColumn.Width = 80
        'Column9
        Me.NoteColumn.HeaderText = "物　　件　　名　　称"
        Me.NoteColumn.Name = "Column9"
        Me.NoteColumn.ReadOnly = true
        Me.NoteColumn.Width = 250
        'Column10
        Me.LinkColumn.HeaderText = "区　分　名　称"
        Me.LinkColumn.Name = "Column10"
        Me.LinkColumn.ReadOnly = true
        Me.LinkColumn.Width = 180
        'ContextMenuStrip2
        Me.ColumnContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteMenuItem})
        Me.ColumnContextMenu.Name = "ContextMenuStrip2"
        Me.ColumnContextMenu.Size = New System.Drawing.Size(149, 26)
        '選択行を削除ToolStripMenuItem
        Me.PasteMenuItem.Name = "選択行を削除ToolStripMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.PasteMenuItem.Text = "選択行を削除"
        'DataGridView1
        Me.SourceGrid.AllowUserToAddRows = false
        Me.SourceGrid.AllowUserToResizeColumns = false
        Me.SourceGrid.AllowUserToResizeRows = false
        ' For example, a form made 100 px taller makes the tab page 100 px taller, and
        ' SourceGrid's height goes from 235 to 335 while its top stays at 272.
        Me.SourceGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        ' Disable turns off clipboard copy from this grid, so Ctrl+C copies nothing. PreviewGrid
        ' keeps the default ClipboardCopyMode and can still copy.
        Me.SourceGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        ' Header style 4 repeats every setting of style 1, so both grids show identical headers.
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SourceGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.SourceGrid.ColumnHeadersHeight = 30
        Me.SourceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' SourceGrid has six columns: the same five captions as PreviewGrid plus ﾌｧｲﾙ数 (file
        ' count). The widths 30+150+80+250+200+50 add up to 760 px within 825, leaving 65 px.
        Me.SourceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.TypeColumn, Me.FormatColumn, Me.WidthColumn, Me.AlignColumn, Me.SortColumn})
        ' Right-clicking opens GridContextMenu, whose single item reads 選択行を追加 (add selected
        ' rows). The lower grid thus offers add and the upper grid offers delete.
        Me.SourceGrid.ContextMenuStrip = Me.GridContextMenu
        Me.SourceGrid.Location = New System.Drawing.Point(17, 272)
        Me.SourceGrid.Name = "DataGridView1"
        Me.SourceGrid.ReadOnly = true
        Me.SourceGrid.RowHeadersVisible = false
        Me.SourceGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.SourceGrid.RowTemplate.Height = 21
        Me.SourceGrid.ShowCellToolTips = false
        Me.SourceGrid.Size = New System.Drawing.Size(825, 235)
        Me.SourceGrid.TabIndex = 2
        'Column1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.NameColumn.HeaderText = "No"
        Me.NameColumn.Name = "Column1"
        Me.NameColumn.ReadOnly = true
        Me.NameColumn.Width = 30
        'Column2
        Me.TypeColumn.HeaderText = "ﾌｧｲﾙ名称"
        Me.TypeColumn.Name = "Column2"
        Me.TypeColumn.ReadOnly = true
        Me.TypeColumn.Width = 150
        'Column3
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FormatColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.FormatColumn.HeaderText = "作成日"
        Me.FormatColumn.Name = "Column3"
        Me.FormatColumn.ReadOnly = true
        Me.FormatColumn.Width = 80
        'Column4
        Me.WidthColumn.HeaderText = "物　　件　　名　　称"
        Me.WidthColumn.Name = "Column4"
        Me.WidthColumn.ReadOnly = true
        Me.WidthColumn.Width = 250
        'Column5
        Me.AlignColumn.HeaderText = "区　分　名　称"
        Me.AlignColumn.Name = "Column5"
        Me.AlignColumn.ReadOnly = true
        Me.AlignColumn.Width = 200
        'Column6
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SortColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.SortColumn.HeaderText = "ﾌｧｲﾙ数"
        Me.SortColumn.Name = "Column6"
        Me.SortColumn.ReadOnly = true
        Me.SortColumn.Width = 50
        'ContextMenuStrip1
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(149, 26)
        'ToolStripMenuItem1
        Me.CopyMenuItem.Name = "ToolStripMenuItem1"
        Me.CopyMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.CopyMenuItem.Text = "選択行を追加"
        'TabPage2
        Me.ColumnsTab.Controls.Add(Me.ViewGroup)
        Me.ColumnsTab.Controls.Add(Me.SearchTextBox)
        Me.ColumnsTab.Controls.Add(Me.SearchLabel)
        Me.ColumnsTab.Controls.Add(Me.SelectionGroup)
        Me.ColumnsTab.Controls.Add(Me.ClearSelectionButton)
        Me.ColumnsTab.Controls.Add(Me.DuplexGroup)
        Me.ColumnsTab.Controls.Add(Me.RangeGroup)
        Me.ColumnsTab.Controls.Add(Me.ExportGroup)
        Me.ColumnsTab.Controls.Add(Me.CopiesTextBox)
        Me.ColumnsTab.Controls.Add(Me.ScaleValueLabel)
        Me.ColumnsTab.Controls.Add(Me.PaperSizeList)
        Me.ColumnsTab.Controls.Add(Me.MarginsGroup)
        Me.ColumnsTab.Controls.Add(Me.LeftMarginTextBox)
        Me.ColumnsTab.Controls.Add(Me.FooterTextBox)
        Me.ColumnsTab.Controls.Add(Me.LeftMarginLabel)
        Me.ColumnsTab.Controls.Add(Me.RightMarginLabel)
        Me.ColumnsTab.Controls.Add(Me.TopMarginLabel)
        Me.ColumnsTab.Controls.Add(Me.BottomMarginLabel)
        Me.ColumnsTab.Controls.Add(Me.FooterLabel)
        Me.ColumnsTab.Controls.Add(Me.HeaderLabel2)
        Me.ColumnsTab.Controls.Add(Me.PaperSizeLabel)
        Me.ColumnsTab.Controls.Add(Me.SourceLabel)
        Me.ColumnsTab.Controls.Add(Me.FontLabel)
        Me.ColumnsTab.Controls.Add(Me.ColorLabel)
        Me.ColumnsTab.Controls.Add(Me.ScaleLabel)
        Me.ColumnsTab.Controls.Add(Me.PageRangeLabel)
        Me.ColumnsTab.Controls.Add(Me.FromPageLabel)
        Me.ColumnsTab.Controls.Add(Me.ToPageLabel)
        Me.ColumnsTab.Controls.Add(Me.NotesLabel)
        Me.ColumnsTab.Controls.Add(Me.PreviewLabel)
        Me.ColumnsTab.Controls.Add(Me.StatusLabel)
        Me.ColumnsTab.Controls.Add(Me.FieldsList)
        Me.ColumnsTab.Controls.Add(Me.CopiesLabel)
        Me.ColumnsTab.Location = New System.Drawing.Point(4, 22)
        Me.ColumnsTab.Name = "TabPage2"
        Me.ColumnsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ColumnsTab.Size = New System.Drawing.Size(858, 512)
        Me.ColumnsTab.TabIndex = 1
        Me.ColumnsTab.Text = "印刷設定など"
        Me.ColumnsTab.UseVisualStyleBackColor = true
        'GroupBox8
        Me.ViewGroup.Controls.Add(Me.ShowTotalsCheck)
        Me.ViewGroup.Controls.Add(Me.WrapTextCheck)
        Me.ViewGroup.Controls.Add(Me.ShowHeadersCheck)
        Me.ViewGroup.Controls.Add(Me.ShowGridCheck)
        Me.ViewGroup.Location = New System.Drawing.Point(586, 389)
        Me.ViewGroup.Name = "GroupBox8"
        Me.ViewGroup.Size = New System.Drawing.Size(149, 112)
        Me.ViewGroup.TabIndex = 151
        Me.ViewGroup.TabStop = false
        Me.ViewGroup.Text = "集計対象部材"
        'ﾎﾞﾙﾄなどCk
        Me.ShowTotalsCheck.AutoSize = true
        Me.ShowTotalsCheck.Location = New System.Drawing.Point(7, 87)
        Me.ShowTotalsCheck.Name = "ﾎﾞﾙﾄなどCk"
        Me.ShowTotalsCheck.Size = New System.Drawing.Size(68, 16)
        Me.ShowTotalsCheck.TabIndex = 154
        Me.ShowTotalsCheck.Text = "ﾎﾞﾙﾄなど"
        Me.ShowTotalsCheck.UseVisualStyleBackColor = true
        'ﾃﾞｯｷなどCk
        Me.WrapTextCheck.AutoSize = true
        Me.WrapTextCheck.Location = New System.Drawing.Point(7, 64)
        Me.WrapTextCheck.Name = "ﾃﾞｯｷなどCk"
        Me.WrapTextCheck.Size = New System.Drawing.Size(67, 16)
        Me.WrapTextCheck.TabIndex = 153
        Me.WrapTextCheck.Text = "ﾃﾞｯｷなど"
        Me.WrapTextCheck.UseVisualStyleBackColor = true
        'ﾌﾟﾚｰﾄなどCk
        Me.ShowHeadersCheck.AutoSize = true
        Me.ShowHeadersCheck.Location = New System.Drawing.Point(7, 44)
        Me.ShowHeadersCheck.Name = "ﾌﾟﾚｰﾄなどCk"
        Me.ShowHeadersCheck.Size = New System.Drawing.Size(74, 16)
        Me.ShowHeadersCheck.TabIndex = 152
        Me.ShowHeadersCheck.Text = "ﾌﾟﾚｰﾄなど"
        Me.ShowHeadersCheck.UseVisualStyleBackColor = true
        '形鋼などCk
        Me.ShowGridCheck.AutoCheck = false
        Me.ShowGridCheck.AutoSize = true
        Me.ShowGridCheck.Checked = true
        Me.ShowGridCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowGridCheck.Location = New System.Drawing.Point(7, 21)
        Me.ShowGridCheck.Name = "形鋼などCk"
        Me.ShowGridCheck.Size = New System.Drawing.Size(67, 16)
        ' ShowGridCheck has TabIndex 0 while its siblings use 152–154, so it comes first in tab
        ' order inside the group.
        Me.ShowGridCheck.TabIndex = 0
        Me.ShowGridCheck.Text = "形鋼など"
        Me.ShowGridCheck.UseVisualStyleBackColor = true
        'TextBox7
        Me.SearchTextBox.Location = New System.Drawing.Point(121, 22)
        Me.SearchTextBox.Name = "TextBox7"
        Me.SearchTextBox.ReadOnly = true
        Me.SearchTextBox.Size = New System.Drawing.Size(422, 19)
        Me.SearchTextBox.TabIndex = 150
        'Label7
        Me.SearchLabel.Location = New System.Drawing.Point(12, 23)
        Me.SearchLabel.Name = "Label7"
        Me.SearchLabel.Size = New System.Drawing.Size(105, 17)
        Me.SearchLabel.TabIndex = 149
        Me.SearchLabel.Text = "現在のﾃﾞｰﾀﾌｫﾙﾀﾞｰ"
        Me.SearchLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'GroupBox7
        Me.SelectionGroup.Controls.Add(Me.SelectRowsRadio)
        Me.SelectionGroup.Controls.Add(Me.SelectCellsRadio)
        Me.SelectionGroup.Location = New System.Drawing.Point(471, 390)
        Me.SelectionGroup.Name = "GroupBox7"
        Me.SelectionGroup.Size = New System.Drawing.Size(103, 71)
        Me.SelectionGroup.TabIndex = 148
        Me.SelectionGroup.TabStop = false
        Me.SelectionGroup.Text = "枠外連番の印刷"
        'RadioButton17
        Me.SelectRowsRadio.AutoSize = true
        Me.SelectRowsRadio.Location = New System.Drawing.Point(6, 20)
        Me.SelectRowsRadio.Name = "RadioButton17"
        Me.SelectRowsRadio.Size = New System.Drawing.Size(66, 16)
        Me.SelectRowsRadio.TabIndex = 1
        Me.SelectRowsRadio.TabStop = true
        Me.SelectRowsRadio.Text = "印刷する"
        Me.SelectRowsRadio.UseVisualStyleBackColor = true
        'RadioButton18
        Me.SelectCellsRadio.AutoSize = true
        Me.SelectCellsRadio.Location = New System.Drawing.Point(6, 42)
        Me.SelectCellsRadio.Name = "RadioButton18"
        Me.SelectCellsRadio.Size = New System.Drawing.Size(76, 16)
        Me.SelectCellsRadio.TabIndex = 0
        Me.SelectCellsRadio.TabStop = true
        Me.SelectCellsRadio.Text = "印刷しない"
        Me.SelectCellsRadio.UseVisualStyleBackColor = true
        'Button8
        Me.ClearSelectionButton.Location = New System.Drawing.Point(448, 63)
        Me.ClearSelectionButton.Name = "Button8"
        Me.ClearSelectionButton.Size = New System.Drawing.Size(84, 30)
        Me.ClearSelectionButton.TabIndex = 147
        Me.ClearSelectionButton.Text = "ﾀｲﾄﾙの追加"
        Me.ClearSelectionButton.UseVisualStyleBackColor = true
        'GroupBox6
        Me.DuplexGroup.Controls.Add(Me.SimplexRadio)
        Me.DuplexGroup.Controls.Add(Me.TumbleRadio)
        Me.DuplexGroup.Location = New System.Drawing.Point(352, 390)
        Me.DuplexGroup.Name = "GroupBox6"
        Me.DuplexGroup.Size = New System.Drawing.Size(103, 71)
        Me.DuplexGroup.TabIndex = 146
        Me.DuplexGroup.TabStop = false
        Me.DuplexGroup.Text = "延べ長さの印刷"
        'RadioButton15
        Me.SimplexRadio.AutoSize = true
        Me.SimplexRadio.Location = New System.Drawing.Point(6, 20)
        Me.SimplexRadio.Name = "RadioButton15"
        Me.SimplexRadio.Size = New System.Drawing.Size(66, 16)
        Me.SimplexRadio.TabIndex = 1
        Me.SimplexRadio.TabStop = true
        Me.SimplexRadio.Text = "印刷する"
        Me.SimplexRadio.UseVisualStyleBackColor = true
        'RadioButton16
        Me.TumbleRadio.AutoSize = true
        Me.TumbleRadio.Location = New System.Drawing.Point(6, 42)
        Me.TumbleRadio.Name = "RadioButton16"
        Me.TumbleRadio.Size = New System.Drawing.Size(76, 16)
        Me.TumbleRadio.TabIndex = 0
        Me.TumbleRadio.TabStop = true
        Me.TumbleRadio.Text = "印刷しない"
        Me.TumbleRadio.UseVisualStyleBackColor = true
        'GroupBox5
        Me.RangeGroup.Controls.Add(Me.RangeAllRadio)
        Me.RangeGroup.Controls.Add(Me.RangeSelectionRadio)
        Me.RangeGroup.Controls.Add(Me.RangePagesRadio)
        Me.RangeGroup.Controls.Add(Me.DuplexRadio)
        Me.RangeGroup.Location = New System.Drawing.Point(121, 390)
        Me.RangeGroup.Name = "GroupBox5"
        Me.RangeGroup.Size = New System.Drawing.Size(95, 112)
        Me.RangeGroup.TabIndex = 145
        Me.RangeGroup.TabStop = false
        Me.RangeGroup.Text = "印刷区分"
        'RadioButton11
        Me.RangeAllRadio.AutoSize = true
        Me.RangeAllRadio.Location = New System.Drawing.Point(9, 20)
        Me.RangeAllRadio.Name = "RadioButton11"
        Me.RangeAllRadio.Size = New System.Drawing.Size(71, 16)
        Me.RangeAllRadio.TabIndex = 3
        Me.RangeAllRadio.TabStop = true
        Me.RangeAllRadio.Text = "両方印刷"
        Me.RangeAllRadio.UseVisualStyleBackColor = true
        'RadioButton12
        Me.RangeSelectionRadio.AutoSize = true
        Me.RangeSelectionRadio.Location = New System.Drawing.Point(9, 42)
        Me.RangeSelectionRadio.Name = "RadioButton12"
        Me.RangeSelectionRadio.Size = New System.Drawing.Size(83, 16)
        Me.RangeSelectionRadio.TabIndex = 2
        Me.RangeSelectionRadio.TabStop = true
        ' This caption differs from 両方印刷 above only by the empty full-width parentheses, so code
        ' should tell the two options apart by control, not by text.
        Me.RangeSelectionRadio.Text = "両方印刷（）"
        Me.RangeSelectionRadio.UseVisualStyleBackColor = true
        'RadioButton13
        Me.RangePagesRadio.AutoSize = true
        Me.RangePagesRadio.Location = New System.Drawing.Point(9, 63)
        Me.RangePagesRadio.Name = "RadioButton13"
        Me.RangePagesRadio.Size = New System.Drawing.Size(80, 16)
        Me.RangePagesRadio.TabIndex = 1
        Me.RangePagesRadio.TabStop = true
        Me.RangePagesRadio.Text = "物件名のみ"
        Me.RangePagesRadio.UseVisualStyleBackColor = true
        'RadioButton14
        Me.DuplexRadio.AutoSize = true
        Me.DuplexRadio.Location = New System.Drawing.Point(9, 85)
        Me.DuplexRadio.Name = "RadioButton14"
        Me.DuplexRadio.Size = New System.Drawing.Size(80, 16)
        Me.DuplexRadio.TabIndex = 0
        Me.DuplexRadio.TabStop = true
        Me.DuplexRadio.Text = "区分名のみ"
        Me.DuplexRadio.UseVisualStyleBackColor = true
        'TextBox6
        Me.CopiesTextBox.Location = New System.Drawing.Point(14, 69)
        Me.CopiesTextBox.Name = "TextBox6"
        Me.CopiesTextBox.Size = New System.Drawing.Size(419, 19)
        Me.CopiesTextBox.TabIndex = 142
        'Label6
        Me.ScaleValueLabel.Location = New System.Drawing.Point(11, 49)
        Me.ScaleValueLabel.Name = "Label6"
        Me.ScaleValueLabel.Size = New System.Drawing.Size(220, 17)
        Me.ScaleValueLabel.TabIndex = 141
        ' The limit 最大 20 項目 (at most 20 items) appears only in this caption; nothing in this
        ' method limits CopiesTextBox or PaperSizeList.
        Me.ScaleValueLabel.Text = "総合印刷時のﾀｲﾄﾙ　（最大 20 項目）"
        Me.ScaleValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ListBox1
        Me.PaperSizeList.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.PaperSizeList.FormattingEnabled = true
        Me.PaperSizeList.Location = New System.Drawing.Point(13, 96)
        Me.PaperSizeList.Name = "ListBox1"
        Me.PaperSizeList.Size = New System.Drawing.Size(530, 277)
        Me.PaperSizeList.TabIndex = 140
        'GroupBox4
        Me.MarginsGroup.Controls.Add(Me.ColorRadio)
        Me.MarginsGroup.Controls.Add(Me.GrayscaleRadio)
        Me.MarginsGroup.Controls.Add(Me.AllPagesRadio)
        Me.MarginsGroup.Controls.Add(Me.CurrentPageRadio)
        Me.MarginsGroup.Location = New System.Drawing.Point(13, 389)
        Me.MarginsGroup.Name = "GroupBox4"
        Me.MarginsGroup.Size = New System.Drawing.Size(95, 112)
        Me.MarginsGroup.TabIndex = 139
        Me.MarginsGroup.TabStop = false
        Me.MarginsGroup.Text = "パンチ位置"
        'RadioButton10
        Me.ColorRadio.AutoSize = true
        Me.ColorRadio.Location = New System.Drawing.Point(9, 86)
        Me.ColorRadio.Name = "RadioButton10"
        Me.ColorRadio.Size = New System.Drawing.Size(76, 16)
        Me.ColorRadio.TabIndex = 3
        Me.ColorRadio.TabStop = true
        Me.ColorRadio.Text = "印刷しない"
        Me.ColorRadio.UseVisualStyleBackColor = true
        'RadioButton9
        Me.GrayscaleRadio.AutoSize = true
        Me.GrayscaleRadio.Location = New System.Drawing.Point(9, 64)
        Me.GrayscaleRadio.Name = "RadioButton9"
        Me.GrayscaleRadio.Size = New System.Drawing.Size(71, 16)
        Me.GrayscaleRadio.TabIndex = 2
        Me.GrayscaleRadio.TabStop = true
        Me.GrayscaleRadio.Text = "両方印刷"
        Me.GrayscaleRadio.UseVisualStyleBackColor = true
        'RadioButton8
        Me.AllPagesRadio.AutoSize = true
        Me.AllPagesRadio.Location = New System.Drawing.Point(9, 43)
        Me.AllPagesRadio.Name = "RadioButton8"
        Me.AllPagesRadio.Size = New System.Drawing.Size(68, 16)
        Me.AllPagesRadio.TabIndex = 1
        Me.AllPagesRadio.TabStop = true
        Me.AllPagesRadio.Text = "上に印刷"
        Me.AllPagesRadio.UseVisualStyleBackColor = true
        'RadioButton7
        Me.CurrentPageRadio.AutoSize = true
        Me.CurrentPageRadio.Location = New System.Drawing.Point(9, 21)
        Me.CurrentPageRadio.Name = "RadioButton7"
        Me.CurrentPageRadio.Size = New System.Drawing.Size(68, 16)
        Me.CurrentPageRadio.TabIndex = 0
        Me.CurrentPageRadio.TabStop = true
        Me.CurrentPageRadio.Text = "左に印刷"
        Me.CurrentPageRadio.UseVisualStyleBackColor = true
        'TextBox5
        Me.LeftMarginTextBox.Location = New System.Drawing.Point(643, 167)
        Me.LeftMarginTextBox.Name = "TextBox5"
        Me.LeftMarginTextBox.ReadOnly = true
        Me.LeftMarginTextBox.Size = New System.Drawing.Size(33, 19)
        Me.LeftMarginTextBox.TabIndex = 138
        Me.LeftMarginTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TextBox4
        Me.FooterTextBox.Location = New System.Drawing.Point(666, 21)
        Me.FooterTextBox.Name = "TextBox4"
        Me.FooterTextBox.ReadOnly = true
        Me.FooterTextBox.Size = New System.Drawing.Size(167, 19)
        Me.FooterTextBox.TabIndex = 137
        'Label19
        Me.LeftMarginLabel.Location = New System.Drawing.Point(649, 314)
        Me.LeftMarginLabel.Name = "Label19"
        Me.LeftMarginLabel.Size = New System.Drawing.Size(30, 14)
        Me.LeftMarginLabel.TabIndex = 136
        Me.LeftMarginLabel.Text = "label19"
        Me.LeftMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label18
        Me.RightMarginLabel.Location = New System.Drawing.Point(588, 314)
        Me.RightMarginLabel.Name = "Label18"
        Me.RightMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.RightMarginLabel.TabIndex = 135
        Me.RightMarginLabel.Text = "下ﾏｰｼﾞﾝ ="
        Me.RightMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label10
        Me.TopMarginLabel.Location = New System.Drawing.Point(649, 284)
        Me.TopMarginLabel.Name = "Label10"
        Me.TopMarginLabel.Size = New System.Drawing.Size(30, 14)
        Me.TopMarginLabel.TabIndex = 134
        Me.TopMarginLabel.Text = "label10"
        Me.TopMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.BottomMarginLabel.Location = New System.Drawing.Point(588, 284)
        Me.BottomMarginLabel.Name = "Label11"
        Me.BottomMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.BottomMarginLabel.TabIndex = 133
        Me.BottomMarginLabel.Text = "右ﾏｰｼﾞﾝ ="
        Me.BottomMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label20
        Me.FooterLabel.Location = New System.Drawing.Point(646, 248)
        Me.FooterLabel.Name = "Label20"
        Me.FooterLabel.Size = New System.Drawing.Size(45, 14)
        Me.FooterLabel.TabIndex = 132
        Me.FooterLabel.Text = "label20"
        Me.FooterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label21
        Me.HeaderLabel2.Location = New System.Drawing.Point(586, 248)
        Me.HeaderLabel2.Name = "Label21"
        Me.HeaderLabel2.Size = New System.Drawing.Size(55, 14)
        Me.HeaderLabel2.TabIndex = 131
        Me.HeaderLabel2.Text = "印刷高 ="
        Me.HeaderLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.PaperSizeLabel.Location = New System.Drawing.Point(647, 213)
        Me.PaperSizeLabel.Name = "Label22"
        Me.PaperSizeLabel.Size = New System.Drawing.Size(45, 14)
        Me.PaperSizeLabel.TabIndex = 130
        Me.PaperSizeLabel.Text = "label22"
        Me.PaperSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label23
        Me.SourceLabel.Location = New System.Drawing.Point(586, 213)
        Me.SourceLabel.Name = "Label23"
        Me.SourceLabel.Size = New System.Drawing.Size(55, 14)
        Me.SourceLabel.TabIndex = 129
        Me.SourceLabel.Text = "用紙高 ="
        Me.SourceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label24
        Me.FontLabel.Location = New System.Drawing.Point(649, 300)
        Me.FontLabel.Name = "Label24"
        Me.FontLabel.Size = New System.Drawing.Size(30, 14)
        Me.FontLabel.TabIndex = 128
        Me.FontLabel.Text = "label24"
        Me.FontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label25
        Me.ColorLabel.Location = New System.Drawing.Point(588, 300)
        Me.ColorLabel.Name = "Label25"
        Me.ColorLabel.Size = New System.Drawing.Size(60, 14)
        Me.ColorLabel.TabIndex = 127
        Me.ColorLabel.Text = "上ﾏｰｼﾞﾝ ="
        Me.ColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.ScaleLabel.Location = New System.Drawing.Point(649, 268)
        Me.ScaleLabel.Name = "Label26"
        Me.ScaleLabel.Size = New System.Drawing.Size(30, 14)
        Me.ScaleLabel.TabIndex = 126
        Me.ScaleLabel.Text = "label26"
        Me.ScaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label27
        Me.PageRangeLabel.Location = New System.Drawing.Point(588, 268)
        Me.PageRangeLabel.Name = "Label27"
        Me.PageRangeLabel.Size = New System.Drawing.Size(60, 14)
        Me.PageRangeLabel.TabIndex = 125
        Me.PageRangeLabel.Text = "左ﾏｰｼﾞﾝ ="
        Me.PageRangeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label28
        Me.FromPageLabel.Location = New System.Drawing.Point(646, 231)
        Me.FromPageLabel.Name = "Label28"
        Me.FromPageLabel.Size = New System.Drawing.Size(45, 14)
        Me.FromPageLabel.TabIndex = 124
        Me.FromPageLabel.Text = "label28"
        Me.FromPageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label29
        Me.ToPageLabel.Location = New System.Drawing.Point(586, 231)
        Me.ToPageLabel.Name = "Label29"
        Me.ToPageLabel.Size = New System.Drawing.Size(55, 14)
        Me.ToPageLabel.TabIndex = 123
        Me.ToPageLabel.Text = "印刷幅 ="
        Me.ToPageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label30
        Me.NotesLabel.Location = New System.Drawing.Point(647, 194)
        Me.NotesLabel.Name = "Label30"
        Me.NotesLabel.Size = New System.Drawing.Size(45, 14)
        Me.NotesLabel.TabIndex = 122
        Me.NotesLabel.Text = "label30"
        Me.NotesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label31
        Me.PreviewLabel.Location = New System.Drawing.Point(586, 194)
        Me.PreviewLabel.Name = "Label31"
        Me.PreviewLabel.Size = New System.Drawing.Size(55, 14)
        Me.PreviewLabel.TabIndex = 121
        Me.PreviewLabel.Text = "用紙幅 ="
        Me.PreviewLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label32
        Me.StatusLabel.Location = New System.Drawing.Point(574, 168)
        Me.StatusLabel.Name = "Label32"
        Me.StatusLabel.Size = New System.Drawing.Size(68, 16)
        Me.StatusLabel.TabIndex = 119
        Me.StatusLabel.Text = "印刷用紙 ="
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'CheckedListBox1
        Me.FieldsList.FormattingEnabled = true
        Me.FieldsList.Location = New System.Drawing.Point(577, 56)
        Me.FieldsList.Name = "CheckedListBox1"
        Me.FieldsList.Size = New System.Drawing.Size(257, 102)
        Me.FieldsList.TabIndex = 113
        'Label33
        Me.CopiesLabel.Location = New System.Drawing.Point(563, 23)
        Me.CopiesLabel.Name = "Label33"
        Me.CopiesLabel.Size = New System.Drawing.Size(97, 17)
        Me.CopiesLabel.TabIndex = 111
        Me.CopiesLabel.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.CopiesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Button2
        Me.AddColumnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.AddColumnButton.Location = New System.Drawing.Point(722, 581)
        Me.AddColumnButton.Name = "Button2"
        Me.AddColumnButton.Size = New System.Drawing.Size(73, 34)
        Me.AddColumnButton.TabIndex = 2
        Me.AddColumnButton.Text = "印　刷"
        Me.AddColumnButton.UseVisualStyleBackColor = true
        'Button3
        Me.RemoveColumnButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        ' RemoveColumnButton's caption is ﾌﾟﾚﾋﾞｭｰ (preview).
        Me.RemoveColumnButton.Location = New System.Drawing.Point(643, 581)
        Me.RemoveColumnButton.Name = "Button3"
        Me.RemoveColumnButton.Size = New System.Drawing.Size(73, 34)
        Me.RemoveColumnButton.TabIndex = 3
        Me.RemoveColumnButton.Text = "ﾌﾟﾚﾋﾞｭｰ"
        Me.RemoveColumnButton.UseVisualStyleBackColor = true
        'Button4
        Me.ResetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        ' ResetButton's caption is ｸﾘｯﾌﾟﾎﾞｰﾄﾞへ複写 (copy to clipboard). It is 119 px wide for the
        ' longer caption, and the gap from its right edge (606) to the next button (643) is 37 px
        ' rather than 6.
        Me.ResetButton.Location = New System.Drawing.Point(487, 581)
        Me.ResetButton.Name = "Button4"
        Me.ResetButton.Size = New System.Drawing.Size(119, 34)
        Me.ResetButton.TabIndex = 4
        Me.ResetButton.Text = "ｸﾘｯﾌﾟﾎﾞｰﾄﾞへ複写"
        Me.ResetButton.UseVisualStyleBackColor = true
        'TextBox1
        Me.TitleTextBox.Location = New System.Drawing.Point(173, 9)
        Me.TitleTextBox.Name = "TextBox1"
        Me.TitleTextBox.Size = New System.Drawing.Size(402, 19)
        Me.TitleTextBox.TabIndex = 6
        'Label1
        Me.TitleLabel.AutoSize = true
        Me.TitleLabel.Location = New System.Drawing.Point(20, 12)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(147, 12)
        Me.TitleLabel.TabIndex = 7
        Me.TitleLabel.Text = "注記内容(内容は保存される)"
        'PageSetupDialog1
        Me.PageSetup.Document = Me.Document
        'PrintDialog1
        Me.PrinterDialog.Document = Me.Document
        ' Both dialogs point at the same PrintDocument, so a printer chosen in PrinterDialog and
        ' page settings chosen in PageSetup land on the same object's PrinterSettings and
        ' DefaultPageSettings. UseEXDialog true requests the newer style of print dialog.
        Me.PrinterDialog.UseEXDialog = true
        'Label8
        Me.ResultLabel.AutoSize = true
        ' ResultLabel shows the fixed text F21 at the top right. Its right edge, 854+24=878, lines
        ' up with the tab control's right edge, 12+866=878.
        Me.ResultLabel.Location = New System.Drawing.Point(854, 12)
        Me.ResultLabel.Name = "Label8"
        Me.ResultLabel.Size = New System.Drawing.Size(24, 12)
        Me.ResultLabel.TabIndex = 8
        Me.ResultLabel.Text = "F21"
        'RadioButton3
        Me.KeepScreenRadio.AutoSize = true
        Me.KeepScreenRadio.Location = New System.Drawing.Point(6, 18)
        Me.KeepScreenRadio.Name = "RadioButton3"
        Me.KeepScreenRadio.Size = New System.Drawing.Size(94, 16)
        Me.KeepScreenRadio.TabIndex = 0
        Me.KeepScreenRadio.TabStop = true
        Me.KeepScreenRadio.Text = "そのままの画面"
        Me.KeepScreenRadio.UseVisualStyleBackColor = true
        'RadioButton4
        Me.ExportCsvRadio.AutoSize = true
        Me.ExportCsvRadio.Location = New System.Drawing.Point(6, 40)
        Me.ExportCsvRadio.Name = "RadioButton4"
        Me.ExportCsvRadio.Size = New System.Drawing.Size(74, 16)
        Me.ExportCsvRadio.TabIndex = 1
        Me.ExportCsvRadio.TabStop = true
        Me.ExportCsvRadio.Text = "直ちに戻る"
        Me.ExportCsvRadio.UseVisualStyleBackColor = true
        'GroupBox2
        Me.ExportGroup.Controls.Add(Me.ExportCsvRadio)
        Me.ExportGroup.Controls.Add(Me.KeepScreenRadio)
        Me.ExportGroup.Location = New System.Drawing.Point(231, 389)
        Me.ExportGroup.Name = "GroupBox2"
        Me.ExportGroup.Size = New System.Drawing.Size(103, 71)
        Me.ExportGroup.TabIndex = 143
        Me.ExportGroup.TabStop = false
        Me.ExportGroup.Text = "印刷後の処理"
        'Form21
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ' ClientSize excludes the border and title bar, whereas MinimumSize and MaximumSize below
        ' are outer sizes.
        Me.ClientSize = New System.Drawing.Size(890, 631)
        ' Only eight controls sit directly on the form; everything else reaches it through
        ' OptionsTabs and its pages.
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.RemoveColumnButton)
        Me.Controls.Add(Me.AddColumnButton)
        Me.Controls.Add(Me.OptionsTabs)
        Me.Controls.Add(Me.ApplyButton)
        ' FixedSingle stops the user from resizing by dragging the border. The Top|Bottom anchors
        ' respond to height changes made in code, within the bounds set below.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' The form icon comes from the $this.Icon resource entry.
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        ' Equal minimum and maximum widths pin the outer width at 896. Height may range from 659
        ' to 980, so anchored controls can gain at most 321 px over the minimum height.
        Me.MaximumSize = New System.Drawing.Size(896, 980)
        Me.MinimumSize = New System.Drawing.Size(896, 659)
        Me.Name = "Form21"
        ' The window title reads 総合管理.
        Me.Text = "総合管理"
        ' Passing false resumes without an immediate layout; the PerformLayout calls that follow
        ' on pages and groups with AutoSize children then lay each of them out once.
        Me.OptionsTabs.ResumeLayout(false)
        Me.GeneralTab.ResumeLayout(false)
        Me.GeneralTab.PerformLayout
        Me.OrientationGroup.ResumeLayout(false)
        Me.OrientationGroup.PerformLayout
        ' EndInit applies the batched grid settings and must run once for each BeginInit above, or
        ' the grid would stay in its initializing state.
        CType(Me.PreviewGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ColumnContextMenu.ResumeLayout(false)
        CType(Me.SourceGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.GridContextMenu.ResumeLayout(false)
        Me.ColumnsTab.ResumeLayout(false)
        Me.ColumnsTab.PerformLayout
        Me.ViewGroup.ResumeLayout(false)
        Me.ViewGroup.PerformLayout
        Me.SelectionGroup.ResumeLayout(false)
        Me.SelectionGroup.PerformLayout
        Me.DuplexGroup.ResumeLayout(false)
        Me.DuplexGroup.PerformLayout
        Me.RangeGroup.ResumeLayout(false)
        Me.RangeGroup.PerformLayout
        Me.MarginsGroup.ResumeLayout(false)
        Me.MarginsGroup.PerformLayout
        Me.ExportGroup.ResumeLayout(false)
        Me.ExportGroup.PerformLayout
        ' The form is resumed last so that its own layout pass sees the final sizes of all its
        ' children.
        Me.ResumeLayout(false)
        ' This runs the single layout pass for the form's direct children, applying the anchors
        ' set above.
        Me.PerformLayout

End Sub

End Class
