Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.c1Ribbon1 = New C1.Win.C1Ribbon.C1Ribbon
        Me.RibbonApplicationMenu1 = New C1.Win.C1Ribbon.RibbonApplicationMenu
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar
        Me.AboutButton = New C1.Win.C1Ribbon.RibbonButton
        Me.F1HelpButton = New C1.Win.C1Ribbon.RibbonButton
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat
        Me.btnScreenCapture = New C1.Win.C1Ribbon.RibbonButton
        Me.ExitButton = New C1.Win.C1Ribbon.RibbonButton
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar
        Me.DocumentModifiedLabel = New C1.Win.C1Ribbon.RibbonLabel
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlMain = New DevComponents.DotNetBar.TabControl
        Me.TabControlPanel1 = New DevComponents.DotNetBar.TabControlPanel
        Me.txtReservoirAge = New System.Windows.Forms.RichTextBox
        Me.txtGIIP = New System.Windows.Forms.TextBox
        Me.lblGIIP = New System.Windows.Forms.Label
        Me.txtSTOIIP = New System.Windows.Forms.TextBox
        Me.lblSTOIIP = New System.Windows.Forms.Label
        Me.txtFieldStatus = New System.Windows.Forms.TextBox
        Me.lblFieldStatus = New System.Windows.Forms.Label
        Me.txtProductionStart = New System.Windows.Forms.TextBox
        Me.lblProductionStart = New System.Windows.Forms.Label
        Me.txtDiscoveryDate = New System.Windows.Forms.TextBox
        Me.lblDiscoveryDate = New System.Windows.Forms.Label
        Me.txtFieldType = New System.Windows.Forms.TextBox
        Me.lblFieldType = New System.Windows.Forms.Label
        Me.lblOperator = New System.Windows.Forms.Label
        Me.txtOperator = New System.Windows.Forms.TextBox
        Me.txtFieldName = New System.Windows.Forms.TextBox
        Me.lblQuadrant = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblFieldName = New System.Windows.Forms.Label
        Me.txtQuadrant = New System.Windows.Forms.TextBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.TabInputData = New DevComponents.DotNetBar.TabControl
        Me.TabPanelGradients = New DevComponents.DotNetBar.TabControlPanel
        Me.gridImport = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageFieldHistory = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabPanelLogs = New DevComponents.DotNetBar.TabControlPanel
        Me.gridImportWells = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabPageWellHistory = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem1 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel2 = New DevComponents.DotNetBar.TabControlPanel
        Me.txtBw = New System.Windows.Forms.TextBox
        Me.lblBw = New System.Windows.Forms.Label
        Me.txtBo = New System.Windows.Forms.TextBox
        Me.lblBo = New System.Windows.Forms.Label
        Me.txtUltRecovery = New System.Windows.Forms.TextBox
        Me.lblUltRecovery = New System.Windows.Forms.Label
        Me.btnSaveTimeForecast = New System.Windows.Forms.Button
        Me.txtFieldName2 = New System.Windows.Forms.TextBox
        Me.lblFieldName2 = New System.Windows.Forms.Label
        Me.grpPrediction = New System.Windows.Forms.GroupBox
        Me.cboPredQpi = New System.Windows.Forms.ComboBox
        Me.lblQpi = New System.Windows.Forms.Label
        Me.txtDeclQa = New System.Windows.Forms.TextBox
        Me.txtTa = New System.Windows.Forms.TextBox
        Me.lblTa = New System.Windows.Forms.Label
        Me.lblDeclQa = New System.Windows.Forms.Label
        Me.btnPredict = New System.Windows.Forms.Button
        Me.txtNpa = New System.Windows.Forms.TextBox
        Me.lblNpa = New System.Windows.Forms.Label
        Me.cboChartTime = New System.Windows.Forms.ComboBox
        Me.lblChartTime = New System.Windows.Forms.Label
        Me.grpDeclineFit = New System.Windows.Forms.GroupBox
        Me.cboRoot = New System.Windows.Forms.ComboBox
        Me.lblRoot = New System.Windows.Forms.Label
        Me.lblDeclA = New System.Windows.Forms.Label
        Me.txtDecln = New System.Windows.Forms.TextBox
        Me.txtDeclA = New System.Windows.Forms.TextBox
        Me.lblDecln = New System.Windows.Forms.Label
        Me.btnCalcDecRate = New System.Windows.Forms.Button
        Me.txtTime = New System.Windows.Forms.TextBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.txtNp = New System.Windows.Forms.TextBox
        Me.lblNp = New System.Windows.Forms.Label
        Me.txtQf = New System.Windows.Forms.TextBox
        Me.lblQf = New System.Windows.Forms.Label
        Me.txtQi = New System.Windows.Forms.TextBox
        Me.lblQi = New System.Windows.Forms.Label
        Me.rdoDecline3 = New System.Windows.Forms.RadioButton
        Me.rdoDecline2 = New System.Windows.Forms.RadioButton
        Me.rdoDecline1 = New System.Windows.Forms.RadioButton
        Me.chartTime = New Dundas.Charting.WinControl.Chart
        Me.TabItem2 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel3 = New DevComponents.DotNetBar.TabControlPanel
        Me.grpWaterProduction = New System.Windows.Forms.GroupBox
        Me.lblAbandfw = New System.Windows.Forms.Label
        Me.txtAbandfw = New System.Windows.Forms.TextBox
        Me.lblRF = New System.Windows.Forms.Label
        Me.txtRF = New System.Windows.Forms.TextBox
        Me.grpCustomise = New System.Windows.Forms.GroupBox
        Me.lblLateCurve = New System.Windows.Forms.Label
        Me.udLate = New System.Windows.Forms.NumericUpDown
        Me.lblEarlyCurve = New System.Windows.Forms.Label
        Me.udEarly = New System.Windows.Forms.NumericUpDown
        Me.txtInPlace = New System.Windows.Forms.TextBox
        Me.lblInPlace = New System.Windows.Forms.Label
        Me.btnSaveForecast = New System.Windows.Forms.Button
        Me.grpCumulative = New System.Windows.Forms.GroupBox
        Me.chkLogRegression = New System.Windows.Forms.CheckBox
        Me.txtXIntercept = New System.Windows.Forms.TextBox
        Me.lblXIntercept = New System.Windows.Forms.Label
        Me.lblPrediction = New System.Windows.Forms.Label
        Me.cboInitial = New System.Windows.Forms.ComboBox
        Me.lblInitial = New System.Windows.Forms.Label
        Me.txtFinal = New System.Windows.Forms.TextBox
        Me.lblFinal = New System.Windows.Forms.Label
        Me.txtIntercept = New System.Windows.Forms.TextBox
        Me.txtGradient = New System.Windows.Forms.TextBox
        Me.lblGradient = New System.Windows.Forms.Label
        Me.lblIntercept = New System.Windows.Forms.Label
        Me.btnPredict2 = New System.Windows.Forms.Button
        Me.txtNpa2 = New System.Windows.Forms.TextBox
        Me.lblNpa2 = New System.Windows.Forms.Label
        Me.cboChartCumulative = New System.Windows.Forms.ComboBox
        Me.lblChartCumulative = New System.Windows.Forms.Label
        Me.chartCumulative = New Dundas.Charting.WinControl.Chart
        Me.txtFieldName3 = New System.Windows.Forms.TextBox
        Me.lblFieldName3 = New System.Windows.Forms.Label
        Me.TabItem5 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabControlPanel5 = New DevComponents.DotNetBar.TabControlPanel
        Me.TabControlPredictionTables = New DevComponents.DotNetBar.TabControl
        Me.TabPanelSetup = New DevComponents.DotNetBar.TabControlPanel
        Me.grpCumulativePred = New System.Windows.Forms.GroupBox
        Me.chkCumGas = New System.Windows.Forms.CheckBox
        Me.cboConvertTime = New System.Windows.Forms.ComboBox
        Me.lblConvertTime = New System.Windows.Forms.Label
        Me.cboPInitValueOil = New System.Windows.Forms.ComboBox
        Me.lblPInitValue = New System.Windows.Forms.Label
        Me.txtPFinalValueOil = New System.Windows.Forms.TextBox
        Me.lblPFinalValue = New System.Windows.Forms.Label
        Me.lblCumWOR = New System.Windows.Forms.Label
        Me.lblCumWatercut = New System.Windows.Forms.Label
        Me.lblCumOilcut = New System.Windows.Forms.Label
        Me.lblCumGas = New System.Windows.Forms.Label
        Me.txtPInterceptOil = New System.Windows.Forms.TextBox
        Me.txtPGradientOil = New System.Windows.Forms.TextBox
        Me.lblPGradient = New System.Windows.Forms.Label
        Me.lblPIntercept = New System.Windows.Forms.Label
        Me.lblLogYFit = New System.Windows.Forms.Label
        Me.lblCumOil = New System.Windows.Forms.Label
        Me.chkCumOil = New System.Windows.Forms.CheckBox
        Me.lblInpLiqRate = New System.Windows.Forms.Label
        Me.txtInpLiqRateOilcut = New System.Windows.Forms.TextBox
        Me.txtInpLiqRateWatercut = New System.Windows.Forms.TextBox
        Me.txtInpLiqRateWOR = New System.Windows.Forms.TextBox
        Me.cboPInitValueWOR = New System.Windows.Forms.ComboBox
        Me.txtPFinalValueWOR = New System.Windows.Forms.TextBox
        Me.txtPInterceptWOR = New System.Windows.Forms.TextBox
        Me.txtPGradientWOR = New System.Windows.Forms.TextBox
        Me.chkCumWOR = New System.Windows.Forms.CheckBox
        Me.cboPInitValueWatercut = New System.Windows.Forms.ComboBox
        Me.txtPFinalValueWatercut = New System.Windows.Forms.TextBox
        Me.txtPInterceptWatercut = New System.Windows.Forms.TextBox
        Me.txtPGradientWatercut = New System.Windows.Forms.TextBox
        Me.chkCumWatercut = New System.Windows.Forms.CheckBox
        Me.cboPInitValueOilcut = New System.Windows.Forms.ComboBox
        Me.txtPFinalValueOilcut = New System.Windows.Forms.TextBox
        Me.txtPInterceptOilcut = New System.Windows.Forms.TextBox
        Me.txtPGradientOilcut = New System.Windows.Forms.TextBox
        Me.chkCumOilcut = New System.Windows.Forms.CheckBox
        Me.cboPInitValueGas = New System.Windows.Forms.ComboBox
        Me.txtPFinalValueGas = New System.Windows.Forms.TextBox
        Me.txtPInterceptGas = New System.Windows.Forms.TextBox
        Me.txtPGradientGas = New System.Windows.Forms.TextBox
        Me.grpRateTimePred = New System.Windows.Forms.GroupBox
        Me.cboPInitRateGas = New System.Windows.Forms.ComboBox
        Me.txtPFinalRateGas = New System.Windows.Forms.TextBox
        Me.txtPnValueGas = New System.Windows.Forms.TextBox
        Me.txtPaValueGas = New System.Windows.Forms.TextBox
        Me.cboPDeclineGas = New System.Windows.Forms.ComboBox
        Me.cboPInitRateOil = New System.Windows.Forms.ComboBox
        Me.lblPInitRate = New System.Windows.Forms.Label
        Me.txtPFinalRateOil = New System.Windows.Forms.TextBox
        Me.lblPFinalRate = New System.Windows.Forms.Label
        Me.lblPaValue = New System.Windows.Forms.Label
        Me.txtPnValueOil = New System.Windows.Forms.TextBox
        Me.txtPaValueOil = New System.Windows.Forms.TextBox
        Me.lblPnValue = New System.Windows.Forms.Label
        Me.lblRateTimeGas = New System.Windows.Forms.Label
        Me.lblRateTimeOil = New System.Windows.Forms.Label
        Me.cboPDeclineOil = New System.Windows.Forms.ComboBox
        Me.lblPDecline = New System.Windows.Forms.Label
        Me.btnCalcPredictions = New System.Windows.Forms.Button
        Me.TabItemSetup = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabPanelPredictionCharts = New DevComponents.DotNetBar.TabControlPanel
        Me.txtFieldName4 = New System.Windows.Forms.TextBox
        Me.lblFieldName4 = New System.Windows.Forms.Label
        Me.cboChartPred = New System.Windows.Forms.ComboBox
        Me.lblChartPred = New System.Windows.Forms.Label
        Me.chartPrediction = New Dundas.Charting.WinControl.Chart
        Me.TabItemPredictionCharts = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabPanelPredictionTables = New DevComponents.DotNetBar.TabControlPanel
        Me.gridPrediction = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TabItemPredictionTables = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabItem6 = New DevComponents.DotNetBar.TabItem(Me.components)
        Me.TabPanelOil = New DevComponents.DotNetBar.TabControlPanel
        Me.txtOilSG = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblOilSG = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX8 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX7 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX6 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX5 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX4 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX
        Me.TextBoxX3 = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.txtODensSC = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblODensSC = New DevComponents.DotNetBar.LabelX
        Me.txtAPIGravity = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.lblAPIGravity = New DevComponents.DotNetBar.LabelX
        Me.ButtonItem2 = New DevComponents.DotNetBar.ButtonItem
        Me.cboPVTChart = New DevComponents.DotNetBar.ComboBoxItem
        Me.clrpckrPVTMarker = New DevComponents.DotNetBar.ColorPickerDropDown
        Me.cboPVTMarkerStyle = New DevComponents.DotNetBar.ComboBoxItem
        Me.cboPVTMarkerSize = New DevComponents.DotNetBar.ComboBoxItem
        Me.clrpckrPVTSeries = New DevComponents.DotNetBar.ColorPickerDropDown
        Me.btnCopyPVTChart = New DevComponents.DotNetBar.ButtonItem
        Me.btnSavePVTChart = New DevComponents.DotNetBar.ButtonItem
        Me.odlgTextFile = New System.Windows.Forms.OpenFileDialog
        Me.sdlgTextFile = New System.Windows.Forms.SaveFileDialog
        Me.SuperTooltip1 = New DevComponents.DotNetBar.SuperTooltip
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.ctmnuCopyGrids = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink14 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyGridField = New C1.Win.C1Command.C1Command
        Me.C1CommandLink16 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyGridWell = New C1.Win.C1Command.C1Command
        Me.C1CommandLink82 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyGridPrediction = New C1.Win.C1Command.C1Command
        Me.ctmnuChartPrediction = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink88 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyChartPrediction = New C1.Win.C1Command.C1Command
        Me.C1CommandLink89 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuSaveChartPrediction = New C1.Win.C1Command.C1Command
        Me.ctmnuChartCumulative = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink61 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2YAxisScale = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink69 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2YAxisLinear = New C1.Win.C1Command.C1Command
        Me.C1CommandLink71 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2YAxisLog = New C1.Win.C1Command.C1Command
        Me.C1CommandLink62 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2Y2AxisScale = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink70 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2Y2AxisLinear = New C1.Win.C1Command.C1Command
        Me.C1CommandLink72 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2Y2AxisLog = New C1.Win.C1Command.C1Command
        Me.C1CommandLink63 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2Axis = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink73 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisNone = New C1.Win.C1Command.C1Command
        Me.C1CommandLink74 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisOilcut = New C1.Win.C1Command.C1Command
        Me.C1CommandLink75 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisWatercut = New C1.Win.C1Command.C1Command
        Me.C1CommandLink76 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisWOR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink77 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisGOR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink78 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisCGR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink79 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisGWR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink84 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SetY2AxisVoidageCum = New C1.Win.C1Command.C1Command
        Me.C1CommandLink64 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2Regress = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink80 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2SelectPoints = New C1.Win.C1Command.C1Command
        Me.C1CommandLink81 = New C1.Win.C1Command.C1CommandLink
        Me.cmnu2EndSelection = New C1.Win.C1Command.C1Command
        Me.C1CommandLink65 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnu2MarkerSize = New C1.Win.C1Command.C1Command
        Me.C1CommandLink67 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyChartCumulative = New C1.Win.C1Command.C1Command
        Me.C1CommandLink68 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuSaveChartCumulative = New C1.Win.C1Command.C1Command
        Me.ctmnuChartTime = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink38 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuYAxisScale = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink40 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuYAxisLinear = New C1.Win.C1Command.C1Command
        Me.C1CommandLink39 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuYAxisLog = New C1.Win.C1Command.C1Command
        Me.C1CommandLink54 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuY2AxisScale = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink53 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuY2AxisLinear = New C1.Win.C1Command.C1Command
        Me.C1CommandLink55 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuY2AxisLog = New C1.Win.C1Command.C1Command
        Me.C1CommandLink42 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2Axis = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink56 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisNone = New C1.Win.C1Command.C1Command
        Me.C1CommandLink41 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisCum = New C1.Win.C1Command.C1Command
        Me.C1CommandLink43 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisOilcut = New C1.Win.C1Command.C1Command
        Me.C1CommandLink44 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisWatercut = New C1.Win.C1Command.C1Command
        Me.C1CommandLink45 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisWOR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink46 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisGOR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink47 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisCGR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink48 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisGWR = New C1.Win.C1Command.C1Command
        Me.C1CommandLink83 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSetY2AxisVoidageCum = New C1.Win.C1Command.C1Command
        Me.C1CommandLink59 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuRegress = New C1.Win.C1Command.C1CommandMenu
        Me.C1CommandLink58 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuSelectPoints = New C1.Win.C1Command.C1Command
        Me.C1CommandLink60 = New C1.Win.C1Command.C1CommandLink
        Me.cmnuEndSelection = New C1.Win.C1Command.C1Command
        Me.C1CommandLink49 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuMarkerSize = New C1.Win.C1Command.C1Command
        Me.C1CommandLink51 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuCopyChartTime = New C1.Win.C1Command.C1Command
        Me.C1CommandLink52 = New C1.Win.C1Command.C1CommandLink
        Me.ctmnuSaveChartTime = New C1.Win.C1Command.C1Command
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FieldView = New System.Windows.Forms.TreeView
        Me.NavigationPane1 = New DevComponents.DotNetBar.NavigationPane
        Me.NavigationPanePanel1 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.btnItemTreeView = New DevComponents.DotNetBar.ButtonItem
        Me.NavigationPanePanel2 = New DevComponents.DotNetBar.NavigationPanePanel
        Me.AdvPropertyGrid1 = New DevComponents.DotNetBar.AdvPropertyGrid
        Me.btnItemOptions = New DevComponents.DotNetBar.ButtonItem
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        CType(Me.c1Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlMain.SuspendLayout()
        Me.TabControlPanel1.SuspendLayout()
        CType(Me.TabInputData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInputData.SuspendLayout()
        Me.TabPanelGradients.SuspendLayout()
        CType(Me.gridImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPanelLogs.SuspendLayout()
        CType(Me.gridImportWells, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel2.SuspendLayout()
        Me.grpPrediction.SuspendLayout()
        Me.grpDeclineFit.SuspendLayout()
        CType(Me.chartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel3.SuspendLayout()
        Me.grpWaterProduction.SuspendLayout()
        Me.grpCustomise.SuspendLayout()
        CType(Me.udLate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udEarly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCumulative.SuspendLayout()
        CType(Me.chartCumulative, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPanel5.SuspendLayout()
        CType(Me.TabControlPredictionTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlPredictionTables.SuspendLayout()
        Me.TabPanelSetup.SuspendLayout()
        Me.grpCumulativePred.SuspendLayout()
        Me.grpRateTimePred.SuspendLayout()
        Me.TabPanelPredictionCharts.SuspendLayout()
        CType(Me.chartPrediction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPanelPredictionTables.SuspendLayout()
        CType(Me.gridPrediction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPanelOil.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavigationPane1.SuspendLayout()
        Me.NavigationPanePanel1.SuspendLayout()
        Me.NavigationPanePanel2.SuspendLayout()
        CType(Me.AdvPropertyGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'c1Ribbon1
        '
        Me.c1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.c1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.c1Ribbon1.Name = "c1Ribbon1"
        Me.c1Ribbon1.QatHolder = Me.RibbonQat1
        Me.c1Ribbon1.QatItemsHolder.Add(Me.btnScreenCapture)
        Me.c1Ribbon1.QatItemsHolder.Add(Me.ExitButton)
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.DropDownWidth = 370
        Me.RibbonApplicationMenu1.LargeImage = CType(resources.GetObject("RibbonApplicationMenu1.LargeImage"), System.Drawing.Image)
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Items.Add(Me.AboutButton)
        Me.RibbonConfigToolBar1.Items.Add(Me.F1HelpButton)
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        '
        'AboutButton
        '
        Me.AboutButton.Name = "AboutButton"
        Me.AboutButton.SmallImage = CType(resources.GetObject("AboutButton.SmallImage"), System.Drawing.Image)
        Me.AboutButton.Text = "About"
        Me.AboutButton.ToolTip = "About Balance"
        '
        'F1HelpButton
        '
        Me.F1HelpButton.Name = "F1HelpButton"
        Me.F1HelpButton.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.F1HelpButton.SmallImage = CType(resources.GetObject("F1HelpButton.SmallImage"), System.Drawing.Image)
        Me.F1HelpButton.ToolTip = "Help"
        '
        'RibbonQat1
        '
        Me.RibbonQat1.ItemLinks.Add(Me.btnScreenCapture)
        Me.RibbonQat1.ItemLinks.Add(Me.ExitButton)
        Me.RibbonQat1.Name = "RibbonQat1"
        '
        'btnScreenCapture
        '
        Me.btnScreenCapture.Name = "btnScreenCapture"
        Me.btnScreenCapture.SmallImage = CType(resources.GetObject("btnScreenCapture.SmallImage"), System.Drawing.Image)
        Me.btnScreenCapture.Text = "Screen Capture"
        Me.btnScreenCapture.ToolTip = "Screen Capture"
        '
        'ExitButton
        '
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.SmallImage = CType(resources.GetObject("ExitButton.SmallImage"), System.Drawing.Image)
        Me.ExitButton.Text = "Exit UKFields"
        Me.ExitButton.ToolTip = "Exit UKFields"
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.DocumentModifiedLabel)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneWidth = 100
        '
        'DocumentModifiedLabel
        '
        Me.DocumentModifiedLabel.Name = "DocumentModifiedLabel"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        Me.ImageList2.Images.SetKeyName(9, "")
        Me.ImageList2.Images.SetKeyName(10, "")
        Me.ImageList2.Images.SetKeyName(11, "")
        Me.ImageList2.Images.SetKeyName(12, "")
        Me.ImageList2.Images.SetKeyName(13, "")
        Me.ImageList2.Images.SetKeyName(14, "")
        Me.ImageList2.Images.SetKeyName(15, "")
        Me.ImageList2.Images.SetKeyName(16, "")
        Me.ImageList2.Images.SetKeyName(17, "")
        Me.ImageList2.Images.SetKeyName(18, "")
        Me.ImageList2.Images.SetKeyName(19, "")
        Me.ImageList2.Images.SetKeyName(20, "")
        Me.ImageList2.Images.SetKeyName(21, "")
        Me.ImageList2.Images.SetKeyName(22, "")
        Me.ImageList2.Images.SetKeyName(23, "ExitNew16.ico")
        Me.ImageList2.Images.SetKeyName(24, "")
        Me.ImageList2.Images.SetKeyName(25, "Balance.ico")
        Me.ImageList2.Images.SetKeyName(26, "Stop.ico")
        Me.ImageList2.Images.SetKeyName(27, "help4.ico")
        Me.ImageList2.Images.SetKeyName(28, "Screen.ico")
        '
        'TabControlMain
        '
        Me.TabControlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.TabControlMain.CanReorderTabs = True
        Me.TabControlMain.Controls.Add(Me.TabControlPanel1)
        Me.TabControlMain.Controls.Add(Me.TabControlPanel2)
        Me.TabControlMain.Controls.Add(Me.TabControlPanel3)
        Me.TabControlMain.Controls.Add(Me.TabControlPanel5)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabControlMain.SelectedTabIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(1019, 802)
        Me.TabControlMain.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.TabControlMain.TabIndex = 7
        Me.TabControlMain.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControlMain.Tabs.Add(Me.TabItem1)
        Me.TabControlMain.Tabs.Add(Me.TabItem2)
        Me.TabControlMain.Tabs.Add(Me.TabItem5)
        Me.TabControlMain.Tabs.Add(Me.TabItem6)
        Me.TabControlMain.Text = "TabControl1"
        Me.TabControlMain.ThemeAware = True
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.txtReservoirAge)
        Me.TabControlPanel1.Controls.Add(Me.txtGIIP)
        Me.TabControlPanel1.Controls.Add(Me.lblGIIP)
        Me.TabControlPanel1.Controls.Add(Me.txtSTOIIP)
        Me.TabControlPanel1.Controls.Add(Me.lblSTOIIP)
        Me.TabControlPanel1.Controls.Add(Me.txtFieldStatus)
        Me.TabControlPanel1.Controls.Add(Me.lblFieldStatus)
        Me.TabControlPanel1.Controls.Add(Me.txtProductionStart)
        Me.TabControlPanel1.Controls.Add(Me.lblProductionStart)
        Me.TabControlPanel1.Controls.Add(Me.txtDiscoveryDate)
        Me.TabControlPanel1.Controls.Add(Me.lblDiscoveryDate)
        Me.TabControlPanel1.Controls.Add(Me.txtFieldType)
        Me.TabControlPanel1.Controls.Add(Me.lblFieldType)
        Me.TabControlPanel1.Controls.Add(Me.lblOperator)
        Me.TabControlPanel1.Controls.Add(Me.txtOperator)
        Me.TabControlPanel1.Controls.Add(Me.txtFieldName)
        Me.TabControlPanel1.Controls.Add(Me.lblQuadrant)
        Me.TabControlPanel1.Controls.Add(Me.lblLocation)
        Me.TabControlPanel1.Controls.Add(Me.lblFieldName)
        Me.TabControlPanel1.Controls.Add(Me.txtQuadrant)
        Me.TabControlPanel1.Controls.Add(Me.txtLocation)
        Me.TabControlPanel1.Controls.Add(Me.TabInputData)
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(1019, 780)
        Me.TabControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        Me.TabControlPanel1.Text = "Input Data"
        '
        'txtReservoirAge
        '
        Me.txtReservoirAge.Location = New System.Drawing.Point(673, 80)
        Me.txtReservoirAge.Name = "txtReservoirAge"
        Me.txtReservoirAge.Size = New System.Drawing.Size(320, 50)
        Me.txtReservoirAge.TabIndex = 43
        Me.txtReservoirAge.Text = ""
        '
        'txtGIIP
        '
        Me.txtGIIP.Location = New System.Drawing.Point(798, 50)
        Me.txtGIIP.Name = "txtGIIP"
        Me.txtGIIP.Size = New System.Drawing.Size(195, 20)
        Me.txtGIIP.TabIndex = 40
        '
        'lblGIIP
        '
        Me.lblGIIP.BackColor = System.Drawing.Color.Transparent
        Me.lblGIIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGIIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblGIIP.Location = New System.Drawing.Point(673, 50)
        Me.lblGIIP.Name = "lblGIIP"
        Me.lblGIIP.Size = New System.Drawing.Size(120, 21)
        Me.lblGIIP.TabIndex = 42
        Me.lblGIIP.Text = "GIIP"
        Me.lblGIIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSTOIIP
        '
        Me.txtSTOIIP.Location = New System.Drawing.Point(798, 20)
        Me.txtSTOIIP.Name = "txtSTOIIP"
        Me.txtSTOIIP.Size = New System.Drawing.Size(195, 20)
        Me.txtSTOIIP.TabIndex = 39
        '
        'lblSTOIIP
        '
        Me.lblSTOIIP.BackColor = System.Drawing.Color.Transparent
        Me.lblSTOIIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSTOIIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSTOIIP.Location = New System.Drawing.Point(673, 20)
        Me.lblSTOIIP.Name = "lblSTOIIP"
        Me.lblSTOIIP.Size = New System.Drawing.Size(120, 21)
        Me.lblSTOIIP.TabIndex = 41
        Me.lblSTOIIP.Text = "STOIIP"
        Me.lblSTOIIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFieldStatus
        '
        Me.txtFieldStatus.Location = New System.Drawing.Point(468, 110)
        Me.txtFieldStatus.Name = "txtFieldStatus"
        Me.txtFieldStatus.Size = New System.Drawing.Size(195, 20)
        Me.txtFieldStatus.TabIndex = 34
        '
        'lblFieldStatus
        '
        Me.lblFieldStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFieldStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFieldStatus.Location = New System.Drawing.Point(343, 110)
        Me.lblFieldStatus.Name = "lblFieldStatus"
        Me.lblFieldStatus.Size = New System.Drawing.Size(120, 21)
        Me.lblFieldStatus.TabIndex = 38
        Me.lblFieldStatus.Text = "Field Status"
        Me.lblFieldStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductionStart
        '
        Me.txtProductionStart.Location = New System.Drawing.Point(468, 80)
        Me.txtProductionStart.Name = "txtProductionStart"
        Me.txtProductionStart.Size = New System.Drawing.Size(195, 20)
        Me.txtProductionStart.TabIndex = 33
        '
        'lblProductionStart
        '
        Me.lblProductionStart.BackColor = System.Drawing.Color.Transparent
        Me.lblProductionStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProductionStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblProductionStart.Location = New System.Drawing.Point(343, 80)
        Me.lblProductionStart.Name = "lblProductionStart"
        Me.lblProductionStart.Size = New System.Drawing.Size(120, 21)
        Me.lblProductionStart.TabIndex = 37
        Me.lblProductionStart.Text = "Production Start"
        Me.lblProductionStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDiscoveryDate
        '
        Me.txtDiscoveryDate.Location = New System.Drawing.Point(468, 50)
        Me.txtDiscoveryDate.Name = "txtDiscoveryDate"
        Me.txtDiscoveryDate.Size = New System.Drawing.Size(195, 20)
        Me.txtDiscoveryDate.TabIndex = 31
        '
        'lblDiscoveryDate
        '
        Me.lblDiscoveryDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDiscoveryDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDiscoveryDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDiscoveryDate.Location = New System.Drawing.Point(343, 50)
        Me.lblDiscoveryDate.Name = "lblDiscoveryDate"
        Me.lblDiscoveryDate.Size = New System.Drawing.Size(120, 21)
        Me.lblDiscoveryDate.TabIndex = 36
        Me.lblDiscoveryDate.Text = "Discovery Date"
        Me.lblDiscoveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFieldType
        '
        Me.txtFieldType.Location = New System.Drawing.Point(468, 20)
        Me.txtFieldType.Name = "txtFieldType"
        Me.txtFieldType.Size = New System.Drawing.Size(195, 20)
        Me.txtFieldType.TabIndex = 30
        '
        'lblFieldType
        '
        Me.lblFieldType.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFieldType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFieldType.Location = New System.Drawing.Point(343, 20)
        Me.lblFieldType.Name = "lblFieldType"
        Me.lblFieldType.Size = New System.Drawing.Size(120, 21)
        Me.lblFieldType.TabIndex = 35
        Me.lblFieldType.Text = "Field Type"
        Me.lblFieldType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOperator
        '
        Me.lblOperator.BackColor = System.Drawing.Color.Transparent
        Me.lblOperator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblOperator.Location = New System.Drawing.Point(13, 110)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(120, 21)
        Me.lblOperator.TabIndex = 32
        Me.lblOperator.Text = "Operator"
        Me.lblOperator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOperator
        '
        Me.txtOperator.Location = New System.Drawing.Point(138, 110)
        Me.txtOperator.Name = "txtOperator"
        Me.txtOperator.Size = New System.Drawing.Size(195, 20)
        Me.txtOperator.TabIndex = 28
        '
        'txtFieldName
        '
        Me.txtFieldName.Location = New System.Drawing.Point(138, 20)
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.Size = New System.Drawing.Size(195, 20)
        Me.txtFieldName.TabIndex = 24
        '
        'lblQuadrant
        '
        Me.lblQuadrant.BackColor = System.Drawing.Color.Transparent
        Me.lblQuadrant.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQuadrant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblQuadrant.Location = New System.Drawing.Point(13, 80)
        Me.lblQuadrant.Name = "lblQuadrant"
        Me.lblQuadrant.Size = New System.Drawing.Size(120, 21)
        Me.lblQuadrant.TabIndex = 29
        Me.lblQuadrant.Text = "Quadrant / Block"
        Me.lblQuadrant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.Color.Transparent
        Me.lblLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLocation.Location = New System.Drawing.Point(13, 50)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(120, 21)
        Me.lblLocation.TabIndex = 27
        Me.lblLocation.Text = "Location"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFieldName
        '
        Me.lblFieldName.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFieldName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFieldName.Location = New System.Drawing.Point(13, 20)
        Me.lblFieldName.Name = "lblFieldName"
        Me.lblFieldName.Size = New System.Drawing.Size(120, 21)
        Me.lblFieldName.TabIndex = 23
        Me.lblFieldName.Text = "Field Name"
        Me.lblFieldName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQuadrant
        '
        Me.txtQuadrant.Location = New System.Drawing.Point(138, 80)
        Me.txtQuadrant.Name = "txtQuadrant"
        Me.txtQuadrant.Size = New System.Drawing.Size(195, 20)
        Me.txtQuadrant.TabIndex = 26
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(138, 50)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(195, 20)
        Me.txtLocation.TabIndex = 25
        '
        'TabInputData
        '
        Me.TabInputData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabInputData.BackColor = System.Drawing.Color.Transparent
        Me.TabInputData.CanReorderTabs = True
        Me.TabInputData.ColorScheme.TabBackground = System.Drawing.Color.Transparent
        Me.TabInputData.ColorScheme.TabItemBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(249, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(248, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(245, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(247, Byte), Integer)), 1.0!)})
        Me.TabInputData.ColorScheme.TabItemHotBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(235, Byte), Integer)), 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(168, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(89, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(141, Byte), Integer)), 1.0!)})
        Me.TabInputData.ColorScheme.TabItemSelectedBackgroundColorBlend.AddRange(New DevComponents.DotNetBar.BackgroundColorBlend() {New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.White, 0.0!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 0.45!), New DevComponents.DotNetBar.BackgroundColorBlend(System.Drawing.Color.FromArgb(CType(CType(253, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(254, Byte), Integer)), 1.0!)})
        Me.TabInputData.Controls.Add(Me.TabPanelGradients)
        Me.TabInputData.Controls.Add(Me.TabPanelLogs)
        Me.TabInputData.Location = New System.Drawing.Point(5, 148)
        Me.TabInputData.Name = "TabInputData"
        Me.TabInputData.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TabInputData.SelectedTabIndex = 2
        Me.TabInputData.Size = New System.Drawing.Size(1009, 627)
        Me.TabInputData.Style = DevComponents.DotNetBar.eTabStripStyle.Office2007Document
        Me.TabInputData.TabIndex = 16
        Me.TabInputData.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabInputData.Tabs.Add(Me.TabPageFieldHistory)
        Me.TabInputData.Tabs.Add(Me.TabPageWellHistory)
        Me.TabInputData.Text = "TabControl1"
        '
        'TabPanelGradients
        '
        Me.TabPanelGradients.Controls.Add(Me.gridImport)
        Me.TabPanelGradients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanelGradients.Location = New System.Drawing.Point(0, 22)
        Me.TabPanelGradients.Name = "TabPanelGradients"
        Me.TabPanelGradients.Padding = New System.Windows.Forms.Padding(1)
        Me.TabPanelGradients.Size = New System.Drawing.Size(1009, 605)
        Me.TabPanelGradients.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPanelGradients.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabPanelGradients.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabPanelGradients.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabPanelGradients.Style.GradientAngle = 90
        Me.TabPanelGradients.TabIndex = 3
        Me.TabPanelGradients.TabItem = Me.TabPageFieldHistory
        '
        'gridImport
        '
        Me.gridImport.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.gridImport.AllowEditing = False
        Me.gridImport.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.gridImport.AutoClipboard = True
        Me.C1CommandHolder1.SetC1ContextMenu(Me.gridImport, Me.ctmnuCopyGrids)
        Me.gridImport.ColumnInfo = "13,1,0,0,0,85,Columns:"
        Me.gridImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridImport.Location = New System.Drawing.Point(1, 1)
        Me.gridImport.Name = "gridImport"
        Me.gridImport.Rows.DefaultSize = 17
        Me.gridImport.Size = New System.Drawing.Size(1007, 603)
        Me.gridImport.TabIndex = 17
        Me.gridImport.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'TabPageFieldHistory
        '
        Me.TabPageFieldHistory.AttachedControl = Me.TabPanelGradients
        Me.TabPageFieldHistory.Name = "TabPageFieldHistory"
        Me.TabPageFieldHistory.Text = "Field History"
        '
        'TabPanelLogs
        '
        Me.TabPanelLogs.Controls.Add(Me.gridImportWells)
        Me.TabPanelLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPanelLogs.Location = New System.Drawing.Point(0, 22)
        Me.TabPanelLogs.Name = "TabPanelLogs"
        Me.TabPanelLogs.Padding = New System.Windows.Forms.Padding(1)
        Me.TabPanelLogs.Size = New System.Drawing.Size(1009, 605)
        Me.TabPanelLogs.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPanelLogs.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabPanelLogs.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabPanelLogs.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabPanelLogs.Style.GradientAngle = 90
        Me.TabPanelLogs.TabIndex = 4
        Me.TabPanelLogs.TabItem = Me.TabPageWellHistory
        '
        'gridImportWells
        '
        Me.gridImportWells.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.gridImportWells.AllowEditing = False
        Me.gridImportWells.AutoClipboard = True
        Me.C1CommandHolder1.SetC1ContextMenu(Me.gridImportWells, Me.ctmnuCopyGrids)
        Me.gridImportWells.ColumnInfo = "13,0,0,0,0,85,Columns:"
        Me.gridImportWells.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridImportWells.Location = New System.Drawing.Point(1, 1)
        Me.gridImportWells.Name = "gridImportWells"
        Me.gridImportWells.Rows.DefaultSize = 17
        Me.gridImportWells.Size = New System.Drawing.Size(1007, 603)
        Me.gridImportWells.TabIndex = 18
        Me.gridImportWells.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'TabPageWellHistory
        '
        Me.TabPageWellHistory.AttachedControl = Me.TabPanelLogs
        Me.TabPageWellHistory.Name = "TabPageWellHistory"
        Me.TabPageWellHistory.Text = "Well History"
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "Field Details"
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Controls.Add(Me.txtBw)
        Me.TabControlPanel2.Controls.Add(Me.lblBw)
        Me.TabControlPanel2.Controls.Add(Me.txtBo)
        Me.TabControlPanel2.Controls.Add(Me.lblBo)
        Me.TabControlPanel2.Controls.Add(Me.txtUltRecovery)
        Me.TabControlPanel2.Controls.Add(Me.lblUltRecovery)
        Me.TabControlPanel2.Controls.Add(Me.btnSaveTimeForecast)
        Me.TabControlPanel2.Controls.Add(Me.txtFieldName2)
        Me.TabControlPanel2.Controls.Add(Me.lblFieldName2)
        Me.TabControlPanel2.Controls.Add(Me.grpPrediction)
        Me.TabControlPanel2.Controls.Add(Me.cboChartTime)
        Me.TabControlPanel2.Controls.Add(Me.lblChartTime)
        Me.TabControlPanel2.Controls.Add(Me.grpDeclineFit)
        Me.TabControlPanel2.Controls.Add(Me.chartTime)
        Me.TabControlPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel2.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel2.Name = "TabControlPanel2"
        Me.TabControlPanel2.Padding = New System.Windows.Forms.Padding(1)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
