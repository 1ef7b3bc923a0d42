<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartMaterialSortForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartMaterialSortForm))
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.SortOrderGroup = New System.Windows.Forms.GroupBox()
        Me.SmallestFirstRadio = New System.Windows.Forms.RadioButton()
        Me.LargestFirstRadio = New System.Windows.Forms.RadioButton()
        Me.SortKeyGroup = New System.Windows.Forms.GroupBox()
        Me.SortKeyHSs400500Radio = New System.Windows.Forms.RadioButton()
        Me.SortKeySs400H500Radio = New System.Windows.Forms.RadioButton()
        Me.SortKeyH500Ss400Radio = New System.Windows.Forms.RadioButton()
        Me.PartOrderGroup = New System.Windows.Forms.GroupBox()
        Me.PartPreviewButton = New System.Windows.Forms.Button()
        Me.PartDeleteButton = New System.Windows.Forms.Button()
        Me.PartPrintButton = New System.Windows.Forms.Button()
        Me.PartDownButton = New System.Windows.Forms.Button()
        Me.PartUpButton = New System.Windows.Forms.Button()
        Me.PartList = New System.Windows.Forms.ListBox()
        Me.MaterialOrderGroup = New System.Windows.Forms.GroupBox()
        Me.MaterialPreviewButton = New System.Windows.Forms.Button()
        Me.MaterialDeleteButton = New System.Windows.Forms.Button()
        Me.MaterialPrintButton = New System.Windows.Forms.Button()
        Me.MaterialDownButton = New System.Windows.Forms.Button()
        Me.MaterialUpButton = New System.Windows.Forms.Button()
        Me.MaterialList = New System.Windows.Forms.ListBox()
        Me.MaterialNoteBox = New System.Windows.Forms.TextBox()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrinterNameBox = New System.Windows.Forms.TextBox()
        Me.PrinterLabel = New System.Windows.Forms.Label()
        Me.PrinterList = New System.Windows.Forms.CheckedListBox()
        Me.PrintHeightLabel = New System.Windows.Forms.Label()
        Me.PaperNameBox = New System.Windows.Forms.TextBox()
        Me.PaperWidthLabel = New System.Windows.Forms.Label()
        Me.PaperWidthValueLabel = New System.Windows.Forms.Label()
        Me.PrintWidthLabel = New System.Windows.Forms.Label()
        Me.PrintWidthValueLabel = New System.Windows.Forms.Label()
        Me.LeftMarginLabel = New System.Windows.Forms.Label()
        Me.LeftMarginValueLabel = New System.Windows.Forms.Label()
        Me.TopMarginLabel = New System.Windows.Forms.Label()
        Me.TopMarginValueLabel = New System.Windows.Forms.Label()
        Me.PaperHeightLabel = New System.Windows.Forms.Label()
        Me.PaperHeightValueLabel = New System.Windows.Forms.Label()
        Me.PaperLabel = New System.Windows.Forms.Label()
        Me.PrintHeightValueLabel = New System.Windows.Forms.Label()
        Me.RightMarginLabel = New System.Windows.Forms.Label()
        Me.RightMarginValueLabel = New System.Windows.Forms.Label()
        Me.BottomMarginLabel = New System.Windows.Forms.Label()
        Me.BottomMarginValueLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CalcMethodList = New System.Windows.Forms.ListBox()
        Me.CalcFormulaBox = New System.Windows.Forms.TextBox()
        Me.CalcFormulaLabel = New System.Windows.Forms.Label()
        Me.CalcCodeLabel = New System.Windows.Forms.Label()
        Me.PartExampleLabel = New System.Windows.Forms.Label()
        Me.CalcUpButton = New System.Windows.Forms.Button()
        Me.CalcDownButton = New System.Windows.Forms.Button()
        Me.NoticeBox = New System.Windows.Forms.TextBox()
        Me.MaterialNoticeBox = New System.Windows.Forms.TextBox()
        Me.SortOrderGroup.SuspendLayout()
        Me.SortKeyGroup.SuspendLayout()
        Me.PartOrderGroup.SuspendLayout()
        Me.MaterialOrderGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(779, 416)
        Me.ExitButton.Name = "Button1"
        Me.ExitButton.Size = New System.Drawing.Size(98, 57)
        Me.ExitButton.TabIndex = 0
        Me.ExitButton.Text = "終　了"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'SortOrderGroup
        '
        Me.SortOrderGroup.Controls.Add(Me.SmallestFirstRadio)
        Me.SortOrderGroup.Controls.Add(Me.LargestFirstRadio)
        Me.SortOrderGroup.Location = New System.Drawing.Point(146, 12)
        Me.SortOrderGroup.Name = "GroupBox2"
        Me.SortOrderGroup.Size = New System.Drawing.Size(105, 65)
        Me.SortOrderGroup.TabIndex = 3
        Me.SortOrderGroup.TabStop = False
        Me.SortOrderGroup.Text = "部材の並び順"
        '
        'SmallestFirstRadio
        '
        Me.SmallestFirstRadio.AutoSize = True
        Me.SmallestFirstRadio.Location = New System.Drawing.Point(8, 42)
        Me.SmallestFirstRadio.Name = "RadioButton5"
        Me.SmallestFirstRadio.Size = New System.Drawing.Size(65, 16)
        Me.SmallestFirstRadio.TabIndex = 1
        Me.SmallestFirstRadio.TabStop = True
        Me.SmallestFirstRadio.Text = "小さい順"
        Me.SmallestFirstRadio.UseVisualStyleBackColor = True
        '
        'LargestFirstRadio
        '
        Me.LargestFirstRadio.AutoSize = True
        Me.LargestFirstRadio.Location = New System.Drawing.Point(8, 23)
        Me.LargestFirstRadio.Name = "RadioButton4"
        Me.LargestFirstRadio.Size = New System.Drawing.Size(66, 16)
        Me.LargestFirstRadio.TabIndex = 0
        Me.LargestFirstRadio.TabStop = True
        Me.LargestFirstRadio.Text = "大きい順"
        Me.LargestFirstRadio.UseVisualStyleBackColor = True
        '
        'SortKeyGroup
        '
        Me.SortKeyGroup.Controls.Add(Me.SortKeyHSs400500Radio)
        Me.SortKeyGroup.Controls.Add(Me.SortKeySs400H500Radio)
        Me.SortKeyGroup.Controls.Add(Me.SortKeyH500Ss400Radio)
        Me.SortKeyGroup.Location = New System.Drawing.Point(257, 12)
        Me.SortKeyGroup.Name = "GroupBox1"
        Me.SortKeyGroup.Size = New System.Drawing.Size(104, 85)
        Me.SortKeyGroup.TabIndex = 2
        Me.SortKeyGroup.TabStop = False
        Me.SortKeyGroup.Text = "部材のソートキー"
        '
        'SortKeyHSs400500Radio
        '
        Me.SortKeyHSs400500Radio.AutoSize = True
        Me.SortKeyHSs400500Radio.Location = New System.Drawing.Point(8, 62)
        Me.SortKeyHSs400500Radio.Name = "RadioButton3"
        Me.SortKeyHSs400500Radio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeyHSs400500Radio.TabIndex = 2
        Me.SortKeyHSs400500Radio.TabStop = True
        Me.SortKeyHSs400500Radio.Text = "H+SS400+500"
        Me.SortKeyHSs400500Radio.UseVisualStyleBackColor = True
        '
        'SortKeySs400H500Radio
        '
        Me.SortKeySs400H500Radio.AutoSize = True
        Me.SortKeySs400H500Radio.Location = New System.Drawing.Point(8, 42)
        Me.SortKeySs400H500Radio.Name = "RadioButton2"
        Me.SortKeySs400H500Radio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeySs400H500Radio.TabIndex = 1
        Me.SortKeySs400H500Radio.TabStop = True
        Me.SortKeySs400H500Radio.Text = "SS400+H+500"
        Me.SortKeySs400H500Radio.UseVisualStyleBackColor = True
        '
        'SortKeyH500Ss400Radio
        '
        Me.SortKeyH500Ss400Radio.AutoSize = True
        Me.SortKeyH500Ss400Radio.Location = New System.Drawing.Point(8, 23)
        Me.SortKeyH500Ss400Radio.Name = "RadioButton1"
        Me.SortKeyH500Ss400Radio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeyH500Ss400Radio.TabIndex = 0
        Me.SortKeyH500Ss400Radio.TabStop = True
        Me.SortKeyH500Ss400Radio.Text = "H+500+SS400"
        Me.SortKeyH500Ss400Radio.UseVisualStyleBackColor = True
        '
        'PartOrderGroup
        '
        Me.PartOrderGroup.Controls.Add(Me.PartPreviewButton)
        Me.PartOrderGroup.Controls.Add(Me.PartDeleteButton)
        Me.PartOrderGroup.Controls.Add(Me.PartPrintButton)
        Me.PartOrderGroup.Controls.Add(Me.PartDownButton)
        Me.PartOrderGroup.Controls.Add(Me.PartUpButton)
        Me.PartOrderGroup.Controls.Add(Me.PartList)
        Me.PartOrderGroup.Location = New System.Drawing.Point(419, 12)
        Me.PartOrderGroup.Name = "GroupBox3"
        Me.PartOrderGroup.Size = New System.Drawing.Size(222, 398)
        Me.PartOrderGroup.TabIndex = 5
        Me.PartOrderGroup.TabStop = False
        Me.PartOrderGroup.Text = "部材の並び順管理"
        '
        'PartPreviewButton
        '
        Me.PartPreviewButton.Location = New System.Drawing.Point(129, 290)
        Me.PartPreviewButton.Name = "Button7"
        Me.PartPreviewButton.Size = New System.Drawing.Size(86, 36)
        Me.PartPreviewButton.TabIndex = 19
        Me.PartPreviewButton.Text = "リストﾌﾟﾚﾋﾞｭｰ"
        Me.PartPreviewButton.UseVisualStyleBackColor = True
        '
        'PartDeleteButton
        '
        Me.PartDeleteButton.Location = New System.Drawing.Point(128, 225)
        Me.PartDeleteButton.Name = "Button5"
        Me.PartDeleteButton.Size = New System.Drawing.Size(86, 36)
        Me.PartDeleteButton.TabIndex = 18
        Me.PartDeleteButton.Text = "その行削除"
        Me.PartDeleteButton.UseVisualStyleBackColor = True
        '
        'PartPrintButton
        '
        Me.PartPrintButton.Location = New System.Drawing.Point(128, 347)
        Me.PartPrintButton.Name = "Button30"
        Me.PartPrintButton.Size = New System.Drawing.Size(86, 36)
        Me.PartPrintButton.TabIndex = 11
        Me.PartPrintButton.Text = "リスト印刷"
        Me.PartPrintButton.UseVisualStyleBackColor = True
        '
        'PartDownButton
        '
        Me.PartDownButton.Image = CType(resources.GetObject("Button29.Image"), System.Drawing.Image)
        Me.PartDownButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PartDownButton.Location = New System.Drawing.Point(128, 161)
        Me.PartDownButton.Name = "Button29"
        Me.PartDownButton.Size = New System.Drawing.Size(87, 36)
        Me.PartDownButton.TabIndex = 10
        Me.PartDownButton.Text = "　　下へ移動"
        Me.PartDownButton.UseVisualStyleBackColor = True
        '
        'PartUpButton
        '
        Me.PartUpButton.Image = CType(resources.GetObject("Button28.Image"), System.Drawing.Image)
        Me.PartUpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PartUpButton.Location = New System.Drawing.Point(128, 111)
        Me.PartUpButton.Name = "Button28"
        Me.PartUpButton.Size = New System.Drawing.Size(86, 36)
        Me.PartUpButton.TabIndex = 9
        Me.PartUpButton.Text = "　　上へ移動"
        Me.PartUpButton.UseVisualStyleBackColor = True
        '
        'PartList
        '
        Me.PartList.FormattingEnabled = True
        Me.PartList.ItemHeight = 12
        Me.PartList.Location = New System.Drawing.Point(6, 19)
        Me.PartList.Name = "ListBox1"
        Me.PartList.Size = New System.Drawing.Size(116, 364)
        Me.PartList.TabIndex = 2
        '
        'MaterialOrderGroup
        '
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialPreviewButton)
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialDeleteButton)
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialPrintButton)
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialDownButton)
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialUpButton)
        Me.MaterialOrderGroup.Controls.Add(Me.MaterialList)
        Me.MaterialOrderGroup.Location = New System.Drawing.Point(655, 12)
        Me.MaterialOrderGroup.Name = "GroupBox4"
        Me.MaterialOrderGroup.Size = New System.Drawing.Size(222, 398)
        Me.MaterialOrderGroup.TabIndex = 6
        Me.MaterialOrderGroup.TabStop = False
        Me.MaterialOrderGroup.Text = "材質の並び順管理"
        '
        'MaterialPreviewButton
        '
        Me.MaterialPreviewButton.Location = New System.Drawing.Point(128, 290)
        Me.MaterialPreviewButton.Name = "Button10"
        Me.MaterialPreviewButton.Size = New System.Drawing.Size(86, 36)
        Me.MaterialPreviewButton.TabIndex = 20
        Me.MaterialPreviewButton.Text = "リストﾌﾟﾚﾋﾞｭｰ"
        Me.MaterialPreviewButton.UseVisualStyleBackColor = True
        '
        'MaterialDeleteButton
        '
        Me.MaterialDeleteButton.Location = New System.Drawing.Point(130, 225)
        Me.MaterialDeleteButton.Name = "Button6"
        Me.MaterialDeleteButton.Size = New System.Drawing.Size(86, 36)
        Me.MaterialDeleteButton.TabIndex = 19
        Me.MaterialDeleteButton.Text = "その行削除"
        Me.MaterialDeleteButton.UseVisualStyleBackColor = True
        '
        'MaterialPrintButton
        '
        Me.MaterialPrintButton.Location = New System.Drawing.Point(131, 347)
        Me.MaterialPrintButton.Name = "Button2"
        Me.MaterialPrintButton.Size = New System.Drawing.Size(86, 36)
        Me.MaterialPrintButton.TabIndex = 16
        Me.MaterialPrintButton.Text = "リスト印刷"
        Me.MaterialPrintButton.UseVisualStyleBackColor = True
        '
        'MaterialDownButton
        '
        Me.MaterialDownButton.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.MaterialDownButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MaterialDownButton.Location = New System.Drawing.Point(130, 161)
        Me.MaterialDownButton.Name = "Button3"
        Me.MaterialDownButton.Size = New System.Drawing.Size(87, 36)
        Me.MaterialDownButton.TabIndex = 15
        Me.MaterialDownButton.Text = "　　下へ移動"
        Me.MaterialDownButton.UseVisualStyleBackColor = True
        '
        'MaterialUpButton
        '
        Me.MaterialUpButton.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.MaterialUpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MaterialUpButton.Location = New System.Drawing.Point(130, 111)
        Me.MaterialUpButton.Name = "Button4"
        Me.MaterialUpButton.Size = New System.Drawing.Size(86, 36)
        Me.MaterialUpButton.TabIndex = 14
        Me.MaterialUpButton.Text = "　　上へ移動"
        Me.MaterialUpButton.UseVisualStyleBackColor = True
        '
        'MaterialList
        '
        Me.MaterialList.FormattingEnabled = True
        Me.MaterialList.ItemHeight = 12
        Me.MaterialList.Location = New System.Drawing.Point(6, 19)
        Me.MaterialList.Name = "ListBox2"
        Me.MaterialList.Size = New System.Drawing.Size(116, 364)
        Me.MaterialList.TabIndex = 13
        '
        'MaterialNoteBox
        '
        Me.MaterialNoteBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MaterialNoteBox.Location = New System.Drawing.Point(419, 479)
        Me.MaterialNoteBox.Multiline = True
        Me.MaterialNoteBox.Name = "TextBox2"
        Me.MaterialNoteBox.ReadOnly = True
        Me.MaterialNoteBox.Size = New System.Drawing.Size(458, 22)
        Me.MaterialNoteBox.TabIndex = 14
        Me.MaterialNoteBox.Text = "・新しい部材、新しい材質　→　明細書の印刷時（ﾌﾟﾚﾋﾞｭｰ時）に、自動的に取り込まれる。"
        '
        'PrintDocument
        '
        '
        'PrinterNameBox
        '
        Me.PrinterNameBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PrinterNameBox.Location = New System.Drawing.Point(8, 390)
        Me.PrinterNameBox.Name = "TextBox15"
        Me.PrinterNameBox.ReadOnly = True
        Me.PrinterNameBox.Size = New System.Drawing.Size(184, 19)
        Me.PrinterNameBox.TabIndex = 113
        '
        'PrinterLabel
        '
        Me.PrinterLabel.Location = New System.Drawing.Point(8, 371)
        Me.PrinterLabel.Name = "Label33"
        Me.PrinterLabel.Size = New System.Drawing.Size(97, 17)
        Me.PrinterLabel.TabIndex = 112
        Me.PrinterLabel.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.PrinterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrinterList
        '
        Me.PrinterList.FormattingEnabled = True
        Me.PrinterList.Location = New System.Drawing.Point(209, 371)
        Me.PrinterList.Name = "CheckedListBox1"
        Me.PrinterList.Size = New System.Drawing.Size(192, 130)
        Me.PrinterList.TabIndex = 111
        '
        'PrintHeightLabel
        '
        Me.PrintHeightLabel.Location = New System.Drawing.Point(6, 487)
        Me.PrintHeightLabel.Name = "Label21"
        Me.PrintHeightLabel.Size = New System.Drawing.Size(55, 14)
        Me.PrintHeightLabel.TabIndex = 138
        Me.PrintHeightLabel.Text = "印刷高 ="
        Me.PrintHeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperNameBox
        '
        Me.PaperNameBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PaperNameBox.Location = New System.Drawing.Point(78, 411)
        Me.PaperNameBox.Name = "TextBox10"
        Me.PaperNameBox.ReadOnly = True
        Me.PaperNameBox.Size = New System.Drawing.Size(34, 19)
        Me.PaperNameBox.TabIndex = 127
        Me.PaperNameBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PaperWidthLabel
        '
        Me.PaperWidthLabel.Location = New System.Drawing.Point(6, 433)
        Me.PaperWidthLabel.Name = "Label31"
        Me.PaperWidthLabel.Size = New System.Drawing.Size(55, 14)
        Me.PaperWidthLabel.TabIndex = 128
        Me.PaperWidthLabel.Text = "用紙幅 ="
        Me.PaperWidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperWidthValueLabel
        '
        Me.PaperWidthValueLabel.Location = New System.Drawing.Point(67, 433)
        Me.PaperWidthValueLabel.Name = "Label30"
        Me.PaperWidthValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PaperWidthValueLabel.TabIndex = 129
        Me.PaperWidthValueLabel.Text = "label30"
        Me.PaperWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintWidthLabel
        '
        Me.PrintWidthLabel.Location = New System.Drawing.Point(6, 470)
        Me.PrintWidthLabel.Name = "Label29"
        Me.PrintWidthLabel.Size = New System.Drawing.Size(55, 14)
        Me.PrintWidthLabel.TabIndex = 130
        Me.PrintWidthLabel.Text = "印刷幅 ="
        Me.PrintWidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintWidthValueLabel
        '
        Me.PrintWidthValueLabel.Location = New System.Drawing.Point(66, 470)
        Me.PrintWidthValueLabel.Name = "Label28"
        Me.PrintWidthValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PrintWidthValueLabel.TabIndex = 131
        Me.PrintWidthValueLabel.Text = "label28"
        Me.PrintWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LeftMarginLabel
        '
        Me.LeftMarginLabel.Location = New System.Drawing.Point(113, 433)
        Me.LeftMarginLabel.Name = "Label27"
        Me.LeftMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.LeftMarginLabel.TabIndex = 132
        Me.LeftMarginLabel.Text = "左ﾏｰｼﾞﾝ ="
        Me.LeftMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LeftMarginValueLabel
        '
        Me.LeftMarginValueLabel.Location = New System.Drawing.Point(174, 433)
        Me.LeftMarginValueLabel.Name = "Label26"
        Me.LeftMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.LeftMarginValueLabel.TabIndex = 133
        Me.LeftMarginValueLabel.Text = "label26"
        Me.LeftMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopMarginLabel
        '
        Me.TopMarginLabel.Location = New System.Drawing.Point(113, 470)
        Me.TopMarginLabel.Name = "Label25"
        Me.TopMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.TopMarginLabel.TabIndex = 134
        Me.TopMarginLabel.Text = "上ﾏｰｼﾞﾝ ="
        Me.TopMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TopMarginValueLabel
        '
        Me.TopMarginValueLabel.Location = New System.Drawing.Point(174, 470)
        Me.TopMarginValueLabel.Name = "Label24"
        Me.TopMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.TopMarginValueLabel.TabIndex = 135
        Me.TopMarginValueLabel.Text = "label24"
        Me.TopMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperHeightLabel
        '
        Me.PaperHeightLabel.Location = New System.Drawing.Point(6, 452)
        Me.PaperHeightLabel.Name = "Label23"
        Me.PaperHeightLabel.Size = New System.Drawing.Size(55, 14)
        Me.PaperHeightLabel.TabIndex = 136
        Me.PaperHeightLabel.Text = "用紙高 ="
        Me.PaperHeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PaperHeightValueLabel
        '
        Me.PaperHeightValueLabel.Location = New System.Drawing.Point(67, 452)
        Me.PaperHeightValueLabel.Name = "Label22"
        Me.PaperHeightValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PaperHeightValueLabel.TabIndex = 137
        Me.PaperHeightValueLabel.Text = "label22"
        Me.PaperHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperLabel
        '
        Me.PaperLabel.Location = New System.Drawing.Point(4, 412)
        Me.PaperLabel.Name = "Label32"
        Me.PaperLabel.Size = New System.Drawing.Size(68, 16)
        Me.PaperLabel.TabIndex = 126
        Me.PaperLabel.Text = "印刷用紙 ="
        Me.PaperLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintHeightValueLabel
        '
        Me.PrintHeightValueLabel.Location = New System.Drawing.Point(66, 487)
        Me.PrintHeightValueLabel.Name = "Label20"
        Me.PrintHeightValueLabel.Size = New System.Drawing.Size(45, 14)
        Me.PrintHeightValueLabel.TabIndex = 139
        Me.PrintHeightValueLabel.Text = "label20"
        Me.PrintHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RightMarginLabel
        '
        Me.RightMarginLabel.Location = New System.Drawing.Point(113, 452)
        Me.RightMarginLabel.Name = "Label11"
        Me.RightMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.RightMarginLabel.TabIndex = 140
        Me.RightMarginLabel.Text = "右ﾏｰｼﾞﾝ ="
        Me.RightMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RightMarginValueLabel
        '
        Me.RightMarginValueLabel.Location = New System.Drawing.Point(174, 452)
        Me.RightMarginValueLabel.Name = "Label10"
        Me.RightMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.RightMarginValueLabel.TabIndex = 141
        Me.RightMarginValueLabel.Text = "label10"
        Me.RightMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomMarginLabel
        '
        Me.BottomMarginLabel.Location = New System.Drawing.Point(113, 487)
        Me.BottomMarginLabel.Name = "Label18"
        Me.BottomMarginLabel.Size = New System.Drawing.Size(60, 14)
        Me.BottomMarginLabel.TabIndex = 142
        Me.BottomMarginLabel.Text = "下ﾏｰｼﾞﾝ ="
        Me.BottomMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BottomMarginValueLabel
        '
        Me.BottomMarginValueLabel.Location = New System.Drawing.Point(174, 487)
        Me.BottomMarginValueLabel.Name = "Label19"
        Me.BottomMarginValueLabel.Size = New System.Drawing.Size(30, 14)
        Me.BottomMarginValueLabel.TabIndex = 143
        Me.BottomMarginValueLabel.Text = "label19"
        Me.BottomMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Location = New System.Drawing.Point(854, 4)
        Me.VersionLabel.Name = "Label1"
        Me.VersionLabel.Size = New System.Drawing.Size(24, 12)
        Me.VersionLabel.TabIndex = 145
        Me.VersionLabel.Text = "F27"
        Me.VersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CalcMethodList
        '
        Me.CalcMethodList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalcMethodList.FormattingEnabled = True
        Me.CalcMethodList.ItemHeight = 12
        Me.CalcMethodList.Location = New System.Drawing.Point(9, 205)
        Me.CalcMethodList.Name = "ListBox3"
        Me.CalcMethodList.Size = New System.Drawing.Size(318, 76)
        Me.CalcMethodList.TabIndex = 147
        '
        'CalcFormulaBox
        '
        Me.CalcFormulaBox.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalcFormulaBox.Location = New System.Drawing.Point(8, 302)
        Me.CalcFormulaBox.Multiline = True
        Me.CalcFormulaBox.Name = "TextBox1"
        Me.CalcFormulaBox.Size = New System.Drawing.Size(393, 57)
        Me.CalcFormulaBox.TabIndex = 148
        Me.CalcFormulaBox.Text = "単位重量(Kg/m)に、長さを掛ける        ,(Kg/m)x長さ   ,H鋼など" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦・横寸法に、単位重量(Kg/㎡)を掛" & _
    "ける ,縦x横x(Kg/㎡) ,PLなど" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "面積(㎡)に、単位重量(Kg/㎡)を掛ける   ,(㎡)x(Kg/㎡)  ,ﾃﾞ" & _
    "ｯｷなど" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "本数（数量）に、重量(Kg/本)を掛ける   ,本数x(Kg/本)  ,中BNなど"
        '
        'CalcFormulaLabel
        '
        Me.CalcFormulaLabel.AutoSize = True
        Me.CalcFormulaLabel.Location = New System.Drawing.Point(61, 287)
        Me.CalcFormulaLabel.Name = "Label2"
        Me.CalcFormulaLabel.Size = New System.Drawing.Size(101, 12)
        Me.CalcFormulaLabel.TabIndex = 149
        Me.CalcFormulaLabel.Text = "計　　算　　方　　法"
        '
        'CalcCodeLabel
        '
        Me.CalcCodeLabel.AutoSize = True
        Me.CalcCodeLabel.Location = New System.Drawing.Point(250, 287)
        Me.CalcCodeLabel.Name = "Label3"
        Me.CalcCodeLabel.Size = New System.Drawing.Size(53, 12)
        Me.CalcCodeLabel.TabIndex = 150
        Me.CalcCodeLabel.Text = "計算略号"
        '
        'PartExampleLabel
        '
        Me.PartExampleLabel.AutoSize = True
        Me.PartExampleLabel.Location = New System.Drawing.Point(337, 287)
        Me.PartExampleLabel.Name = "Label4"
        Me.PartExampleLabel.Size = New System.Drawing.Size(41, 12)
        Me.PartExampleLabel.TabIndex = 151
        Me.PartExampleLabel.Text = "部材例"
        '
        'CalcUpButton
        '
        Me.CalcUpButton.Location = New System.Drawing.Point(333, 205)
        Me.CalcUpButton.Name = "Button8"
        Me.CalcUpButton.Size = New System.Drawing.Size(68, 26)
        Me.CalcUpButton.TabIndex = 152
        Me.CalcUpButton.Text = "上へ移動"
        Me.CalcUpButton.UseVisualStyleBackColor = True
        '
        'CalcDownButton
        '
        Me.CalcDownButton.Location = New System.Drawing.Point(333, 237)
        Me.CalcDownButton.Name = "Button9"
        Me.CalcDownButton.Size = New System.Drawing.Size(68, 26)
        Me.CalcDownButton.TabIndex = 153
        Me.CalcDownButton.Text = "下へ移動"
        Me.CalcDownButton.UseVisualStyleBackColor = True
        '
        'NoticeBox
        '
        Me.NoticeBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NoticeBox.Location = New System.Drawing.Point(8, 104)
        Me.NoticeBox.Multiline = True
        Me.NoticeBox.Name = "TextBox3"
        Me.NoticeBox.ReadOnly = True
        Me.NoticeBox.Size = New System.Drawing.Size(393, 95)
        Me.NoticeBox.TabIndex = 154
        Me.NoticeBox.Text = "・明細書の印刷の時  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（１）．『 (Kg/m)x長さ 』 の製品は、材料計画時の並び順と同一管理を行う。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（" & _
    "２）．その他の部材は、部材のｿｰﾄｷｰのみで行う。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（３）．計算略語の並び順は、下欄の並び順で並び替える。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MaterialNoticeBox
        '
        Me.MaterialNoticeBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MaterialNoticeBox.Location = New System.Drawing.Point(8, 12)
        Me.MaterialNoticeBox.Multiline = True
        Me.MaterialNoticeBox.Name = "TextBox4"
        Me.MaterialNoticeBox.ReadOnly = True
        Me.MaterialNoticeBox.Size = New System.Drawing.Size(128, 60)
        Me.MaterialNoticeBox.TabIndex = 155
        Me.MaterialNoticeBox.Text = "・材料計画の時" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "常に右の二つの条件に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "従い並び替えを行う。"
        '
        'PartMaterialSortForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 516)
        Me.Controls.Add(Me.MaterialNoticeBox)
        Me.Controls.Add(Me.NoticeBox)
        Me.Controls.Add(Me.CalcDownButton)
        Me.Controls.Add(Me.CalcUpButton)
        Me.Controls.Add(Me.PartExampleLabel)
        Me.Controls.Add(Me.CalcCodeLabel)
        Me.Controls.Add(Me.CalcFormulaLabel)
        Me.Controls.Add(Me.CalcFormulaBox)
        Me.Controls.Add(Me.CalcMethodList)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.BottomMarginValueLabel)
        Me.Controls.Add(Me.BottomMarginLabel)
        Me.Controls.Add(Me.RightMarginValueLabel)
        Me.Controls.Add(Me.RightMarginLabel)
        Me.Controls.Add(Me.PrintHeightValueLabel)
        Me.Controls.Add(Me.PrintHeightLabel)
        Me.Controls.Add(Me.PaperHeightValueLabel)
        Me.Controls.Add(Me.PaperHeightLabel)
        Me.Controls.Add(Me.TopMarginValueLabel)
        Me.Controls.Add(Me.TopMarginLabel)
        Me.Controls.Add(Me.LeftMarginValueLabel)
        Me.Controls.Add(Me.LeftMarginLabel)
        Me.Controls.Add(Me.PrintWidthValueLabel)
        Me.Controls.Add(Me.PrintWidthLabel)
        Me.Controls.Add(Me.PaperWidthValueLabel)
        Me.Controls.Add(Me.PaperWidthLabel)
        Me.Controls.Add(Me.PaperNameBox)
        Me.Controls.Add(Me.PaperLabel)
        Me.Controls.Add(Me.PrinterNameBox)
        Me.Controls.Add(Me.PrinterLabel)
        Me.Controls.Add(Me.PrinterList)
        Me.Controls.Add(Me.MaterialNoteBox)
        Me.Controls.Add(Me.MaterialOrderGroup)
        Me.Controls.Add(Me.PartOrderGroup)
        Me.Controls.Add(Me.SortOrderGroup)
        Me.Controls.Add(Me.SortKeyGroup)
        Me.Controls.Add(Me.ExitButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form27"
        Me.Text = "部材・材質の並び順管理"
        Me.SortOrderGroup.ResumeLayout(False)
        Me.SortOrderGroup.PerformLayout()
        Me.SortKeyGroup.ResumeLayout(False)
        Me.SortKeyGroup.PerformLayout()
        Me.PartOrderGroup.ResumeLayout(False)
        Me.MaterialOrderGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents SortOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SmallestFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LargestFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SortKeyHSs400500Radio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeySs400H500Radio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeyH500Ss400Radio As System.Windows.Forms.RadioButton
    Friend WithEvents PartOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PartList As System.Windows.Forms.ListBox
    Friend WithEvents PartDownButton As System.Windows.Forms.Button
    Friend WithEvents PartUpButton As System.Windows.Forms.Button
    Friend WithEvents PartPrintButton As System.Windows.Forms.Button
    Friend WithEvents MaterialOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MaterialList As System.Windows.Forms.ListBox
    Friend WithEvents MaterialPrintButton As System.Windows.Forms.Button
    Friend WithEvents MaterialDownButton As System.Windows.Forms.Button
    Friend WithEvents MaterialUpButton As System.Windows.Forms.Button
    Friend WithEvents PartDeleteButton As System.Windows.Forms.Button
    Friend WithEvents MaterialDeleteButton As System.Windows.Forms.Button
    Friend WithEvents MaterialNoteBox As System.Windows.Forms.TextBox
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PartPreviewButton As System.Windows.Forms.Button
    Friend WithEvents PrinterNameBox As System.Windows.Forms.TextBox
    Friend WithEvents PrinterLabel As System.Windows.Forms.Label
    Friend WithEvents PrinterList As System.Windows.Forms.CheckedListBox
    Friend WithEvents PrintHeightLabel As System.Windows.Forms.Label
    Friend WithEvents PaperNameBox As System.Windows.Forms.TextBox
    Friend WithEvents PaperWidthLabel As System.Windows.Forms.Label
    Friend WithEvents PaperWidthValueLabel As System.Windows.Forms.Label
    Friend WithEvents PrintWidthLabel As System.Windows.Forms.Label
    Friend WithEvents PrintWidthValueLabel As System.Windows.Forms.Label
    Friend WithEvents LeftMarginLabel As System.Windows.Forms.Label
    Friend WithEvents LeftMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents PaperHeightLabel As System.Windows.Forms.Label
    Friend WithEvents PaperHeightValueLabel As System.Windows.Forms.Label
    Friend WithEvents PaperLabel As System.Windows.Forms.Label
    Friend WithEvents PrintHeightValueLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents BottomMarginLabel As System.Windows.Forms.Label
    Friend WithEvents BottomMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CalcMethodList As System.Windows.Forms.ListBox
    Friend WithEvents CalcFormulaBox As System.Windows.Forms.TextBox
    Friend WithEvents CalcFormulaLabel As System.Windows.Forms.Label
    Friend WithEvents CalcCodeLabel As System.Windows.Forms.Label
    Friend WithEvents PartExampleLabel As System.Windows.Forms.Label
    Friend WithEvents CalcUpButton As System.Windows.Forms.Button
    Friend WithEvents CalcDownButton As System.Windows.Forms.Button
    Friend WithEvents NoticeBox As System.Windows.Forms.TextBox
    Friend WithEvents MaterialNoticeBox As System.Windows.Forms.TextBox
    Friend WithEvents MaterialPreviewButton As System.Windows.Forms.Button
End Class
