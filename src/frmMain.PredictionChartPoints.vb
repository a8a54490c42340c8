' Rebuilds the prediction chart for one fluid at a time: chartPrediction_AddXY removes and
' re-creates seventeen named Dundas chart series, thirteen for analysis results and four for
' production history, then fills only those that belong to the fluid picked in cboChartPred. Data
' comes from arrays and counts held elsewhere on the form: history rates are indexed from 1 with
' months in CalcMonths, and computed results sit in the calc_ arrays indexed from 0 up to their
' month counts. The flags passed in decide which analysis series are filled and shown, so the
' arrays behind a true flag must already be filled before the call. Any exception hides the chart
' and reports the message.
Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Takes the number of history points to plot and one flag per calculation; a false flag leaves
    ''' its series empty and disabled. Every call starts by discarding the series a previous call
    ''' created, so calling it again after new results are computed redraws the chart from scratch
    ''' rather than appending points to old ones.
    ''' </summary>
    Private Sub chartPrediction_AddXY(ByVal HistPoints As Integer, ByVal CalcRateOil As Boolean, ByVal CalcRateGas As Boolean, ByVal CalcCumOil As Boolean, ByVal CalcCumGas As Boolean, ByVal CalcCumOilcut As Boolean, ByVal CalcCumWatercut As Boolean, ByVal CalcCumWOR As Boolean)

        ' The whole rebuild sits in one Try, so a failure at any step, for example an index past
        ' the end of one of the rate arrays, stops the drawing part way and falls through to the
        ' handler that hides the chart.
        Try
            ' Loop counter shared by every history and analysis loop below.
            Dim i As Integer

            ' Deletes each of the seventeen series by name if a previous call left it there.
            ' GetIndex returns -1 when no series of that name exists, which is the case on the
            ' first call, so each removal is guarded. Clearing first means the Add calls below
            ' never meet a name already in the collection and no points from an earlier fluid or
            ' calculation survive.
            With chartPrediction
                If .Series.GetIndex("Time Analysis Oil Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Time Analysis Oil Rate"))
                End If
                If .Series.GetIndex("Time Analysis Gas Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Time Analysis Gas Rate"))
                End If
                If .Series.GetIndex("Cumulative Analysis Oil Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Analysis Oil Rate"))
                End If
                If .Series.GetIndex("Cumulative Analysis Gas Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Analysis Gas Rate"))
                End If
                If .Series.GetIndex("Cumulative Oilcut Analysis Oil Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Oilcut Analysis Oil Rate"))
                End If
                If .Series.GetIndex("Cumulative Watercut Analysis Oil Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Watercut Analysis Oil Rate"))
                End If
                If .Series.GetIndex("Cumulative WOR Analysis Oil Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative WOR Analysis Oil Rate"))
                End If
                If .Series.GetIndex("Cumulative Oilcut Analysis Water Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Oilcut Analysis Water Rate"))
                End If
                If .Series.GetIndex("Cumulative Watercut Analysis Water Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Watercut Analysis Water Rate"))
                End If
                If .Series.GetIndex("Cumulative WOR Analysis Water Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative WOR Analysis Water Rate"))
                End If
                If .Series.GetIndex("Cumulative Oilcut Analysis Liquid Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Oilcut Analysis Liquid Rate"))
                End If
                If .Series.GetIndex("Cumulative Watercut Analysis Liquid Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative Watercut Analysis Liquid Rate"))
                End If
                If .Series.GetIndex("Cumulative WOR Analysis Liquid Rate") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Cumulative WOR Analysis Liquid Rate"))
                End If
                ' The four history series are removed the same way; they are re-created after the
                ' analysis series, so all seventeen names exist by the time a branch enables or
                ' disables them.
                If .Series.GetIndex("Oil Rate History") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Oil Rate History"))
                End If
                If .Series.GetIndex("Gas Rate History") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Gas Rate History"))
                End If
                If .Series.GetIndex("Water Rate History") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Water Rate History"))
                End If
                If .Series.GetIndex("Liquid Rate History") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Liquid Rate History"))
                End If
            End With

            ' Re-creates all thirteen analysis series as two-pixel lines with markers whose style
            ' and colour come from form-level settings per calculation; MarkerSize and
            ' SeriesShadowOffset are shared by every series. They are added even when their flag
            ' is false, because the branches below address every one of them by name.
            With chartPrediction
                .Series.Add("Time Analysis Oil Rate")
                With .Series("Time Analysis Oil Rate")
                    ' X values of every analysis series are treated as dates; the history series
                    ' below leave XValueType unset.
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerOilRate
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorOilRate
                    .ShadowOffset = SeriesShadowOffset
                End With
                ' Gas time-analysis series, styled from the gas-rate marker and colour settings.
                .Series.Add("Time Analysis Gas Rate")
                With .Series("Time Analysis Gas Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerGasRate
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorGasRate
                    .ShadowOffset = SeriesShadowOffset
                End With
                ' Cumulative results have their own marker and colour settings, separate from the
                ' time-analysis ones.
                .Series.Add("Cumulative Analysis Oil Rate")
                With .Series("Cumulative Analysis Oil Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerOilCum
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorOilCum
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative Analysis Gas Rate")
                With .Series("Cumulative Analysis Gas Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerGasCum
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorGasCum
                    .ShadowOffset = SeriesShadowOffset
                End With
                ' The Oilcut, Watercut and WOR methods each get three series, one per fluid: oil,
                ' water and liquid. All three of a method share its marker and colour, so a method
                ' keeps the same look whichever fluid is shown; each branch enables at most one
                ' fluid's set.
                .Series.Add("Cumulative Oilcut Analysis Oil Rate")
                With .Series("Cumulative Oilcut Analysis Oil Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerOilcut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorOilcut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative Watercut Analysis Oil Rate")
                With .Series("Cumulative Watercut Analysis Oil Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWatercut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWatercut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative WOR Analysis Oil Rate")
                With .Series("Cumulative WOR Analysis Oil Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWOR
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWOR
                    .ShadowOffset = SeriesShadowOffset
                End With
                ' Water-rate versions reuse the Oilcut, Watercut and WOR styles of the oil-rate
                ' series above.
                .Series.Add("Cumulative Oilcut Analysis Water Rate")
                With .Series("Cumulative Oilcut Analysis Water Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerOilcut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorOilcut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative Watercut Analysis Water Rate")
                With .Series("Cumulative Watercut Analysis Water Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWatercut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWatercut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative WOR Analysis Water Rate")
                With .Series("Cumulative WOR Analysis Water Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWOR
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWOR
                    .ShadowOffset = SeriesShadowOffset
                End With
                ' Liquid-rate versions, again with the per-method styles; their points are the
                ' sums of the oil and water result arrays.
                .Series.Add("Cumulative Oilcut Analysis Liquid Rate")
                With .Series("Cumulative Oilcut Analysis Liquid Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerOilcut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorOilcut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative Watercut Analysis Liquid Rate")
                With .Series("Cumulative Watercut Analysis Liquid Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWatercut
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWatercut
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Cumulative WOR Analysis Liquid Rate")
                With .Series("Cumulative WOR Analysis Liquid Rate")
                    .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Date
                    .ShowInLegend = True
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = SelectMarkerWOR
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorWOR
                    .ShadowOffset = SeriesShadowOffset
                End With

                ' The four history series differ from the analysis series: no markers, no date
                ' XValueType, hidden from the legend, and all drawn in SelectColorRegression, so
                ' the legend names only the analysis curves.
                .Series.Add("Oil Rate History")
                With .Series("Oil Rate History")
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorRegression
                    .ShowInLegend = False
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Gas Rate History")
                With .Series("Gas Rate History")
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorRegression
                    .ShowInLegend = False
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Water Rate History")
                With .Series("Water Rate History")
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorRegression
                    .ShowInLegend = False
                    .ShadowOffset = SeriesShadowOffset
                End With
                .Series.Add("Liquid Rate History")
                With .Series("Liquid Rate History")
                    .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                    .BorderWidth = 2
                    .MarkerSize = MarkerSize
                    .Color = SelectColorRegression
                    .ShowInLegend = False
                    .ShadowOffset = SeriesShadowOffset
                End With

                ' cboChartPred picks the fluid: index 0 oil, 1 gas, 2 water, 3 liquid. Any other
                ' index, such as -1 with nothing selected, matches no branch, so every series is
                ' left empty and none has its Enabled set here.
                If cboChartPred.SelectedIndex = 0 Then

                    ' Each branch first disables all thirteen analysis series, then re-enables
                    ' only its own fluid's series through the flags, so series for other fluids
                    ' stay hidden even though they exist.
                    .Series("Time Analysis Oil Rate").Enabled = False
                    .Series("Time Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Water Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Water Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Water Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Liquid Rate").Enabled = False

                    ' Exactly one history series, the one for the chosen fluid, is enabled in each
                    ' branch.
                    .Series("Oil Rate History").Enabled = True
                    .Series("Gas Rate History").Enabled = False
                    .Series("Water Rate History").Enabled = False
                    .Series("Liquid Rate History").Enabled = False

                    ' History is read from index 1 through HistPoints inclusive, so element 0 of
                    ' OilRate and CalcMonths is never plotted and a HistPoints of 0 adds no
                    ' points. The gas, water and liquid branches use the same range.
                    For i = 1 To HistPoints
                        ' A rate of zero or below is added as Double.NaN at the same month rather
                        ' than skipped, so the point count still equals HistPoints and a
                        ' non-positive rate gets no numeric value on the chart. For example rates
                        ' 120, 0, 95 give points 120, NaN, 95.
                        If OilRate(i) > 0 Then
                            .Series("Oil Rate History").Points.AddXY(CalcMonths(i), OilRate(i))
                        Else
                            .Series("Oil Rate History").Points.AddXY(CalcMonths(i), Double.NaN)
                        End If
                    Next

                    ' Enabled follows the flag before filling, so when CalcRateOil is false the
                    ' series stays both empty and hidden.
                    .Series("Time Analysis Oil Rate").Enabled = CalcRateOil
                    If CalcRateOil Then
                        ' Analysis loops run from 0 through the count inclusive, so calc_OilMonth
                        ' and calc_OilRate need cOilMonths + 1 elements; a count of 5 adds six
                        ' points, and a negative count adds none. Non-positive rates become NaN as
                        ' with history.
                        For i = 0 To cOilMonths
                            If calc_OilRate(i) > 0 Then
                                .Series("Time Analysis Oil Rate").Points.AddXY(calc_OilMonth(i), calc_OilRate(i))
                            Else
                                .Series("Time Analysis Oil Rate").Points.AddXY(calc_OilMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    ' Same pattern for the cumulative oil result, bounded by ccOilMonths and
                    ' taking x from calc_cOilMonth.
                    .Series("Cumulative Analysis Oil Rate").Enabled = CalcCumOil
                    If CalcCumOil Then
                        For i = 0 To ccOilMonths
                            If calc_cOilRate(i) > 0 Then
                                .Series("Cumulative Analysis Oil Rate").Points.AddXY(calc_cOilMonth(i), calc_cOilRate(i))
                            Else
                                .Series("Cumulative Analysis Oil Rate").Points.AddXY(calc_cOilMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    ' The Oilcut, Watercut and WOR oil-rate series are filled only when
                    ' cboConvertTime has index 2; otherwise they keep the Enabled = False set at
                    ' the top of this branch and get no points, whatever their flags say. The
                    ' water and liquid branches make no such check.
                    If cboConvertTime.SelectedIndex = 2 Then

                        ' Each method has its own month array and count, so the three method
                        ' curves need not share x values or lengths.
                        .Series("Cumulative Oilcut Analysis Oil Rate").Enabled = CalcCumOilcut
                        If CalcCumOilcut Then
                            For i = 0 To ccOilcutMonths
                                If calc_cOilcutOilRate(i) > 0 Then
                                    .Series("Cumulative Oilcut Analysis Oil Rate").Points.AddXY(calc_cOilcutMonth(i), calc_cOilcutOilRate(i))
                                Else
                                    .Series("Cumulative Oilcut Analysis Oil Rate").Points.AddXY(calc_cOilcutMonth(i), Double.NaN)
                                End If
                            Next
                        End If

                        ' Watercut oil rate, bounded by ccWatercutMonths with x from
                        ' calc_cWatercutMonth.
                        .Series("Cumulative Watercut Analysis Oil Rate").Enabled = CalcCumWatercut
                        If CalcCumWatercut Then
                            For i = 0 To ccWatercutMonths
                                If calc_cWatercutOilRate(i) > 0 Then
                                    .Series("Cumulative Watercut Analysis Oil Rate").Points.AddXY(calc_cWatercutMonth(i), calc_cWatercutOilRate(i))
                                Else
                                    .Series("Cumulative Watercut Analysis Oil Rate").Points.AddXY(calc_cWatercutMonth(i), Double.NaN)
                                End If
                            Next
                        End If

                        ' WOR oil rate, bounded by ccWORMonths with x from calc_cWORMonth.
                        .Series("Cumulative WOR Analysis Oil Rate").Enabled = CalcCumWOR
                        If CalcCumWOR Then
                            For i = 0 To ccWORMonths
                                If calc_cWOROilRate(i) > 0 Then
                                    .Series("Cumulative WOR Analysis Oil Rate").Points.AddXY(calc_cWORMonth(i), calc_cWOROilRate(i))
                                Else
                                    .Series("Cumulative WOR Analysis Oil Rate").Points.AddXY(calc_cWORMonth(i), Double.NaN)
                                End If
                            Next
                        End If

                    End If

                ElseIf cboChartPred.SelectedIndex = 1 Then

                    ' Gas branch: only the Time and Cumulative gas series can be shown; the
                    ' Oilcut, Watercut and WOR series have no gas version and stay disabled.
                    .Series("Time Analysis Oil Rate").Enabled = False
                    .Series("Time Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Water Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Water Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Water Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Liquid Rate").Enabled = False

                    .Series("Oil Rate History").Enabled = False
                    .Series("Gas Rate History").Enabled = True
                    .Series("Water Rate History").Enabled = False
                    .Series("Liquid Rate History").Enabled = False

                    ' Gas history follows the oil rules: indices 1 to HistPoints, with
                    ' non-positive rates added as NaN.
                    For i = 1 To HistPoints
                        If GasRate(i) > 0 Then
                            .Series("Gas Rate History").Points.AddXY(CalcMonths(i), GasRate(i))
                        Else
                            .Series("Gas Rate History").Points.AddXY(CalcMonths(i), Double.NaN)
                        End If
                    Next

                    ' Time and cumulative gas results are gated by CalcRateGas and CalcCumGas and
                    ' bounded by cGasMonths and ccGasMonths.
                    .Series("Time Analysis Gas Rate").Enabled = CalcRateGas
                    If CalcRateGas Then
                        For i = 0 To cGasMonths
                            If calc_GasRate(i) > 0 Then
                                .Series("Time Analysis Gas Rate").Points.AddXY(calc_GasMonth(i), calc_GasRate(i))
                            Else
                                .Series("Time Analysis Gas Rate").Points.AddXY(calc_GasMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    .Series("Cumulative Analysis Gas Rate").Enabled = CalcCumGas
                    If CalcCumGas Then
                        For i = 0 To ccGasMonths
                            If calc_cGasRate(i) > 0 Then
                                .Series("Cumulative Analysis Gas Rate").Points.AddXY(calc_cGasMonth(i), calc_cGasRate(i))
                            Else
                                .Series("Cumulative Analysis Gas Rate").Points.AddXY(calc_cGasMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                ElseIf cboChartPred.SelectedIndex = 2 Then

                    ' Water branch: the Time and Cumulative series have no water version, so only
                    ' the three method series can be enabled.
                    .Series("Time Analysis Oil Rate").Enabled = False
                    .Series("Time Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Water Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Water Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Water Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Liquid Rate").Enabled = False

                    ' Water history is the only history series enabled in this branch.
                    .Series("Oil Rate History").Enabled = False
                    .Series("Gas Rate History").Enabled = False
                    .Series("Water Rate History").Enabled = True
                    .Series("Liquid Rate History").Enabled = False

                    For i = 1 To HistPoints
                        If WaterRate(i) > 0 Then
                            .Series("Water Rate History").Points.AddXY(CalcMonths(i), WaterRate(i))
                        Else
                            .Series("Water Rate History").Points.AddXY(CalcMonths(i), Double.NaN)
                        End If
                    Next

                    ' CalcCumOilcut, CalcCumWatercut and CalcCumWOR drive the water series too, so
                    ' the same flag shows a method's oil, water or liquid curve depending on the
                    ' fluid chosen. Unlike the oil branch, these do not depend on cboConvertTime.
                    .Series("Cumulative Oilcut Analysis Water Rate").Enabled = CalcCumOilcut
                    If CalcCumOilcut Then
                        For i = 0 To ccOilcutMonths
                            ' Water values come from the water arrays, but x still comes from the
                            ' method's month array, so calc_cOilcutWaterRate needs at least
                            ' ccOilcutMonths + 1 elements.
                            If calc_cOilcutWaterRate(i) > 0 Then
                                .Series("Cumulative Oilcut Analysis Water Rate").Points.AddXY(calc_cOilcutMonth(i), calc_cOilcutWaterRate(i))
                            Else
                                .Series("Cumulative Oilcut Analysis Water Rate").Points.AddXY(calc_cOilcutMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    .Series("Cumulative Watercut Analysis Water Rate").Enabled = CalcCumWatercut
                    If CalcCumWatercut Then
                        For i = 0 To ccWatercutMonths
                            If calc_cWatercutWaterRate(i) > 0 Then
                                .Series("Cumulative Watercut Analysis Water Rate").Points.AddXY(calc_cWatercutMonth(i), calc_cWatercutWaterRate(i))
                            Else
                                .Series("Cumulative Watercut Analysis Water Rate").Points.AddXY(calc_cWatercutMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    .Series("Cumulative WOR Analysis Water Rate").Enabled = CalcCumWOR
                    If CalcCumWOR Then
                        For i = 0 To ccWORMonths
                            If calc_cWORWaterRate(i) > 0 Then
                                .Series("Cumulative WOR Analysis Water Rate").Points.AddXY(calc_cWORMonth(i), calc_cWORWaterRate(i))
                            Else
                                .Series("Cumulative WOR Analysis Water Rate").Points.AddXY(calc_cWORMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                ElseIf cboChartPred.SelectedIndex = 3 Then

                    ' Liquid branch: as with water, only the three method series can appear.
                    .Series("Time Analysis Oil Rate").Enabled = False
                    .Series("Time Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Analysis Gas Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Oil Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Oil Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Water Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Water Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Water Rate").Enabled = False
                    .Series("Cumulative Oilcut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative Watercut Analysis Liquid Rate").Enabled = False
                    .Series("Cumulative WOR Analysis Liquid Rate").Enabled = False

                    .Series("Oil Rate History").Enabled = False
                    .Series("Gas Rate History").Enabled = False
                    .Series("Water Rate History").Enabled = False
                    .Series("Liquid Rate History").Enabled = True

                    ' Liquid history is read from LiquidRate as stored; it is not summed here from
                    ' the oil and water history.
                    For i = 1 To HistPoints
                        If LiquidRate(i) > 0 Then
                            .Series("Liquid Rate History").Points.AddXY(CalcMonths(i), LiquidRate(i))
                        Else
                            .Series("Liquid Rate History").Points.AddXY(CalcMonths(i), Double.NaN)
                        End If
                    Next

                    ' Liquid results are built here rather than stored: each point is the method's
                    ' oil rate plus its water rate at the same index.
                    .Series("Cumulative Oilcut Analysis Liquid Rate").Enabled = CalcCumOilcut
                    If CalcCumOilcut Then
                        For i = 0 To ccOilcutMonths
                            ' The test is on the sum, so one negative part can still yield a
                            ' plotted point: oil 120 and water 30 plot 150, oil 0 and water 0 give
                            ' NaN, and oil -5 with water 10 plots 5.
                            If calc_cOilcutOilRate(i) + calc_cOilcutWaterRate(i) > 0 Then
                                .Series("Cumulative Oilcut Analysis Liquid Rate").Points.AddXY(calc_cOilcutMonth(i), calc_cOilcutOilRate(i) + calc_cOilcutWaterRate(i))
                            Else
                                .Series("Cumulative Oilcut Analysis Liquid Rate").Points.AddXY(calc_cOilcutMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    ' Watercut liquid sums calc_cWatercutOilRate and calc_cWatercutWaterRate per
                    ' index over 0 to ccWatercutMonths.
                    .Series("Cumulative Watercut Analysis Liquid Rate").Enabled = CalcCumWatercut
                    If CalcCumWatercut Then
                        For i = 0 To ccWatercutMonths
                            If calc_cWatercutOilRate(i) + calc_cWatercutWaterRate(i) > 0 Then
                                .Series("Cumulative Watercut Analysis Liquid Rate").Points.AddXY(calc_cWatercutMonth(i), calc_cWatercutOilRate(i) + calc_cWatercutWaterRate(i))
                            Else
                                .Series("Cumulative Watercut Analysis Liquid Rate").Points.AddXY(calc_cWatercutMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                    ' WOR liquid, summed the same way over 0 to ccWORMonths.
                    .Series("Cumulative WOR Analysis Liquid Rate").Enabled = CalcCumWOR
                    If CalcCumWOR Then
                        For i = 0 To ccWORMonths
                            If calc_cWOROilRate(i) + calc_cWORWaterRate(i) > 0 Then
                                .Series("Cumulative WOR Analysis Liquid Rate").Points.AddXY(calc_cWORMonth(i), calc_cWOROilRate(i) + calc_cWORWaterRate(i))
                            Else
                                .Series("Cumulative WOR Analysis Liquid Rate").Points.AddXY(calc_cWORMonth(i), Double.NaN)
                            End If
                        Next
                    End If

                End If

                ' Once all points are in, the chart is marked for redraw.
                .Invalidate()
                ' Automatically calculated chart values, such as axis scales, are reset so they
                ' are worked out again for the new points.
                .ResetAutoValues()
                ' Repaints at once instead of waiting for the next paint message.
                .Refresh()
                ' Made visible last, which also undoes the hide done by the handler after an
                ' earlier failed call.
                .Visible = True
            End With

        Catch ex As Exception
            ' On any error the chart is hidden rather than left showing a half-built set of
            ' series, and the message is shown with the form's title as caption. The error is not
            ' rethrown, so callers cannot tell that the drawing failed.
            chartPrediction.Visible = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

End Class
