<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    ''' <summary>
    ''' Assigning a WithEvents field detaches the Handles-clause handlers from the old control and
    ''' attaches them to the new one. A control created without going through its field gets no
    ''' handlers. Friend access lets any code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents _menuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents _optionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _resetSettingsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _helpMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _improvementsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents _toolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents _toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _radioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents _dataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _saveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _textBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox5 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox6 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox7 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox8 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox9 As System.Windows.Forms.TextBox
    Friend WithEvents _textBox10 As System.Windows.Forms.TextBox
    Friend WithEvents _button1 As System.Windows.Forms.Button
    Friend WithEvents _button2 As System.Windows.Forms.Button
    Friend WithEvents _button3 As System.Windows.Forms.Button
    Friend WithEvents _button4 As System.Windows.Forms.Button
    Friend WithEvents _button5 As System.Windows.Forms.Button
    Friend WithEvents _label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' PowerPacks shapes are not controls. The rectangle shapes below can only draw while hosted in
    ''' a ShapeContainer, so removing the container takes them off the form.
    ''' </summary>
    Friend WithEvents _shapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents _rectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _rectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _button6 As System.Windows.Forms.Button
    Friend WithEvents _button7 As System.Windows.Forms.Button
    Friend WithEvents _button8 As System.Windows.Forms.Button
    Friend WithEvents _button9 As System.Windows.Forms.Button
    Friend WithEvents _label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread. Tick handlers may touch controls directly,
    ''' but the window stops responding while a handler runs. The same holds for _timer2.
    ''' </summary>
    Friend WithEvents _timer1 As System.Windows.Forms.Timer
    Friend WithEvents _textBox12 As System.Windows.Forms.TextBox
    Friend WithEvents _tabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents _tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents _tabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _groupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents _pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _groupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _button14 As System.Windows.Forms.Button
    Friend WithEvents _button15 As System.Windows.Forms.Button
    Friend WithEvents _groupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents _tabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents _colorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' A ContextMenuStrip shows only on controls whose ContextMenuStrip property points to it. Its
    ''' items, from the add and delete entries through copy, cut and paste, act on whatever that
    ''' control is.
    ''' </summary>
    Friend WithEvents _contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _latestAddMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _appendMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _editLineMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _copyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteBeforeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _pasteAfterMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _cutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _bulkChangeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sizeFixedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _groupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents _supportFunctionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _markDuplicateCheckMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _singleSetBulkChangeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _groupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents _label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip instance can serve any number of controls. Each control's text is set on this
    ''' component rather than on the control.
    ''' </summary>
    Friend WithEvents _toolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents _timer2 As System.Windows.Forms.Timer
    Friend WithEvents _groupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents _groupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton22 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' These columns are only typed as text box columns. Whatever a cell holds is edited as text,
    ''' so any numeric or size checks must be done by the code that reads the cells.
    ''' </summary>
    Friend WithEvents _column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _toolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _singleSetBulkChangeMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _singleProductBulkChangeMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _assemblyBulkChangeMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _singleProductBulkChangeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _assemblyBulkChangeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _floppyCapacityMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _remittanceRegisterMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _remittanceRegisterMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _bulkChangeMarkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _bulkChangeSizeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _batchMaterialMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _historyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _toolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _toolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents _toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _button11 As System.Windows.Forms.Button
    Friend WithEvents _tabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents _groupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents _radioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents _radioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents _textBox11 As System.Windows.Forms.TextBox
    Friend WithEvents _copyPastDataMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _toolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Until assigned, the three string fields are Nothing and _currentSize is 0. Code that reads
    ''' them before they are set must allow for those defaults.
    ''' </summary>
    Private _savedConfirmMode As String
    Private _closingState As String
    Private _currentSize As Single
    Private _currentLabel As String

    ''' <summary>
    ''' InitializeComponent has to run before anything reads the fields above. Every WithEvents
    ''' control is Nothing until it is assigned there, and Handles-clause handlers only start
    ''' receiving events once their field holds a control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form still releases its window handle and child controls
        ' even if disposing the container throws. Moving the base call out of the Finally would
        ' leak them on that path.
        Try
            ' Other managed objects may only be touched when disposing is True. A False value
            ' means the call comes from the finalizer, and those objects may already have been
            ' finalized. _components can be Nothing, so the check must stay before the call.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This runs after the owned components are released, so they are gone before the form
            ' itself tears down.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
