Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim ChartArea2 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend2 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        '
        'cboChartCumulative
        '
        Me.cboChartCumulative.Location = New System.Drawing.Point(584, 744)
        Me.cboChartCumulative.Name = "cboChartCumulative"
        Me.cboChartCumulative.Size = New System.Drawing.Size(215, 21)
        Me.cboChartCumulative.TabIndex = 22
        '
        'lblChartCumulative
        '
        Me.lblChartCumulative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChartCumulative.BackColor = System.Drawing.Color.Transparent
        Me.lblChartCumulative.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChartCumulative.Location = New System.Drawing.Point(419, 744)
        Me.lblChartCumulative.Name = "lblChartCumulative"
        Me.lblChartCumulative.Size = New System.Drawing.Size(160, 23)
        Me.lblChartCumulative.TabIndex = 21
        Me.lblChartCumulative.Text = "Select Chart to Display"
        Me.lblChartCumulative.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chartCumulative
        '
        Me.chartCumulative.AlwaysRecreateHotregions = True
        Me.chartCumulative.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1CommandHolder1.SetC1ContextMenu(Me.chartCumulative, Me.ctmnuChartCumulative)
        ChartArea2.AxisX.LabelStyle.Interval = 0
        ChartArea2.AxisX.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisX.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorGrid.Interval = 0
        ChartArea2.AxisX.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisX.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorTickMark.Interval = 0
        ChartArea2.AxisX.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisX.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.LabelStyle.Interval = 0
        ChartArea2.AxisX2.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisX2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorGrid.Interval = 0
        ChartArea2.AxisX2.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisX2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorTickMark.Interval = 0
        ChartArea2.AxisX2.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisX2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.LabelStyle.Interval = 0
        ChartArea2.AxisY.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisY.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorGrid.Interval = 0
        ChartArea2.AxisY.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisY.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorTickMark.Interval = 0
        ChartArea2.AxisY.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisY.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.LabelStyle.Interval = 0
        ChartArea2.AxisY2.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisY2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorGrid.Interval = 0
        ChartArea2.AxisY2.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisY2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorTickMark.Interval = 0
        ChartArea2.AxisY2.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisY2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 82.6787!
        ChartArea2.InnerPlotPosition.Width = 82.18141!
        ChartArea2.InnerPlotPosition.X = 10.02632!
        ChartArea2.InnerPlotPosition.Y = 4.30652!
        ChartArea2.Name = "Default"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 85.33575!
        ChartArea2.Position.Width = 94.0!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 3.0!
        Me.chartCumulative.ChartAreas.Add(ChartArea2)
        Legend2.Alignment = System.Drawing.StringAlignment.Center
        Legend2.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend2.LegendStyle = Dundas.Charting.WinControl.LegendStyle.Row
        Legend2.Name = "Default"
        Legend2.Position.Auto = False
        Legend2.Position.Height = 5.664251!
        Legend2.Position.Width = 45.34972!
        Legend2.Position.X = 27.32514!
        Legend2.Position.Y = 91.33575!
        Me.chartCumulative.Legends.Add(Legend2)
        Me.chartCumulative.Location = New System.Drawing.Point(10, 13)
        Me.chartCumulative.Name = "chartCumulative"
        Me.chartCumulative.Palette = Dundas.Charting.WinControl.ChartColorPalette.Light
        Me.chartCumulative.Size = New System.Drawing.Size(789, 726)
        Me.chartCumulative.TabIndex = 20
        '
        'txtFieldName3
        '
        Me.txtFieldName3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldName3.Location = New System.Drawing.Point(804, 38)
        Me.txtFieldName3.Name = "txtFieldName3"
        Me.txtFieldName3.Size = New System.Drawing.Size(205, 20)
        Me.txtFieldName3.TabIndex = 18
        Me.txtFieldName3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFieldName3
        '
        Me.lblFieldName3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName3.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldName3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFieldName3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFieldName3.Location = New System.Drawing.Point(804, 13)
        Me.lblFieldName3.Name = "lblFieldName3"
        Me.lblFieldName3.Size = New System.Drawing.Size(205, 21)
        Me.lblFieldName3.TabIndex = 23
        Me.lblFieldName3.Text = "Field Name"
        Me.lblFieldName3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabItem5
        '
        Me.TabItem5.AttachedControl = Me.TabControlPanel3
        Me.TabItem5.Name = "TabItem5"
        Me.TabItem5.Text = "Cumulative Analysis"
        '
        'TabControlPanel5
        '
        Me.TabControlPanel5.Controls.Add(Me.TabControlPredictionTables)
        Me.TabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel5.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel5.Name = "TabControlPanel5"
        Me.TabControlPanel5.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel5.Size = New System.Drawing.Size(1019, 780)
        Me.TabControlPanel5.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel5.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel5.Style.GradientAngle = 90
        Me.TabControlPanel5.TabIndex = 4
        Me.TabControlPanel5.TabItem = Me.TabItem6
        '
        'TabControlPredictionTables
        '
        Me.TabControlPredictionTables.BackColor = System.Drawing.Color.Transparent
        Me.TabControlPredictionTables.CanReorderTabs = True
        Me.TabControlPredictionTables.ColorScheme.TabBackground = System.Drawing.Color.Transparent
        Me.TabControlPredictionTables.ColorScheme.TabItemBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(249, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(248, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(245, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer)), 1.0!)})
        Me.TabControlPredictionTables.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(235, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(168, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(89, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(141, Byte), Integer)), 1.0!)})
        Me.TabControlPredictionTables.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.White, 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 1.0!)})
        Me.TabControlPredictionTables.Controls.Add(Me.TabPanelSetup)
        Me.TabControlPredictionTables.Controls.Add(Me.TabPanelPredictionCharts)
        Me.TabControlPredictionTables.Controls.Add(Me.TabPanelPredictionTables)
        Me.TabControlPredictionTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPredictionTables.Location = New System.Drawing.Point(1, 1)
        Me.TabControlPredictionTables.Name = "TabControlPredictionTables"
        Me.TabControlPredictionTables.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControlPredictionTables.SelectedTabIndex = 2
        Me.TabControlPredictionTables.Size = New System.Drawing.Size(1017, 778)
        Me.TabControlPredictionTables.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.TabControlPredictionTables.TabIndex = 17
        Me.TabControlPredictionTables.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControlPredictionTables.Tabs.Add(Me.TabItemSetup)
        Me.TabControlPredictionTables.Tabs.Add(Me.TabItemPredictionCharts)
        Me.TabControlPredictionTables.Tabs.Add(Me.TabItemPredictionTables)
        Me.TabControlPredictionTables.Text = "Prediction Tables"
        '
        'TabPanelSetup
        '
        Me.TabPanelSetup.Controls.Add(Me.grpCumulativePred)
        Me.TabPanelSetup.Controls.Add(Me.grpRateTimePred)
        Me.TabPanelSetup.Controls.Add(Me.btnCalcPredictions)
        Me.TabPanelSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanelSetup.Location = New System.Drawing.Point(0, 22)
        Me.TabPanelSetup.Name = "TabPanelSetup"
        Me.TabPanelSetup.Padding = New System.Windows.Forms.Padding(1)
        Me.TabPanelSetup.Size = New System.Drawing.Size(1017, 756)
        Me.TabPanelSetup.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPanelSetup.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabPanelSetup.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabPanelSetup.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabPanelSetup.Style.GradientAngle = 90
        Me.TabPanelSetup.TabIndex = 3
        Me.TabPanelSetup.TabItem = Me.TabItemSetup
        '
        'grpCumulativePred
        '
        Me.grpCumulativePred.BackColor = System.Drawing.Color.Transparent
        Me.grpCumulativePred.Controls.Add(Me.chkCumGas)
        Me.grpCumulativePred.Controls.Add(Me.cboConvertTime)
        Me.grpCumulativePred.Controls.Add(Me.lblConvertTime)
        Me.grpCumulativePred.Controls.Add(Me.cboPInitValueOil)
        Me.grpCumulativePred.Controls.Add(Me.lblPInitValue)
        Me.grpCumulativePred.Controls.Add(Me.txtPFinalValueOil)
        Me.grpCumulativePred.Controls.Add(Me.lblPFinalValue)
        Me.grpCumulativePred.Controls.Add(Me.lblCumWOR)
        Me.grpCumulativePred.Controls.Add(Me.lblCumWatercut)
        Me.grpCumulativePred.Controls.Add(Me.lblCumOilcut)
        Me.grpCumulativePred.Controls.Add(Me.lblCumGas)
        Me.grpCumulativePred.Controls.Add(Me.txtPInterceptOil)
        Me.grpCumulativePred.Controls.Add(Me.txtPGradientOil)
        Me.grpCumulativePred.Controls.Add(Me.lblPGradient)
        Me.grpCumulativePred.Controls.Add(Me.lblPIntercept)
        Me.grpCumulativePred.Controls.Add(Me.lblLogYFit)
        Me.grpCumulativePred.Controls.Add(Me.lblCumOil)
        Me.grpCumulativePred.Controls.Add(Me.chkCumOil)
        Me.grpCumulativePred.Controls.Add(Me.lblInpLiqRate)
        Me.grpCumulativePred.Controls.Add(Me.txtInpLiqRateOilcut)
        Me.grpCumulativePred.Controls.Add(Me.txtInpLiqRateWatercut)
        Me.grpCumulativePred.Controls.Add(Me.txtInpLiqRateWOR)
        Me.grpCumulativePred.Controls.Add(Me.cboPInitValueWOR)
        Me.grpCumulativePred.Controls.Add(Me.txtPFinalValueWOR)
        Me.grpCumulativePred.Controls.Add(Me.txtPInterceptWOR)
        Me.grpCumulativePred.Controls.Add(Me.txtPGradientWOR)
        Me.grpCumulativePred.Controls.Add(Me.chkCumWOR)
        Me.grpCumulativePred.Controls.Add(Me.cboPInitValueWatercut)
        Me.grpCumulativePred.Controls.Add(Me.txtPFinalValueWatercut)
        Me.grpCumulativePred.Controls.Add(Me.txtPInterceptWatercut)
        Me.grpCumulativePred.Controls.Add(Me.txtPGradientWatercut)
        Me.grpCumulativePred.Controls.Add(Me.chkCumWatercut)
        Me.grpCumulativePred.Controls.Add(Me.cboPInitValueOilcut)
        Me.grpCumulativePred.Controls.Add(Me.txtPFinalValueOilcut)
        Me.grpCumulativePred.Controls.Add(Me.txtPInterceptOilcut)
        Me.grpCumulativePred.Controls.Add(Me.txtPGradientOilcut)
        Me.grpCumulativePred.Controls.Add(Me.chkCumOilcut)
        Me.grpCumulativePred.Controls.Add(Me.cboPInitValueGas)
        Me.grpCumulativePred.Controls.Add(Me.txtPFinalValueGas)
        Me.grpCumulativePred.Controls.Add(Me.txtPInterceptGas)
        Me.grpCumulativePred.Controls.Add(Me.txtPGradientGas)
        Me.grpCumulativePred.Location = New System.Drawing.Point(21, 238)
        Me.grpCumulativePred.Name = "grpCumulativePred"
        Me.grpCumulativePred.Size = New System.Drawing.Size(695, 270)
        Me.grpCumulativePred.TabIndex = 253
        Me.grpCumulativePred.TabStop = False
        Me.grpCumulativePred.Text = "Cumulative Prediction Setup"
        '
        'chkCumGas
        '
        Me.chkCumGas.Checked = True
        Me.chkCumGas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCumGas.Location = New System.Drawing.Point(250, 65)
        Me.chkCumGas.Name = "chkCumGas"
        Me.chkCumGas.Size = New System.Drawing.Size(45, 20)
        Me.chkCumGas.TabIndex = 227
        Me.chkCumGas.Text = "Yes"
        Me.chkCumGas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboConvertTime
        '
        Me.cboConvertTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConvertTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConvertTime.Location = New System.Drawing.Point(330, 200)
        Me.cboConvertTime.Name = "cboConvertTime"
        Me.cboConvertTime.Size = New System.Drawing.Size(340, 22)
        Me.cboConvertTime.TabIndex = 20
        '
        'lblConvertTime
        '
        Me.lblConvertTime.BackColor = System.Drawing.Color.Transparent
        Me.lblConvertTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblConvertTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvertTime.Location = New System.Drawing.Point(20, 200)
        Me.lblConvertTime.Name = "lblConvertTime"
        Me.lblConvertTime.Size = New System.Drawing.Size(305, 22)
        Me.lblConvertTime.TabIndex = 225
        Me.lblConvertTime.Text = "Convert to Time Options"
        Me.lblConvertTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPInitValueOil
        '
        Me.cboPInitValueOil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitValueOil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitValueOil.Location = New System.Drawing.Point(100, 140)
        Me.cboPInitValueOil.Name = "cboPInitValueOil"
        Me.cboPInitValueOil.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitValueOil.TabIndex = 2
        '
        'lblPInitValue
        '
        Me.lblPInitValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPInitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPInitValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPInitValue.Location = New System.Drawing.Point(20, 140)
        Me.lblPInitValue.Name = "lblPInitValue"
        Me.lblPInitValue.Size = New System.Drawing.Size(75, 22)
        Me.lblPInitValue.TabIndex = 224
        Me.lblPInitValue.Text = "Initial value"
        Me.lblPInitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPFinalValueOil
        '
        Me.txtPFinalValueOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalValueOil.Location = New System.Drawing.Point(100, 170)
        Me.txtPFinalValueOil.Name = "txtPFinalValueOil"
        Me.txtPFinalValueOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalValueOil.TabIndex = 3
        '
        'lblPFinalValue
        '
        Me.lblPFinalValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPFinalValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPFinalValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPFinalValue.Location = New System.Drawing.Point(20, 170)
        Me.lblPFinalValue.Name = "lblPFinalValue"
        Me.lblPFinalValue.Size = New System.Drawing.Size(75, 21)
        Me.lblPFinalValue.TabIndex = 223
        Me.lblPFinalValue.Text = "Final value"
        Me.lblPFinalValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCumWOR
        '
        Me.lblCumWOR.BackColor = System.Drawing.Color.Transparent
        Me.lblCumWOR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCumWOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumWOR.Location = New System.Drawing.Point(565, 30)
        Me.lblCumWOR.Name = "lblCumWOR"
        Me.lblCumWOR.Size = New System.Drawing.Size(110, 22)
        Me.lblCumWOR.TabIndex = 220
        Me.lblCumWOR.Text = "Water Oil Ratio"
        Me.lblCumWOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCumWatercut
        '
        Me.lblCumWatercut.BackColor = System.Drawing.Color.Transparent
        Me.lblCumWatercut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCumWatercut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumWatercut.Location = New System.Drawing.Point(450, 30)
        Me.lblCumWatercut.Name = "lblCumWatercut"
        Me.lblCumWatercut.Size = New System.Drawing.Size(110, 22)
        Me.lblCumWatercut.TabIndex = 219
        Me.lblCumWatercut.Text = "Watercut"
        Me.lblCumWatercut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCumOilcut
        '
        Me.lblCumOilcut.BackColor = System.Drawing.Color.Transparent
        Me.lblCumOilcut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCumOilcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumOilcut.Location = New System.Drawing.Point(335, 30)
        Me.lblCumOilcut.Name = "lblCumOilcut"
        Me.lblCumOilcut.Size = New System.Drawing.Size(110, 22)
        Me.lblCumOilcut.TabIndex = 218
        Me.lblCumOilcut.Text = "Oilcut"
        Me.lblCumOilcut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCumGas
        '
        Me.lblCumGas.BackColor = System.Drawing.Color.Transparent
        Me.lblCumGas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCumGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumGas.Location = New System.Drawing.Point(220, 30)
        Me.lblCumGas.Name = "lblCumGas"
        Me.lblCumGas.Size = New System.Drawing.Size(110, 22)
        Me.lblCumGas.TabIndex = 217
        Me.lblCumGas.Text = "Gas"
        Me.lblCumGas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPInterceptOil
        '
        Me.txtPInterceptOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPInterceptOil.Location = New System.Drawing.Point(100, 115)
        Me.txtPInterceptOil.Name = "txtPInterceptOil"
        Me.txtPInterceptOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPInterceptOil.TabIndex = 1
        '
        'txtPGradientOil
        '
        Me.txtPGradientOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGradientOil.Location = New System.Drawing.Point(100, 90)
        Me.txtPGradientOil.Name = "txtPGradientOil"
        Me.txtPGradientOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPGradientOil.TabIndex = 0
        '
        'lblPGradient
        '
        Me.lblPGradient.BackColor = System.Drawing.Color.Transparent
        Me.lblPGradient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPGradient.Location = New System.Drawing.Point(20, 90)
        Me.lblPGradient.Name = "lblPGradient"
        Me.lblPGradient.Size = New System.Drawing.Size(75, 21)
        Me.lblPGradient.TabIndex = 216
        Me.lblPGradient.Text = "Gradient"
        Me.lblPGradient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPIntercept
        '
        Me.lblPIntercept.BackColor = System.Drawing.Color.Transparent
        Me.lblPIntercept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPIntercept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPIntercept.Location = New System.Drawing.Point(20, 115)
        Me.lblPIntercept.Name = "lblPIntercept"
        Me.lblPIntercept.Size = New System.Drawing.Size(75, 21)
        Me.lblPIntercept.TabIndex = 215
        Me.lblPIntercept.Text = "Y Intercept"
        Me.lblPIntercept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLogYFit
        '
        Me.lblLogYFit.BackColor = System.Drawing.Color.Transparent
        Me.lblLogYFit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogYFit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogYFit.Location = New System.Drawing.Point(20, 65)
        Me.lblLogYFit.Name = "lblLogYFit"
        Me.lblLogYFit.Size = New System.Drawing.Size(75, 21)
        Me.lblLogYFit.TabIndex = 212
        Me.lblLogYFit.Text = "Log Y Fit ?"
        Me.lblLogYFit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCumOil
        '
        Me.lblCumOil.BackColor = System.Drawing.Color.Transparent
        Me.lblCumOil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCumOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCumOil.Location = New System.Drawing.Point(105, 30)
        Me.lblCumOil.Name = "lblCumOil"
        Me.lblCumOil.Size = New System.Drawing.Size(110, 22)
        Me.lblCumOil.TabIndex = 211
        Me.lblCumOil.Text = "Oil"
        Me.lblCumOil.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkCumOil
        '
        Me.chkCumOil.Checked = True
        Me.chkCumOil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCumOil.Location = New System.Drawing.Point(135, 65)
        Me.chkCumOil.Name = "chkCumOil"
        Me.chkCumOil.Size = New System.Drawing.Size(45, 20)
        Me.chkCumOil.TabIndex = 210
        Me.chkCumOil.Text = "Yes"
        Me.chkCumOil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInpLiqRate
        '
        Me.lblInpLiqRate.BackColor = System.Drawing.Color.Transparent
        Me.lblInpLiqRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInpLiqRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInpLiqRate.Location = New System.Drawing.Point(20, 230)
        Me.lblInpLiqRate.Name = "lblInpLiqRate"
        Me.lblInpLiqRate.Size = New System.Drawing.Size(305, 22)
        Me.lblInpLiqRate.TabIndex = 247
        Me.lblInpLiqRate.Text = "Input Liquid Rate"
        Me.lblInpLiqRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInpLiqRateOilcut
        '
        Me.txtInpLiqRateOilcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpLiqRateOilcut.Location = New System.Drawing.Point(330, 230)
        Me.txtInpLiqRateOilcut.Name = "txtInpLiqRateOilcut"
        Me.txtInpLiqRateOilcut.Size = New System.Drawing.Size(110, 20)
        Me.txtInpLiqRateOilcut.TabIndex = 21
        '
        'txtInpLiqRateWatercut
        '
        Me.txtInpLiqRateWatercut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpLiqRateWatercut.Location = New System.Drawing.Point(445, 230)
        Me.txtInpLiqRateWatercut.Name = "txtInpLiqRateWatercut"
        Me.txtInpLiqRateWatercut.Size = New System.Drawing.Size(110, 20)
        Me.txtInpLiqRateWatercut.TabIndex = 22
        '
        'txtInpLiqRateWOR
        '
        Me.txtInpLiqRateWOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpLiqRateWOR.Location = New System.Drawing.Point(560, 230)
        Me.txtInpLiqRateWOR.Name = "txtInpLiqRateWOR"
        Me.txtInpLiqRateWOR.Size = New System.Drawing.Size(110, 20)
        Me.txtInpLiqRateWOR.TabIndex = 23
        '
        'cboPInitValueWOR
        '
        Me.cboPInitValueWOR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitValueWOR.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitValueWOR.Location = New System.Drawing.Point(560, 140)
        Me.cboPInitValueWOR.Name = "cboPInitValueWOR"
        Me.cboPInitValueWOR.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitValueWOR.TabIndex = 18
        '
        'txtPFinalValueWOR
        '
        Me.txtPFinalValueWOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalValueWOR.Location = New System.Drawing.Point(560, 170)
        Me.txtPFinalValueWOR.Name = "txtPFinalValueWOR"
        Me.txtPFinalValueWOR.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalValueWOR.TabIndex = 19
        '
        'txtPInterceptWOR
        '
        Me.txtPInterceptWOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPInterceptWOR.Location = New System.Drawing.Point(560, 115)
        Me.txtPInterceptWOR.Name = "txtPInterceptWOR"
        Me.txtPInterceptWOR.Size = New System.Drawing.Size(110, 20)
        Me.txtPInterceptWOR.TabIndex = 17
        '
        'txtPGradientWOR
        '
        Me.txtPGradientWOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGradientWOR.Location = New System.Drawing.Point(560, 90)
        Me.txtPGradientWOR.Name = "txtPGradientWOR"
        Me.txtPGradientWOR.Size = New System.Drawing.Size(110, 20)
        Me.txtPGradientWOR.TabIndex = 16
        '
        'chkCumWOR
        '
        Me.chkCumWOR.Checked = True
        Me.chkCumWOR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCumWOR.Location = New System.Drawing.Point(595, 65)
        Me.chkCumWOR.Name = "chkCumWOR"
        Me.chkCumWOR.Size = New System.Drawing.Size(45, 20)
        Me.chkCumWOR.TabIndex = 242
        Me.chkCumWOR.Text = "Yes"
        Me.chkCumWOR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPInitValueWatercut
        '
        Me.cboPInitValueWatercut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitValueWatercut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitValueWatercut.Location = New System.Drawing.Point(445, 140)
        Me.cboPInitValueWatercut.Name = "cboPInitValueWatercut"
        Me.cboPInitValueWatercut.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitValueWatercut.TabIndex = 14
        '
        'txtPFinalValueWatercut
        '
        Me.txtPFinalValueWatercut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalValueWatercut.Location = New System.Drawing.Point(445, 170)
        Me.txtPFinalValueWatercut.Name = "txtPFinalValueWatercut"
        Me.txtPFinalValueWatercut.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalValueWatercut.TabIndex = 15
        '
        'txtPInterceptWatercut
        '
        Me.txtPInterceptWatercut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPInterceptWatercut.Location = New System.Drawing.Point(445, 115)
        Me.txtPInterceptWatercut.Name = "txtPInterceptWatercut"
        Me.txtPInterceptWatercut.Size = New System.Drawing.Size(110, 20)
        Me.txtPInterceptWatercut.TabIndex = 13
        '
        'txtPGradientWatercut
        '
        Me.txtPGradientWatercut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGradientWatercut.Location = New System.Drawing.Point(445, 90)
        Me.txtPGradientWatercut.Name = "txtPGradientWatercut"
        Me.txtPGradientWatercut.Size = New System.Drawing.Size(110, 20)
        Me.txtPGradientWatercut.TabIndex = 12
        '
        'chkCumWatercut
        '
        Me.chkCumWatercut.Checked = True
        Me.chkCumWatercut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCumWatercut.Location = New System.Drawing.Point(480, 65)
        Me.chkCumWatercut.Name = "chkCumWatercut"
        Me.chkCumWatercut.Size = New System.Drawing.Size(45, 20)
        Me.chkCumWatercut.TabIndex = 237
        Me.chkCumWatercut.Text = "Yes"
        Me.chkCumWatercut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPInitValueOilcut
        '
        Me.cboPInitValueOilcut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitValueOilcut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitValueOilcut.Location = New System.Drawing.Point(330, 140)
        Me.cboPInitValueOilcut.Name = "cboPInitValueOilcut"
        Me.cboPInitValueOilcut.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitValueOilcut.TabIndex = 10
        '
        'txtPFinalValueOilcut
        '
        Me.txtPFinalValueOilcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalValueOilcut.Location = New System.Drawing.Point(330, 170)
        Me.txtPFinalValueOilcut.Name = "txtPFinalValueOilcut"
        Me.txtPFinalValueOilcut.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalValueOilcut.TabIndex = 11
        '
        'txtPInterceptOilcut
        '
        Me.txtPInterceptOilcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPInterceptOilcut.Location = New System.Drawing.Point(330, 115)
        Me.txtPInterceptOilcut.Name = "txtPInterceptOilcut"
        Me.txtPInterceptOilcut.Size = New System.Drawing.Size(110, 20)
        Me.txtPInterceptOilcut.TabIndex = 9
        '
        'txtPGradientOilcut
        '
        Me.txtPGradientOilcut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGradientOilcut.Location = New System.Drawing.Point(330, 90)
        Me.txtPGradientOilcut.Name = "txtPGradientOilcut"
        Me.txtPGradientOilcut.Size = New System.Drawing.Size(110, 20)
        Me.txtPGradientOilcut.TabIndex = 8
        '
        'chkCumOilcut
        '
        Me.chkCumOilcut.Checked = True
        Me.chkCumOilcut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCumOilcut.Location = New System.Drawing.Point(365, 65)
        Me.chkCumOilcut.Name = "chkCumOilcut"
        Me.chkCumOilcut.Size = New System.Drawing.Size(45, 20)
        Me.chkCumOilcut.TabIndex = 232
        Me.chkCumOilcut.Text = "Yes"
        Me.chkCumOilcut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPInitValueGas
        '
        Me.cboPInitValueGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitValueGas.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitValueGas.Location = New System.Drawing.Point(215, 140)
        Me.cboPInitValueGas.Name = "cboPInitValueGas"
        Me.cboPInitValueGas.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitValueGas.TabIndex = 6
        '
        'txtPFinalValueGas
        '
        Me.txtPFinalValueGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalValueGas.Location = New System.Drawing.Point(215, 170)
        Me.txtPFinalValueGas.Name = "txtPFinalValueGas"
        Me.txtPFinalValueGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalValueGas.TabIndex = 7
        '
        'txtPInterceptGas
        '
        Me.txtPInterceptGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPInterceptGas.Location = New System.Drawing.Point(215, 115)
        Me.txtPInterceptGas.Name = "txtPInterceptGas"
        Me.txtPInterceptGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPInterceptGas.TabIndex = 5
        '
        'txtPGradientGas
        '
        Me.txtPGradientGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPGradientGas.Location = New System.Drawing.Point(215, 90)
        Me.txtPGradientGas.Name = "txtPGradientGas"
        Me.txtPGradientGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPGradientGas.TabIndex = 4
        '
        'grpRateTimePred
        '
        Me.grpRateTimePred.BackColor = System.Drawing.Color.Transparent
        Me.grpRateTimePred.Controls.Add(Me.cboPInitRateGas)
        Me.grpRateTimePred.Controls.Add(Me.txtPFinalRateGas)
        Me.grpRateTimePred.Controls.Add(Me.txtPnValueGas)
        Me.grpRateTimePred.Controls.Add(Me.txtPaValueGas)
        Me.grpRateTimePred.Controls.Add(Me.cboPDeclineGas)
        Me.grpRateTimePred.Controls.Add(Me.cboPInitRateOil)
        Me.grpRateTimePred.Controls.Add(Me.lblPInitRate)
        Me.grpRateTimePred.Controls.Add(Me.txtPFinalRateOil)
        Me.grpRateTimePred.Controls.Add(Me.lblPFinalRate)
        Me.grpRateTimePred.Controls.Add(Me.lblPaValue)
        Me.grpRateTimePred.Controls.Add(Me.txtPnValueOil)
        Me.grpRateTimePred.Controls.Add(Me.txtPaValueOil)
        Me.grpRateTimePred.Controls.Add(Me.lblPnValue)
        Me.grpRateTimePred.Controls.Add(Me.lblRateTimeGas)
        Me.grpRateTimePred.Controls.Add(Me.lblRateTimeOil)
        Me.grpRateTimePred.Controls.Add(Me.cboPDeclineOil)
        Me.grpRateTimePred.Controls.Add(Me.lblPDecline)
        Me.grpRateTimePred.Location = New System.Drawing.Point(21, 23)
        Me.grpRateTimePred.Name = "grpRateTimePred"
        Me.grpRateTimePred.Size = New System.Drawing.Size(695, 200)
        Me.grpRateTimePred.TabIndex = 252
        Me.grpRateTimePred.TabStop = False
        Me.grpRateTimePred.Text = "Rate v's Time Prediction Setup"
        '
        'cboPInitRateGas
        '
        Me.cboPInitRateGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitRateGas.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitRateGas.Location = New System.Drawing.Point(215, 135)
        Me.cboPInitRateGas.Name = "cboPInitRateGas"
        Me.cboPInitRateGas.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitRateGas.TabIndex = 8
        '
        'txtPFinalRateGas
        '
        Me.txtPFinalRateGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalRateGas.Location = New System.Drawing.Point(215, 160)
        Me.txtPFinalRateGas.Name = "txtPFinalRateGas"
        Me.txtPFinalRateGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalRateGas.TabIndex = 9
        '
        'txtPnValueGas
        '
        Me.txtPnValueGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPnValueGas.Location = New System.Drawing.Point(215, 110)
        Me.txtPnValueGas.Name = "txtPnValueGas"
        Me.txtPnValueGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPnValueGas.TabIndex = 7
        '
        'txtPaValueGas
        '
        Me.txtPaValueGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaValueGas.Location = New System.Drawing.Point(215, 85)
        Me.txtPaValueGas.Name = "txtPaValueGas"
        Me.txtPaValueGas.Size = New System.Drawing.Size(110, 20)
        Me.txtPaValueGas.TabIndex = 6
        '
        'cboPDeclineGas
        '
        Me.cboPDeclineGas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPDeclineGas.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPDeclineGas.Location = New System.Drawing.Point(215, 60)
        Me.cboPDeclineGas.Name = "cboPDeclineGas"
        Me.cboPDeclineGas.Size = New System.Drawing.Size(110, 22)
        Me.cboPDeclineGas.TabIndex = 5
        '
        'cboPInitRateOil
        '
        Me.cboPInitRateOil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPInitRateOil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPInitRateOil.Location = New System.Drawing.Point(100, 135)
        Me.cboPInitRateOil.Name = "cboPInitRateOil"
        Me.cboPInitRateOil.Size = New System.Drawing.Size(110, 22)
        Me.cboPInitRateOil.TabIndex = 3
        '
        'lblPInitRate
        '
        Me.lblPInitRate.BackColor = System.Drawing.Color.Transparent
        Me.lblPInitRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPInitRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPInitRate.Location = New System.Drawing.Point(20, 135)
        Me.lblPInitRate.Name = "lblPInitRate"
        Me.lblPInitRate.Size = New System.Drawing.Size(75, 22)
        Me.lblPInitRate.TabIndex = 203
        Me.lblPInitRate.Text = "Initial Rate"
        Me.lblPInitRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPFinalRateOil
        '
        Me.txtPFinalRateOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPFinalRateOil.Location = New System.Drawing.Point(100, 160)
        Me.txtPFinalRateOil.Name = "txtPFinalRateOil"
        Me.txtPFinalRateOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPFinalRateOil.TabIndex = 4
        '
        'lblPFinalRate
        '
        Me.lblPFinalRate.BackColor = System.Drawing.Color.Transparent
        Me.lblPFinalRate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPFinalRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPFinalRate.Location = New System.Drawing.Point(20, 160)
        Me.lblPFinalRate.Name = "lblPFinalRate"
        Me.lblPFinalRate.Size = New System.Drawing.Size(75, 21)
        Me.lblPFinalRate.TabIndex = 202
        Me.lblPFinalRate.Text = "Final Rate"
        Me.lblPFinalRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPaValue
        '
        Me.lblPaValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPaValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPaValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaValue.Location = New System.Drawing.Point(20, 85)
        Me.lblPaValue.Name = "lblPaValue"
        Me.lblPaValue.Size = New System.Drawing.Size(75, 21)
        Me.lblPaValue.TabIndex = 198
        Me.lblPaValue.Text = "'a' value"
        Me.lblPaValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPnValueOil
        '
        Me.txtPnValueOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPnValueOil.Location = New System.Drawing.Point(100, 110)
        Me.txtPnValueOil.Name = "txtPnValueOil"
        Me.txtPnValueOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPnValueOil.TabIndex = 2
        '
        'txtPaValueOil
        '
        Me.txtPaValueOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaValueOil.Location = New System.Drawing.Point(100, 85)
        Me.txtPaValueOil.Name = "txtPaValueOil"
        Me.txtPaValueOil.Size = New System.Drawing.Size(110, 20)
        Me.txtPaValueOil.TabIndex = 1
        '
        'lblPnValue
        '
        Me.lblPnValue.BackColor = System.Drawing.Color.Transparent
        Me.lblPnValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPnValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPnValue.Location = New System.Drawing.Point(20, 110)
        Me.lblPnValue.Name = "lblPnValue"
        Me.lblPnValue.Size = New System.Drawing.Size(75, 21)
        Me.lblPnValue.TabIndex = 199
        Me.lblPnValue.Text = "'n' value"
        Me.lblPnValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRateTimeGas
        '
        Me.lblRateTimeGas.BackColor = System.Drawing.Color.Transparent
        Me.lblRateTimeGas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRateTimeGas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateTimeGas.Location = New System.Drawing.Point(215, 30)
        Me.lblRateTimeGas.Name = "lblRateTimeGas"
        Me.lblRateTimeGas.Size = New System.Drawing.Size(110, 22)
        Me.lblRateTimeGas.TabIndex = 195
        Me.lblRateTimeGas.Text = "Gas"
        Me.lblRateTimeGas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRateTimeOil
        '
        Me.lblRateTimeOil.BackColor = System.Drawing.Color.Transparent
        Me.lblRateTimeOil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRateTimeOil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateTimeOil.Location = New System.Drawing.Point(100, 30)
        Me.lblRateTimeOil.Name = "lblRateTimeOil"
        Me.lblRateTimeOil.Size = New System.Drawing.Size(110, 22)
        Me.lblRateTimeOil.TabIndex = 194
        Me.lblRateTimeOil.Text = "Oil"
        Me.lblRateTimeOil.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPDeclineOil
        '
        Me.cboPDeclineOil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub


End Class
