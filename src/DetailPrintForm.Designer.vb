<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailPrintForm
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DetailPrintForm))
        Me.FileNameLabel = New System.Windows.Forms.Label
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.MemberSubtotalGroup = New System.Windows.Forms.GroupBox
        Me.MemberSubtotalNoRadio = New System.Windows.Forms.RadioButton
        Me.MemberSubtotalYesRadio = New System.Windows.Forms.RadioButton
        Me.SubtotalSortGroup = New System.Windows.Forms.GroupBox
        Me.SubtotalSortYesRadio = New System.Windows.Forms.RadioButton
        Me.SubtotalSortNoRadio = New System.Windows.Forms.RadioButton
        Me.PaperOrientationGroup = New System.Windows.Forms.GroupBox
        Me.PortraitRadio = New System.Windows.Forms.RadioButton
        Me.LandscapeRadio = New System.Windows.Forms.RadioButton
        Me.SecondOrientationGroup = New System.Windows.Forms.GroupBox
        Me.SecondPortraitRadio = New System.Windows.Forms.RadioButton
        Me.SecondLandscapeRadio = New System.Windows.Forms.RadioButton
        Me.OrientationInfoLabel = New System.Windows.Forms.Label
        Me.OrientationPaperWidthLabel = New System.Windows.Forms.Label
        Me.OrientationPaperHeightCaptionLabel = New System.Windows.Forms.Label
        Me.OrientationPaperHeightLabel = New System.Windows.Forms.Label
        Me.OrientationPrintWidthLabel = New System.Windows.Forms.Label
        Me.OrientationPrintHeightCaptionLabel = New System.Windows.Forms.Label
        Me.OrientationPaperListBox = New System.Windows.Forms.ListBox
        Me.OrientationPrintHeightLabel = New System.Windows.Forms.Label
        Me.OrientationLeftMarginLabel = New System.Windows.Forms.Label
        Me.OrientationBottomMarginLabel = New System.Windows.Forms.Label
        Me.OrientationRightMarginCaptionLabel = New System.Windows.Forms.Label
        Me.OrientationRightMarginLabel = New System.Windows.Forms.Label
        Me.OrientationBottomMarginCaptionLabel = New System.Windows.Forms.Label
        Me.OrientationTopMarginLabel = New System.Windows.Forms.Label
        Me.PrintOrderGroup = New System.Windows.Forms.GroupBox
        Me.MemberSumVbRadio = New System.Windows.Forms.RadioButton
        Me.MemberOrderVbRadio = New System.Windows.Forms.RadioButton
        Me.MemberSumOrderRadio = New System.Windows.Forms.RadioButton
        Me.BmSameOrderRadio = New System.Windows.Forms.RadioButton
        Me.InputOrderRadio = New System.Windows.Forms.RadioButton
        Me.MemberOrderRadio = New System.Windows.Forms.RadioButton
        Me.PunchPositionGroup = New System.Windows.Forms.GroupBox
        Me.PunchBothRadio = New System.Windows.Forms.RadioButton
        Me.PunchNoneRadio = New System.Windows.Forms.RadioButton
        Me.PunchLeftRadio = New System.Windows.Forms.RadioButton
        Me.PunchTopRadio = New System.Windows.Forms.RadioButton
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ResetButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.PreviewButton = New System.Windows.Forms.Button
        Me.PrinterLabel = New System.Windows.Forms.Label
        Me.PaperLabel = New System.Windows.Forms.Label
        Me.PrintButton = New System.Windows.Forms.Button
        Me.PaperWidthValueLabel = New System.Windows.Forms.Label
        Me.PaperWidthCaptionLabel = New System.Windows.Forms.Label
        Me.PaperHeightValueLabel = New System.Windows.Forms.Label
        Me.PaperHeightCaptionLabel = New System.Windows.Forms.Label
        Me.PrintWidthValueLabel = New System.Windows.Forms.Label
        Me.PrintHeightCaptionLabel = New System.Windows.Forms.Label
        Me.PrintHeightValueLabel = New System.Windows.Forms.Label
        Me.PrintWidthCaptionLabel = New System.Windows.Forms.Label
        Me.RightMarginValueLabel = New System.Windows.Forms.Label
        Me.RightMarginCaptionLabel = New System.Windows.Forms.Label
        Me.LeftMarginValueLabel = New System.Windows.Forms.Label
        Me.LeftMarginCaptionLabel = New System.Windows.Forms.Label
        Me.BottomMarginValueLabel = New System.Windows.Forms.Label
        Me.BottomMarginCaptionLabel = New System.Windows.Forms.Label
        Me.TopMarginValueLabel = New System.Windows.Forms.Label
        Me.TopMarginCaptionLabel = New System.Windows.Forms.Label
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog = New System.Windows.Forms.PrintDialog
        Me.PreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        Me.PaperFormatGroup = New System.Windows.Forms.GroupBox
        Me.GeneralFormatRadio = New System.Windows.Forms.RadioButton
        Me.QfFormatRadio = New System.Windows.Forms.RadioButton
        Me.PaperFormatPaperHeightCaptionLabel = New System.Windows.Forms.Label
        Me.PaperFormatPrintHeightCaptionLabel = New System.Windows.Forms.Label
        Me.PaperFormatRightMarginLabel = New System.Windows.Forms.Label
        Me.PaperFormatBottomMarginLabel = New System.Windows.Forms.Label
        Me.PrinterNameTextBox = New System.Windows.Forms.TextBox
        Me.PrinterCheckedList = New System.Windows.Forms.CheckedListBox
        Me.FormCodeTextBox = New System.Windows.Forms.TextBox
        Me.FormCodeLabel = New System.Windows.Forms.Label
        Me.MemberOrderGroup = New System.Windows.Forms.GroupBox
        Me.SmallFirstRadio = New System.Windows.Forms.RadioButton
        Me.LargeFirstRadio = New System.Windows.Forms.RadioButton
        Me.SortKeyGroup = New System.Windows.Forms.GroupBox
        Me.SortKeyHSs400500Radio = New System.Windows.Forms.RadioButton
        Me.SortKeySs400HRadio = New System.Windows.Forms.RadioButton
        Me.SortKeyH500Ss400Radio = New System.Windows.Forms.RadioButton
        Me.CalcOrderGroup = New System.Windows.Forms.GroupBox
        Me.CalcOrderListBox = New System.Windows.Forms.ListBox
        Me.NoticeLabel = New System.Windows.Forms.Label
        Me.MemberSubtotalGroup.SuspendLayout()
        Me.SubtotalSortGroup.SuspendLayout()
        Me.PaperOrientationGroup.SuspendLayout()
        Me.SecondOrientationGroup.SuspendLayout()
        Me.PrintOrderGroup.SuspendLayout()
        Me.PunchPositionGroup.SuspendLayout()
        Me.PaperFormatGroup.SuspendLayout()
        Me.MemberOrderGroup.SuspendLayout()
        Me.SortKeyGroup.SuspendLayout()
        Me.CalcOrderGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileNameLabel
        '
        Me.FileNameLabel.Location = New System.Drawing.Point(12, 8)
        Me.FileNameLabel.Name = "Label1"
        Me.FileNameLabel.Size = New System.Drawing.Size(118, 15)
        Me.FileNameLabel.TabIndex = 1
        Me.FileNameLabel.Text = "ﾌｧｲﾙ名称"
        Me.FileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 24)
        Me.InfoLabel.Name = "Label2"
        Me.InfoLabel.Size = New System.Drawing.Size(174, 19)
        Me.InfoLabel.TabIndex = 2
        Me.InfoLabel.Text = "label2"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MemberSubtotalGroup
        '
        Me.MemberSubtotalGroup.Controls.Add(Me.MemberSubtotalNoRadio)
        Me.MemberSubtotalGroup.Controls.Add(Me.MemberSubtotalYesRadio)
        Me.MemberSubtotalGroup.Location = New System.Drawing.Point(12, 46)
        Me.MemberSubtotalGroup.Name = "GroupBox1"
        Me.MemberSubtotalGroup.Size = New System.Drawing.Size(84, 55)
        Me.MemberSubtotalGroup.TabIndex = 3
        Me.MemberSubtotalGroup.TabStop = False
        Me.MemberSubtotalGroup.Text = "部材毎小計"
        '
        'MemberSubtotalNoRadio
        '
        Me.MemberSubtotalNoRadio.AutoSize = True
        Me.MemberSubtotalNoRadio.Location = New System.Drawing.Point(6, 35)
        Me.MemberSubtotalNoRadio.Name = "RadioButton2"
        Me.MemberSubtotalNoRadio.Size = New System.Drawing.Size(52, 16)
        Me.MemberSubtotalNoRadio.TabIndex = 1
        Me.MemberSubtotalNoRadio.TabStop = True
        Me.MemberSubtotalNoRadio.Text = "しない"
        Me.MemberSubtotalNoRadio.UseVisualStyleBackColor = True
        Me.MemberSubtotalNoRadio.Visible = False
        '
        'MemberSubtotalYesRadio
        '
        Me.MemberSubtotalYesRadio.AutoSize = True
        Me.MemberSubtotalYesRadio.Location = New System.Drawing.Point(6, 18)
        Me.MemberSubtotalYesRadio.Name = "RadioButton1"
        Me.MemberSubtotalYesRadio.Size = New System.Drawing.Size(71, 16)
        Me.MemberSubtotalYesRadio.TabIndex = 0
        Me.MemberSubtotalYesRadio.TabStop = True
        Me.MemberSubtotalYesRadio.Text = "小計印刷"
        Me.MemberSubtotalYesRadio.UseVisualStyleBackColor = True
        '
        'SubtotalSortGroup
        '
        Me.SubtotalSortGroup.Controls.Add(Me.SubtotalSortYesRadio)
        Me.SubtotalSortGroup.Controls.Add(Me.SubtotalSortNoRadio)
        Me.SubtotalSortGroup.Location = New System.Drawing.Point(102, 46)
        Me.SubtotalSortGroup.Name = "GroupBox2"
        Me.SubtotalSortGroup.Size = New System.Drawing.Size(84, 55)
        Me.SubtotalSortGroup.TabIndex = 4
        Me.SubtotalSortGroup.TabStop = False
        Me.SubtotalSortGroup.Text = "小計欄並替"
        '
        'SubtotalSortYesRadio
        '
        Me.SubtotalSortYesRadio.AutoSize = True
        Me.SubtotalSortYesRadio.Location = New System.Drawing.Point(6, 18)
        Me.SubtotalSortYesRadio.Name = "RadioButton3"
        Me.SubtotalSortYesRadio.Size = New System.Drawing.Size(57, 16)
        Me.SubtotalSortYesRadio.TabIndex = 1
        Me.SubtotalSortYesRadio.TabStop = True
        Me.SubtotalSortYesRadio.Text = "並び替"
        Me.SubtotalSortYesRadio.UseVisualStyleBackColor = True
        '
        'SubtotalSortNoRadio
        '
        Me.SubtotalSortNoRadio.AutoSize = True
        Me.SubtotalSortNoRadio.Location = New System.Drawing.Point(6, 35)
        Me.SubtotalSortNoRadio.Name = "RadioButton4"
        Me.SubtotalSortNoRadio.Size = New System.Drawing.Size(52, 16)
        Me.SubtotalSortNoRadio.TabIndex = 0
        Me.SubtotalSortNoRadio.TabStop = True
        Me.SubtotalSortNoRadio.Text = "しない"
        Me.SubtotalSortNoRadio.UseVisualStyleBackColor = True
        Me.SubtotalSortNoRadio.Visible = False
        '
        'PaperOrientationGroup
        '
        Me.PaperOrientationGroup.Controls.Add(Me.PortraitRadio)
        Me.PaperOrientationGroup.Controls.Add(Me.LandscapeRadio)
        Me.PaperOrientationGroup.Controls.Add(Me.SecondOrientationGroup)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationInfoLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPaperWidthLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPaperHeightCaptionLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPaperHeightLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPrintWidthLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPrintHeightCaptionLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPaperListBox)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationPrintHeightLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationLeftMarginLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationBottomMarginLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationRightMarginCaptionLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationRightMarginLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationBottomMarginCaptionLabel)
        Me.PaperOrientationGroup.Controls.Add(Me.OrientationTopMarginLabel)
        Me.PaperOrientationGroup.Location = New System.Drawing.Point(102, 254)
        Me.PaperOrientationGroup.Name = "GroupBox3"
        Me.PaperOrientationGroup.Size = New System.Drawing.Size(84, 55)
        Me.PaperOrientationGroup.TabIndex = 5
        Me.PaperOrientationGroup.TabStop = False
        Me.PaperOrientationGroup.Text = "用紙方向"
        '
        'PortraitRadio
        '
        Me.PortraitRadio.AutoSize = True
        Me.PortraitRadio.Location = New System.Drawing.Point(6, 18)
        Me.PortraitRadio.Name = "RadioButton5"
        Me.PortraitRadio.Size = New System.Drawing.Size(56, 16)
        Me.PortraitRadio.TabIndex = 1
        Me.PortraitRadio.TabStop = True
        Me.PortraitRadio.Text = "縦置き"
        Me.PortraitRadio.UseVisualStyleBackColor = True
        '
        'LandscapeRadio
        '
        Me.LandscapeRadio.AutoSize = True
        Me.LandscapeRadio.Location = New System.Drawing.Point(6, 35)
        Me.LandscapeRadio.Name = "RadioButton6"
        Me.LandscapeRadio.Size = New System.Drawing.Size(56, 16)
        Me.LandscapeRadio.TabIndex = 0
        Me.LandscapeRadio.TabStop = True
        Me.LandscapeRadio.Text = "横置き"
        Me.LandscapeRadio.UseVisualStyleBackColor = True
        Me.LandscapeRadio.Visible = False
        '
        'SecondOrientationGroup
        '
        Me.SecondOrientationGroup.Controls.Add(Me.SecondPortraitRadio)
        Me.SecondOrientationGroup.Controls.Add(Me.SecondLandscapeRadio)
        Me.SecondOrientationGroup.Location = New System.Drawing.Point(0, 0)
        Me.SecondOrientationGroup.Name = "GroupBox8"
        Me.SecondOrientationGroup.Size = New System.Drawing.Size(84, 55)
        Me.SecondOrientationGroup.TabIndex = 5
        Me.SecondOrientationGroup.TabStop = False
        Me.SecondOrientationGroup.Text = "用紙方向"
        '
        'SecondPortraitRadio
        '
        Me.SecondPortraitRadio.AutoSize = True
        Me.SecondPortraitRadio.Location = New System.Drawing.Point(6, 18)
        Me.SecondPortraitRadio.Name = "RadioButton19"
        Me.SecondPortraitRadio.Size = New System.Drawing.Size(56, 16)
        Me.SecondPortraitRadio.TabIndex = 1
        Me.SecondPortraitRadio.TabStop = True
        Me.SecondPortraitRadio.Text = "縦置き"
        Me.SecondPortraitRadio.UseVisualStyleBackColor = True
        '
        'SecondLandscapeRadio
        '
        Me.SecondLandscapeRadio.AutoSize = True
        Me.SecondLandscapeRadio.Location = New System.Drawing.Point(6, 35)
        Me.SecondLandscapeRadio.Name = "RadioButton20"
        Me.SecondLandscapeRadio.Size = New System.Drawing.Size(56, 16)
        Me.SecondLandscapeRadio.TabIndex = 0
        Me.SecondLandscapeRadio.TabStop = True
        Me.SecondLandscapeRadio.Text = "横置き"
        Me.SecondLandscapeRadio.UseVisualStyleBackColor = True
        Me.SecondLandscapeRadio.Visible = False
        '
        'OrientationInfoLabel
        '
        Me.OrientationInfoLabel.Location = New System.Drawing.Point(50, 65)
        Me.OrientationInfoLabel.Name = "Label41"
        Me.OrientationInfoLabel.Size = New System.Drawing.Size(37, 16)
        Me.OrientationInfoLabel.TabIndex = 17
        Me.OrientationInfoLabel.Text = "label7"
        Me.OrientationInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPaperWidthLabel
        '
        Me.OrientationPaperWidthLabel.Location = New System.Drawing.Point(77, 110)
        Me.OrientationPaperWidthLabel.Name = "Label42"
        Me.OrientationPaperWidthLabel.Size = New System.Drawing.Size(37, 16)
        Me.OrientationPaperWidthLabel.TabIndex = 20
        Me.OrientationPaperWidthLabel.Text = "label8"
        Me.OrientationPaperWidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPaperHeightCaptionLabel
        '
        Me.OrientationPaperHeightCaptionLabel.Location = New System.Drawing.Point(137, 110)
        Me.OrientationPaperHeightCaptionLabel.Name = "Label43"
        Me.OrientationPaperHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.OrientationPaperHeightCaptionLabel.TabIndex = 21
        Me.OrientationPaperHeightCaptionLabel.Text = "用紙高 = "
        Me.OrientationPaperHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPaperHeightLabel
        '
        Me.OrientationPaperHeightLabel.Location = New System.Drawing.Point(195, 110)
        Me.OrientationPaperHeightLabel.Name = "Label44"
        Me.OrientationPaperHeightLabel.Size = New System.Drawing.Size(48, 16)
        Me.OrientationPaperHeightLabel.TabIndex = 22
        Me.OrientationPaperHeightLabel.Text = "label10"
        Me.OrientationPaperHeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPrintWidthLabel
        '
        Me.OrientationPrintWidthLabel.Location = New System.Drawing.Point(77, 126)
        Me.OrientationPrintWidthLabel.Name = "Label45"
        Me.OrientationPrintWidthLabel.Size = New System.Drawing.Size(54, 16)
        Me.OrientationPrintWidthLabel.TabIndex = 24
        Me.OrientationPrintWidthLabel.Text = "label14"
        Me.OrientationPrintWidthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPrintHeightCaptionLabel
        '
        Me.OrientationPrintHeightCaptionLabel.Location = New System.Drawing.Point(137, 126)
        Me.OrientationPrintHeightCaptionLabel.Name = "Label46"
        Me.OrientationPrintHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.OrientationPrintHeightCaptionLabel.TabIndex = 25
        Me.OrientationPrintHeightCaptionLabel.Text = "印刷高 = "
        Me.OrientationPrintHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationPaperListBox
        '
        Me.OrientationPaperListBox.FormattingEnabled = True
        Me.OrientationPaperListBox.ItemHeight = 12
        Me.OrientationPaperListBox.Location = New System.Drawing.Point(93, -1)
        Me.OrientationPaperListBox.Name = "ListBox3"
        Me.OrientationPaperListBox.Size = New System.Drawing.Size(163, 100)
        Me.OrientationPaperListBox.TabIndex = 35
        '
        'OrientationPrintHeightLabel
        '
        Me.OrientationPrintHeightLabel.Location = New System.Drawing.Point(195, 126)
        Me.OrientationPrintHeightLabel.Name = "Label47"
        Me.OrientationPrintHeightLabel.Size = New System.Drawing.Size(48, 16)
        Me.OrientationPrintHeightLabel.TabIndex = 26
        Me.OrientationPrintHeightLabel.Text = "label12"
        Me.OrientationPrintHeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationLeftMarginLabel
        '
        Me.OrientationLeftMarginLabel.Location = New System.Drawing.Point(79, 142)
        Me.OrientationLeftMarginLabel.Name = "Label48"
        Me.OrientationLeftMarginLabel.Size = New System.Drawing.Size(52, 19)
        Me.OrientationLeftMarginLabel.TabIndex = 28
        Me.OrientationLeftMarginLabel.Text = "label18"
        Me.OrientationLeftMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationBottomMarginLabel
        '
        Me.OrientationBottomMarginLabel.Location = New System.Drawing.Point(197, 158)
        Me.OrientationBottomMarginLabel.Name = "Label53"
        Me.OrientationBottomMarginLabel.Size = New System.Drawing.Size(46, 19)
        Me.OrientationBottomMarginLabel.TabIndex = 34
        Me.OrientationBottomMarginLabel.Text = "label20"
        Me.OrientationBottomMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationRightMarginCaptionLabel
        '
        Me.OrientationRightMarginCaptionLabel.Location = New System.Drawing.Point(137, 142)
        Me.OrientationRightMarginCaptionLabel.Name = "Label49"
        Me.OrientationRightMarginCaptionLabel.Size = New System.Drawing.Size(62, 16)
        Me.OrientationRightMarginCaptionLabel.TabIndex = 29
        Me.OrientationRightMarginCaptionLabel.Text = "右ﾏｰｼﾞﾝ = "
        Me.OrientationRightMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationRightMarginLabel
        '
        Me.OrientationRightMarginLabel.Location = New System.Drawing.Point(197, 142)
        Me.OrientationRightMarginLabel.Name = "Label50"
        Me.OrientationRightMarginLabel.Size = New System.Drawing.Size(46, 16)
        Me.OrientationRightMarginLabel.TabIndex = 30
        Me.OrientationRightMarginLabel.Text = "label16"
        Me.OrientationRightMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationBottomMarginCaptionLabel
        '
        Me.OrientationBottomMarginCaptionLabel.Location = New System.Drawing.Point(137, 158)
        Me.OrientationBottomMarginCaptionLabel.Name = "Label52"
        Me.OrientationBottomMarginCaptionLabel.Size = New System.Drawing.Size(62, 16)
        Me.OrientationBottomMarginCaptionLabel.TabIndex = 33
        Me.OrientationBottomMarginCaptionLabel.Text = "下ﾏｰｼﾞﾝ = "
        Me.OrientationBottomMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OrientationTopMarginLabel
        '
        Me.OrientationTopMarginLabel.Location = New System.Drawing.Point(79, 158)
        Me.OrientationTopMarginLabel.Name = "Label51"
        Me.OrientationTopMarginLabel.Size = New System.Drawing.Size(35, 19)
        Me.OrientationTopMarginLabel.TabIndex = 32
        Me.OrientationTopMarginLabel.Text = "label22"
        Me.OrientationTopMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintOrderGroup
        '
        Me.PrintOrderGroup.Controls.Add(Me.MemberSumVbRadio)
        Me.PrintOrderGroup.Controls.Add(Me.MemberOrderVbRadio)
        Me.PrintOrderGroup.Controls.Add(Me.MemberSumOrderRadio)
        Me.PrintOrderGroup.Controls.Add(Me.BmSameOrderRadio)
        Me.PrintOrderGroup.Controls.Add(Me.InputOrderRadio)
        Me.PrintOrderGroup.Controls.Add(Me.MemberOrderRadio)
        Me.PrintOrderGroup.Location = New System.Drawing.Point(12, 111)
        Me.PrintOrderGroup.Name = "GroupBox4"
        Me.PrintOrderGroup.Size = New System.Drawing.Size(174, 74)
        Me.PrintOrderGroup.TabIndex = 6
        Me.PrintOrderGroup.TabStop = False
        Me.PrintOrderGroup.Text = "明細欄の印刷順序"
        '
        'MemberSumVbRadio
        '
        Me.MemberSumVbRadio.AutoSize = True
        Me.MemberSumVbRadio.Location = New System.Drawing.Point(77, 53)
        Me.MemberSumVbRadio.Name = "RadioButton17"
        Me.MemberSumVbRadio.Size = New System.Drawing.Size(91, 16)
        Me.MemberSumVbRadio.TabIndex = 5
        Me.MemberSumVbRadio.TabStop = True
        Me.MemberSumVbRadio.Text = "部材順集計V"
        Me.MemberSumVbRadio.UseVisualStyleBackColor = True
        '
        'MemberOrderVbRadio
        '
        Me.MemberOrderVbRadio.AutoSize = True
        Me.MemberOrderVbRadio.Location = New System.Drawing.Point(6, 53)
        Me.MemberOrderVbRadio.Name = "RadioButton18"
        Me.MemberOrderVbRadio.Size = New System.Drawing.Size(67, 16)
        Me.MemberOrderVbRadio.TabIndex = 4
        Me.MemberOrderVbRadio.TabStop = True
        Me.MemberOrderVbRadio.Text = "部材順V"
        Me.MemberOrderVbRadio.UseVisualStyleBackColor = True
        '
        'MemberSumOrderRadio
        '
        Me.MemberSumOrderRadio.AutoSize = True
        Me.MemberSumOrderRadio.Location = New System.Drawing.Point(77, 18)
        Me.MemberSumOrderRadio.Name = "RadioButton9"
        Me.MemberSumOrderRadio.Size = New System.Drawing.Size(83, 16)
        Me.MemberSumOrderRadio.TabIndex = 3
        Me.MemberSumOrderRadio.TabStop = True
        Me.MemberSumOrderRadio.Text = "部材順集計"
        Me.MemberSumOrderRadio.UseVisualStyleBackColor = True
        '
        'BmSameOrderRadio
        '
        Me.BmSameOrderRadio.AutoSize = True
        Me.BmSameOrderRadio.Location = New System.Drawing.Point(77, 35)
        Me.BmSameOrderRadio.Name = "RadioButton10"
        Me.BmSameOrderRadio.Size = New System.Drawing.Size(75, 16)
        Me.BmSameOrderRadio.TabIndex = 2
        Me.BmSameOrderRadio.TabStop = True
        Me.BmSameOrderRadio.Text = "B/Mと同じ"
        Me.BmSameOrderRadio.UseVisualStyleBackColor = True
        Me.BmSameOrderRadio.Visible = False
        '
        'InputOrderRadio
        '
        Me.InputOrderRadio.AutoSize = True
        Me.InputOrderRadio.Location = New System.Drawing.Point(6, 18)
        Me.InputOrderRadio.Name = "RadioButton7"
        Me.InputOrderRadio.Size = New System.Drawing.Size(59, 16)
        Me.InputOrderRadio.TabIndex = 1
        Me.InputOrderRadio.TabStop = True
        Me.InputOrderRadio.Text = "入力順"
        Me.InputOrderRadio.UseVisualStyleBackColor = True
        '
        'MemberOrderRadio
        '
        Me.MemberOrderRadio.AutoSize = True
        Me.MemberOrderRadio.Location = New System.Drawing.Point(6, 35)
        Me.MemberOrderRadio.Name = "RadioButton8"
        Me.MemberOrderRadio.Size = New System.Drawing.Size(59, 16)
        Me.MemberOrderRadio.TabIndex = 0
        Me.MemberOrderRadio.TabStop = True
        Me.MemberOrderRadio.Text = "部材順"
        Me.MemberOrderRadio.UseVisualStyleBackColor = True
        '
        'PunchPositionGroup
        '
        Me.PunchPositionGroup.Controls.Add(Me.PunchBothRadio)
        Me.PunchPositionGroup.Controls.Add(Me.PunchNoneRadio)
        Me.PunchPositionGroup.Controls.Add(Me.PunchLeftRadio)
        Me.PunchPositionGroup.Controls.Add(Me.PunchTopRadio)
        Me.PunchPositionGroup.Location = New System.Drawing.Point(12, 192)
        Me.PunchPositionGroup.Name = "GroupBox5"
        Me.PunchPositionGroup.Size = New System.Drawing.Size(174, 55)
        Me.PunchPositionGroup.TabIndex = 7
        Me.PunchPositionGroup.TabStop = False
        Me.PunchPositionGroup.Text = "ﾊﾟﾝﾁ位置印刷"
        '
        'PunchBothRadio
        '
        Me.PunchBothRadio.AutoSize = True
        Me.PunchBothRadio.Location = New System.Drawing.Point(78, 18)
        Me.PunchBothRadio.Name = "RadioButton13"
        Me.PunchBothRadio.Size = New System.Drawing.Size(71, 16)
        Me.PunchBothRadio.TabIndex = 3
        Me.PunchBothRadio.TabStop = True
        Me.PunchBothRadio.Text = "両方印刷"
        Me.PunchBothRadio.UseVisualStyleBackColor = True
        '
        'PunchNoneRadio
        '
        Me.PunchNoneRadio.AutoSize = True
        Me.PunchNoneRadio.Location = New System.Drawing.Point(78, 35)
        Me.PunchNoneRadio.Name = "RadioButton14"
        Me.PunchNoneRadio.Size = New System.Drawing.Size(76, 16)
        Me.PunchNoneRadio.TabIndex = 2
        Me.PunchNoneRadio.TabStop = True
        Me.PunchNoneRadio.Text = "印刷しない"
        Me.PunchNoneRadio.UseVisualStyleBackColor = True
        '
        'PunchLeftRadio
        '
        Me.PunchLeftRadio.AutoSize = True
        Me.PunchLeftRadio.Location = New System.Drawing.Point(6, 18)
        Me.PunchLeftRadio.Name = "RadioButton11"
        Me.PunchLeftRadio.Size = New System.Drawing.Size(68, 16)
        Me.PunchLeftRadio.TabIndex = 1
        Me.PunchLeftRadio.TabStop = True
        Me.PunchLeftRadio.Text = "左に印刷"
        Me.PunchLeftRadio.UseVisualStyleBackColor = True
        '
        'PunchTopRadio
        '
        Me.PunchTopRadio.AutoSize = True
        Me.PunchTopRadio.Location = New System.Drawing.Point(6, 35)
        Me.PunchTopRadio.Name = "RadioButton12"
        Me.PunchTopRadio.Size = New System.Drawing.Size(68, 16)
        Me.PunchTopRadio.TabIndex = 0
        Me.PunchTopRadio.TabStop = True
        Me.PunchTopRadio.Text = "上に印刷"
        Me.PunchTopRadio.UseVisualStyleBackColor = True
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(10, 349)
        Me.TitleTextBox.Name = "TextBox1"
        Me.TitleTextBox.Size = New System.Drawing.Size(181, 19)
        Me.TitleTextBox.TabIndex = 8
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(12, 322)
        Me.TitleLabel.Name = "Label3"
        Me.TitleLabel.Size = New System.Drawing.Size(105, 17)
        Me.TitleLabel.TabIndex = 9
        Me.TitleLabel.Text = "加工明細書のﾀｲﾄﾙ"
        Me.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ResetButton
        '
        Me.ResetButton.Location = New System.Drawing.Point(117, 320)
        Me.ResetButton.Name = "Button1"
        Me.ResetButton.Size = New System.Drawing.Size(74, 23)
        Me.ResetButton.TabIndex = 10
        Me.ResetButton.Text = "初期化"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(197, 319)
        Me.ExitButton.Name = "Button2"
        Me.ExitButton.Size = New System.Drawing.Size(148, 49)
        Me.ExitButton.TabIndex = 11
        Me.ExitButton.Text = "終了(ｷｬﾝｾﾙ)"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.Location = New System.Drawing.Point(197, 262)
        Me.PreviewButton.Name = "Button4"
        Me.PreviewButton.Size = New System.Drawing.Size(148, 49)
        Me.PreviewButton.TabIndex = 13
        Me.PreviewButton.Text = "ﾌﾟﾚﾋﾞｭｰ"
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'PrinterLabel
        '
        Me.PrinterLabel.Location = New System.Drawing.Point(195, 8)
        Me.PrinterLabel.Name = "Label4"
        Me.PrinterLabel.Size = New System.Drawing.Size(98, 14)
        Me.PrinterLabel.TabIndex = 14
        Me.PrinterLabel.Text = "使用するﾌﾟﾘﾝﾀｰ"
        Me.PrinterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperLabel
        '
        Me.PaperLabel.Location = New System.Drawing.Point(366, 6)
        Me.PaperLabel.Name = "Label6"
        Me.PaperLabel.Size = New System.Drawing.Size(37, 16)
        Me.PaperLabel.TabIndex = 16
        Me.PaperLabel.Text = "用紙="
        Me.PaperLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintButton
        '
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.PrintButton.Location = New System.Drawing.Point(351, 262)
        Me.PrintButton.Name = "Button5"
        Me.PrintButton.Size = New System.Drawing.Size(112, 106)
        Me.PrintButton.TabIndex = 18
        Me.PrintButton.Text = "印  刷"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'PaperWidthValueLabel
        '
        Me.PaperWidthValueLabel.Location = New System.Drawing.Point(259, 192)
        Me.PaperWidthValueLabel.Name = "Label8"
        Me.PaperWidthValueLabel.Size = New System.Drawing.Size(37, 16)
        Me.PaperWidthValueLabel.TabIndex = 20
        Me.PaperWidthValueLabel.Text = "label8"
        Me.PaperWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperWidthCaptionLabel
        '
        Me.PaperWidthCaptionLabel.Location = New System.Drawing.Point(201, 192)
        Me.PaperWidthCaptionLabel.Name = "Label9"
        Me.PaperWidthCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PaperWidthCaptionLabel.TabIndex = 19
        Me.PaperWidthCaptionLabel.Text = "用紙幅 = "
        Me.PaperWidthCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperHeightValueLabel
        '
        Me.PaperHeightValueLabel.Location = New System.Drawing.Point(259, 208)
        Me.PaperHeightValueLabel.Name = "Label10"
        Me.PaperHeightValueLabel.Size = New System.Drawing.Size(48, 16)
        Me.PaperHeightValueLabel.TabIndex = 22
        Me.PaperHeightValueLabel.Text = "label10"
        Me.PaperHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperHeightCaptionLabel
        '
        Me.PaperHeightCaptionLabel.Location = New System.Drawing.Point(201, 208)
        Me.PaperHeightCaptionLabel.Name = "Label11"
        Me.PaperHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PaperHeightCaptionLabel.TabIndex = 21
        Me.PaperHeightCaptionLabel.Text = "用紙高 = "
        Me.PaperHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintWidthValueLabel
        '
        Me.PrintWidthValueLabel.Location = New System.Drawing.Point(259, 245)
        Me.PrintWidthValueLabel.Name = "Label12"
        Me.PrintWidthValueLabel.Size = New System.Drawing.Size(48, 16)
        Me.PrintWidthValueLabel.TabIndex = 26
        Me.PrintWidthValueLabel.Text = "label12"
        Me.PrintWidthValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintHeightCaptionLabel
        '
        Me.PrintHeightCaptionLabel.Location = New System.Drawing.Point(201, 245)
        Me.PrintHeightCaptionLabel.Name = "Label13"
        Me.PrintHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PrintHeightCaptionLabel.TabIndex = 25
        Me.PrintHeightCaptionLabel.Text = "印刷高 = "
        Me.PrintHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintHeightValueLabel
        '
        Me.PrintHeightValueLabel.Location = New System.Drawing.Point(259, 226)
        Me.PrintHeightValueLabel.Name = "Label14"
        Me.PrintHeightValueLabel.Size = New System.Drawing.Size(54, 16)
        Me.PrintHeightValueLabel.TabIndex = 24
        Me.PrintHeightValueLabel.Text = "label14"
        Me.PrintHeightValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintWidthCaptionLabel
        '
        Me.PrintWidthCaptionLabel.Location = New System.Drawing.Point(201, 226)
        Me.PrintWidthCaptionLabel.Name = "Label15"
        Me.PrintWidthCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PrintWidthCaptionLabel.TabIndex = 23
        Me.PrintWidthCaptionLabel.Text = "印刷幅 = "
        Me.PrintWidthCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RightMarginValueLabel
        '
        Me.RightMarginValueLabel.Location = New System.Drawing.Point(382, 209)
        Me.RightMarginValueLabel.Name = "Label16"
        Me.RightMarginValueLabel.Size = New System.Drawing.Size(46, 16)
        Me.RightMarginValueLabel.TabIndex = 30
        Me.RightMarginValueLabel.Text = "label16"
        Me.RightMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RightMarginCaptionLabel
        '
        Me.RightMarginCaptionLabel.Location = New System.Drawing.Point(322, 209)
        Me.RightMarginCaptionLabel.Name = "Label17"
        Me.RightMarginCaptionLabel.Size = New System.Drawing.Size(62, 16)
        Me.RightMarginCaptionLabel.TabIndex = 29
        Me.RightMarginCaptionLabel.Text = "右ﾏｰｼﾞﾝ = "
        Me.RightMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LeftMarginValueLabel
        '
        Me.LeftMarginValueLabel.Location = New System.Drawing.Point(382, 192)
        Me.LeftMarginValueLabel.Name = "Label18"
        Me.LeftMarginValueLabel.Size = New System.Drawing.Size(52, 19)
        Me.LeftMarginValueLabel.TabIndex = 28
        Me.LeftMarginValueLabel.Text = "label18"
        Me.LeftMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LeftMarginCaptionLabel
        '
        Me.LeftMarginCaptionLabel.Location = New System.Drawing.Point(322, 192)
        Me.LeftMarginCaptionLabel.Name = "Label19"
        Me.LeftMarginCaptionLabel.Size = New System.Drawing.Size(65, 19)
        Me.LeftMarginCaptionLabel.TabIndex = 27
        Me.LeftMarginCaptionLabel.Text = "左ﾏｰｼﾞﾝ = "
        Me.LeftMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomMarginValueLabel
        '
        Me.BottomMarginValueLabel.Location = New System.Drawing.Point(382, 244)
        Me.BottomMarginValueLabel.Name = "Label20"
        Me.BottomMarginValueLabel.Size = New System.Drawing.Size(46, 19)
        Me.BottomMarginValueLabel.TabIndex = 34
        Me.BottomMarginValueLabel.Text = "label20"
        Me.BottomMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomMarginCaptionLabel
        '
        Me.BottomMarginCaptionLabel.Location = New System.Drawing.Point(322, 244)
        Me.BottomMarginCaptionLabel.Name = "Label21"
        Me.BottomMarginCaptionLabel.Size = New System.Drawing.Size(62, 16)
        Me.BottomMarginCaptionLabel.TabIndex = 33
        Me.BottomMarginCaptionLabel.Text = "下ﾏｰｼﾞﾝ = "
        Me.BottomMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopMarginValueLabel
        '
        Me.TopMarginValueLabel.Location = New System.Drawing.Point(382, 226)
        Me.TopMarginValueLabel.Name = "Label22"
        Me.TopMarginValueLabel.Size = New System.Drawing.Size(52, 19)
        Me.TopMarginValueLabel.TabIndex = 32
        Me.TopMarginValueLabel.Text = "label22"
        Me.TopMarginValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TopMarginCaptionLabel
        '
        Me.TopMarginCaptionLabel.Location = New System.Drawing.Point(322, 226)
        Me.TopMarginCaptionLabel.Name = "Label23"
        Me.TopMarginCaptionLabel.Size = New System.Drawing.Size(65, 19)
        Me.TopMarginCaptionLabel.TabIndex = 31
        Me.TopMarginCaptionLabel.Text = "上ﾏｰｼﾞﾝ = "
        Me.TopMarginCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageSetupDialog
        '
        Me.PageSetupDialog.Document = Me.PrintDocument
        '
        'PrintDocument
        '
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        Me.PrintDialog.UseEXDialog = True
        '
        'PreviewDialog
        '
        Me.PreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.PreviewDialog.Document = Me.PrintDocument
        Me.PreviewDialog.Enabled = True
        Me.PreviewDialog.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PreviewDialog.Name = "PrintPreviewDialog1"
        Me.PreviewDialog.Visible = False
        '
        'PaperFormatGroup
        '
        Me.PaperFormatGroup.Controls.Add(Me.GeneralFormatRadio)
        Me.PaperFormatGroup.Controls.Add(Me.QfFormatRadio)
        Me.PaperFormatGroup.Location = New System.Drawing.Point(12, 253)
        Me.PaperFormatGroup.Name = "GroupBox6"
        Me.PaperFormatGroup.Size = New System.Drawing.Size(79, 55)
        Me.PaperFormatGroup.TabIndex = 44
        Me.PaperFormatGroup.TabStop = False
        Me.PaperFormatGroup.Text = "用紙様式"
        '
        'GeneralFormatRadio
        '
        Me.GeneralFormatRadio.AutoSize = True
        Me.GeneralFormatRadio.Location = New System.Drawing.Point(6, 18)
        Me.GeneralFormatRadio.Name = "RadioButton15"
        Me.GeneralFormatRadio.Size = New System.Drawing.Size(71, 16)
        Me.GeneralFormatRadio.TabIndex = 1
        Me.GeneralFormatRadio.TabStop = True
        Me.GeneralFormatRadio.Text = "一般様式"
        Me.GeneralFormatRadio.UseVisualStyleBackColor = True
        '
        'QfFormatRadio
        '
        Me.QfFormatRadio.AutoSize = True
        Me.QfFormatRadio.Location = New System.Drawing.Point(6, 35)
        Me.QfFormatRadio.Name = "RadioButton16"
        Me.QfFormatRadio.Size = New System.Drawing.Size(65, 16)
        Me.QfFormatRadio.TabIndex = 0
        Me.QfFormatRadio.TabStop = True
        Me.QfFormatRadio.Text = "ＱＦ様式"
        Me.QfFormatRadio.UseVisualStyleBackColor = True
        '
        'PaperFormatPaperHeightCaptionLabel
        '
        Me.PaperFormatPaperHeightCaptionLabel.Location = New System.Drawing.Point(201, 208)
        Me.PaperFormatPaperHeightCaptionLabel.Name = "Label30"
        Me.PaperFormatPaperHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PaperFormatPaperHeightCaptionLabel.TabIndex = 21
        Me.PaperFormatPaperHeightCaptionLabel.Text = "用紙高 = "
        Me.PaperFormatPaperHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperFormatPrintHeightCaptionLabel
        '
        Me.PaperFormatPrintHeightCaptionLabel.Location = New System.Drawing.Point(201, 245)
        Me.PaperFormatPrintHeightCaptionLabel.Name = "Label33"
        Me.PaperFormatPrintHeightCaptionLabel.Size = New System.Drawing.Size(52, 16)
        Me.PaperFormatPrintHeightCaptionLabel.TabIndex = 25
        Me.PaperFormatPrintHeightCaptionLabel.Text = "印刷高 = "
        Me.PaperFormatPrintHeightCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperFormatRightMarginLabel
        '
        Me.PaperFormatRightMarginLabel.Location = New System.Drawing.Point(322, 209)
        Me.PaperFormatRightMarginLabel.Name = "Label36"
        Me.PaperFormatRightMarginLabel.Size = New System.Drawing.Size(62, 16)
        Me.PaperFormatRightMarginLabel.TabIndex = 29
        Me.PaperFormatRightMarginLabel.Text = "右ﾏｰｼﾞﾝ = "
        Me.PaperFormatRightMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaperFormatBottomMarginLabel
        '
        Me.PaperFormatBottomMarginLabel.Location = New System.Drawing.Point(322, 244)
        Me.PaperFormatBottomMarginLabel.Name = "Label39"
        Me.PaperFormatBottomMarginLabel.Size = New System.Drawing.Size(62, 16)
        Me.PaperFormatBottomMarginLabel.TabIndex = 33
        Me.PaperFormatBottomMarginLabel.Text = "下ﾏｰｼﾞﾝ = "
        Me.PaperFormatBottomMarginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrinterNameTextBox
        '
        Me.PrinterNameTextBox.Location = New System.Drawing.Point(197, 25)
        Me.PrinterNameTextBox.Name = "TextBox4"
        Me.PrinterNameTextBox.ReadOnly = True
        Me.PrinterNameTextBox.Size = New System.Drawing.Size(266, 19)
        Me.PrinterNameTextBox.TabIndex = 45
        '
        'PrinterCheckedList
        '
        Me.PrinterCheckedList.FormattingEnabled = True
        Me.PrinterCheckedList.Location = New System.Drawing.Point(195, 50)
        Me.PrinterCheckedList.Name = "CheckedListBox1"
        Me.PrinterCheckedList.Size = New System.Drawing.Size(268, 130)
        Me.PrinterCheckedList.TabIndex = 46
        '
        'FormCodeTextBox
        '
        Me.FormCodeTextBox.Location = New System.Drawing.Point(403, 5)
        Me.FormCodeTextBox.Name = "TextBox5"
        Me.FormCodeTextBox.ReadOnly = True
        Me.FormCodeTextBox.Size = New System.Drawing.Size(27, 19)
        Me.FormCodeTextBox.TabIndex = 47
        '
        'FormCodeLabel
        '
        Me.FormCodeLabel.AutoSize = True
        Me.FormCodeLabel.Location = New System.Drawing.Point(438, 8)
        Me.FormCodeLabel.Name = "Label5"
        Me.FormCodeLabel.Size = New System.Drawing.Size(24, 12)
        Me.FormCodeLabel.TabIndex = 48
        Me.FormCodeLabel.Text = "F07"
        '
        'MemberOrderGroup
        '
        Me.MemberOrderGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MemberOrderGroup.Controls.Add(Me.SmallFirstRadio)
        Me.MemberOrderGroup.Controls.Add(Me.LargeFirstRadio)
        Me.MemberOrderGroup.Location = New System.Drawing.Point(12, 413)
        Me.MemberOrderGroup.Name = "GroupBox9"
        Me.MemberOrderGroup.Size = New System.Drawing.Size(105, 65)
        Me.MemberOrderGroup.TabIndex = 50
        Me.MemberOrderGroup.TabStop = False
        Me.MemberOrderGroup.Text = "部材の並び順"
        '
        'SmallFirstRadio
        '
        Me.SmallFirstRadio.AutoSize = True
        Me.SmallFirstRadio.Location = New System.Drawing.Point(8, 42)
        Me.SmallFirstRadio.Name = "RadioButton21"
        Me.SmallFirstRadio.Size = New System.Drawing.Size(65, 16)
        Me.SmallFirstRadio.TabIndex = 1
        Me.SmallFirstRadio.TabStop = True
        Me.SmallFirstRadio.Text = "小さい順"
        Me.SmallFirstRadio.UseVisualStyleBackColor = True
        '
        'LargeFirstRadio
        '
        Me.LargeFirstRadio.AutoSize = True
        Me.LargeFirstRadio.Location = New System.Drawing.Point(8, 23)
        Me.LargeFirstRadio.Name = "RadioButton22"
        Me.LargeFirstRadio.Size = New System.Drawing.Size(66, 16)
        Me.LargeFirstRadio.TabIndex = 0
        Me.LargeFirstRadio.TabStop = True
        Me.LargeFirstRadio.Text = "大きい順"
        Me.LargeFirstRadio.UseVisualStyleBackColor = True
        '
        'SortKeyGroup
        '
        Me.SortKeyGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SortKeyGroup.Controls.Add(Me.SortKeyHSs400500Radio)
        Me.SortKeyGroup.Controls.Add(Me.SortKeySs400HRadio)
        Me.SortKeyGroup.Controls.Add(Me.SortKeyH500Ss400Radio)
        Me.SortKeyGroup.Location = New System.Drawing.Point(123, 413)
        Me.SortKeyGroup.Name = "GroupBox10"
        Me.SortKeyGroup.Size = New System.Drawing.Size(104, 85)
        Me.SortKeyGroup.TabIndex = 49
        Me.SortKeyGroup.TabStop = False
        Me.SortKeyGroup.Text = "部材のソートキー"
        '
        'SortKeyHSs400500Radio
        '
        Me.SortKeyHSs400500Radio.AutoSize = True
        Me.SortKeyHSs400500Radio.Location = New System.Drawing.Point(8, 62)
        Me.SortKeyHSs400500Radio.Name = "RadioButton23"
        Me.SortKeyHSs400500Radio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeyHSs400500Radio.TabIndex = 2
        Me.SortKeyHSs400500Radio.TabStop = True
        Me.SortKeyHSs400500Radio.Text = "H+SS400+500"
        Me.SortKeyHSs400500Radio.UseVisualStyleBackColor = True
        '
        'SortKeySs400HRadio
        '
        Me.SortKeySs400HRadio.AutoSize = True
        Me.SortKeySs400HRadio.Location = New System.Drawing.Point(8, 42)
        Me.SortKeySs400HRadio.Name = "RadioButton24"
        Me.SortKeySs400HRadio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeySs400HRadio.TabIndex = 1
        Me.SortKeySs400HRadio.TabStop = True
        Me.SortKeySs400HRadio.Text = "SS400+H+500"
        Me.SortKeySs400HRadio.UseVisualStyleBackColor = True
        '
        'SortKeyH500Ss400Radio
        '
        Me.SortKeyH500Ss400Radio.AutoSize = True
        Me.SortKeyH500Ss400Radio.Location = New System.Drawing.Point(8, 23)
        Me.SortKeyH500Ss400Radio.Name = "RadioButton25"
        Me.SortKeyH500Ss400Radio.Size = New System.Drawing.Size(93, 16)
        Me.SortKeyH500Ss400Radio.TabIndex = 0
        Me.SortKeyH500Ss400Radio.TabStop = True
        Me.SortKeyH500Ss400Radio.Text = "H+500+SS400"
        Me.SortKeyH500Ss400Radio.UseVisualStyleBackColor = True
        '
        'CalcOrderGroup
        '
        Me.CalcOrderGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CalcOrderGroup.Controls.Add(Me.CalcOrderListBox)
        Me.CalcOrderGroup.Location = New System.Drawing.Point(237, 413)
        Me.CalcOrderGroup.Name = "GroupBox11"
        Me.CalcOrderGroup.Size = New System.Drawing.Size(226, 85)
        Me.CalcOrderGroup.TabIndex = 54
        Me.CalcOrderGroup.TabStop = False
        Me.CalcOrderGroup.Text = "計算方法の並び順"
        '
        'CalcOrderListBox
        '
        Me.CalcOrderListBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CalcOrderListBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalcOrderListBox.FormattingEnabled = True
        Me.CalcOrderListBox.ItemHeight = 12
        Me.CalcOrderListBox.Location = New System.Drawing.Point(7, 19)
        Me.CalcOrderListBox.Name = "ListBox1"
        Me.CalcOrderListBox.Size = New System.Drawing.Size(210, 52)
        Me.CalcOrderListBox.TabIndex = 0
        '
        'NoticeLabel
        '
        Me.NoticeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.NoticeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NoticeLabel.Location = New System.Drawing.Point(10, 377)
        Me.NoticeLabel.Name = "Label7"
        Me.NoticeLabel.Size = New System.Drawing.Size(453, 28)
        Me.NoticeLabel.TabIndex = 55
        Me.NoticeLabel.Text = "下記項目いずれも 『部材・材質の並び順管理』 で管理し設定可能。ここでは設定表示のみ。"
        Me.NoticeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DetailPrintForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 506)
        Me.Controls.Add(Me.NoticeLabel)
        Me.Controls.Add(Me.CalcOrderGroup)
        Me.Controls.Add(Me.MemberOrderGroup)
        Me.Controls.Add(Me.SortKeyGroup)
        Me.Controls.Add(Me.FormCodeLabel)
        Me.Controls.Add(Me.FormCodeTextBox)
        Me.Controls.Add(Me.PrinterCheckedList)
        Me.Controls.Add(Me.PrinterNameTextBox)
        Me.Controls.Add(Me.PaperFormatGroup)
        Me.Controls.Add(Me.BottomMarginValueLabel)
        Me.Controls.Add(Me.PaperFormatBottomMarginLabel)
        Me.Controls.Add(Me.BottomMarginCaptionLabel)
        Me.Controls.Add(Me.TopMarginValueLabel)
        Me.Controls.Add(Me.TopMarginCaptionLabel)
        Me.Controls.Add(Me.RightMarginValueLabel)
        Me.Controls.Add(Me.PaperFormatRightMarginLabel)
        Me.Controls.Add(Me.RightMarginCaptionLabel)
        Me.Controls.Add(Me.LeftMarginValueLabel)
        Me.Controls.Add(Me.LeftMarginCaptionLabel)
        Me.Controls.Add(Me.PrintWidthValueLabel)
        Me.Controls.Add(Me.PaperFormatPrintHeightCaptionLabel)
        Me.Controls.Add(Me.PrintHeightCaptionLabel)
        Me.Controls.Add(Me.PrintHeightValueLabel)
        Me.Controls.Add(Me.PrintWidthCaptionLabel)
        Me.Controls.Add(Me.PaperHeightValueLabel)
        Me.Controls.Add(Me.PaperFormatPaperHeightCaptionLabel)
        Me.Controls.Add(Me.PaperHeightCaptionLabel)
        Me.Controls.Add(Me.PaperWidthValueLabel)
        Me.Controls.Add(Me.PaperWidthCaptionLabel)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PaperLabel)
        Me.Controls.Add(Me.PrinterLabel)
        Me.Controls.Add(Me.PreviewButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.PunchPositionGroup)
        Me.Controls.Add(Me.PrintOrderGroup)
        Me.Controls.Add(Me.PaperOrientationGroup)
        Me.Controls.Add(Me.SubtotalSortGroup)
        Me.Controls.Add(Me.MemberSubtotalGroup)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.FileNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form07"
        Me.Text = "明細書の印刷"
        Me.MemberSubtotalGroup.ResumeLayout(False)
        Me.MemberSubtotalGroup.PerformLayout()
        Me.SubtotalSortGroup.ResumeLayout(False)
        Me.SubtotalSortGroup.PerformLayout()
        Me.PaperOrientationGroup.ResumeLayout(False)
        Me.PaperOrientationGroup.PerformLayout()
        Me.SecondOrientationGroup.ResumeLayout(False)
        Me.SecondOrientationGroup.PerformLayout()
        Me.PrintOrderGroup.ResumeLayout(False)
        Me.PrintOrderGroup.PerformLayout()
        Me.PunchPositionGroup.ResumeLayout(False)
        Me.PunchPositionGroup.PerformLayout()
        Me.PaperFormatGroup.ResumeLayout(False)
        Me.PaperFormatGroup.PerformLayout()
        Me.MemberOrderGroup.ResumeLayout(False)
        Me.MemberOrderGroup.PerformLayout()
        Me.SortKeyGroup.ResumeLayout(False)
        Me.SortKeyGroup.PerformLayout()
        Me.CalcOrderGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileNameLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents MemberSubtotalGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MemberSubtotalNoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MemberSubtotalYesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SubtotalSortGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SubtotalSortYesRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SubtotalSortNoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PaperOrientationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PortraitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LandscapeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PrintOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MemberSumOrderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents BmSameOrderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents InputOrderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MemberOrderRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PunchPositionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PunchBothRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PunchNoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PunchLeftRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PunchTopRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents PrinterLabel As System.Windows.Forms.Label
    Friend WithEvents PaperLabel As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PaperWidthValueLabel As System.Windows.Forms.Label
    Friend WithEvents PaperWidthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PaperHeightValueLabel As System.Windows.Forms.Label
    Friend WithEvents PaperHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrintWidthValueLabel As System.Windows.Forms.Label
    Friend WithEvents PrintHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PrintHeightValueLabel As System.Windows.Forms.Label
    Friend WithEvents PrintWidthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LeftMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents LeftMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents BottomMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents BottomMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginValueLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PaperFormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GeneralFormatRadio As System.Windows.Forms.RadioButton
    Friend WithEvents QfFormatRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondOrientationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondPortraitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondLandscapeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OrientationInfoLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPaperWidthLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPaperHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPaperHeightLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPrintWidthLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPrintHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationPaperListBox As System.Windows.Forms.ListBox
    Friend WithEvents OrientationPrintHeightLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationLeftMarginLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationBottomMarginLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationRightMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationRightMarginLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationBottomMarginCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents OrientationTopMarginLabel As System.Windows.Forms.Label
    Friend WithEvents PaperFormatPaperHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PaperFormatPrintHeightCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents PaperFormatRightMarginLabel As System.Windows.Forms.Label
    Friend WithEvents PaperFormatBottomMarginLabel As System.Windows.Forms.Label
    Friend WithEvents PrinterNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrinterCheckedList As System.Windows.Forms.CheckedListBox
    Friend WithEvents FormCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FormCodeLabel As System.Windows.Forms.Label
    Friend WithEvents MemberOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SmallFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents LargeFirstRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeyGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SortKeyHSs400500Radio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeySs400HRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SortKeyH500Ss400Radio As System.Windows.Forms.RadioButton
    Friend WithEvents CalcOrderGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CalcOrderListBox As System.Windows.Forms.ListBox
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents MemberSumVbRadio As System.Windows.Forms.RadioButton
    Friend WithEvents MemberOrderVbRadio As System.Windows.Forms.RadioButton
End Class
