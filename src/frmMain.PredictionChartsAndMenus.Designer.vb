Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim ChartArea5 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend5 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend

        '
        'cboPDeclineOil
        '
        cboPDeclineOil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboPDeclineOil.Location = New System.Drawing.Point(100, 60)
        cboPDeclineOil.Name = "cboPDeclineOil"
        cboPDeclineOil.Size = New System.Drawing.Size(110, 22)
        cboPDeclineOil.TabIndex = 0
        '
        'lblPDecline
        '
        lblPDecline.BackColor = System.Drawing.Color.Transparent
        lblPDecline.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblPDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblPDecline.Location = New System.Drawing.Point(20, 60)
        lblPDecline.Name = "lblPDecline"
        lblPDecline.Size = New System.Drawing.Size(75, 22)
        lblPDecline.TabIndex = 193
        lblPDecline.Text = "Decline"
        lblPDecline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalcPredictions
        '
        btnCalcPredictions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        btnCalcPredictions.BackColor = System.Drawing.SystemColors.Control
        btnCalcPredictions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        btnCalcPredictions.Location = New System.Drawing.Point(825, 702)
        btnCalcPredictions.Name = "btnCalcPredictions"
        btnCalcPredictions.Size = New System.Drawing.Size(170, 30)
        btnCalcPredictions.TabIndex = 254
        btnCalcPredictions.Text = "Calculate Predictions"
        btnCalcPredictions.UseVisualStyleBackColor = True
        '
        'TabItemSetup
        '
        TabItemSetup.AttachedControl = Me.TabPanelSetup
        TabItemSetup.Name = "TabItemSetup"
        TabItemSetup.Text = "Predictions Setup"
        '
        'TabPanelPredictionCharts
        '
        TabPanelPredictionCharts.Controls.Add(Me.txtFieldName4)
        TabPanelPredictionCharts.Controls.Add(Me.lblFieldName4)
        TabPanelPredictionCharts.Controls.Add(Me.cboChartPred)
        TabPanelPredictionCharts.Controls.Add(Me.lblChartPred)
        TabPanelPredictionCharts.Controls.Add(Me.chartPrediction)
        TabPanelPredictionCharts.Dock = System.Windows.Forms.DockStyle.Fill
        TabPanelPredictionCharts.Location = New System.Drawing.Point(0, 22)
        TabPanelPredictionCharts.Name = "TabPanelPredictionCharts"
        TabPanelPredictionCharts.Padding = New System.Windows.Forms.Padding(1)
        TabPanelPredictionCharts.Size = New System.Drawing.Size(1017, 756)
        TabPanelPredictionCharts.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        TabPanelPredictionCharts.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        TabPanelPredictionCharts.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        TabPanelPredictionCharts.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        TabPanelPredictionCharts.Style.GradientAngle = 90
        TabPanelPredictionCharts.TabIndex = 4
        TabPanelPredictionCharts.TabItem = Me.TabItemPredictionCharts
        '
        'txtFieldName4
        '
        txtFieldName4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        txtFieldName4.Location = New System.Drawing.Point(223, 719)
        txtFieldName4.Name = "txtFieldName4"
        txtFieldName4.Size = New System.Drawing.Size(205, 20)
        txtFieldName4.TabIndex = 18
        txtFieldName4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFieldName4
        '
        lblFieldName4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        lblFieldName4.BackColor = System.Drawing.Color.Transparent
        lblFieldName4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblFieldName4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        lblFieldName4.Location = New System.Drawing.Point(13, 719)
        lblFieldName4.Name = "lblFieldName4"
        lblFieldName4.Size = New System.Drawing.Size(205, 21)
        lblFieldName4.TabIndex = 19
        lblFieldName4.Text = "Field Name"
        lblFieldName4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboChartPred
        '
        cboChartPred.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cboChartPred.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboChartPred.Location = New System.Drawing.Point(790, 719)
        cboChartPred.Name = "cboChartPred"
        cboChartPred.Size = New System.Drawing.Size(215, 21)
        cboChartPred.TabIndex = 17
        '
        'lblChartPred
        '
        lblChartPred.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lblChartPred.BackColor = System.Drawing.Color.Transparent
        lblChartPred.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblChartPred.Location = New System.Drawing.Point(625, 719)
        lblChartPred.Name = "lblChartPred"
        lblChartPred.Size = New System.Drawing.Size(160, 23)
        lblChartPred.TabIndex = 16
        lblChartPred.Text = "Select Chart to Display"
        lblChartPred.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chartPrediction
        '
        Me.chartPrediction.AlwaysRecreateHotregions = True
        Me.chartPrediction.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1CommandHolder1.SetC1ContextMenu(Me.chartPrediction, Me.ctmnuChartPrediction)
        ChartArea5.AxisX.LabelStyle.Interval = 0
        ChartArea5.AxisX.LabelStyle.IntervalOffset = 0
        ChartArea5.AxisX.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX.MajorGrid.Interval = 0
        ChartArea5.AxisX.MajorGrid.IntervalOffset = 0
        ChartArea5.AxisX.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX.MajorTickMark.Interval = 0
        ChartArea5.AxisX.MajorTickMark.IntervalOffset = 0
        ChartArea5.AxisX.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.LabelStyle.Interval = 0
        ChartArea5.AxisX2.LabelStyle.IntervalOffset = 0
        ChartArea5.AxisX2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.MajorGrid.Interval = 0
        ChartArea5.AxisX2.MajorGrid.IntervalOffset = 0
        ChartArea5.AxisX2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.MajorTickMark.Interval = 0
        ChartArea5.AxisX2.MajorTickMark.IntervalOffset = 0
        ChartArea5.AxisX2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisX2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.LabelStyle.Interval = 0
        ChartArea5.AxisY.LabelStyle.IntervalOffset = 0
        ChartArea5.AxisY.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.MajorGrid.Interval = 0
        ChartArea5.AxisY.MajorGrid.IntervalOffset = 0
        ChartArea5.AxisY.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.MajorTickMark.Interval = 0
        ChartArea5.AxisY.MajorTickMark.IntervalOffset = 0
        ChartArea5.AxisY.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.LabelStyle.Interval = 0
        ChartArea5.AxisY2.LabelStyle.IntervalOffset = 0
        ChartArea5.AxisY2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.MajorGrid.Interval = 0
        ChartArea5.AxisY2.MajorGrid.IntervalOffset = 0
        ChartArea5.AxisY2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.MajorTickMark.Interval = 0
        ChartArea5.AxisY2.MajorTickMark.IntervalOffset = 0
        ChartArea5.AxisY2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.AxisY2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea5.InnerPlotPosition.Auto = False
        ChartArea5.InnerPlotPosition.Height = 82.6787!
        ChartArea5.InnerPlotPosition.Width = 82.18141!
        ChartArea5.InnerPlotPosition.X = 10.02632!
        ChartArea5.InnerPlotPosition.Y = 4.30652!
        ChartArea5.Name = "Default"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 85.33575!
        ChartArea5.Position.Width = 94.0!
        ChartArea5.Position.X = 3.0!
        ChartArea5.Position.Y = 3.0!
        Me.chartPrediction.ChartAreas.Add(ChartArea5)
        Legend5.Alignment = System.Drawing.StringAlignment.Center
        Legend5.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend5.LegendStyle = Dundas.Charting.WinControl.LegendStyle.Row
        Legend5.Name = "Default"
        Legend5.Position.Auto = False
        Legend5.Position.Height = 5.664251!
        Legend5.Position.Width = 45.34972!
        Legend5.Position.X = 27.32514!
        Legend5.Position.Y = 91.33575!
        Me.chartPrediction.Legends.Add(Legend5)
        Me.chartPrediction.Location = New System.Drawing.Point(11, 12)
        Me.chartPrediction.Name = "chartPrediction"
        Me.chartPrediction.Palette = Dundas.Charting.WinControl.ChartColorPalette.Dewdrop
        Me.chartPrediction.Size = New System.Drawing.Size(994, 702)
        Me.chartPrediction.TabIndex = 15
        '
        'TabItemPredictionCharts
        '
        TabItemPredictionCharts.AttachedControl = Me.TabPanelPredictionCharts
        TabItemPredictionCharts.Name = "TabItemPredictionCharts"
        TabItemPredictionCharts.Text = "Prediction Charts"
        '
        'TabPanelPredictionTables
        '
        TabPanelPredictionTables.Controls.Add(Me.gridPrediction)
        TabPanelPredictionTables.Dock = System.Windows.Forms.DockStyle.Fill
        TabPanelPredictionTables.Location = New System.Drawing.Point(0, 22)
        TabPanelPredictionTables.Name = "TabPanelPredictionTables"
        TabPanelPredictionTables.Padding = New System.Windows.Forms.Padding(1)
        TabPanelPredictionTables.Size = New System.Drawing.Size(1017, 756)
        TabPanelPredictionTables.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        TabPanelPredictionTables.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        TabPanelPredictionTables.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        TabPanelPredictionTables.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        TabPanelPredictionTables.Style.GradientAngle = 90
        TabPanelPredictionTables.TabIndex = 5
        TabPanelPredictionTables.TabItem = Me.TabItemPredictionTables
        '
        'gridPrediction
        '
        Me.gridPrediction.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.gridPrediction.AllowEditing = False
        Me.gridPrediction.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.gridPrediction.AutoClipboard = True
        Me.C1CommandHolder1.SetC1ContextMenu(Me.gridPrediction, Me.ctmnuCopyGrids)
        Me.gridPrediction.ColumnInfo = "13,0,0,0,0,85,Columns:"
        Me.gridPrediction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridPrediction.Location = New System.Drawing.Point(1, 1)
        Me.gridPrediction.Name = "gridPrediction"
        Me.gridPrediction.Rows.DefaultSize = 17
        Me.gridPrediction.Size = New System.Drawing.Size(1015, 754)
        Me.gridPrediction.TabIndex = 18
        Me.gridPrediction.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'TabItemPredictionTables
        '
        TabItemPredictionTables.AttachedControl = Me.TabPanelPredictionTables
        TabItemPredictionTables.Name = "TabItemPredictionTables"
        TabItemPredictionTables.Text = "Prediction Tables"
        '
        'TabItem6
        '
        TabItem6.AttachedControl = Me.TabControlPanel5
        TabItem6.Name = "TabItem6"
        TabItem6.Text = "Predictions"
        '
        'TabPanelOil
        '
        TabPanelOil.Controls.Add(Me.txtOilSG)
        TabPanelOil.Controls.Add(Me.lblOilSG)
        TabPanelOil.Controls.Add(Me.TextBoxX8)
        TabPanelOil.Controls.Add(Me.LabelX11)
        TabPanelOil.Controls.Add(Me.TextBoxX7)
        TabPanelOil.Controls.Add(Me.LabelX10)
        TabPanelOil.Controls.Add(Me.TextBoxX6)
        TabPanelOil.Controls.Add(Me.LabelX9)
        TabPanelOil.Controls.Add(Me.TextBoxX5)
        TabPanelOil.Controls.Add(Me.LabelX8)
        TabPanelOil.Controls.Add(Me.TextBoxX4)
        TabPanelOil.Controls.Add(Me.LabelX7)
        TabPanelOil.Controls.Add(Me.TextBoxX3)
        TabPanelOil.Controls.Add(Me.LabelX5)
        TabPanelOil.Controls.Add(Me.txtODensSC)
        TabPanelOil.Controls.Add(Me.lblODensSC)
        TabPanelOil.Controls.Add(Me.txtAPIGravity)
        TabPanelOil.Controls.Add(Me.lblAPIGravity)
        TabPanelOil.Dock = System.Windows.Forms.DockStyle.Fill
        TabPanelOil.Location = New System.Drawing.Point(0, 22)
        TabPanelOil.Name = "TabPanelOil"
        TabPanelOil.Padding = New System.Windows.Forms.Padding(1)
        TabPanelOil.Size = New System.Drawing.Size(600, 298)
        TabPanelOil.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        TabPanelOil.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        TabPanelOil.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        TabPanelOil.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        TabPanelOil.Style.GradientAngle = 90
        TabPanelOil.TabIndex = 2
        '
        'txtOilSG
        '
        Me.txtOilSG.Border.Class = "TextBoxBorder"
        Me.txtOilSG.Location = New System.Drawing.Point(350, 44)
        Me.txtOilSG.Name = "txtOilSG"
        Me.txtOilSG.Size = New System.Drawing.Size(115, 20)
        Me.txtOilSG.TabIndex = 36
        '
        'lblOilSG
        '
        Me.lblOilSG.BackColor = System.Drawing.Color.Transparent
        Me.lblOilSG.BackgroundStyle.Class = ""
        Me.lblOilSG.Location = New System.Drawing.Point(88, 43)
        Me.lblOilSG.Name = "lblOilSG"
        Me.lblOilSG.Size = New System.Drawing.Size(256, 20)
        Me.lblOilSG.TabIndex = 35
        Me.lblOilSG.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX8
        '
        Me.TextBoxX8.Border.Class = "TextBoxBorder"
        Me.TextBoxX8.Location = New System.Drawing.Point(350, 260)
        Me.TextBoxX8.Name = "TextBoxX8"
        Me.TextBoxX8.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX8.TabIndex = 34
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.Class = ""
        Me.LabelX11.Location = New System.Drawing.Point(88, 260)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(256, 20)
        Me.LabelX11.TabIndex = 33
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX7
        '
        Me.TextBoxX7.Border.Class = "TextBoxBorder"
        Me.TextBoxX7.Location = New System.Drawing.Point(350, 234)
        Me.TextBoxX7.Name = "TextBoxX7"
        Me.TextBoxX7.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX7.TabIndex = 32
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.Class = ""
        Me.LabelX10.Location = New System.Drawing.Point(88, 234)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(256, 20)
        Me.LabelX10.TabIndex = 31
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX6
        '
        Me.TextBoxX6.Border.Class = "TextBoxBorder"
        Me.TextBoxX6.Location = New System.Drawing.Point(350, 197)
        Me.TextBoxX6.Name = "TextBoxX6"
        Me.TextBoxX6.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX6.TabIndex = 30
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.Class = ""
        Me.LabelX9.Location = New System.Drawing.Point(88, 197)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(256, 20)
        Me.LabelX9.TabIndex = 29
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX5
        '
        Me.TextBoxX5.Border.Class = "TextBoxBorder"
        Me.TextBoxX5.Location = New System.Drawing.Point(350, 171)
        Me.TextBoxX5.Name = "TextBoxX5"
        Me.TextBoxX5.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX5.TabIndex = 28
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.Class = ""
        Me.LabelX8.Location = New System.Drawing.Point(88, 171)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(256, 20)
        Me.LabelX8.TabIndex = 27
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX4
        '
        Me.TextBoxX4.Border.Class = "TextBoxBorder"
        Me.TextBoxX4.Location = New System.Drawing.Point(350, 133)
        Me.TextBoxX4.Name = "TextBoxX4"
        Me.TextBoxX4.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX4.TabIndex = 26
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.Class = ""
        Me.LabelX7.Location = New System.Drawing.Point(88, 133)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(256, 20)
        Me.LabelX7.TabIndex = 25
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TextBoxX3
        '
        Me.TextBoxX3.Border.Class = "TextBoxBorder"
        Me.TextBoxX3.Location = New System.Drawing.Point(350, 107)
        Me.TextBoxX3.Name = "TextBoxX3"
        Me.TextBoxX3.Size = New System.Drawing.Size(115, 20)
        Me.TextBoxX3.TabIndex = 24
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.Class = ""
        Me.LabelX5.Location = New System.Drawing.Point(88, 107)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(256, 20)
        Me.LabelX5.TabIndex = 23
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtODensSC
        '
        Me.txtODensSC.Border.Class = "TextBoxBorder"
        Me.txtODensSC.Location = New System.Drawing.Point(350, 70)
        Me.txtODensSC.Name = "txtODensSC"
        Me.txtODensSC.Size = New System.Drawing.Size(115, 20)
        Me.txtODensSC.TabIndex = 22
        '
        'lblODensSC
        '
        Me.lblODensSC.BackColor = System.Drawing.Color.Transparent
        Me.lblODensSC.BackgroundStyle.Class = ""
        Me.lblODensSC.Location = New System.Drawing.Point(88, 70)
        Me.lblODensSC.Name = "lblODensSC"
        Me.lblODensSC.Size = New System.Drawing.Size(256, 20)
        Me.lblODensSC.TabIndex = 21
        Me.lblODensSC.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtAPIGravity
        '
        Me.txtAPIGravity.Border.Class = "TextBoxBorder"
        Me.txtAPIGravity.Location = New System.Drawing.Point(350, 18)
        Me.txtAPIGravity.Name = "txtAPIGravity"
        Me.txtAPIGravity.Size = New System.Drawing.Size(115, 20)
        Me.txtAPIGravity.TabIndex = 20
        '
        'lblAPIGravity
        '
        Me.lblAPIGravity.BackColor = System.Drawing.Color.Transparent
        Me.lblAPIGravity.BackgroundStyle.Class = ""
        Me.lblAPIGravity.Location = New System.Drawing.Point(88, 17)
        Me.lblAPIGravity.Name = "lblAPIGravity"
        Me.lblAPIGravity.Size = New System.Drawing.Size(256, 20)
        Me.lblAPIGravity.TabIndex = 19
        Me.lblAPIGravity.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ButtonItem2
        '
        ButtonItem2.AutoExpandOnClick = True
        ButtonItem2.Name = "ButtonItem2"
        ButtonItem2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.cboPVTChart, Me.clrpckrPVTMarker, Me.cboPVTMarkerStyle, Me.cboPVTMarkerSize, Me.clrpckrPVTSeries, Me.btnCopyPVTChart, Me.btnSavePVTChart})
        ButtonItem2.Text = "Select PVT Chart"
        '
        'cboPVTChart
        '
        Me.cboPVTChart.Caption = "Chart Type"
        Me.cboPVTChart.ComboWidth = 250
        Me.cboPVTChart.DropDownHeight = 106
        Me.cboPVTChart.ItemHeight = 17
        Me.cboPVTChart.Name = "cboPVTChart"
        Me.cboPVTChart.Tooltip = "Select Chart Type"
        '
        'clrpckrPVTMarker
        '
        Me.clrpckrPVTMarker.BeginGroup = True
        Me.clrpckrPVTMarker.Name = "clrpckrPVTMarker"
        Me.clrpckrPVTMarker.Text = "Select Marker Series Colour"
        '
        'cboPVTMarkerStyle
        '
        Me.cboPVTMarkerStyle.Caption = "Set Marker Style"
        Me.cboPVTMarkerStyle.DropDownHeight = 106
        Me.cboPVTMarkerStyle.ItemHeight = 17
        Me.cboPVTMarkerStyle.Name = "cboPVTMarkerStyle"
        '
        'cboPVTMarkerSize
        '
        Me.cboPVTMarkerSize.Caption = "Set Marker Size"
        Me.cboPVTMarkerSize.DropDownHeight = 106
        Me.cboPVTMarkerSize.ItemHeight = 17
        Me.cboPVTMarkerSize.Name = "cboPVTMarkerSize"
        '
        'clrpckrPVTSeries
        '
        Me.clrpckrPVTSeries.Name = "clrpckrPVTSeries"
        Me.clrpckrPVTSeries.Text = "Select Line Series Colour"
        '
        'btnCopyPVTChart
        '
        Me.btnCopyPVTChart.BeginGroup = True
        Me.btnCopyPVTChart.ImageIndex = 4
        Me.btnCopyPVTChart.Name = "btnCopyPVTChart"
        Me.btnCopyPVTChart.Text = "Copy Chart to Clipboard"
        '
        'btnSavePVTChart
        '
        Me.btnSavePVTChart.ImageIndex = 2
        Me.btnSavePVTChart.Name = "btnSavePVTChart"
        Me.btnSavePVTChart.Text = "Save Chart as...."
        '
        'odlgTextFile
        '
        Me.odlgTextFile.SupportMultiDottedExtensions = True
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyGrids)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyGridField)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyGridWell)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyGridPrediction)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuChartTime)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuYAxisScale)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuYAxisLinear)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuYAxisLog)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuY2AxisScale)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuY2AxisLinear)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuY2AxisLog)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2Axis)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisNone)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisCum)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisOilcut)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisWatercut)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisWOR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisGOR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisCGR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisGWR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSetY2AxisVoidageCum)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuRegress)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuSelectPoints)
        Me.C1CommandHolder1.Commands.Add(Me.cmnuEndSelection)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuMarkerSize)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyChartTime)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuSaveChartTime)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuChartCumulative)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2YAxisScale)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2YAxisLinear)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2YAxisLog)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2Y2AxisScale)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2Y2AxisLinear)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2Y2AxisLog)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2Axis)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisNone)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisOilcut)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisWatercut)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisWOR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisGOR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisCGR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisGWR)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SetY2AxisVoidageCum)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2Regress)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2SelectPoints)
        Me.C1CommandHolder1.Commands.Add(Me.cmnu2EndSelection)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnu2MarkerSize)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyChartCumulative)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuSaveChartCumulative)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuChartPrediction)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuCopyChartPrediction)
        Me.C1CommandHolder1.Commands.Add(Me.ctmnuSaveChartPrediction)
        Me.C1CommandHolder1.ImageList = Me.ImageList3
        Me.C1CommandHolder1.Owner = Me
        '
        'ctmnuCopyGrids
        '
        Me.ctmnuCopyGrids.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink14, Me.C1CommandLink16, Me.C1CommandLink82})
        Me.ctmnuCopyGrids.HideNonRecentLinks = False
        Me.ctmnuCopyGrids.Name = "ctmnuCopyGrids"
        Me.ctmnuCopyGrids.ShowToolTips = True
        Me.ctmnuCopyGrids.Text = "New Command"
        Me.ctmnuCopyGrids.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.ctmnuCopyGrids.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink14
        '
        Me.C1CommandLink14.Command = Me.ctmnuCopyGridField
        '
        'ctmnuCopyGridField
        '
        Me.ctmnuCopyGridField.Icon = CType(resources.GetObject("ctmnuCopyGridField.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyGridField.Name = "ctmnuCopyGridField"
        Me.ctmnuCopyGridField.Text = "Copy Field Table to clipboard"
        '
        'C1CommandLink16
        '
        Me.C1CommandLink16.Command = Me.ctmnuCopyGridWell
        Me.C1CommandLink16.Delimiter = True
        Me.C1CommandLink16.SortOrder = 1
        '
        'ctmnuCopyGridWell
        '
        Me.ctmnuCopyGridWell.Icon = CType(resources.GetObject("ctmnuCopyGridWell.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyGridWell.Name = "ctmnuCopyGridWell"
        Me.ctmnuCopyGridWell.Text = "Copy Well Table to clipboard"
        '
        'C1CommandLink82
        '
        Me.C1CommandLink82.Command = Me.ctmnuCopyGridPrediction
        Me.C1CommandLink82.Delimiter = True
        Me.C1CommandLink82.SortOrder = 2
        '
        'ctmnuCopyGridPrediction
        '
        Me.ctmnuCopyGridPrediction.Icon = CType(resources.GetObject("ctmnuCopyGridPrediction.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyGridPrediction.Name = "ctmnuCopyGridPrediction"
        Me.ctmnuCopyGridPrediction.Text = "Copy Prediction Table to clipboard"
        '
        'ctmnuChartPrediction
        '
        Me.ctmnuChartPrediction.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink88, Me.C1CommandLink89})
        Me.ctmnuChartPrediction.HideNonRecentLinks = False
        Me.ctmnuChartPrediction.Name = "ctmnuChartPrediction"
        Me.ctmnuChartPrediction.ShowToolTips = True
        Me.ctmnuChartPrediction.SideCaption.BarGradientBegin = System.Drawing.Color.White
        Me.ctmnuChartPrediction.Text = "New Command"
        Me.ctmnuChartPrediction.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.ctmnuChartPrediction.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink88
        '
        Me.C1CommandLink88.Command = Me.ctmnuCopyChartPrediction
        '
        'ctmnuCopyChartPrediction
        '
        Me.ctmnuCopyChartPrediction.Icon = CType(resources.GetObject("ctmnuCopyChartPrediction.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyChartPrediction.Name = "ctmnuCopyChartPrediction"
        Me.ctmnuCopyChartPrediction.Text = "Copy Chart to Clipboard"
        '
        'C1CommandLink89
        '
        Me.C1CommandLink89.Command = Me.ctmnuSaveChartPrediction
        Me.C1CommandLink89.SortOrder = 1
        '
        'ctmnuSaveChartPrediction
        '
        Me.ctmnuSaveChartPrediction.Icon = CType(resources.GetObject("ctmnuSaveChartPrediction.Icon"), System.Drawing.Icon)
        Me.ctmnuSaveChartPrediction.Name = "ctmnuSaveChartPrediction"
        Me.ctmnuSaveChartPrediction.Text = "Save Chart to File"
        '
        'ctmnuChartCumulative
        '
        Me.ctmnuChartCumulative.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink61, Me.C1CommandLink62, Me.C1CommandLink63, Me.C1CommandLink64, Me.C1CommandLink65, Me.C1CommandLink67, Me.C1CommandLink68})
        Me.ctmnuChartCumulative.HideNonRecentLinks = False
        Me.ctmnuChartCumulative.Name = "ctmnuChartCumulative"
        Me.ctmnuChartCumulative.ShowToolTips = True
        Me.ctmnuChartCumulative.SideCaption.BarGradientBegin = System.Drawing.Color.White
        Me.ctmnuChartCumulative.SideCaption.Text = "Cumulative Analysis"
        Me.ctmnuChartCumulative.SideCaption.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctmnuChartCumulative.Text = "New Command"
        Me.ctmnuChartCumulative.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.ctmnuChartCumulative.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink61
        '
        Me.C1CommandLink61.Command = Me.cmnu2YAxisScale
        Me.cmnu2YAxisScale.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink69, Me.C1CommandLink71})
        Me.cmnu2YAxisScale.HideNonRecentLinks = False
        Me.cmnu2YAxisScale.Name = "cmnu2YAxisScale"
        Me.cmnu2YAxisScale.ShowToolTips = True
        Me.cmnu2YAxisScale.Text = "Y Axis Type"
        Me.cmnu2YAxisScale.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink69
        '
        Me.C1CommandLink69.Command = Me.cmnu2YAxisLinear
        '
        'cmnu2YAxisLinear
        '
        Me.cmnu2YAxisLinear.Name = "cmnu2YAxisLinear"
        Me.cmnu2YAxisLinear.Text = "Linear"
        '
        'C1CommandLink71
        '
        Me.C1CommandLink71.Command = Me.cmnu2YAxisLog
        Me.C1CommandLink71.SortOrder = 1
        '
        'cmnu2YAxisLog
        '
        Me.cmnu2YAxisLog.Name = "cmnu2YAxisLog"
        Me.cmnu2YAxisLog.Text = "Logarithmic"
        '
        'C1CommandLink62
        '
        Me.C1CommandLink62.Command = Me.cmnu2Y2AxisScale
        Me.C1CommandLink62.Delimiter = True
        Me.C1CommandLink62.SortOrder = 1
        Me.cmnu2Y2AxisScale.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink70, Me.C1CommandLink72})
        Me.cmnu2Y2AxisScale.HideNonRecentLinks = False
        Me.cmnu2Y2AxisScale.Name = "cmnu2Y2AxisScale"
        Me.cmnu2Y2AxisScale.ShowToolTips = True
        Me.cmnu2Y2AxisScale.Text = "Y2 Axis Type"
        Me.cmnu2Y2AxisScale.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink70
        '
        Me.C1CommandLink70.Command = Me.cmnu2Y2AxisLinear
        '
        'cmnu2Y2AxisLinear
        '
        Me.cmnu2Y2AxisLinear.Name = "cmnu2Y2AxisLinear"
        Me.cmnu2Y2AxisLinear.Text = "Linear"
        '
        'C1CommandLink72
        '
        Me.C1CommandLink72.Command = Me.cmnu2Y2AxisLog
        Me.C1CommandLink72.SortOrder = 1
        '
        'cmnu2Y2AxisLog
        '
        Me.cmnu2Y2AxisLog.Name = "cmnu2Y2AxisLog"
        Me.cmnu2Y2AxisLog.Text = "Logarithmic"
        '
        'C1CommandLink63
        '
        Me.C1CommandLink63.Command = Me.cmnu2SetY2Axis
        Me.C1CommandLink63.SortOrder = 2
        Me.cmnu2SetY2Axis.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink73, Me.C1CommandLink74, Me.C1CommandLink75, Me.C1CommandLink76, Me.C1CommandLink77, Me.C1CommandLink78, Me.C1CommandLink79, Me.C1CommandLink84})
        Me.cmnu2SetY2Axis.HideNonRecentLinks = False
        Me.cmnu2SetY2Axis.Name = "cmnu2SetY2Axis"
        Me.cmnu2SetY2Axis.ShowToolTips = True
        Me.cmnu2SetY2Axis.Text = "Set Y2 Axis"
        Me.cmnu2SetY2Axis.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink73
        '
        Me.C1CommandLink73.Command = Me.cmnu2SetY2AxisNone
        '
        'cmnu2SetY2AxisNone
        '
        Me.cmnu2SetY2AxisNone.Name = "cmnu2SetY2AxisNone"
        Me.cmnu2SetY2AxisNone.Text = "None"
        '
        'C1CommandLink74
        '
        Me.C1CommandLink74.Command = Me.cmnu2SetY2AxisOilcut
        Me.C1CommandLink74.Delimiter = True
        Me.C1CommandLink74.SortOrder = 1
        '
        'cmnu2SetY2AxisOilcut
        '
        Me.cmnu2SetY2AxisOilcut.Name = "cmnu2SetY2AxisOilcut"
        Me.cmnu2SetY2AxisOilcut.Text = "Oilcut"
        '
        'C1CommandLink75
        '
        Me.C1CommandLink75.Command = Me.cmnu2SetY2AxisWatercut
        Me.C1CommandLink75.SortOrder = 2
        '
        'cmnu2SetY2AxisWatercut
        '
        Me.cmnu2SetY2AxisWatercut.Name = "cmnu2SetY2AxisWatercut"
        Me.cmnu2SetY2AxisWatercut.Text = "Watercut"
        '
        'C1CommandLink76
        '
        Me.C1CommandLink76.Command = Me.cmnu2SetY2AxisWOR
        Me.C1CommandLink76.SortOrder = 3
        '
        'cmnu2SetY2AxisWOR
        '
        Me.cmnu2SetY2AxisWOR.Name = "cmnu2SetY2AxisWOR"
        Me.cmnu2SetY2AxisWOR.Text = "Water Oil Ratio"
        '
        'C1CommandLink77
        '
        Me.C1CommandLink77.Command = Me.cmnu2SetY2AxisGOR
        Me.C1CommandLink77.Delimiter = True
        Me.C1CommandLink77.SortOrder = 4
        '
        'cmnu2SetY2AxisGOR
        '
        Me.cmnu2SetY2AxisGOR.Name = "cmnu2SetY2AxisGOR"
        Me.cmnu2SetY2AxisGOR.Text = "Gas Oil Ratio"
        '
        'C1CommandLink78
        '
        Me.C1CommandLink78.Command = Me.cmnu2SetY2AxisCGR
        Me.C1CommandLink78.Delimiter = True
        Me.C1CommandLink78.SortOrder = 5
        '
        'cmnu2SetY2AxisCGR
        '
        Me.cmnu2SetY2AxisCGR.Name = "cmnu2SetY2AxisCGR"
        Me.cmnu2SetY2AxisCGR.Text = "Condensate Gas Ratio"
        '
        'C1CommandLink79
        '
        Me.C1CommandLink79.Command = Me.cmnu2SetY2AxisGWR
        Me.C1CommandLink79.SortOrder = 6
        '
        'cmnu2SetY2AxisGWR
        '
        Me.cmnu2SetY2AxisGWR.Name = "cmnu2SetY2AxisGWR"
        Me.cmnu2SetY2AxisGWR.Text = "Water Gas Ratio"
        '
        'C1CommandLink84
        '
        Me.C1CommandLink84.Command = Me.cmnu2SetY2AxisVoidageCum
        Me.C1CommandLink84.Delimiter = True
        Me.C1CommandLink84.SortOrder = 7
        '
        'cmnu2SetY2AxisVoidageCum
        '
        Me.cmnu2SetY2AxisVoidageCum.Name = "cmnu2SetY2AxisVoidageCum"
        Me.cmnu2SetY2AxisVoidageCum.Text = "Cumulative Voidage"
        '
        'C1CommandLink64
        '
        Me.C1CommandLink64.Command = Me.cmnu2Regress
        Me.C1CommandLink64.Delimiter = True
        Me.C1CommandLink64.SortOrder = 3
        Me.cmnu2Regress.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink80, Me.C1CommandLink81})
        Me.cmnu2Regress.HideNonRecentLinks = False
        Me.cmnu2Regress.Name = "cmnu2Regress"
        Me.cmnu2Regress.ShowToolTips = True
        Me.cmnu2Regress.Text = "Regress Decline Exponents"
        Me.cmnu2Regress.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink80
        '
        Me.C1CommandLink80.Command = Me.cmnu2SelectPoints
        '
        'cmnu2SelectPoints
        '
        Me.cmnu2SelectPoints.Name = "cmnu2SelectPoints"
        Me.cmnu2SelectPoints.Text = "Select Points"
        '
        'C1CommandLink81
        '
        Me.C1CommandLink81.Command = Me.cmnu2EndSelection
        Me.C1CommandLink81.Delimiter = True
        Me.C1CommandLink81.SortOrder = 1
        '
        'cmnu2EndSelection
        '
        Me.cmnu2EndSelection.Name = "cmnu2EndSelection"
        Me.cmnu2EndSelection.Text = "End Selection"
        '
        'C1CommandLink65
        '
        Me.C1CommandLink65.Command = Me.ctmnu2MarkerSize
        Me.C1CommandLink65.Delimiter = True
        Me.C1CommandLink65.SortOrder = 4
        '
        'ctmnu2MarkerSize
        '
        Me.ctmnu2MarkerSize.Name = "ctmnu2MarkerSize"
        Me.ctmnu2MarkerSize.Text = "Change Marker Size"
        '
        'C1CommandLink67
        '
        Me.C1CommandLink67.Command = Me.ctmnuCopyChartCumulative
        Me.C1CommandLink67.Delimiter = True
        Me.C1CommandLink67.SortOrder = 5
        '
        'ctmnuCopyChartCumulative
        '
        Me.ctmnuCopyChartCumulative.Icon = CType(resources.GetObject("ctmnuCopyChartCumulative.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyChartCumulative.Name = "ctmnuCopyChartCumulative"
        Me.ctmnuCopyChartCumulative.Text = "Copy Chart to Clipboard"
        '
        'C1CommandLink68
        '
        Me.C1CommandLink68.Command = Me.ctmnuSaveChartCumulative
        Me.C1CommandLink68.SortOrder = 6
        '
        'ctmnuSaveChartCumulative
        '
        Me.ctmnuSaveChartCumulative.Icon = CType(resources.GetObject("ctmnuSaveChartCumulative.Icon"), System.Drawing.Icon)
        Me.ctmnuSaveChartCumulative.Name = "ctmnuSaveChartCumulative"
        Me.ctmnuSaveChartCumulative.Text = "Save Chart to File"
        '
        'ctmnuChartTime
        '
        Me.ctmnuChartTime.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink38, Me.C1CommandLink54, Me.C1CommandLink42, Me.C1CommandLink59, Me.C1CommandLink49, Me.C1CommandLink51, Me.C1CommandLink52})
        Me.ctmnuChartTime.HideNonRecentLinks = False
        Me.ctmnuChartTime.Name = "ctmnuChartTime"
        Me.ctmnuChartTime.ShowToolTips = True
        Me.ctmnuChartTime.SideCaption.BarGradientBegin = System.Drawing.Color.White
        Me.ctmnuChartTime.SideCaption.Text = "Time Analysis"
        Me.ctmnuChartTime.SideCaption.TextAlignment = System.Drawing.StringAlignment.Center
        Me.ctmnuChartTime.Text = "New Command"
        Me.ctmnuChartTime.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.ctmnuChartTime.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink38
        '
        Me.C1CommandLink38.Command = Me.cmnuYAxisScale
        Me.cmnuYAxisScale.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink40, Me.C1CommandLink39})
        Me.cmnuYAxisScale.HideNonRecentLinks = False
        Me.cmnuYAxisScale.Name = "cmnuYAxisScale"
        Me.cmnuYAxisScale.ShowToolTips = True
        Me.cmnuYAxisScale.Text = "Y Axis Type"
        Me.cmnuYAxisScale.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink40
        '
        Me.C1CommandLink40.Command = Me.cmnuYAxisLinear
        '
        'cmnuYAxisLinear
        '
        Me.cmnuYAxisLinear.Name = "cmnuYAxisLinear"
        Me.cmnuYAxisLinear.Text = "Linear"
        '
        'C1CommandLink39
        '
        Me.C1CommandLink39.Command = Me.cmnuYAxisLog
        Me.C1CommandLink39.SortOrder = 1
        '
        'cmnuYAxisLog
        '
        Me.cmnuYAxisLog.Name = "cmnuYAxisLog"
        Me.cmnuYAxisLog.Text = "Logarithmic"
        '
        'C1CommandLink54
        '
        Me.C1CommandLink54.Command = Me.cmnuY2AxisScale
        Me.C1CommandLink54.Delimiter = True
        Me.C1CommandLink54.SortOrder = 1
        Me.cmnuY2AxisScale.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink53, Me.C1CommandLink55})
        Me.cmnuY2AxisScale.HideNonRecentLinks = False
        Me.cmnuY2AxisScale.Name = "cmnuY2AxisScale"
        Me.cmnuY2AxisScale.ShowToolTips = True
        Me.cmnuY2AxisScale.Text = "Y2 Axis Type"
        Me.cmnuY2AxisScale.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink53
        '
        Me.C1CommandLink53.Command = Me.cmnuY2AxisLinear
        '
        'cmnuY2AxisLinear
        '
        Me.cmnuY2AxisLinear.Name = "cmnuY2AxisLinear"
        Me.cmnuY2AxisLinear.Text = "Linear"
        '
        'C1CommandLink55
        '
        Me.C1CommandLink55.Command = Me.cmnuY2AxisLog
        Me.C1CommandLink55.SortOrder = 1
        '
        'cmnuY2AxisLog
        '
        Me.cmnuY2AxisLog.Name = "cmnuY2AxisLog"
        Me.cmnuY2AxisLog.Text = "Logarithmic"
        '
        'C1CommandLink42
        '
        Me.C1CommandLink42.Command = Me.cmnuSetY2Axis
        Me.C1CommandLink42.SortOrder = 2
        Me.cmnuSetY2Axis.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink56, Me.C1CommandLink41, Me.C1CommandLink43, Me.C1CommandLink44, Me.C1CommandLink45, Me.C1CommandLink46, Me.C1CommandLink47, Me.C1CommandLink48, Me.C1CommandLink83})
        Me.cmnuSetY2Axis.HideNonRecentLinks = False
        Me.cmnuSetY2Axis.Name = "cmnuSetY2Axis"
        Me.cmnuSetY2Axis.ShowToolTips = True
        Me.cmnuSetY2Axis.Text = "Set Y2 Axis"
        Me.cmnuSetY2Axis.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink56
        '
        Me.C1CommandLink56.Command = Me.cmnuSetY2AxisNone
        '
        'cmnuSetY2AxisNone
        '
        Me.cmnuSetY2AxisNone.Name = "cmnuSetY2AxisNone"
        Me.cmnuSetY2AxisNone.Text = "None"
        '
        'C1CommandLink41
        '
        Me.C1CommandLink41.Command = Me.cmnuSetY2AxisCum
        Me.C1CommandLink41.Delimiter = True
        Me.C1CommandLink41.SortOrder = 1
        '
        'cmnuSetY2AxisCum
        '
        Me.cmnuSetY2AxisCum.Name = "cmnuSetY2AxisCum"
        Me.cmnuSetY2AxisCum.Text = "Cumulative"
        '
        'C1CommandLink43
        '
        Me.C1CommandLink43.Command = Me.cmnuSetY2AxisOilcut
        Me.C1CommandLink43.Delimiter = True
        Me.C1CommandLink43.SortOrder = 2
        '
        'cmnuSetY2AxisOilcut
        '
        Me.cmnuSetY2AxisOilcut.Name = "cmnuSetY2AxisOilcut"
        Me.cmnuSetY2AxisOilcut.Text = "Oilcut"
        '
        'C1CommandLink44
        '
        Me.C1CommandLink44.Command = Me.cmnuSetY2AxisWatercut
        Me.C1CommandLink44.SortOrder = 3
        '
        'cmnuSetY2AxisWatercut
        '
        Me.cmnuSetY2AxisWatercut.Name = "cmnuSetY2AxisWatercut"
        Me.cmnuSetY2AxisWatercut.Text = "Watercut"
        '
        'C1CommandLink45
        '
        Me.C1CommandLink45.Command = Me.cmnuSetY2AxisWOR
        Me.C1CommandLink45.SortOrder = 4
        '
        'cmnuSetY2AxisWOR
        '
        Me.cmnuSetY2AxisWOR.Name = "cmnuSetY2AxisWOR"
        Me.cmnuSetY2AxisWOR.Text = "Water Oil Ratio"
        '
        'C1CommandLink46
        '
        Me.C1CommandLink46.Command = Me.cmnuSetY2AxisGOR
        Me.C1CommandLink46.Delimiter = True
        Me.C1CommandLink46.SortOrder = 5
        '
        'cmnuSetY2AxisGOR
        '
        Me.cmnuSetY2AxisGOR.Name = "cmnuSetY2AxisGOR"
        Me.cmnuSetY2AxisGOR.Text = "Gas Oil Ratio"
        '
        'C1CommandLink47
        '
        Me.C1CommandLink47.Command = Me.cmnuSetY2AxisCGR
        Me.C1CommandLink47.SortOrder = 6
        '
        'cmnuSetY2AxisCGR
        '
        Me.cmnuSetY2AxisCGR.Name = "cmnuSetY2AxisCGR"
        Me.cmnuSetY2AxisCGR.Text = "Condensate Gas Ratio"
        '
        'C1CommandLink48
        '
        Me.C1CommandLink48.Command = Me.cmnuSetY2AxisGWR
        Me.C1CommandLink48.SortOrder = 7
        '
        'cmnuSetY2AxisGWR
        '
        Me.cmnuSetY2AxisGWR.Name = "cmnuSetY2AxisGWR"
        Me.cmnuSetY2AxisGWR.Text = "Water Gas Ratio"
        '
        'C1CommandLink83
        '
        Me.C1CommandLink83.Command = Me.cmnuSetY2AxisVoidageCum
        Me.C1CommandLink83.Delimiter = True
        Me.C1CommandLink83.SortOrder = 8
        '
        'cmnuSetY2AxisVoidageCum
        '
        Me.cmnuSetY2AxisVoidageCum.Name = "cmnuSetY2AxisVoidageCum"
        Me.cmnuSetY2AxisVoidageCum.Text = "Cumulative Voidage"
        '
        'C1CommandLink59
        '
        Me.C1CommandLink59.Command = Me.cmnuRegress
        Me.C1CommandLink59.Delimiter = True
        Me.C1CommandLink59.SortOrder = 3
        Me.cmnuRegress.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink58, Me.C1CommandLink60})
        Me.cmnuRegress.HideNonRecentLinks = False
        Me.cmnuRegress.Name = "cmnuRegress"
        Me.cmnuRegress.ShowToolTips = True
        Me.cmnuRegress.Text = "Regress Decline Exponents"
        Me.cmnuRegress.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1CommandLink58
        '
        Me.C1CommandLink58.Command = Me.cmnuSelectPoints
        '
        'cmnuSelectPoints
        '
        Me.cmnuSelectPoints.Name = "cmnuSelectPoints"
        Me.cmnuSelectPoints.Text = "Select Points"
        '
        'C1CommandLink60
        '
        Me.C1CommandLink60.Command = Me.cmnuEndSelection
        Me.C1CommandLink60.Delimiter = True
        Me.C1CommandLink60.SortOrder = 1
        '
        'cmnuEndSelection
        '
        Me.cmnuEndSelection.Name = "cmnuEndSelection"
        Me.cmnuEndSelection.Text = "End Selection"
        '
        'C1CommandLink49
        '
        Me.C1CommandLink49.Command = Me.ctmnuMarkerSize
        Me.C1CommandLink49.Delimiter = True
        Me.C1CommandLink49.SortOrder = 4
        '
        'ctmnuMarkerSize
        '
        Me.ctmnuMarkerSize.Name = "ctmnuMarkerSize"
        Me.ctmnuMarkerSize.Text = "Change Marker Size"
        '
        'C1CommandLink51
        '
        Me.C1CommandLink51.Command = Me.ctmnuCopyChartTime
        Me.C1CommandLink51.Delimiter = True
        Me.C1CommandLink51.SortOrder = 5
        '
        'ctmnuCopyChartTime
        '
        Me.ctmnuCopyChartTime.Icon = CType(resources.GetObject("ctmnuCopyChartTime.Icon"), System.Drawing.Icon)
        Me.ctmnuCopyChartTime.Name = "ctmnuCopyChartTime"
        Me.ctmnuCopyChartTime.Text = "Copy Chart to Clipboard"
        '
        'C1CommandLink52
        '
        Me.C1CommandLink52.Command = Me.ctmnuSaveChartTime
    End Sub

End Class
