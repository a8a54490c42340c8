' Rebuilds the cumulative-production chart on the main form from 1-based arrays of rates, cuts,
' ratios and cumulative volumes held elsewhere on the form. The single method first removes every
' series it owns. When there are points, it recreates those series, plots each positive value
' against cumulative oil or gas, and totals each quantity in form-level fields. Each Disp2 display
' flag is then combined with its total, so a series switched on by its flag is still hidden when
' its total is not above zero. Any exception hides the chart and shows the message.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'display 

    Private Sum2WaterRate As Double
    ''' <summary>
    ''' Running totals cleared at the start of every rebuild in chartCumulative_AddXY, together with
    ''' the other Sum2 fields declared elsewhere on the form.
    ''' </summary>
    Private Sum2LiqRate As Double
    Private Sum2WIRate As Double


    ''' <summary>
    ''' NoPoints is the count of valid entries in the data arrays, read from index 1 through
    ''' NoPoints, so entry kk of every array must describe the same step. With NoPoints of zero or
    ''' less, the owned series are only removed: nothing is added and the chart's Visible state is
    ''' left as it was.
    ''' </summary>
    Private Sub chartCumulative_AddXY(ByVal NoPoints As Integer)
        Try
            'Update chartCumulative with the given data set
            Dim kk As Integer, InPlace As Double

            'remove series if they exist
            If chartCumulative.Series.GetIndex("Oil Rate") > -1 Then
                ' Each removal runs before any series is added, so a repeat call starts from empty
                ' series and no points survive from the previous call. The three regression series
                ' near the end of this list are cleared here but never recreated by this method.
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Oil Rate"))
            End If
            If chartCumulative.Series.GetIndex("Gas Rate") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Gas Rate"))
            End If
            If chartCumulative.Series.GetIndex("Oilcut1") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Oilcut1"))
            End If
            If chartCumulative.Series.GetIndex("Watercut1") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Watercut1"))
            End If
            If chartCumulative.Series.GetIndex("WOR1") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("WOR1"))
            End If
            If chartCumulative.Series.GetIndex("Oilcut") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Oilcut"))
            End If
            If chartCumulative.Series.GetIndex("Watercut") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Watercut"))
            End If
            If chartCumulative.Series.GetIndex("Watercut2") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Watercut2"))
            End If
            If chartCumulative.Series.GetIndex("WOR") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("WOR"))
            End If
            If chartCumulative.Series.GetIndex("GOR") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("GOR"))
            End If
            If chartCumulative.Series.GetIndex("CGR") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("CGR"))
            End If
            If chartCumulative.Series.GetIndex("WGR") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("WGR"))
            End If
            If chartCumulative.Series.GetIndex("Cumulative Voidage Replacement") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Cumulative Voidage Replacement"))
            End If
            If chartCumulative.Series.GetIndex("Decline Regression") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Decline Regression"))
            End If
            If chartCumulative.Series.GetIndex("Decline Regression2") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Decline Regression2"))
            End If
            If chartCumulative.Series.GetIndex("Watercut Regression") > -1 Then
                chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Watercut Regression"))
            End If

            ' Everything from here to the end of the Try depends on at least one point, including
            ' the in-place lookup OilCum(NoPoints).
            If NoPoints > 0 Then
                With chartCumulative
                    ' Every series is first given its flag-based Enabled state; that state is
                    ' decided again after the loop, once the totals are known.
                    .Series.Add("Oil Rate")
                    With .Series("Oil Rate")
                        ' Double x values let the chart place points by cumulative volume rather
                        ' than by date or category.
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerOilRate
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorOilRate
                        .Enabled = Disp2Oil
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    ' Gas Rate is the one rate series that the loop plots against GasCum rather
                    ' than OilCum.
                    .Series.Add("Gas Rate")
                    With .Series("Gas Rate")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerGasRate
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorGasRate
                        .Enabled = Disp2Gas
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    ' Oilcut1, Watercut1, Watercut2 and WOR1 stay on the primary y axis with the
                    ' rates, while Oilcut, Watercut, WOR and the ratio series further down go on
                    ' the secondary axis. Each primary/secondary pair gets the same points, and
                    ' separate Disp2 flags pick which copy shows.
                    .Series.Add("Oilcut1")
                    With .Series("Oilcut1")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerOilcut
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorOilcut
                        .Enabled = Disp2Oilcut2
                        .ShadowOffset = SeriesShadowOffset
                        ' LegendText replaces the internal series name, so this primary-axis copy
                        ' reads the same in the legend as its secondary-axis twin.
                        .LegendText = "Oilcut"
                    End With

                    .Series.Add("Watercut1")
                    With .Series("Watercut1")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWatercut
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWatercut
                        .Enabled = Disp2Watercut2
                        .ShadowOffset = SeriesShadowOffset
                        .LegendText = "Watercut"
                    End With

                    ' Watercut2 shares watercut's marker and colour but takes its x values as a
                    ' fraction of InPlace rather than raw cumulative oil, and only oil fields give
                    ' it points.
                    .Series.Add("Watercut2")
                    With .Series("Watercut2")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWatercut
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWatercut
                        .Enabled = Disp2Watercut3
                        .ShadowOffset = SeriesShadowOffset
                        .LegendText = "Watercut"
                    End With

                    ' WOR1 is the primary-axis copy of WOR and is labelled WOR in the legend.
                    .Series.Add("WOR1")
                    With .Series("WOR1")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWOR
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWOR
                        .Enabled = Disp2WOR2
                        .ShadowOffset = SeriesShadowOffset
                        .LegendText = "WOR"
                    End With

                    .Series.Add("Oilcut")
                    With .Series("Oilcut")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        ' Oilcut and each series after it sit on the secondary y axis, so their
                        ' scale is set apart from the rates on the primary axis.
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerOilcut
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorOilcut
                        .Enabled = Disp2Oilcut
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    .Series.Add("Watercut")
                    With .Series("Watercut")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWatercut
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWatercut
                        .Enabled = Disp2Watercut
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    .Series.Add("WOR")
                    With .Series("WOR")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWOR
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWOR
                        .Enabled = Disp2WOR
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    .Series.Add("GOR")
                    With .Series("GOR")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerGOR
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorGOR
                        .Enabled = Disp2GOR
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    ' CGR and WGR are plotted against cumulative gas in the loop, unlike GOR,
                    ' which uses cumulative oil.
                    .Series.Add("CGR")
                    With .Series("CGR")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerCGR
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorCGR
                        .Enabled = Disp2CGR
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    .Series.Add("WGR")
                    With .Series("WGR")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWGR
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWGR
                        .Enabled = Disp2WGR
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    ' The voidage series uses the water-injection marker and colour settings, and
                    ' its visibility after the loop depends on the oil rate total.
                    .Series.Add("Cumulative Voidage Replacement")
                    With .Series("Cumulative Voidage Replacement")
                        .XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
                        .YAxisType = Dundas.Charting.WinControl.AxisType.Secondary
                        .ShowInLegend = True
                        .Type = Dundas.Charting.WinControl.SeriesChartType.Line
                        .MarkerStyle = SelectMarkerWatInjCum
                        .BorderWidth = 2
                        .MarkerSize = MarkerSize
                        .Color = SelectColorWatInjCum
                        .Enabled = Disp2Voidage
                        .ShadowOffset = SeriesShadowOffset
                    End With

                    'InPlace (OOIP or OGIP)
                    If Val(txtInPlace.Text) > 0 Then
                        ' The text box holds the in-place volume in millions, so an entry of 2.5
                        ' gives 2,500,000.
                        InPlace = Val(txtInPlace.Text) * (1000000)
                    Else
                        ' With no in-place volume entered, or text that reads as none, the last
                        ' cumulative oil value is used instead, so Watercut2 runs from 0 to 1 as a
                        ' fraction of final recovery. For example, 100,000 produced out of a final
                        ' 400,000 plots at x = 0.25. A field with no oil yet gets no such points.
                        InPlace = OilCum(NoPoints)
                    End If

                    'initialize
                    Sum2OilRate = 0.0
                    ' These totals are fields, so they are reset here before the loop; otherwise
                    ' they would keep adding to values left over from the previous call.
                    Sum2GasRate = 0.0
                    Sum2WaterRate = 0.0
                    Sum2LiqRate = 0.0
                    Sum2WIRate = 0.0
                    Sum2OCUT = 0.0
                    Sum2WCUT = 0.0
                    Sum2WOR = 0.0
                    Sum2GOR = 0.0
                    Sum2CGR = 0.0
                    Sum2WGR = 0.0

                    'Do Summation Stats on arrays
                    For kk = 1 To NoPoints
                        ' A point is added only when its y value is above zero, so zero or
                        ' negative entries leave no point and the line joins straight across them.
                        ' For example, oil rates of 50, 0 and 40 produce two points, joined
                        ' directly from the first cumulative value to the third.
                        If OilRate(kk) > 0 Then .Series("Oil Rate").Points.AddXY(OilCum(kk), OilRate(kk))
                        If GasRate(kk) > 0 Then .Series("Gas Rate").Points.AddXY(GasCum(kk), GasRate(kk))
                        If OCUT(kk) > 0 Then .Series("Oilcut1").Points.AddXY(OilCum(kk), OCUT(kk))
                        If WCUT(kk) > 0 Then .Series("Watercut1").Points.AddXY(OilCum(kk), WCUT(kk))
                        If WOR(kk) > 0 Then .Series("WOR1").Points.AddXY(OilCum(kk), WOR(kk))
                        If OCUT(kk) > 0 Then .Series("Oilcut").Points.AddXY(OilCum(kk), OCUT(kk))
                        If WCUT(kk) > 0 Then .Series("Watercut").Points.AddXY(OilCum(kk), WCUT(kk))
                        If WOR(kk) > 0 Then .Series("WOR").Points.AddXY(OilCum(kk), WOR(kk))
                        If GOR(kk) > 0 Then .Series("GOR").Points.AddXY(OilCum(kk), GOR(kk))
                        ' CGR and WGR take GasCum as x, matching Gas Rate, so gas-based series
                        ' line up along cumulative gas.
                        If CGR(kk) > 0 Then .Series("CGR").Points.AddXY(GasCum(kk), CGR(kk))
                        If WGR(kk) > 0 Then .Series("WGR").Points.AddXY(GasCum(kk), WGR(kk))
                        If VoidCum(kk) > 0 Then .Series("Cumulative Voidage Replacement").Points.AddXY(OilCum(kk), VoidCum(kk))
                        ' Three conditions must all hold: positive watercut, the field-type box
                        ' reading exactly Oil, and a positive InPlace, which also guards the
                        ' division. Example: OilCum 500,000 with InPlace 2,000,000 plots at x =
                        ' 0.25.
                        If WCUT(kk) > 0 And txtFieldType.Text = "Oil" And InPlace > 0 Then .Series("Watercut2").Points.AddXY(OilCum(kk) / InPlace, WCUT(kk))

                        ' The totals add every value, including zeros and negatives, unlike the
                        ' point filter above. A series can therefore have plotted points and still
                        ' be hidden: WCUT values of 0.1, 0.2 and -0.5 sum to -0.2, which turns
                        ' both watercut copies off.
                        Sum2OilRate += OilRate(kk)
                        Sum2GasRate += GasRate(kk)
                        Sum2OCUT += OCUT(kk)
                        Sum2WCUT += WCUT(kk)
                        Sum2WOR += WOR(kk)
                        Sum2GOR += GOR(kk)
                        Sum2CGR += CGR(kk)
                        Sum2WGR += WGR(kk)
                    Next

                    'If zero then hide series
                    If .Series.GetIndex("Oil Rate") > -1 Then
                        ' A positive total restores the user's display flag; any other total
                        ' forces the series off, whatever the flag says.
                        If Sum2OilRate > 0 Then
                            .Series("Oil Rate").Enabled = Disp2Oil
                        Else
                            .Series("Oil Rate").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Gas Rate") > -1 Then
                        If Sum2GasRate > 0 Then
                            .Series("Gas Rate").Enabled = Disp2Gas
                        Else
                            .Series("Gas Rate").Enabled = False
                        End If
                    End If
                    ' The oilcut and watercut pairs share one total each, so both copies of a pair
                    ' are enabled or forced off together, subject to their own flags.
                    If .Series.GetIndex("Oilcut1") > -1 Then
                        If Sum2OCUT > 0 Then
                            .Series("Oilcut1").Enabled = Disp2Oilcut2
                        Else
                            .Series("Oilcut1").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Watercut1") > -1 Then
                        If Sum2WCUT > 0 Then
                            .Series("Watercut1").Enabled = Disp2Watercut2
                        Else
                            .Series("Watercut1").Enabled = False
                        End If
                    End If
                    ' Watercut2 uses the plain watercut total. In a non-oil field with positive
                    ' watercut, it is enabled by its flag even though the loop gave it no points.
                    If .Series.GetIndex("Watercut2") > -1 Then
                        If Sum2WCUT > 0 Then
                            .Series("Watercut2").Enabled = Disp2Watercut3
                        Else
                            .Series("Watercut2").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("WOR1") > -1 Then
                        If Sum2WOR > 0 Then
                            .Series("WOR1").Enabled = Disp2WOR2
                        Else
                            .Series("WOR1").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Oilcut") > -1 Then
                        If Sum2OCUT > 0 Then
                            .Series("Oilcut").Enabled = Disp2Oilcut
                        Else
                            .Series("Oilcut").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Watercut") > -1 Then
                        If Sum2WCUT > 0 Then
                            .Series("Watercut").Enabled = Disp2Watercut
                        Else
                            .Series("Watercut").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("WOR") > -1 Then
                        If Sum2WOR > 0 Then
                            .Series("WOR").Enabled = Disp2WOR
                        Else
                            .Series("WOR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("GOR") > -1 Then
                        If Sum2GOR > 0 Then
                            .Series("GOR").Enabled = Disp2GOR
                        Else
                            .Series("GOR").Enabled = False
                        End If
                    End If
                    ' CGR and WGR are judged on their own totals, independent of the gas rate
                    ' total.
                    If .Series.GetIndex("CGR") > -1 Then
                        If Sum2CGR > 0 Then
                            .Series("CGR").Enabled = Disp2CGR
                        Else
                            .Series("CGR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("WGR") > -1 Then
                        If Sum2WGR > 0 Then
                            .Series("WGR").Enabled = Disp2WGR
                        Else
                            .Series("WGR").Enabled = False
                        End If
                    End If
                    If .Series.GetIndex("Cumulative Voidage Replacement") > -1 Then
                        ' Visibility here follows the oil rate total rather than any voidage
                        ' total, so voidage points are hidden whenever the oil rate total is zero
                        ' or less.
                        If Sum2OilRate > 0 Then
                            .Series("Cumulative Voidage Replacement").Enabled = Disp2Voidage
                        Else
                            .Series("Cumulative Voidage Replacement").Enabled = False
                        End If
                    End If

                    ' Invalidate and Refresh redraw the control. ResetAutoValues runs between them
                    ' so that automatic values such as axis ranges are recalculated from the new
                    ' points and not kept from the previous data.
                    .Invalidate()
                    .ResetAutoValues()
                    .Refresh()
                    ' Visible is set back to true here because the error path below hides the
                    ' chart, and only a successful rebuild shows it again.
                    .Visible = True
                End With
            End If

        Catch ex As Exception
            ' Any failure ends here, for example an array with fewer than NoPoints + 1 elements.
            ' Series and points added before the failure stay in the collection, but the chart is
            ' hidden until a later call succeeds. The message box uses the form's own title as its
            ' caption.
            chartCumulative.Visible = False
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub


End Class
