' Applies saved appearance and display preferences to the Dundas charts on the main form.
' InitChartSettings takes any chart and styles its "Default" chart area and "Default" legend from
' form-level style values: colors, line styles, widths, fonts and legend layout. It also turns on
' cursor selection and zooming. InitChartTime works only on chartTime: it reads My.Settings to
' pick the one secondary-axis (Y2) quantity, sets the matching flag and menu check, and sets up
' the date-based X axis and the linear or log scales. It then loads series colors and markers into
' form fields. Both methods assume the chart already holds an area and a legend named "Default".
' Some properties are written by both methods, so the later call wins.
Imports System.Text.StringBuilder


Imports DevComponents.DotNetBar

Imports Dundas.Charting.WinControl
Imports Charting = Dundas.Charting.WinControl


Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Local Variables - Used to store user choices for chart layout for application operations "
	''' <summary>
	''' The Disp flags record which quantity the secondary Y axis shows. InitChartTime sets exactly
	''' one of them True when the saved setting matches one of its known names. If the setting
	''' matches none, every flag keeps the value it already had, which is False before anything has
	''' set it.
	''' </summary>
	Private DispNone As Boolean
	Private DispCumulative As Boolean
	Private DispOilcut As Boolean
	Private DispWatercut As Boolean
	Private DispWOR As Boolean
	Private DispGOR As Boolean
	Private DispCGR As Boolean
	Private DispWGR As Boolean
	Private DispVoidage As Boolean
	''' <summary>
	''' Raw text of My.Settings.chartTimeDisplayY2, kept so the chosen Y2 quantity can be compared
	''' by name.
	''' </summary>
	Private chartTimeDisplayY2 As String
#End Region

