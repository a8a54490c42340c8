' Switches the cumulative chart between six views (oil rate, gas rate, oilcut, watercut, water oil
' ratio, and watercut against Np / N) when the user picks one in cboChartCumulative. The handler
' sets one primary display flag per view, sets the axis formats, limits and unit-dependent titles,
' and calls SetupCumChart with a view code from 1 to 6. It then enables each named series only
' when its flag is set and its matching Sum2 total is above zero. Last, it picks the secondary Y
' axis title from the first set secondary flag and redraws the chart.
Imports C1.Win.C1FlexGrid
Imports System.Runtime.Serialization.Formatters.Binary
Imports UKFields.Shared_Variables


Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Primary display flags. Each branch of the selection handler sets exactly one of Disp2Oil,
    ''' Disp2Gas, Disp2Oilcut2, Disp2Watercut2, Disp2WOR2 and Disp2Watercut3 to True and the other
    ''' five to False. Disp2Voidage is only read here, to gate the voidage series and the secondary
    ''' axis title.
    ''' </summary>
    Dim Disp2Oilcut2 As Boolean
    Dim Disp2Watercut2 As Boolean
    Dim Disp2WOR2 As Boolean
    Dim Disp2Watercut3 As Boolean
    Dim Disp2Oil As Boolean
    Dim Disp2Gas As Boolean
    Dim Disp2Voidage As Boolean

    ''' <summary>
    ''' Series totals used as gates. A series is enabled only when its total is strictly greater
    ''' than zero, so a zero or negative total keeps it hidden whatever its display flag says.
    ''' </summary>
    Dim Sum2OilRate As Double
    Dim Sum2GasRate As Double
    Dim Sum2OCUT As Double
    Dim Sum2WCUT As Double
    Dim Sum2WOR As Double
    Dim Sum2GOR As Double
    Dim Sum2CGR As Double
    Dim Sum2WGR As Double

    ''' <summary>
    ''' Maps the combo index to a view: 0 oil rate, 1 gas rate, 2 oilcut, 3 watercut, 4 water oil
    ''' ratio, 5 watercut against Np / N. An index outside 0 to 5, such as -1 when nothing is
    ''' selected, matches no branch. In that case the flags keep their previous values, but the
    ''' series gating and redraw below still run.
    ''' </summary>
    Private Sub cboChartCumulative_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChartCumulative.SelectedIndexChanged
        Try


            Dim xTitle As String
            Dim yTitle As String

            ' The voidage series is switched off first. It comes back on only near the end, and
            ' only when Disp2Voidage is set and SumCumWI is positive.
            If (chartCumulative.Series.GetIndex("Cumulative Voidage Replacement") > -1) Then
                chartCumulative.Series("Cumulative Voidage Replacement").Enabled = False
            End If

            ' Reloads the unit choice on every change, so a settings change takes effect at the
            ' next selection. A value of 0 gives field units (bbls, Mcf); any other value gives
            ' metric (m³, km³).
            UKFieldsUnits = My.Settings.UKFieldsUnits 'UK or Metric units

            If cboChartCumulative.SelectedIndex = 0 Then
                grpCumulative.Enabled = True
                grpWaterProduction.Enabled = False
                grpCumulative.Text = "Oil Rate"

                Disp2Oil = True
                Disp2Gas = False
                Disp2Oilcut2 = False
                Disp2Watercut2 = False
                Disp2WOR2 = False
                Disp2Watercut3 = False

                ' "#,#" shows whole numbers with thousands separators, so a rate of 12345.6 is
                ' labelled 12,346.
                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                ' In the chart control a NaN axis limit means automatic scaling, so the rate views
                ' let the Y range follow the data.
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = Double.NaN

                ' Example: with units 0, the oil view is titled "Oil Production Rate [bbls/d]"
                ' against "Cumulative Oil Production [bbls]". With units 1 it uses m³/d and m³.
                If UKFieldsUnits = 0 Then
                    yTitle = "Oil Production Rate [bbls/d]"
                    xTitle = "Cumulative Oil Production [bbls]"
                Else
                    yTitle = "Oil Production Rate [m³/d]"
                    xTitle = "Cumulative Oil Production [m³]"
                End If
                chartCumulative.ChartAreas("Default").AxisY.Title = yTitle
                chartCumulative.ChartAreas("Default").AxisX.Title = xTitle
                ' The view code passed here matches the branch (1 to 6). It is called after the
                ' flags and axis settings are set and before the series gating below.
                SetupCumChart(1)

            ElseIf cboChartCumulative.SelectedIndex = 1 Then
                grpCumulative.Enabled = True
                grpWaterProduction.Enabled = False
                grpCumulative.Text = "Gas Rate"

                Disp2Oil = False
                Disp2Gas = True
                Disp2Oilcut2 = False
                Disp2Watercut2 = False
                Disp2WOR2 = False
                Disp2Watercut3 = False

                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = Double.NaN

                If UKFieldsUnits = 0 Then
                    yTitle = "Gas Production Rate [Mcf/d]"
                    xTitle = "Cumulative Gas Production [Mcf]"
                Else
                    yTitle = "Gas Production Rate [km³/d]"
                    xTitle = "Cumulative Gas Production [km³]"
                End If
                chartCumulative.ChartAreas("Default").AxisY.Title = yTitle
                chartCumulative.ChartAreas("Default").AxisX.Title = xTitle
                SetupCumChart(2)

            ElseIf cboChartCumulative.SelectedIndex = 2 Then
                grpCumulative.Enabled = True
                grpWaterProduction.Enabled = False
                grpCumulative.Text = "Oilcut"

                Disp2Oil = False
                Disp2Gas = False
                Disp2Oilcut2 = True
                Disp2Watercut2 = False
                Disp2WOR2 = False
                Disp2Watercut3 = False

                ' Cuts are fractions, so four decimals are shown and the Y maximum is fixed at 1
                ' while the minimum stays automatic.
                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "F4"
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = 1

                ' The cut and ratio views keep cumulative oil on X, with units by setting. Their Y
                ' titles carry no unit.
                If UKFieldsUnits = 0 Then
                    xTitle = "Cumulative Oil Production [bbls]"
                Else
                    xTitle = "Cumulative Oil Production [m³]"
                End If

                chartCumulative.ChartAreas("Default").AxisY.Title = "Oilcut"
                chartCumulative.ChartAreas("Default").AxisX.Title = xTitle

                SetupCumChart(3)
            ElseIf cboChartCumulative.SelectedIndex = 3 Then
                grpCumulative.Enabled = True
                grpWaterProduction.Enabled = False
                grpCumulative.Text = "Watercut"

                Disp2Oil = False
                Disp2Gas = False
                Disp2Oilcut2 = False
                Disp2Watercut2 = True
                Disp2WOR2 = False
                Disp2Watercut3 = False

                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "F4"
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = 1

                If UKFieldsUnits = 0 Then
                    xTitle = "Cumulative Oil Production [bbls]"
                Else
                    xTitle = "Cumulative Oil Production [m³]"
                End If

                chartCumulative.ChartAreas("Default").AxisY.Title = "Watercut"
                chartCumulative.ChartAreas("Default").AxisX.Title = xTitle

                SetupCumChart(4)
            ElseIf cboChartCumulative.SelectedIndex = 4 Then
                grpCumulative.Enabled = True
                grpWaterProduction.Enabled = False
                grpCumulative.Text = "Water Oil Ratio"

                Disp2Oil = False
                Disp2Gas = False
                Disp2Oilcut2 = False
                Disp2Watercut2 = False
                Disp2WOR2 = True
                Disp2Watercut3 = False

                ' The water oil ratio is not bounded by 1, so the Y maximum goes back to automatic
                ' and two decimals are shown.
                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "F2"
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = Double.NaN

                If UKFieldsUnits = 0 Then
                    xTitle = "Cumulative Oil Production [bbls]"
                Else
                    xTitle = "Cumulative Oil Production [m³]"
                End If

                chartCumulative.ChartAreas("Default").AxisY.Title = "Water Oil Ratio"
                chartCumulative.ChartAreas("Default").AxisX.Title = xTitle

                SetupCumChart(5)
            ElseIf cboChartCumulative.SelectedIndex = 5 Then
                ' Only this view swaps the enabled control groups, disabling grpCumulative and
                ' enabling grpWaterProduction. All other views do the reverse.
                grpCumulative.Enabled = False
                grpWaterProduction.Enabled = True

                Disp2Oil = False
                Disp2Gas = False
                Disp2Oilcut2 = False
                Disp2Watercut2 = False
                Disp2WOR2 = False
                Disp2Watercut3 = True

                chartCumulative.ChartAreas("Default").AxisY.LabelStyle.Format = "F4"
                ' X here is the dimensionless ratio Np / N, shown with four decimals rather than
                ' as a cumulative volume, so xTitle is not used.
                chartCumulative.ChartAreas("Default").AxisX.LabelStyle.Format = "F4"

                chartCumulative.ChartAreas("Default").AxisY.Title = "Watercut"
                chartCumulative.ChartAreas("Default").AxisX.Title = "Np / N"

                chartCumulative.ChartAreas("Default").AxisX.Minimum = 0
                chartCumulative.ChartAreas("Default").AxisY.Minimum = Double.NaN
                chartCumulative.ChartAreas("Default").AxisY.Maximum = 1

                SetupCumChart(6)
            End If

            ' Each block runs only if the series exists, since indexing the series collection by a
            ' missing name would throw and land in the Catch.
            With chartCumulative
                'Force series to disable if summation of the user selected series equals zero
                If (.Series.GetIndex("Oil Rate") > -1) Then
                    If Sum2OilRate > 0 Then
                        .Series("Oil Rate").Enabled = Disp2Oil
                    Else
                        .Series("Oil Rate").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("Gas Rate") > -1) Then
                    If Sum2GasRate > 0 Then
                        .Series("Gas Rate").Enabled = Disp2Gas
                    Else
                        .Series("Gas Rate").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("Oilcut1") > -1) Then
                    If Sum2OCUT > 0 Then
                        .Series("Oilcut1").Enabled = Disp2Oilcut2
                    Else
                        .Series("Oilcut1").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("Watercut1") > -1) Then
                    If Sum2WCUT > 0 Then
                        .Series("Watercut1").Enabled = Disp2Watercut2
                    Else
                        .Series("Watercut1").Enabled = False
                    End If
                End If

                ' Watercut2 is the watercut series for the Np / N view. It shares the Sum2WCUT
                ' gate with Watercut1 but follows Disp2Watercut3.
                If (.Series.GetIndex("Watercut2") > -1) Then
                    If Sum2WCUT > 0 Then
                        .Series("Watercut2").Enabled = Disp2Watercut3
                    Else
                        .Series("Watercut2").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("WOR1") > -1) Then
                    If Sum2WOR > 0 Then
                        .Series("WOR1").Enabled = Disp2WOR2
                    Else
                        .Series("WOR1").Enabled = False
                    End If
                End If

                ' These secondary-axis series follow flags that this handler reads but does not
                ' set, so they keep whatever state those flags already hold.
                If (.Series.GetIndex("Oilcut") > -1) Then               'force to false as it is empty
                    If Sum2OCUT > 0 Then
                        .Series("Oilcut").Enabled = Disp2Oilcut
                    Else
                        .Series("Oilcut").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("Watercut") > -1) Then               'force to false as it is empty
                    If Sum2WCUT > 0 Then
                        .Series("Watercut").Enabled = Disp2Watercut
                    Else
                        .Series("Watercut").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("WOR") > -1) Then               'force to false as it is empty
                    If Sum2WOR > 0 Then
                        .Series("WOR").Enabled = Disp2WOR
                    Else
                        .Series("WOR").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("GOR") > -1) Then               'force to false as it is empty
                    If Sum2GOR > 0 Then
                        .Series("GOR").Enabled = Disp2GOR
                    Else
                        .Series("GOR").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("CGR") > -1) Then               'force to false as it is empty
                    If Sum2CGR > 0 Then
                        .Series("CGR").Enabled = Disp2CGR
                    Else
                        .Series("CGR").Enabled = False
                    End If
                End If

                If (.Series.GetIndex("WGR") > -1) Then               'force to false as it is empty
                    If Sum2WGR > 0 Then
                        .Series("WGR").Enabled = Disp2WGR
                    Else
                        .Series("WGR").Enabled = False
                    End If
                End If

                ' The first set flag wins in this order: oilcut, watercut, WOR, GOR, CGR, WGR,
                ' voidage. If none is set, the secondary Y title is cleared.
                If Disp2Oilcut Then
                    .ChartAreas("Default").AxisY2.Title = "Oilcut"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F4"

                ElseIf Disp2Watercut Then
                    .ChartAreas("Default").AxisY2.Title = "Watercut"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F4"

                ElseIf Disp2WOR Then
                    .ChartAreas("Default").AxisY2.Title = "Water Oil Ratio"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"

                ElseIf Disp2GOR Then
                    .ChartAreas("Default").AxisY2.Title = "Gas Oil Ratio"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"

                ElseIf Disp2CGR Then
                    .ChartAreas("Default").AxisY2.Title = "Condensate Gas Ratio"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"

                ElseIf Disp2WGR Then
                    .ChartAreas("Default").AxisY2.Title = "Water Gas Ratio"
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"

                ElseIf Disp2Voidage Then
                    ' The voidage axis is forced back to a linear scale. The two context menu
                    ' checks are updated to match, so the menu does not show a log scale that is
                    ' no longer applied.
                    ChartCum_AxisYScale = "Linear"
                    .ChartAreas("Default").AxisY2.Logarithmic = False
                    cmnu2YAxisLinear.Checked = True
                    cmnu2YAxisLog.Checked = False

                    .ChartAreas("Default").AxisY2.Title = "Cumulative Voidage Replacement"
                    ' Voidage is a cumulative volume, so it uses thousands separators rather than
                    ' decimals.
                    .ChartAreas("Default").AxisY2.LabelStyle.Format = "#,#"
                Else
                    .ChartAreas("Default").AxisY2.Title = ""
                End If

                'Force series to disable if summation of the user selected series equals zero
                If (.Series.GetIndex("Cumulative Voidage Replacement") > -1) Then
                    If SumCumWI > 0 Then
                        .Series("Cumulative Voidage Replacement").Enabled = Disp2Voidage
                    Else
                        .Series("Cumulative Voidage Replacement").Enabled = False
                    End If
                End If

                ' ResetAutoValues makes the chart recompute its automatic axis ranges now that
                ' series have been enabled or disabled. Without it, the old auto limits could
                ' remain.
                .Visible = True
                .Invalidate()
                .ResetAutoValues()
                .Refresh()
            End With
        Catch ex As Exception
            ' On any error the chart is hidden rather than left half configured, and the message
            ' is shown using the form title as the caption.
            chartCumulative.Visible = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub

End Class
