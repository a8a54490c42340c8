Imports System
Imports Dundas.Charting.WinControl
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Rebuilds every time-chart series from the monthly arrays, which are read at indexes 1
    ''' through NoPoints. Index 0 is never read, so each array needs at least NoPoints + 1 elements.
    ''' If NoPoints is zero or negative, the old series are removed and nothing new is added. Any
    ''' exception hides the chart and shows the message instead of raising it.
    ''' </summary>
    Private Sub chartTime_AddXY(ByVal NoPoints As Integer)
        ' The Try covers the removals as well as the rebuild, so a failure at any step reaches the
        ' same handler. The Finally block is empty and adds no cleanup.
        Try

            ' Every series is removed by name before it is added again. Without this, points from
            ' the previous call would remain and the Add calls below would meet existing names.
            ' GetIndex returns -1 when a name is absent, so the first call and partial earlier
            ' builds are handled.
            If chartTime.Series.GetIndex("Oil Rate") > -1 Then
                ' Each position is looked up by name just before RemoveAt rather than collected in
                ' advance, because every removal moves the later series down by one. For example,
                ' after the series at position 0 is removed, the one that was at position 2 sits
                ' at position 1, so a stored position would point at the wrong series.
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Oil Rate"))
            End If
            ' The rate series are removed first, then the cumulative ones, then the cuts and
            ' ratios. The order of removal has no effect on the result, since each name is
            ' searched for on its own.
            If chartTime.Series.GetIndex("Gas Rate") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Gas Rate"))
            End If
            If chartTime.Series.GetIndex("Water Rate") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Water Rate"))
            End If
            If chartTime.Series.GetIndex("Liquid Rate") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Liquid Rate"))
            End If
            If chartTime.Series.GetIndex("Water Injection Rate") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Water Injection Rate"))
            End If

            ' The strings removed here have to match the names given to Series.Add below character
            ' for character. A name that differs would leave an old series in the collection next
            ' to the new one.
            If chartTime.Series.GetIndex("Cumulative Oil") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Oil"))
            End If
            If chartTime.Series.GetIndex("Cumulative Gas") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Gas"))
            End If
            If chartTime.Series.GetIndex("Cumulative Water") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Water"))
            End If
            If chartTime.Series.GetIndex("Cumulative Liquid") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Liquid"))
            End If
            If chartTime.Series.GetIndex("Cumulative Water Injection") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Water Injection"))
            End If
            If chartTime.Series.GetIndex("Cumulative Voidage Replacement") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Cumulative Voidage Replacement"))
            End If

            ' The cuts and ratios are removed as a third group. They are rebuilt below from their
            ' own arrays, just as the rates and totals are.
            If chartTime.Series.GetIndex("Oilcut") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Oilcut"))
            End If
            If chartTime.Series.GetIndex("Watercut") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Watercut"))
            End If
            If chartTime.Series.GetIndex("WOR") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("WOR"))
            End If
            If chartTime.Series.GetIndex("GOR") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("GOR"))
            End If
            If chartTime.Series.GetIndex("CGR") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("CGR"))
            End If
            If chartTime.Series.GetIndex("WGR") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("WGR"))
            End If

            ' The regression series are removed because they belong to the previous data set. They
            ' are not rebuilt in this method, so any regression must be added again after this
            ' call.
            If chartTime.Series.GetIndex("Decline Regression") > -1 Then
                ' Each regression name is checked on its own, so either series may be present
                ' without the other.
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression"))
            End If
            If chartTime.Series.GetIndex("Decline Regression2") > -1 Then
                chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression2"))
            End If

            ' With no points, the chart is left with no data series and its Visible state is not
            ' changed.
            If NoPoints > 0 Then
                ' Inside this block a leading dot refers to chartTime. Within the nested With
                ' blocks, a leading dot refers instead to the series just fetched by name.
                With chartTime
                    ' Add creates the series under the given name and Item fetches it back by that
                    ' same name. The two strings must match for the settings below to reach the
                    ' new series.
                    .Series.Add("Oil Rate")
                    With .Series.Item("Oil Rate")
                        ' The X values from CalcMonths are treated as dates, so the axis shows
                        ' calendar months.
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .ShowInLegend = True
                        ' Rates use a step line, so each month's rate is held flat until the next
                        ' month's value.
                        .Type = Dundas.Charting.WinControl.SeriesChartType.StepLine
                        ' Marker style and colour are read from Shared_Variables on every call, so
                        ' a change to those shared settings shows on the next rebuild without
                        ' further code.
                        .MarkerStyle = Shared_Variables.SelectMarkerOilRate
                        ' BorderWidth sets the line thickness, and each series built here uses the
                        ' same width of 2.
                        .BorderWidth = 2
                        ' MarkerSize is one shared value for all series, while marker style and
                        ' colour are read per series.
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorOilRate
                        ' This first Enabled value is provisional. It is set again after the loop,
                        ' once it is known whether the column holds any data.
                        .Enabled = DispOil
                        ' The shadow offset is a single shared value, so shadows change for the
                        ' whole chart at once and not series by series.
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Gas Rate repeats the Oil Rate setup with its own marker, colour and display
                    ' flag. The other rates follow the same pattern.
                    .Series.Add("Gas Rate")
                    With .Series.Item("Gas Rate")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.StepLine
                        .MarkerStyle = Shared_Variables.SelectMarkerGasRate
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorGasRate
                        ' DispGas also controls Cumulative Gas below, so one flag governs both gas
                        ' lines. Oil, water, liquid and injection are paired with their totals in
                        ' the same way.
                        .Enabled = DispGas
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Water Rate reads the WaterRate array in the loop and shares the DispWater
                    ' flag with Cumulative Water.
                    .Series.Add("Water Rate")
                    With .Series.Item("Water Rate")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.StepLine
                        .MarkerStyle = Shared_Variables.SelectMarkerWaterRate
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWaterRate
                        .Enabled = DispWater
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Liquid Rate is filled from the LiquidRate array as given. This method does
                    ' not compute it from the oil and water values.
                    .Series.Add("Liquid Rate")
                    With .Series.Item("Liquid Rate")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.StepLine
                        .MarkerStyle = Shared_Variables.SelectMarkerLiquidRate
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorLiquidRate
                        .Enabled = DispLiquid
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' The injection rate series is filled from WINJRate and uses the DispWINJ
                    ' flag, which it shares with Cumulative Water Injection.
                    .Series.Add("Water Injection Rate")
                    With .Series.Item("Water Injection Rate")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.StepLine
                        .MarkerStyle = Shared_Variables.SelectMarkerWatInjRate
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWatInjRate
                        .Enabled = DispWINJ
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Cumulative Oil begins the group of running totals. It is filled from OilCum
                    ' in the loop.
                    .Series.Add("Cumulative Oil")
                    With .Series.Item("Cumulative Oil")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        ' The cumulative series use the secondary Y axis, so their running totals
                        ' do not share a scale with the monthly rates on the primary axis.
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        ' A plain line joins the totals point to point, so between two months the
                        ' line slopes from one total to the next. The rates above use a step
                        ' instead.
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerOilCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorOilCum
                        ' As for the rates, this Enabled value is provisional. For the cumulative
                        ' series it may also be overruled by DispCumulative after the loop.
                        .Enabled = DispOil
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' All totals share the secondary axis, so whichever total is largest sets that
                    ' axis range. The smaller totals are then drawn against the same scale.
                    .Series.Add("Cumulative Gas")
                    With .Series.Item("Cumulative Gas")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerGasCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorGasCum
                        .Enabled = DispGas
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    .Series.Add("Cumulative Water")
                    With .Series.Item("Cumulative Water")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerWaterCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWaterCum
                        .Enabled = DispWater
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    .Series.Add("Cumulative Liquid")
                    With .Series.Item("Cumulative Liquid")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerLiquidCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorLiquidCum
                        .Enabled = DispLiquid
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Cumulative Water Injection reads WINJCum in the loop and follows DispWINJ.
                    .Series.Add("Cumulative Water Injection")
                    With .Series.Item("Cumulative Water Injection")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerWatInjCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWatInjCum
                        .Enabled = DispWINJ
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Voidage replacement is filled from VoidCum in the loop and has its own flag,
                    ' DispVoidage.
                    .Series.Add("Cumulative Voidage Replacement")
                    With .Series.Item("Cumulative Voidage Replacement")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        ' The marker and colour used here are the water injection settings, so
                        ' this line shares its look with Cumulative Water Injection.
                        .MarkerStyle = Shared_Variables.SelectMarkerWatInjCum
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWatInjCum
                        .Enabled = DispVoidage
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' Oilcut begins the cuts and ratios. Each of them is filled from its own array
                    ' in the loop and is gated by its own flag.
                    .Series.Add("Oilcut")
                    With .Series.Item("Oilcut")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                        ' The cuts and ratios also use the secondary Y axis, which they share with
                        ' the cumulative series.
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerOilcut
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorOilcut
                        .Enabled = DispOilcut
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With
                    .Series.Add("Watercut")
                    With .Series.Item("Watercut")
                        ' ChartValueTypes written without a namespace is the same enum as the
                        ' fully qualified name used above. It resolves through the Imports of
                        ' Dundas.Charting.WinControl at the top.
                        .XValueType = ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerWatercut
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWatercut
                        .Enabled = DispWatercut
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With
                    ' WOR reads the WOR array and is later gated by DispWOR together with SumWOR.
                    .Series.Add("WOR")
                    With .Series.Item("WOR")
                        .XValueType = ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerWOR
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWOR
                        .Enabled = DispWOR
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' GOR reads the GOR array and is later gated by DispGOR together with SumGOR.
                    .Series.Add("GOR")
                    With .Series.Item("GOR")
                        .XValueType = ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerGOR
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorGOR
                        .Enabled = DispGOR
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' CGR and the WGR series after it follow the same setup, each with its own
                    ' marker, colour and flag.
                    .Series.Add("CGR")
                    With .Series.Item("CGR")
                        .XValueType = ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerCGR
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorCGR
                        .Enabled = DispCGR
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    .Series.Add("WGR")
                    With .Series.Item("WGR")
                        .XValueType = ChartValueTypes.Date
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = Shared_Variables.SelectMarkerWGR
                        .BorderWidth = 2
                        .MarkerSize = Shared_Variables.MarkerSize
                        .Color = Shared_Variables.SelectColorWGR
                        .Enabled = DispWGR
                        .ShadowOffset = Shared_Variables.SeriesShadowOffset
                    End With

                    ' These sums only test whether a column holds any positive data, through a
                    ' check of greater than zero after the loop. They are reset here so that
                    ' totals from an earlier call cannot keep a series enabled.
                    SumOilRate = 0
                    SumGasRate = 0
                    SumWaterRate = 0
                    SumLiqRate = 0
                    SumWIRate = 0
                    SumCumOil = 0
                    SumCumGas = 0
                    SumCumWater = 0
                    SumCumLiq = 0
                    SumCumWI = 0
                    SumOCUT = 0
                    SumWCUT = 0
                    SumWOR = 0
                    SumGOR = 0
                    SumCGR = 0
                    SumWGR = 0
                    ' The loop bound comes from the caller and is not checked against the array
                    ' lengths. An index past the end is caught below, and the chart is then
                    ' hidden.
                    For n As Integer = 1 To NoPoints

                        ' A value that is zero or negative is added as a NaN point rather than
                        ' skipped. Every series then keeps exactly one point per month at the same
                        ' X date, and a missing month shows as a gap instead of a line joined
                        ' across it. For example, oil rates of 100, 0 and 80 plot as 100, gap, 80.
                        If OilRate(n) > 0 Then
                            ' Every point takes its X value from CalcMonths(n) and one Y value
                            ' wrapped in an object array. All series use the same CalcMonths(n)
                            ' for a given n, so their points line up on the same dates.
                            .Series.Item("Oil Rate").Points.AddXY(CalcMonths(n), New Object() {OilRate(n)})
                        Else
                            .Series.Item("Oil Rate").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If GasRate(n) > 0 Then
                            ' Gas Rate uses the same test, so a month with no gas is plotted as a
                            ' gap rather than as a point at zero.
                            .Series.Item("Gas Rate").Points.AddXY(CalcMonths(n), New Object() {GasRate(n)})
                        Else
                            .Series.Item("Gas Rate").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WaterRate(n) > 0 Then
                            .Series.Item("Water Rate").Points.AddXY(CalcMonths(n), New Object() {WaterRate(n)})
                        Else
                            .Series.Item("Water Rate").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If LiquidRate(n) > 0 Then
                            .Series.Item("Liquid Rate").Points.AddXY(CalcMonths(n), New Object() {LiquidRate(n)})
                        Else
                            .Series.Item("Liquid Rate").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WINJRate(n) > 0 Then
                            .Series.Item("Water Injection Rate").Points.AddXY(CalcMonths(n), New Object() {WINJRate(n)})
                        Else
                            .Series.Item("Water Injection Rate").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        ' The totals are tested in the same way. A total of zero in early months,
                        ' before anything is produced, shows as a gap rather than as a line along
                        ' zero.
                        If OilCum(n) > 0 Then
                            .Series.Item("Cumulative Oil").Points.AddXY(CalcMonths(n), New Object() {OilCum(n)})
                        Else
                            .Series.Item("Cumulative Oil").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If GasCum(n) > 0 Then
                            .Series.Item("Cumulative Gas").Points.AddXY(CalcMonths(n), New Object() {GasCum(n)})
                        Else
                            .Series.Item("Cumulative Gas").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WaterCum(n) > 0 Then
                            .Series.Item("Cumulative Water").Points.AddXY(CalcMonths(n), New Object() {WaterCum(n)})
                        Else
                            .Series.Item("Cumulative Water").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If LiquidCum(n) > 0 Then
                            .Series.Item("Cumulative Liquid").Points.AddXY(CalcMonths(n), New Object() {LiquidCum(n)})
                        Else
                            .Series.Item("Cumulative Liquid").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WINJCum(n) > 0 Then
                            .Series.Item("Cumulative Water Injection").Points.AddXY(CalcMonths(n), New Object() {WINJCum(n)})
                        Else
                            .Series.Item("Cumulative Water Injection").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        ' VoidCum feeds the voidage replacement series under the same rule, where
                        ' only values above zero are drawn.
                        If VoidCum(n) > 0 Then
                            .Series.Item("Cumulative Voidage Replacement").Points.AddXY(CalcMonths(n), New Object() {VoidCum(n)})
                        Else
                            .Series.Item("Cumulative Voidage Replacement").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        ' Cuts and ratios of exactly zero also become gaps. A watercut of 0 in a
                        ' month with no water is therefore not drawn.
                        If OCUT(n) > 0 Then
                            .Series.Item("Oilcut").Points.AddXY(CalcMonths(n), New Object() {OCUT(n)})
                        Else
                            .Series.Item("Oilcut").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WCUT(n) > 0 Then
                            .Series.Item("Watercut").Points.AddXY(CalcMonths(n), New Object() {WCUT(n)})
                        Else
                            .Series.Item("Watercut").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WOR(n) > 0 Then
                            .Series.Item("WOR").Points.AddXY(CalcMonths(n), New Object() {WOR(n)})
                        Else
                            .Series.Item("WOR").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If GOR(n) > 0 Then
                            .Series.Item("GOR").Points.AddXY(CalcMonths(n), New Object() {GOR(n)})
                        Else
                            .Series.Item("GOR").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If CGR(n) > 0 Then
                            .Series.Item("CGR").Points.AddXY(CalcMonths(n), New Object() {CGR(n)})
                        Else
                            .Series.Item("CGR").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        If WGR(n) > 0 Then
                            .Series.Item("WGR").Points.AddXY(CalcMonths(n), New Object() {WGR(n)})
                        Else
                            .Series.Item("WGR").Points.AddXY(CalcMonths(n), New Object() {Double.NaN})
                        End If
                        ' The raw values are summed, including zeros and negatives. These are the
                        ' values that were plotted as gaps above.
                        SumOilRate += OilRate(n)
                        ' Because negative values are summed as well, the sign of the total can
                        ' differ from what was drawn. For example, gas rates of 5 and -10 give a
                        ' SumGasRate of -5, so Gas Rate is switched off after the loop even though
                        ' the 5 was plotted.
                        SumGasRate += GasRate(n)
                        SumWaterRate += WaterRate(n)
                        SumLiqRate += LiquidRate(n)
                        SumWIRate += WINJRate(n)
                        ' The cumulative sums add running totals together. Their size has no
                        ' meaning, and only whether they end above zero is used.
                        SumCumOil += OilCum(n)
                        SumCumGas += GasCum(n)
                        SumCumWater += WaterCum(n)
                        SumCumLiq += LiquidCum(n)
                        SumCumWI += WINJCum(n)
                        ' The cut and ratio sums play the same role. Each one only decides, after
                        ' the loop, whether its series may be shown.
                        SumOCUT += OCUT(n)
                        SumWCUT += WCUT(n)
                        SumWOR += WOR(n)
                        SumGOR += GOR(n)
                        SumCGR += CGR(n)
                        SumWGR += WGR(n)
                    Next n
                    ' A series is drawn only when the user flag is set and its column sum is above
                    ' zero. For a field with no gas, every GasRate value is 0, so SumGasRate stays
                    ' 0 and Gas Rate stays hidden even when DispGas is True.
                    If .Series.GetIndex("Oil Rate") > -1 Then
                        ' When the sum is positive, the user flag decides, so a series that has
                        ' data can still be hidden by the user. When the sum is zero or less, the
                        ' series is off whatever the flag says.
                        If SumOilRate > 0 Then
                            .Series("Oil Rate").Enabled = DispOil
                        Else
                            .Series("Oil Rate").Enabled = False
                        End If
                    End If
                    ' Gas Rate and Cumulative Gas are gated by separate sums. If every GasRate
                    ' value is 0, Gas Rate is hidden, yet Cumulative Gas can still show when
                    ' GasCum holds positive values.
                    If .Series.GetIndex("Gas Rate") > -1 Then
                        If SumGasRate > 0 Then
                            .Series("Gas Rate").Enabled = DispGas
                        Else
                            .Series("Gas Rate").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Water Rate") > -1 Then
                        If SumWaterRate > 0 Then
                            .Series("Water Rate").Enabled = DispWater
                        Else
                            .Series("Water Rate").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Liquid Rate") > -1 Then
                        If SumLiqRate > 0 Then
                            .Series("Liquid Rate").Enabled = DispLiquid
                        Else
                            .Series("Liquid Rate").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Water Injection Rate") > -1 Then
                        If SumWIRate > 0 Then
                            .Series("Water Injection Rate").Enabled = DispWINJ
                        Else
                            .Series("Water Injection Rate").Enabled = False
                        End If
                    End If
                    ' These checks set Enabled again for the cumulative series. DispCumulative,
                    ' applied after them, can still switch some of them off.
                    If .Series.GetIndex("Cumulative Oil") > -1 Then
                        If SumCumOil > 0 Then
                            .Series("Cumulative Oil").Enabled = DispOil
                        Else
                            .Series("Cumulative Oil").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Gas") > -1 Then
                        If SumCumGas > 0 Then
                            .Series("Cumulative Gas").Enabled = DispGas
                        Else
                            .Series("Cumulative Gas").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Water") > -1 Then
                        If SumCumWater > 0 Then
                            .Series("Cumulative Water").Enabled = DispWater
                        Else
                            .Series("Cumulative Water").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Liquid") > -1 Then
                        If SumCumLiq > 0 Then
                            .Series("Cumulative Liquid").Enabled = DispLiquid
                        Else
                            .Series("Cumulative Liquid").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                        If SumCumWI > 0 Then
                            .Series("Cumulative Water Injection").Enabled = DispWINJ
                        Else
                            .Series("Cumulative Water Injection").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Voidage Replacement") > -1 Then
                        If SumCumWI > 0 Then
                            .Series("Cumulative Voidage Replacement").Enabled = DispVoidage
                        Else
                            .Series("Cumulative Voidage Replacement").Enabled = False
                        End If
                    End If

                    ' This runs after the per-series checks above, so the cumulative switch can
                    ' only turn series off and it wins over the individual flags. If it moved
                    ' above those checks, they would switch the cumulative series back on whenever
                    ' their data was present.
                    If Not DispCumulative Then
                        If .Series.GetIndex("Cumulative Oil") > -1 Then
                            .Series("Cumulative Oil").Enabled = False
                        End If
                        If .Series.GetIndex("Cumulative Gas") > -1 Then
                            .Series("Cumulative Gas").Enabled = False
                        End If
                        If .Series.GetIndex("Cumulative Water") > -1 Then
                            .Series("Cumulative Water").Enabled = False
                        End If
                        If .Series.GetIndex("Cumulative Liquid") > -1 Then
                            .Series("Cumulative Liquid").Enabled = False
                        End If
                        If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                            .Series("Cumulative Water Injection").Enabled = False
                        End If
                    End If

                    ' The cuts and ratios are not touched by DispCumulative, although they share
                    ' the secondary axis with the totals. They follow only their own flags and
                    ' sums.
                    If .Series.GetIndex("Oilcut") > -1 Then
                        If SumOCUT > 0 Then
                            .Series("Oilcut").Enabled = DispOilcut
                        Else
                            .Series("Oilcut").Enabled = False
                        End If
                    End If
                    ' Watercut is shown only when DispWatercut is set and SumWCUT is above zero. A
                    ' field with no water therefore never shows it.
                    If .Series.GetIndex("Watercut") > -1 Then
                        If SumWCUT > 0 Then
                            .Series("Watercut").Enabled = DispWatercut
                        Else
                            .Series("Watercut").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("WOR") > -1 Then
                        If SumWOR > 0 Then
                            .Series("WOR").Enabled = DispWOR
                        Else
                            .Series("WOR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("GOR") > -1 Then
                        If SumGOR > 0 Then
                            .Series("GOR").Enabled = DispGOR
                        Else
                            .Series("GOR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("CGR") > -1 Then
                        If SumCGR > 0 Then
                            .Series("CGR").Enabled = DispCGR
                        Else
                            .Series("CGR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("WGR") > -1 Then
                        If SumWGR > 0 Then
                            .Series("WGR").Enabled = DispWGR
                        Else
                            .Series("WGR").Enabled = False
                        End If
                    End If

                    ' ResetAutoValues clears the automatic axis minimum, maximum and intervals, so
                    ' they are worked out again from the new points. Without it, the scales could
                    ' stay fitted to the previous data. Refresh then repaints the chart right
                    ' away.
                    .Invalidate()
                    .ResetAutoValues()
                    .Refresh()
                    ' The error handler sets Visible to False, so a successful rebuild has to make
                    ' the chart visible again.
                    .Visible = True
                End With
            End If
        Catch ex As Exception
            ' Series added before the failure stay in the collection. The next call removes them
            ' by name before rebuilding.
            chartTime.Visible = False
            ' The exception text is shown with the form's caption as its title. The method then
            ' returns normally, so callers learn of the failure only through the hidden chart.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub

End Class