#Region " Custom Initialization Subs & Functions "
	''' <summary>
	''' Styles one chart from the form's shared style values, so every chart passed in looks alike.
	''' Each ChartAreas("Default") and Legends("Default") lookup is by name. A chart built with
	''' other area or legend names will not have these settings applied.
	''' </summary>
	Private Sub InitChartSettings(ByVal ChartName As Chart)
		With ChartName


			' Set Main Background Properties
			.BackColor = ChartBackColor
			.BackGradientEndColor = ChartBackGradientEndColor
			.BackGradientType = ChartBackGradientType

			' Set Transparent or Not
			If Transparent Then

				' Only the plot area and the legend are cleared here. The outer chart background
				' set just above still uses ChartBackColor and its gradient, so that is what shows
				' through behind the plot.
				.ChartAreas("Default").BackColor = Color.Transparent
				.ChartAreas("Default").BackGradientEndColor = Color.Transparent
				.ChartAreas("Default").BackGradientType = Charting.GradientType.None

				.Legends("Default").BackColor = Color.Transparent
				.Legends("Default").BackGradientEndColor = Color.Transparent
				.Legends("Default").BackGradientType = Charting.GradientType.None

			Else

				.ChartAreas("Default").BackColor = ChartChartBackColor
				.ChartAreas("Default").BackGradientEndColor = ChartChartBackGradientEndColor
				.ChartAreas("Default").BackGradientType = ChartChartBackGradientType

				.Legends("Default").BackColor = ChartChartBackColor
				.Legends("Default").BackGradientEndColor = ChartChartBackGradientEndColor
				.Legends("Default").BackGradientType = ChartChartBackGradientType

			End If

			' Set ChartArea Properties
			.ChartAreas("Default").AxisX.TitleColor = ChartAxisLabelColor
			.ChartAreas("Default").AxisY.TitleColor = ChartAxisLabelColor

			.ChartAreas("Default").AxisX.LabelStyle.FontColor = ChartAxisLabelColor
			.ChartAreas("Default").AxisY.LabelStyle.FontColor = ChartAxisLabelColor

			.ChartAreas("Default").AxisX.LineColor = ChartAxisXLineColor
			.ChartAreas("Default").AxisY.LineColor = ChartAxisYLineColor

			.ChartAreas("Default").AxisX.MajorGrid.LineColor = ChartAxisXMajorGridLineColor
			.ChartAreas("Default").AxisY.MajorGrid.LineColor = ChartAxisYMajorGridLineColor

			' Line Style
			.ChartAreas("Default").AxisX.LineStyle = ChartAxisXLineStyle
			.ChartAreas("Default").AxisY.LineStyle = ChartAxisYLineStyle

			' Major Grids
			.ChartAreas("Default").AxisX.MajorGrid.LineStyle = ChartAxisXMajorGridLineStyle
			.ChartAreas("Default").AxisY.MajorGrid.LineStyle = ChartAxisYMajorGridLineStyle

			.ChartAreas("Default").AxisX.LineWidth = ChartAxisXLineWidth
			.ChartAreas("Default").AxisY.LineWidth = ChartAxisYLineWidth

			.ChartAreas("Default").AxisX.MajorGrid.LineWidth = ChartAxisXMajorGridLineWidth
			.ChartAreas("Default").AxisY.MajorGrid.LineWidth = ChartAxisYMajorGridLineWidth

			' Note only want to set this for the Y-Axis, since only there that we want the Major Grid 2
			.ChartAreas("Default").AxisY2.LineWidth = ChartAxisYLineWidth
			' The secondary axis takes the same line width, grid width, colors and styles as the
			' primary Y axis. It therefore looks identical to it and has no separate style
			' settings of its own.
			.ChartAreas("Default").AxisY2.MajorGrid.LineWidth = ChartAxisYMajorGridLineWidth

			' Set Axis Label Colors
			.ChartAreas("Default").AxisY2.TitleColor = ChartAxisLabelColor

			.ChartAreas("Default").AxisY2.LabelStyle.FontColor = ChartAxisLabelColor

			' Set Axis Lines and Major Grid Colors
			.ChartAreas("Default").AxisY2.LineColor = ChartAxisYLineColor
			.ChartAreas("Default").AxisY2.MajorGrid.LineColor = ChartAxisYMajorGridLineColor

			' Line Style
			.ChartAreas("Default").AxisY2.LineStyle = ChartAxisYLineStyle
			.ChartAreas("Default").AxisY2.MajorGrid.LineStyle = ChartAxisYMajorGridLineStyle

			.ChartAreas("Default").AxisY2.LineWidth = ChartAxisYLineWidth
			.ChartAreas("Default").AxisY2.MajorGrid.LineWidth = ChartAxisYMajorGridLineWidth

			' Set Font Types and Sizes
			.ChartAreas("Default").AxisX.TitleFont = New System.Drawing.Font(AxisFont, AxisFontSize)
			' Each axis title and label style receives its own Font object built from AxisFont and
			' AxisFontSize.
			.ChartAreas("Default").AxisY.TitleFont = New System.Drawing.Font(AxisFont, AxisFontSize)
			.ChartAreas("Default").AxisY2.TitleFont = New System.Drawing.Font(AxisFont, AxisFontSize)

			.ChartAreas("Default").AxisX.LabelStyle.Font = New System.Drawing.Font(AxisFont, AxisFontSize)
			.ChartAreas("Default").AxisY.LabelStyle.Font = New System.Drawing.Font(AxisFont, AxisFontSize)
			.ChartAreas("Default").AxisY2.LabelStyle.Font = New System.Drawing.Font(AxisFont, AxisFontSize)

			' Set Border Properties
			.BorderColor = ChartBorderColor
			.BorderStyle = ChartBorderStyle
			.BorderWidth = ChartBorderWidth

			.ChartAreas("Default").ShadowOffset = ChartShadowOffset
			.Legends("Default").ShadowOffset = ChartShadowOffset

			' Set Scroll Bar Properties
			.ChartAreas("Default").AxisX.ScrollBar.BackColor = Color.FromName("Control")
			' Color.FromName resolves the names of known system colors. The scroll bar background
			' and buttons therefore follow the Windows control colors, while the scroll bar line
			' matches its axis line color.
			.ChartAreas("Default").AxisX.ScrollBar.ButtonColor = Color.FromName("ControlDark")
			.ChartAreas("Default").AxisX.ScrollBar.LineColor = ChartAxisXLineColor
			.ChartAreas("Default").AxisY.ScrollBar.BackColor = Color.FromName("Control")
			.ChartAreas("Default").AxisY.ScrollBar.ButtonColor = Color.FromName("ControlDark")
			.ChartAreas("Default").AxisY.ScrollBar.LineColor = ChartAxisYLineColor
			.ChartAreas("Default").AxisY2.ScrollBar.BackColor = Color.FromName("Control")
			.ChartAreas("Default").AxisY2.ScrollBar.ButtonColor = Color.FromName("ControlDark")
			.ChartAreas("Default").AxisY2.ScrollBar.LineColor = ChartAxisYLineColor

			' Set Legend Properties
			.Legends("Default").BorderColor = Color.Black
			' The legend border is fixed at black, one pixel and solid. Unlike the chart border,
			' it does not follow any style setting.
			.Legends("Default").BorderWidth = 1

			.Legends("Default").BorderStyle = ChartDashStyle.Solid

			.Legends("Default").Font = New System.Drawing.Font(LegendFont, LegendFontSize)

			' Ensures that text fits inside legend.
			.Legends("Default").EquallySpacedItems = True
			' With AutoFitText off, the legend keeps the set LegendFont size instead of shrinking
			' text to fit. Equal spacing keeps the columns regular.
			.Legends("Default").AutoFitText = False
			.Legends("Default").Position.Auto = True

			' Any LegendType other than exactly "Row" or "Column" gives a Table legend, including
			' an empty or misspelled value. For example, "row" in lower case falls through to
			' Table, because the comparison is case-sensitive.
			If LegendType = "Row" Then
				.Legends("Default").LegendStyle = Charting.LegendStyle.Row
			ElseIf LegendType = "Column" Then
				.Legends("Default").LegendStyle = Charting.LegendStyle.Column
			Else
				.Legends("Default").LegendStyle = Charting.LegendStyle.Table
			End If

			' Only "Top", "Bottom" and "Left" are matched, and every other value docks the legend
			' on the right. So an unset LegendDock still produces a visible, right-hand legend.
			If LegendDock = "Top" Then
				.Legends("Default").Docking = Charting.LegendDocking.Top
			ElseIf LegendDock = "Bottom" Then
				.Legends("Default").Docking = Charting.LegendDocking.Bottom
			ElseIf LegendDock = "Left" Then
				.Legends("Default").Docking = Charting.LegendDocking.Left
			Else
				.Legends("Default").Docking = Charting.LegendDocking.Right
			End If

			' Only "Near" and "Center" are matched, and any other LegendAlign value gives Far
			' alignment.
			If LegendAlign = "Near" Then
				.Legends("Default").Alignment = System.Drawing.StringAlignment.Near
			ElseIf LegendAlign = "Center" Then
				.Legends("Default").Alignment = System.Drawing.StringAlignment.Center
			Else
				.Legends("Default").Alignment = System.Drawing.StringAlignment.Far
			End If

			' Places the legend inside or outside chart region.
			If LegendPlace = "Inside" Then
				' Naming the "Default" area draws the legend over the plot. An empty string leaves
				' it outside the plot, in the docking position chosen above.
				.Legends("Default").InsideChartArea = "Default"
			Else
				.Legends("Default").InsideChartArea = ""    ' can be a comma-separated list of more than one ChartArea object.
			End If

			' Automatic positioning lets the area and inner plot resize around the legend and axis
			' labels when docking or fonts change.
			.ChartAreas("Default").Position.Auto = True
			.ChartAreas("Default").InnerPlotPosition.Auto = True

			' Allows for Zoom and Pan
			.ChartAreas("Default").CursorX.UserSelection = True
			' UserSelection lets the user drag out a range, and UserEnabled shows the cursor.
			' Together with Zoomable on each axis, a dragged range zooms that axis, and the scroll
			' bars then allow panning.
			.ChartAreas("Default").CursorX.UserEnabled = True
			.ChartAreas("Default").CursorY.UserSelection = True
			.ChartAreas("Default").CursorY.UserEnabled = True

			' Both axes are forced to include zero here. InitChartTime later turns this off for
			' chartTime's X axis.
			.ChartAreas("Default").AxisX.StartFromZero = True
			.ChartAreas("Default").AxisY.StartFromZero = True

			' Ensure Scroll Bar does not run from one side to the other. There is margin at the right-hand-side. 
			.ChartAreas("Default").AxisX.Margin = True

			' Zooming is allowed on the X and primary Y axes only. No Zoomable setting is made for
			' AxisY2.
			.ChartAreas("Default").AxisX.View.Zoomable = True
			.ChartAreas("Default").AxisY.View.Zoomable = True

			' Placing the scroll bars inside keeps them within the plot area, so they take no
			' extra space from the axis labels.
			.ChartAreas("Default").AxisX.ScrollBar.PositionInside = True
			.ChartAreas("Default").AxisY.ScrollBar.PositionInside = True

			' Smooth Form (related to AntiAliasing)
			.AntiAliasing = Charting.AntiAliasing.Graphics Or Charting.AntiAliasing.Text

		End With

    End Sub

    ''' <summary>
    ''' Restores the time chart's saved choices: the Y2 quantity, the axis scales, and series colors
    ''' and markers. Each setting is read once per call, so changes made to My.Settings afterwards
    ''' have no effect until this runs again.
    ''' </summary>
    Private Sub InitChartTime()

        ' The If chain below compares this text with exact, case-sensitive names. A value that
        ' matches no branch leaves the Disp flags and the Y2 menu checks unchanged.
        chartTimeDisplayY2 = My.Settings.chartTimeDisplayY2

        ' Every branch writes all nine flags and all nine menu checks, so a leftover choice from a
        ' previous call cannot stay set alongside the new one.
        If chartTimeDisplayY2 = "None" Then

            DispNone = True
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            ' The context-menu checks mirror the flags, so the menu shows the restored choice
            ' without any other code having to run.
            cmnuSetY2AxisNone.Checked = True
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False

        ElseIf chartTimeDisplayY2 = "Cumulative" Then

            DispNone = False
            DispCumulative = True
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = True
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False

        ElseIf chartTimeDisplayY2 = "Oilcut" Then

            DispNone = False
            DispCumulative = False
            DispOilcut = True
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = True
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False

        ElseIf chartTimeDisplayY2 = "Watercut" Then

            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = True
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = True
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False


        ElseIf chartTimeDisplayY2 = "WOR" Then

            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = True
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = True
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False


        ElseIf chartTimeDisplayY2 = "GOR" Then

            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = True
            DispCGR = False
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = True
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False


        ElseIf chartTimeDisplayY2 = "CGR" Then

            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = True
            DispWGR = False
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = True
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = False


        ElseIf chartTimeDisplayY2 = "GWR" Then

            ' The stored name "GWR" sets the flag DispWGR and checks cmnuSetY2AxisGWR, so these
            ' three names must be kept in step when changing this branch.
            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = True
            DispVoidage = False

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = True
            cmnuSetY2AxisVoidageCum.Checked = False


        ElseIf chartTimeDisplayY2 = "Cumulative Voidage" Then

            ' This stored name contains a space, so "Cumulative Voidage" must match exactly;
            ' "CumulativeVoidage" would fall through every branch.
            DispNone = False
            DispCumulative = False
            DispOilcut = False
            DispWatercut = False
            DispWOR = False
            DispGOR = False
            DispCGR = False
            DispWGR = False
            DispVoidage = True

            cmnuSetY2AxisNone.Checked = False
            cmnuSetY2AxisCum.Checked = False
            cmnuSetY2AxisOilcut.Checked = False
            cmnuSetY2AxisWatercut.Checked = False
            cmnuSetY2AxisWOR.Checked = False
            cmnuSetY2AxisGOR.Checked = False
            cmnuSetY2AxisCGR.Checked = False
            cmnuSetY2AxisGWR.Checked = False
            cmnuSetY2AxisVoidageCum.Checked = True

        End If

        ' Expected values are "Linear" or "Logarithmic", as the tests below show.
        ChartTime_AxisYScale = My.Settings.chartTimeYAxisUnits

        ' The secondary axis has its own scale setting, independent of the primary Y axis.
        ChartTime_AxisY2Scale = My.Settings.chartTimeY2AxisUnits


        ' These settings apply after any InitChartSettings styling and replace some of it for
        ' chartTime: the X-axis zero start and the legend style.
        With chartTime

            ' Rounding asks the axes to pick rounded minimum and maximum values instead of ending
            ' exactly at the data extremes.
            .ChartAreas("Default").AxisX.RoundAxisValues()
            .ChartAreas("Default").AxisY.RoundAxisValues()

            'Ensure Labels start at zero, otherwise a bit strange.
            .ChartAreas("Default").AxisX.StartFromZero = False
            ' Forcing zero onto the date axis would pull its minimum far below the data range, so
            ' only the value axes (Y and Y2) start from zero.
            .ChartAreas("Default").AxisY.StartFromZero = True
            .ChartAreas("Default").AxisY2.StartFromZero = True


            .ChartAreas("Default").AxisX.LabelStyle.Format = "MMM-yyyy"  ' format x-labels as mmm-yyyy
            ' Grid lines and tick marks both step by months, so they line up with the month-year
            ' labels.
            .ChartAreas("Default").AxisX.MajorGrid.IntervalType = Charting.DateTimeIntervalType.Months

            .ChartAreas("Default").AxisX.MajorTickMark.IntervalType = Charting.DateTimeIntervalType.Months

            ' This replaces whatever LegendType selected in InitChartSettings, so the time chart
            ' always gets a Table legend.
            .Legends("Default").LegendStyle = Charting.LegendStyle.Table  'set LegendStyle so that the legend contains columns LegendItemName/Series/Marker

            .ChartAreas("Default").AxisY.Title = "Production Rates"
            ' Each scale value switches the axis and sets its pair of menu checks together. A
            ' value that is neither "Linear" nor "Logarithmic" leaves both the axis and its menu
            ' checks as they were.
            If ChartTime_AxisYScale = "Linear" Then
                .ChartAreas("Default").AxisY.Logarithmic = False
                cmnuYAxisLinear.Checked = True
                cmnuYAxisLog.Checked = False
            ElseIf ChartTime_AxisYScale = "Logarithmic" Then
                .ChartAreas("Default").AxisY.Logarithmic = True
                cmnuYAxisLinear.Checked = False
                cmnuYAxisLog.Checked = True
            End If

            ' Same rule as the primary axis, applied to AxisY2 and its own pair of menu items.
            If ChartTime_AxisY2Scale = "Linear" Then
                .ChartAreas("Default").AxisY2.Logarithmic = False
                cmnuY2AxisLinear.Checked = True
                cmnuY2AxisLog.Checked = False
            ElseIf ChartTime_AxisY2Scale = "Logarithmic" Then
                .ChartAreas("Default").AxisY2.Logarithmic = True
                cmnuY2AxisLinear.Checked = False
                cmnuY2AxisLog.Checked = True
            End If
        End With

        ' Set values from Settings file.
        SelectColorOilRate = My.Settings.ColorOilRate
        ' Series colors are loaded into form fields here, once, rather than read from settings
        ' each time a series is drawn.
        SelectColorGasRate = My.Settings.ColorGasRate
        SelectColorWaterRate = My.Settings.ColorWaterRate
        SelectColorLiquidRate = My.Settings.ColorLiquidRate
        SelectColorWatInjRate = My.Settings.ColorWatInjRate
        SelectColorOilCum = My.Settings.ColorOilCum
        SelectColorGasCum = My.Settings.ColorGasCum
        SelectColorWaterCum = My.Settings.ColorWaterCum
        SelectColorLiquidCum = My.Settings.ColorLiquidCum
        SelectColorWatInjCum = My.Settings.ColorWatInjCum
        SelectColorOilcut = My.Settings.ColorOilcut
        SelectColorWatercut = My.Settings.ColorWatercut
        SelectColorWOR = My.Settings.ColorWOR
        SelectColorGOR = My.Settings.ColorGOR
        SelectColorCGR = My.Settings.ColorCGR
        SelectColorWGR = My.Settings.ColorWGR
        SelectColorRegression = My.Settings.ColorRegression

        ' Marker choices are loaded the same way, one for each series kind, plus one for the
        ' regression line.
        SelectMarkerOilRate = My.Settings.MarkerOilRate
        SelectMarkerGasRate = My.Settings.MarkerGasRate
        SelectMarkerWaterRate = My.Settings.MarkerWaterRate
        SelectMarkerLiquidRate = My.Settings.MarkerLiquidRate
        SelectMarkerWatInjRate = My.Settings.MarkerWatInjRate
        SelectMarkerOilCum = My.Settings.MarkerOilCum
        SelectMarkerGasCum = My.Settings.MarkerGasCum
        SelectMarkerWaterCum = My.Settings.MarkerWaterCum
        SelectMarkerLiquidCum = My.Settings.MarkerLiquidCum
        SelectMarkerWatInjCum = My.Settings.MarkerWatInjCum
        SelectMarkerOilcut = My.Settings.MarkerOilcut
        SelectMarkerWatercut = My.Settings.MarkerWatercut
        SelectMarkerWOR = My.Settings.MarkerWOR
        SelectMarkerGOR = My.Settings.MarkerGOR
        SelectMarkerCGR = My.Settings.MarkerCGR
        SelectMarkerWGR = My.Settings.MarkerWGR
        SelectMarkerRegression = My.Settings.MarkerRegression

        ' CSng converts the stored marker size to Single before it is assigned.
        MarkerSize = CSng(My.Settings.MarkerSize)
        ' The series shadow offset comes from settings. It is separate from ChartShadowOffset,
        ' which InitChartSettings applies to the chart area and the legend.
        SeriesShadowOffset = My.Settings.SeriesShadowOffset
    End Sub

#End Region

End Class
