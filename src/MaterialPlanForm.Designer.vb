<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaterialPlanForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PieceList = New System.Windows.Forms.ListBox()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.MaterialLabel = New System.Windows.Forms.Label()
        Me.OverallYieldLabel = New System.Windows.Forms.Label()
        Me.PieceCountLabel = New System.Windows.Forms.Label()
        Me.WeightLabel = New System.Windows.Forms.Label()
        Me.UsedMaterialLabel = New System.Windows.Forms.Label()
        Me.MaterialGrid = New System.Windows.Forms.DataGridView()
        Me.ColumnNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLongestProduct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnStockLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnStockCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnYield = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRemnant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnProductCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSpecial1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSpecial2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPlanContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnZero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuxiliaryList = New System.Windows.Forms.ListBox()
        Me.ConvertedYieldLabel = New System.Windows.Forms.Label()
        Me.ProductCountValue = New System.Windows.Forms.Label()
        Me.ProductWeightValue = New System.Windows.Forms.Label()
        Me.MaterialCountValue = New System.Windows.Forms.Label()
        Me.MaterialWeightValue = New System.Windows.Forms.Label()
        Me.OverallYieldValue = New System.Windows.Forms.Label()
        Me.ConvertedYieldValue = New System.Windows.Forms.Label()
        Me.SelectedPieceTitle = New System.Windows.Forms.Label()
        Me.MaterialLengthText = New System.Windows.Forms.Label()
        Me.MaterialCountText = New System.Windows.Forms.Label()
        Me.ProductCountText = New System.Windows.Forms.Label()
        Me.YieldText = New System.Windows.Forms.Label()
        Me.DetailTitleLabel = New System.Windows.Forms.Label()
        Me.DisplayModeGroup = New System.Windows.Forms.GroupBox()
        Me.ShowLastRowRadio = New System.Windows.Forms.RadioButton()
        Me.ShowFirstRowRadio = New System.Windows.Forms.RadioButton()
        Me.AutoSelectLabel = New System.Windows.Forms.Label()
        Me.DetailList = New System.Windows.Forms.ListBox()
        Me.PointDetailGroup = New System.Windows.Forms.GroupBox()
        Me.PinpointRadio = New System.Windows.Forms.RadioButton()
        Me.SummaryRadio = New System.Windows.Forms.RadioButton()
        Me.ShortcutHintLabel = New System.Windows.Forms.Label()
        CType(Me.MaterialGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DisplayModeGroup.SuspendLayout()
        Me.PointDetailGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PieceList
        '
        Me.PieceList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PieceList.FormattingEnabled = True
        Me.PieceList.ItemHeight = 12
        Me.PieceList.Location = New System.Drawing.Point(295, 24)
        Me.PieceList.Name = "ListBox2"
        Me.PieceList.Size = New System.Drawing.Size(141, 88)
        Me.PieceList.TabIndex = 6
        '
        'ProductLabel
        '
        Me.ProductLabel.Location = New System.Drawing.Point(443, 25)
        Me.ProductLabel.Name = "Label1"
        Me.ProductLabel.Size = New System.Drawing.Size(35, 18)
        Me.ProductLabel.TabIndex = 7
        Me.ProductLabel.Text = "製品"
        Me.ProductLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MaterialLabel
        '
        Me.MaterialLabel.Location = New System.Drawing.Point(443, 48)
        Me.MaterialLabel.Name = "Label2"
        Me.MaterialLabel.Size = New System.Drawing.Size(35, 18)
        Me.MaterialLabel.TabIndex = 7
        Me.MaterialLabel.Text = "材料"
        Me.MaterialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OverallYieldLabel
        '
        Me.OverallYieldLabel.Location = New System.Drawing.Point(445, 72)
        Me.OverallYieldLabel.Name = "Label3"
        Me.OverallYieldLabel.Size = New System.Drawing.Size(58, 18)
        Me.OverallYieldLabel.TabIndex = 10
        Me.OverallYieldLabel.Text = "総合歩留"
        Me.OverallYieldLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PieceCountLabel
        '
        Me.PieceCountLabel.Location = New System.Drawing.Point(479, 3)
        Me.PieceCountLabel.Name = "Label4"
        Me.PieceCountLabel.Size = New System.Drawing.Size(46, 18)
        Me.PieceCountLabel.TabIndex = 7
        Me.PieceCountLabel.Text = "本　数"
        Me.PieceCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WeightLabel
        '
        Me.WeightLabel.Location = New System.Drawing.Point(543, 3)
        Me.WeightLabel.Name = "Label5"
        Me.WeightLabel.Size = New System.Drawing.Size(60, 18)
        Me.WeightLabel.TabIndex = 13
        Me.WeightLabel.Text = " 重　　量"
        Me.WeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UsedMaterialLabel
        '
        Me.UsedMaterialLabel.Location = New System.Drawing.Point(639, 2)
        Me.UsedMaterialLabel.Name = "Label6"
        Me.UsedMaterialLabel.Size = New System.Drawing.Size(101, 18)
        Me.UsedMaterialLabel.TabIndex = 13
        Me.UsedMaterialLabel.Text = "使  用  材  料"
        Me.UsedMaterialLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaterialGrid
        '
        Me.MaterialGrid.AllowUserToAddRows = False
        Me.MaterialGrid.AllowUserToResizeColumns = False
        Me.MaterialGrid.AllowUserToResizeRows = False
        Me.MaterialGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.MaterialGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MaterialGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MaterialGrid.ColumnHeadersHeight = 36
        Me.MaterialGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.MaterialGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnNo, Me.ColumnLongestProduct, Me.ColumnStockLength, Me.ColumnStockCount, Me.ColumnYield, Me.ColumnRemnant, Me.ColumnProductCount, Me.ColumnSpecial1, Me.ColumnSpecial2, Me.ColumnPlanContent, Me.ColumnZero, Me.ColumnMark})
        Me.MaterialGrid.Location = New System.Drawing.Point(12, 125)
        Me.MaterialGrid.Name = "DataGridView1"
        Me.MaterialGrid.ReadOnly = True
        Me.MaterialGrid.RowHeadersVisible = False
        Me.MaterialGrid.RowHeadersWidth = 10
        Me.MaterialGrid.RowTemplate.Height = 21
        Me.MaterialGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MaterialGrid.ShowCellToolTips = False
        Me.MaterialGrid.Size = New System.Drawing.Size(747, 205)
        Me.MaterialGrid.TabIndex = 16
        '
        'ColumnNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColumnNo.HeaderText = "No"
        Me.ColumnNo.Name = "Column1"
        Me.ColumnNo.ReadOnly = True
        Me.ColumnNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnNo.Width = 30
        '
        'ColumnLongestProduct
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnLongestProduct.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColumnLongestProduct.HeaderText = "最長   製品"
        Me.ColumnLongestProduct.Name = "Column2"
        Me.ColumnLongestProduct.ReadOnly = True
        Me.ColumnLongestProduct.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnLongestProduct.Width = 53
        '
        'ColumnStockLength
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnStockLength.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColumnStockLength.HeaderText = "素材長"
        Me.ColumnStockLength.Name = "Column3"
        Me.ColumnStockLength.ReadOnly = True
        Me.ColumnStockLength.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnStockLength.Width = 52
        '
        'ColumnStockCount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnStockCount.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnStockCount.HeaderText = "素材  本数"
        Me.ColumnStockCount.Name = "Column4"
        Me.ColumnStockCount.ReadOnly = True
        Me.ColumnStockCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnStockCount.Width = 40
        '
        'ColumnYield
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnYield.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColumnYield.HeaderText = "歩留"
        Me.ColumnYield.Name = "Column5"
        Me.ColumnYield.ReadOnly = True
        Me.ColumnYield.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnYield.Width = 40
        '
        'ColumnRemnant
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnRemnant.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColumnRemnant.HeaderText = "残材mm"
        Me.ColumnRemnant.Name = "Column6"
        Me.ColumnRemnant.ReadOnly = True
        Me.ColumnRemnant.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnRemnant.Width = 52
        '
        'ColumnProductCount
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnProductCount.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColumnProductCount.HeaderText = "製品本数"
        Me.ColumnProductCount.Name = "Column7"
        Me.ColumnProductCount.ReadOnly = True
        Me.ColumnProductCount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnProductCount.Width = 40
        '
        'ColumnSpecial1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnSpecial1.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColumnSpecial1.HeaderText = "特1"
        Me.ColumnSpecial1.Name = "Column8"
        Me.ColumnSpecial1.ReadOnly = True
        Me.ColumnSpecial1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSpecial1.Width = 35
        '
        'ColumnSpecial2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnSpecial2.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColumnSpecial2.HeaderText = "特2"
        Me.ColumnSpecial2.Name = "Column9"
        Me.ColumnSpecial2.ReadOnly = True
        Me.ColumnSpecial2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSpecial2.Width = 35
        '
        'ColumnPlanContent
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColumnPlanContent.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColumnPlanContent.HeaderText = "材 料 計 画 内 容　（自動取合時→取合順・並替え無し）"
        Me.ColumnPlanContent.Name = "Column10"
        Me.ColumnPlanContent.ReadOnly = True
        Me.ColumnPlanContent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPlanContent.Width = 306
        '
        'ColumnZero
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ColumnZero.DefaultCellStyle = DataGridViewCellStyle12
        Me.ColumnZero.HeaderText = "0"
        Me.ColumnZero.Name = "Column11"
        Me.ColumnZero.ReadOnly = True
        Me.ColumnZero.Width = 20
        '
        'ColumnMark
        '
        Me.ColumnMark.HeaderText = "M"
        Me.ColumnMark.Name = "Column12"
        Me.ColumnMark.ReadOnly = True
        Me.ColumnMark.Width = 20
        '
        'AuxiliaryList
        '
        Me.AuxiliaryList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AuxiliaryList.FormattingEnabled = True
        Me.AuxiliaryList.ItemHeight = 12
        Me.AuxiliaryList.Location = New System.Drawing.Point(622, 23)
        Me.AuxiliaryList.Name = "ListBox3"
        Me.AuxiliaryList.Size = New System.Drawing.Size(137, 88)
        Me.AuxiliaryList.TabIndex = 17
        '
        'ConvertedYieldLabel
        '
        Me.ConvertedYieldLabel.Location = New System.Drawing.Point(445, 91)
        Me.ConvertedYieldLabel.Name = "Label7"
        Me.ConvertedYieldLabel.Size = New System.Drawing.Size(58, 18)
        Me.ConvertedYieldLabel.TabIndex = 18
        Me.ConvertedYieldLabel.Text = "換算歩留"
        Me.ConvertedYieldLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProductCountValue
        '
        Me.ProductCountValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ProductCountValue.Location = New System.Drawing.Point(473, 27)
        Me.ProductCountValue.Name = "Label8"
        Me.ProductCountValue.Size = New System.Drawing.Size(55, 15)
        Me.ProductCountValue.TabIndex = 19
        Me.ProductCountValue.Text = "Label8"
        Me.ProductCountValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProductWeightValue
        '
        Me.ProductWeightValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ProductWeightValue.Location = New System.Drawing.Point(539, 27)
        Me.ProductWeightValue.Name = "Label9"
        Me.ProductWeightValue.Size = New System.Drawing.Size(70, 15)
        Me.ProductWeightValue.TabIndex = 20
        Me.ProductWeightValue.Text = "Label9"
        Me.ProductWeightValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaterialCountValue
        '
        Me.MaterialCountValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MaterialCountValue.Location = New System.Drawing.Point(473, 50)
        Me.MaterialCountValue.Name = "Label10"
        Me.MaterialCountValue.Size = New System.Drawing.Size(55, 15)
        Me.MaterialCountValue.TabIndex = 19
        Me.MaterialCountValue.Text = "Label10"
        Me.MaterialCountValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaterialWeightValue
        '
        Me.MaterialWeightValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MaterialWeightValue.Location = New System.Drawing.Point(539, 50)
        Me.MaterialWeightValue.Name = "Label11"
        Me.MaterialWeightValue.Size = New System.Drawing.Size(70, 15)
        Me.MaterialWeightValue.TabIndex = 20
        Me.MaterialWeightValue.Text = "Label11"
        Me.MaterialWeightValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OverallYieldValue
        '
        Me.OverallYieldValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.OverallYieldValue.Location = New System.Drawing.Point(504, 72)
        Me.OverallYieldValue.Name = "Label12"
        Me.OverallYieldValue.Size = New System.Drawing.Size(105, 18)
        Me.OverallYieldValue.TabIndex = 20
        Me.OverallYieldValue.Text = "Label12"
        Me.OverallYieldValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConvertedYieldValue
        '
        Me.ConvertedYieldValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ConvertedYieldValue.Location = New System.Drawing.Point(504, 91)
        Me.ConvertedYieldValue.Name = "Label13"
        Me.ConvertedYieldValue.Size = New System.Drawing.Size(105, 18)
        Me.ConvertedYieldValue.TabIndex = 21
        Me.ConvertedYieldValue.Text = "Label13"
        Me.ConvertedYieldValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SelectedPieceTitle
        '
        Me.SelectedPieceTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SelectedPieceTitle.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SelectedPieceTitle.Location = New System.Drawing.Point(189, 12)
        Me.SelectedPieceTitle.Name = "Label14"
        Me.SelectedPieceTitle.Size = New System.Drawing.Size(95, 17)
        Me.SelectedPieceTitle.TabIndex = 22
        Me.SelectedPieceTitle.Text = "Label14"
        Me.SelectedPieceTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaterialLengthText
        '
        Me.MaterialLengthText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MaterialLengthText.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaterialLengthText.Location = New System.Drawing.Point(189, 34)
        Me.MaterialLengthText.Name = "Label15"
        Me.MaterialLengthText.Size = New System.Drawing.Size(95, 17)
        Me.MaterialLengthText.TabIndex = 22
        Me.MaterialLengthText.Text = "Label15"
        Me.MaterialLengthText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MaterialCountText
        '
        Me.MaterialCountText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MaterialCountText.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MaterialCountText.Location = New System.Drawing.Point(189, 55)
        Me.MaterialCountText.Name = "Label16"
        Me.MaterialCountText.Size = New System.Drawing.Size(95, 17)
        Me.MaterialCountText.TabIndex = 22
        Me.MaterialCountText.Text = "Label16"
        Me.MaterialCountText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProductCountText
        '
        Me.ProductCountText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ProductCountText.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ProductCountText.Location = New System.Drawing.Point(189, 76)
        Me.ProductCountText.Name = "Label17"
        Me.ProductCountText.Size = New System.Drawing.Size(95, 17)
        Me.ProductCountText.TabIndex = 22
        Me.ProductCountText.Text = "Label17"
        Me.ProductCountText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'YieldText
        '
        Me.YieldText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.YieldText.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.YieldText.Location = New System.Drawing.Point(189, 95)
        Me.YieldText.Name = "Label18"
        Me.YieldText.Size = New System.Drawing.Size(95, 17)
        Me.YieldText.TabIndex = 23
        Me.YieldText.Text = "Label18"
        Me.YieldText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DetailTitleLabel
        '
        Me.DetailTitleLabel.Location = New System.Drawing.Point(314, 2)
        Me.DetailTitleLabel.Name = "Label19"
        Me.DetailTitleLabel.Size = New System.Drawing.Size(101, 18)
        Me.DetailTitleLabel.TabIndex = 13
        Me.DetailTitleLabel.Text = "製  品  明  細"
        Me.DetailTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DisplayModeGroup
        '
        Me.DisplayModeGroup.Controls.Add(Me.ShowLastRowRadio)
        Me.DisplayModeGroup.Controls.Add(Me.ShowFirstRowRadio)
        Me.DisplayModeGroup.Location = New System.Drawing.Point(12, 5)
        Me.DisplayModeGroup.Name = "GroupBox1"
        Me.DisplayModeGroup.Size = New System.Drawing.Size(118, 54)
        Me.DisplayModeGroup.TabIndex = 24
        Me.DisplayModeGroup.TabStop = False
        Me.DisplayModeGroup.Text = "取合表の表示方法"
        '
        'ShowLastRowRadio
        '
        Me.ShowLastRowRadio.AutoSize = True
        Me.ShowLastRowRadio.Location = New System.Drawing.Point(10, 32)
        Me.ShowLastRowRadio.Name = "RadioButton2"
        Me.ShowLastRowRadio.Size = New System.Drawing.Size(102, 16)
        Me.ShowLastRowRadio.TabIndex = 1
        Me.ShowLastRowRadio.TabStop = True
        Me.ShowLastRowRadio.Text = "最後の行を表示"
        Me.ShowLastRowRadio.UseVisualStyleBackColor = True
        '
        'ShowFirstRowRadio
        '
        Me.ShowFirstRowRadio.AutoSize = True
        Me.ShowFirstRowRadio.Location = New System.Drawing.Point(10, 15)
        Me.ShowFirstRowRadio.Name = "RadioButton1"
        Me.ShowFirstRowRadio.Size = New System.Drawing.Size(102, 16)
        Me.ShowFirstRowRadio.TabIndex = 0
        Me.ShowFirstRowRadio.TabStop = True
        Me.ShowFirstRowRadio.Text = "最初の行を表示"
        Me.ShowFirstRowRadio.UseVisualStyleBackColor = True
        '
        'AutoSelectLabel
        '
        Me.AutoSelectLabel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.AutoSelectLabel.Location = New System.Drawing.Point(141, 91)
        Me.AutoSelectLabel.Name = "おまかせ"
        Me.AutoSelectLabel.Size = New System.Drawing.Size(52, 22)
        Me.AutoSelectLabel.TabIndex = 25
        Me.AutoSelectLabel.Text = "おまかせ"
        Me.AutoSelectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DetailList
        '
        Me.DetailList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DetailList.FormattingEnabled = True
        Me.DetailList.ItemHeight = 12
        Me.DetailList.Location = New System.Drawing.Point(520, 155)
        Me.DetailList.Name = "ListBox1"
        Me.DetailList.Size = New System.Drawing.Size(183, 136)
        Me.DetailList.TabIndex = 26
        '
        'PointDetailGroup
        '
        Me.PointDetailGroup.Controls.Add(Me.PinpointRadio)
        Me.PointDetailGroup.Controls.Add(Me.SummaryRadio)
        Me.PointDetailGroup.Location = New System.Drawing.Point(12, 65)
        Me.PointDetailGroup.Name = "GroupBox2"
        Me.PointDetailGroup.Size = New System.Drawing.Size(118, 54)
        Me.PointDetailGroup.TabIndex = 27
        Me.PointDetailGroup.TabStop = False
        Me.PointDetailGroup.Text = "0 ﾎﾟｲﾝﾄの詳細表示"
        '
        'PinpointRadio
        '
        Me.PinpointRadio.AutoSize = True
        Me.PinpointRadio.Location = New System.Drawing.Point(10, 32)
        Me.PinpointRadio.Name = "RadioButton4"
        Me.PinpointRadio.Size = New System.Drawing.Size(104, 16)
        Me.PinpointRadio.TabIndex = 1
        Me.PinpointRadio.TabStop = True
        Me.PinpointRadio.Text = "ﾋﾟﾝﾎﾟｲﾝﾄで表示"
        Me.PinpointRadio.UseVisualStyleBackColor = True
        '
        'SummaryRadio
        '
        Me.SummaryRadio.AutoSize = True
        Me.SummaryRadio.Location = New System.Drawing.Point(10, 15)
        Me.SummaryRadio.Name = "RadioButton3"
        Me.SummaryRadio.Size = New System.Drawing.Size(80, 16)
        Me.SummaryRadio.TabIndex = 0
        Me.SummaryRadio.TabStop = True
        Me.SummaryRadio.Text = "概要を表示"
        Me.SummaryRadio.UseVisualStyleBackColor = True
        '
        'ShortcutHintLabel
        '
        Me.ShortcutHintLabel.AutoSize = True
        Me.ShortcutHintLabel.Location = New System.Drawing.Point(735, 5)
        Me.ShortcutHintLabel.Name = "Label20"
        Me.ShortcutHintLabel.Size = New System.Drawing.Size(24, 12)
        Me.ShortcutHintLabel.TabIndex = 28
        Me.ShortcutHintLabel.Text = "F11"
        '
        'MaterialPlanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(775, 342)
        Me.ControlBox = False
        Me.Controls.Add(Me.ShortcutHintLabel)
        Me.Controls.Add(Me.PointDetailGroup)
        Me.Controls.Add(Me.AutoSelectLabel)
        Me.Controls.Add(Me.DetailList)
        Me.Controls.Add(Me.DisplayModeGroup)
        Me.Controls.Add(Me.YieldText)
        Me.Controls.Add(Me.ProductCountText)
        Me.Controls.Add(Me.MaterialCountText)
        Me.Controls.Add(Me.MaterialLengthText)
        Me.Controls.Add(Me.SelectedPieceTitle)
        Me.Controls.Add(Me.ConvertedYieldValue)
        Me.Controls.Add(Me.OverallYieldValue)
        Me.Controls.Add(Me.MaterialWeightValue)
        Me.Controls.Add(Me.MaterialCountValue)
        Me.Controls.Add(Me.ProductWeightValue)
        Me.Controls.Add(Me.ProductCountValue)
        Me.Controls.Add(Me.ConvertedYieldLabel)
        Me.Controls.Add(Me.AuxiliaryList)
        Me.Controls.Add(Me.MaterialGrid)
        Me.Controls.Add(Me.DetailTitleLabel)
        Me.Controls.Add(Me.UsedMaterialLabel)
        Me.Controls.Add(Me.WeightLabel)
        Me.Controls.Add(Me.OverallYieldLabel)
        Me.Controls.Add(Me.MaterialLabel)
        Me.Controls.Add(Me.PieceCountLabel)
        Me.Controls.Add(Me.ProductLabel)
        Me.Controls.Add(Me.PieceList)
        Me.MaximumSize = New System.Drawing.Size(783, 560)
        Me.MinimumSize = New System.Drawing.Size(783, 320)
        Me.Name = "Form11"
        Me.Text = "材料計画・詳細確認ﾌｫｰﾑ "
        CType(Me.MaterialGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DisplayModeGroup.ResumeLayout(False)
        Me.DisplayModeGroup.PerformLayout()
        Me.PointDetailGroup.ResumeLayout(False)
        Me.PointDetailGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PieceList As System.Windows.Forms.ListBox
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents MaterialLabel As System.Windows.Forms.Label
    Friend WithEvents OverallYieldLabel As System.Windows.Forms.Label
    Friend WithEvents PieceCountLabel As System.Windows.Forms.Label
    Friend WithEvents WeightLabel As System.Windows.Forms.Label
    Friend WithEvents UsedMaterialLabel As System.Windows.Forms.Label
    Friend WithEvents MaterialGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AuxiliaryList As System.Windows.Forms.ListBox
    Friend WithEvents ConvertedYieldLabel As System.Windows.Forms.Label
    Friend WithEvents ProductCountValue As System.Windows.Forms.Label
    Friend WithEvents ProductWeightValue As System.Windows.Forms.Label
    Friend WithEvents MaterialCountValue As System.Windows.Forms.Label
    Friend WithEvents MaterialWeightValue As System.Windows.Forms.Label
    Friend WithEvents OverallYieldValue As System.Windows.Forms.Label
    Friend WithEvents ConvertedYieldValue As System.Windows.Forms.Label
    Friend WithEvents SelectedPieceTitle As System.Windows.Forms.Label
    Friend WithEvents MaterialLengthText As System.Windows.Forms.Label
    Friend WithEvents MaterialCountText As System.Windows.Forms.Label
    Friend WithEvents ProductCountText As System.Windows.Forms.Label
    Friend WithEvents YieldText As System.Windows.Forms.Label
    Friend WithEvents DetailTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DisplayModeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ShowLastRowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShowFirstRowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents AutoSelectLabel As System.Windows.Forms.Label
    Friend WithEvents DetailList As System.Windows.Forms.ListBox
    Friend WithEvents PointDetailGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PinpointRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SummaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ShortcutHintLabel As System.Windows.Forms.Label
    Friend WithEvents ColumnNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnLongestProduct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnStockLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnStockCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnYield As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRemnant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnProductCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSpecial1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSpecial2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPlanContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnZero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMark As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
