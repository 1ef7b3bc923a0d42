Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ' The handler code names the Designer's controls by other names; each name below is the
    ' control it means (grid, labels over it, the entry row TextBox2-10 over columns 0-8 …).
    Private ReadOnly Property RecordGrid As DataGridView
        Get
            Return DataGridView1
        End Get
    End Property
    ''' <summary>
    ''' dgrid, DGVF03, gag and DetailGrid all return the same DataGridView1 as RecordGrid. A column
    ''' width or row count set through any of them is what OnColumnWidthChanged and
    ''' AlignColumnLabels then read through RecordGrid.
    ''' </summary>
    Private ReadOnly Property dgrid As DataGridView
        Get
            Return DataGridView1
        End Get
    End Property
    Private ReadOnly Property DGVF03 As DataGridView
        Get
            Return DataGridView1
        End Get
    End Property
    Private ReadOnly Property gag As DataGridView
        Get
            Return DataGridView1
        End Get
    End Property
    Private ReadOnly Property DetailGrid As DataGridView
        Get
            Return DataGridView1
        End Get
    End Property
    ''' <summary>
    ''' gaj, txtRowCount and RowCountLabel share Label10. LoadRecordsFromFile writes the record
    ''' count there through CStr(Str(n)), so 15 records show as " 15 件" with Str's leading space
    ''' kept.
    ''' </summary>
    Private ReadOnly Property gaj As Label
        Get
            Return Label10
        End Get
    End Property
    Private ReadOnly Property txtRowCount As Label
        Get
            Return Label10
        End Get
    End Property
    Private ReadOnly Property RowCountLabel As Label
        Get
            Return Label10
        End Get
    End Property
    ''' <summary>
    ''' lblProjectName and NoteBox share Label2, which OnFormLoad empties through NoteBox.
    ''' </summary>
    Private ReadOnly Property lblProjectName As Label
        Get
            Return Label2
        End Get
    End Property
    Private ReadOnly Property NoteBox As Label
        Get
            Return Label2
        End Get
    End Property
    Private ReadOnly Property TitleBox As Label
        Get
            Return Label3
        End Get
    End Property
    Private ReadOnly Property FileNameBox As Label
        Get
            Return Label5
        End Get
    End Property
    ''' <summary>
    ''' lblPosition and MessageLabel share Label14, which OnFormLoad also empties through
    ''' MessageLabel.
    ''' </summary>
    Private ReadOnly Property lblPosition As Label
        Get
            Return Label14
        End Get
    End Property
    Private ReadOnly Property MessageLabel As Label
        Get
            Return Label14
        End Get
    End Property
    Private ReadOnly Property MarkTextBox As TextBox
        Get
            Return TextBox1
        End Get
    End Property
    ''' <summary>
    ''' From here each entry-row TextBox also carries a ColumnLabel name. AlignColumnLabels
    ''' therefore moves and resizes the same boxes that ShowInputForm numbers and highlights.
    ''' TextBox2 (txtRowNo, ColumnLabel1) sits over grid column 0 and receives the row number.
    ''' </summary>
    Private ReadOnly Property txtRowNo As TextBox
        Get
            Return TextBox2
        End Get
    End Property
    Private ReadOnly Property ColumnLabel1 As TextBox
        Get
            Return TextBox2
        End Get
    End Property
    Private ReadOnly Property txtMarkName As TextBox
        Get
            Return TextBox3
        End Get
    End Property
    Private ReadOnly Property ColumnLabel2 As TextBox
        Get
            Return TextBox3
        End Get
    End Property
    Private ReadOnly Property txtMaterial As TextBox
        Get
            Return TextBox4
        End Get
    End Property
    Private ReadOnly Property gan As TextBox
        Get
            Return TextBox4
        End Get
    End Property
    Private ReadOnly Property ColumnLabel3 As TextBox
        Get
            Return TextBox4
        End Get
    End Property
    Private ReadOnly Property txtUnitWeight As TextBox
        Get
            Return TextBox5
        End Get
    End Property
    Private ReadOnly Property gao As TextBox
        Get
            Return TextBox5
        End Get
    End Property
    Private ReadOnly Property ColumnLabel4 As TextBox
        Get
            Return TextBox5
        End Get
    End Property
    Private ReadOnly Property txtItemCount As TextBox
        Get
            Return TextBox6
        End Get
    End Property
    Private ReadOnly Property gap As TextBox
        Get
            Return TextBox6
        End Get
    End Property
    Private ReadOnly Property ColumnLabel5 As TextBox
        Get
            Return TextBox6
        End Get
    End Property
    Private ReadOnly Property txtLength As TextBox
        Get
            Return TextBox7
        End Get
    End Property
    Private ReadOnly Property gaq As TextBox
        Get
            Return TextBox7
        End Get
    End Property
    Private ReadOnly Property ColumnLabel6 As TextBox
        Get
            Return TextBox7
        End Get
    End Property
    Private ReadOnly Property txtWidth As TextBox
        Get
            Return TextBox8
        End Get
    End Property
    Private ReadOnly Property gar As TextBox
        Get
            Return TextBox8
        End Get
    End Property
    Private ReadOnly Property ColumnLabel7 As TextBox
        Get
            Return TextBox8
        End Get
    End Property
    ''' <summary>
    ''' TextBox9 goes by five names. OnStartupTimerTick writes CuttingData.ModeText into it through
    ''' ModeBox when LabelText02 is "行わない", and that is the same box txtRemarks and ColumnLabel8
    ''' refer to. ClearInput leaves its text as it is, while ClearInputData empties it.
    ''' </summary>
    Private ReadOnly Property txtRemarks As TextBox
        Get
            Return TextBox9
        End Get
    End Property
    Private ReadOnly Property gas As TextBox
        Get
            Return TextBox9
        End Get
    End Property
    Private ReadOnly Property ModeBox As TextBox
        Get
            Return TextBox9
        End Get
    End Property
    Private ReadOnly Property DisplayModeLabel As TextBox
        Get
            Return TextBox9
        End Get
    End Property
    Private ReadOnly Property ColumnLabel8 As TextBox
        Get
            Return TextBox9
        End Get
    End Property
    Private ReadOnly Property txtMarker As TextBox
        Get
            Return TextBox10
        End Get
    End Property
    Private ReadOnly Property gat As TextBox
        Get
            Return TextBox10
        End Get
    End Property
    Private ReadOnly Property ColumnLabel9 As TextBox
        Get
            Return TextBox10
        End Get
    End Property
    ''' <summary>
    ''' gbk and WaitPanel are TextBox12, the hint box. ClearInput empties, recolours and hides it,
    ''' and OnFormLoad hides it before the first row is entered.
    ''' </summary>
    Private ReadOnly Property gbk As TextBox
        Get
            Return TextBox12
        End Get
    End Property
    Private ReadOnly Property WaitPanel As TextBox
        Get
            Return TextBox12
        End Get
    End Property
    Private ReadOnly Property gau As Button
        Get
            Return Button1
        End Get
    End Property
    ''' <summary>
    ''' SettingsButton is Button9. Its Click runs ApplySettings first and then toggles TabControl1,
    ''' which is also reachable as SubPanel.
    ''' </summary>
    Private ReadOnly Property SettingsButton As Button
        Get
            Return Button9
        End Get
    End Property
    Private ReadOnly Property SizeConfirmButton As Button
        Get
            Return Button7
        End Get
    End Property
    Private ReadOnly Property SizeConfirmMenuItem As ToolStripMenuItem
        Get
            Return ToolMenuItemTen
        End Get
    End Property
    Private ReadOnly Property SubPanel As TabControl
        Get
            Return TabControl1
        End Get
    End Property
    ''' <summary>
    ''' StartupTimer is Timer1. OnFormLoad arms it at 10 ms, and its first tick disables it and sets
    ''' StartupStatus to "起動完了", after which the width handlers start clamping.
    ''' </summary>
    Private ReadOnly Property StartupTimer As Timer
        Get
            Return Timer1
        End Get
    End Property
    ''' <summary>
    ''' OpenDataDialog is the OpenFileDialog1 that BrowseDataFile shows. DetailSaveDialog is
    ''' SaveFileDialog1, which PromptFileName uses by its own name.
    ''' </summary>
    Private ReadOnly Property OpenDataDialog As OpenFileDialog
        Get
            Return OpenFileDialog1
        End Get
    End Property
    Private ReadOnly Property DetailSaveDialog As SaveFileDialog
        Get
            Return SaveFileDialog1
        End Get
    End Property
    ''' <summary>
    ''' DataIcon is LogoPicture. ShowHelpTooltip and HideHelpTooltip set or clear its tooltip
    ''' through this name, while DeleteStaleFiles and OnWarningTimerTick colour it through
    ''' LogoPicture.
    ''' </summary>
    Private ReadOnly Property DataIcon As PictureBox
        Get
            Return LogoPicture
        End Get
    End Property
    ''' <summary>
    ''' These radio aliases name buttons that ApplySettings reads: RadioButton1 sets LabelText01,
    ''' RadioButton3 sets LabelText02, RadioButton5 sets LabelText06 and RadioButton7 sets
    ''' LabelText03.
    ''' </summary>
    Private ReadOnly Property OrientRadioOne As RadioButton
        Get
            Return RadioButton1
        End Get
    End Property
    Private ReadOnly Property PaperRadioOne As RadioButton
        Get
            Return RadioButton3
        End Get
    End Property
    Private ReadOnly Property MarginRadioOne As RadioButton
        Get
            Return RadioButton5
        End Get
    End Property
    Private ReadOnly Property ScaleRadioOne As RadioButton
        Get
            Return RadioButton7
        End Get
    End Property
    ''' <summary>
    ''' PrintRadioOne is RadioButton9, which LoadPrintSettings checks when the fifth value is not
    ''' "Jis準拠". ApplySettings reads only RadioButton10 and gives "四捨五入" whenever that one is
    ''' unchecked.
    ''' </summary>
    Private ReadOnly Property PrintRadioOne As RadioButton
        Get
            Return RadioButton9
        End Get
    End Property

End Class
