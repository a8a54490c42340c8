Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Dim DispOil As Boolean
    Dim DispGas As Boolean
    Dim DispWater As Boolean
    Dim DispLiquid As Boolean
    Dim DispWINJ As Boolean
    Dim SumOilRate As Double
    Dim SumGasRate As Double
    Dim SumWaterRate As Double
    Dim SumLiqRate As Double
    Dim SumWIRate As Double
    Dim SumCumOil As Double
    Dim SumCumGas As Double
    Dim SumCumWater As Double
    Dim SumCumLiq As Double
    Dim SumCumWI As Double
    Dim SumOCUT As Double
    Dim SumWCUT As Double
    Dim SumWOR As Double
    Dim SumGOR As Double
    Dim SumCGR As Double
    Dim SumWGR As Double
    Dim nValueOil As Double
    Dim nValueGas As Double
    Dim DValueOil As Double
    Dim DValueGas As Double

    Friend WithEvents txtPFinalRateGas As System.Windows.Forms.TextBox
    Friend WithEvents txtPnValueGas As System.Windows.Forms.TextBox
    Friend WithEvents txtPaValueGas As System.Windows.Forms.TextBox
    Friend WithEvents txtPFinalRateOil As System.Windows.Forms.TextBox
    Friend WithEvents txtPnValueOil As System.Windows.Forms.TextBox
    Friend WithEvents txtPaValueOil As System.Windows.Forms.TextBox

    '================================================================================================================================
    '================================================================================================================================
    '===================================================== DCA Tab Control Items ====================================================
    Private Sub cboChartTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboChartTime.SelectedIndexChanged
        Try
            Dim Title As String
            Dim VoidageSeriesIndex As Integer
            ' The voidage series is turned off before any branch runs, so it comes back only
            ' through the check at the end, which needs both DispVoidage and SumCumWI > 0.
            VoidageSeriesIndex = chartTime.Series.GetIndex("Cumulative Voidage Replacement")
            If VoidageSeriesIndex > -1 Then
                chartTime.Series("Cumulative Voidage Replacement").Enabled = False
            End If
            ' The units setting is read again on every selection, so a changed setting shows up
            ' the next time the chart is switched. 0 means field units; any other value gives
            ' metric titles.
            UKFieldsUnits = My.Settings.UKFieldsUnits
            ' The primary axis format is reset on each switch. With "#,#" a zero value prints as
            ' an empty label, not "0".
            chartTime.ChartAreas("Default").AxisY.LabelStyle.Format = "#,#"
            ' Indexes 0 to 4 map to oil, gas, water, liquid and water injection. Any other index,
            ' such as -1, leaves the Disp flags and titles as they were, but the visibility pass
            ' below still runs.
            If cboChartTime.SelectedIndex = 0 Then 'Oil
                DispOil = True
                DispGas = False
                DispWater = False
                DispLiquid = False
                DispWINJ = False
                If UKFieldsUnits = 0 Then
                    Title = "Oil Production Rate [bbls/d]"
                    lblUltRecovery.Text = "Ultimate Recovery [mmstb]"
                Else
                    Title = "Oil Production Rate [m³/d]"
                    lblUltRecovery.Text = "Ultimate Recovery [Mm³]"
                End If
                chartTime.ChartAreas("Default").AxisY.Title = Title
                ' The combo order is Exponential = 0, Harmonic = 1, Hyperbolic = 2, which is not
                ' the order tested here. A type other than these three leaves the current
                ' selection unchanged.
                If DecTypeOil = "Exponential" Then
                    cboPDeclineOil.SelectedIndex = 0
                ElseIf DecTypeOil = "Hyperbolic" Then
                    cboPDeclineOil.SelectedIndex = 2
                ElseIf DecTypeOil = "Harmonic" Then
                    cboPDeclineOil.SelectedIndex = 1
                End If
                ' A stored value of zero or less counts as "not set" and shows an empty box rather
                ' than 0. The Double goes into Text through implicit conversion, so it is
                ' formatted with the current culture.
                If DValueOil > 0 Then
                    txtPaValueOil.Text = DValueOil
                Else
                    txtPaValueOil.Text = ""
                End If
                If nValueOil > 0 Then
                    txtPnValueOil.Text = nValueOil
                Else
                    txtPnValueOil.Text = ""
                End If
                ' PredQpiOil is used directly as an item index. Any value outside -1 to
                ' Items.Count - 1 throws, and the Catch below then hides the chart.
                cboPInitRateOil.SelectedIndex = PredQpiOil
                If PredQaOil > 0 Then
                    txtPFinalRateOil.Text = PredQaOil
                Else
                    txtPFinalRateOil.Text = ""
                End If
                If UltRecoveryOil > 0 Then
                    txtUltRecovery.Text = UltRecoveryOil
                Else
                    txtUltRecovery.Text = ""
                End If
                ' Only oil and gas have decline inputs and call a setup routine. Water, liquid and
                ' injection instead drop the regression series and clear the fit boxes.
                SetupOilRateChart()
            ElseIf cboChartTime.SelectedIndex = 1 Then 'Gas
                DispOil = False
                DispGas = True
                DispWater = False
                DispLiquid = False
                DispWINJ = False
                If UKFieldsUnits = 0 Then
                    Title = "Gas Production Rate [Mcf/d]"
                    lblUltRecovery.Text = "Ultimate Recovery [bcf]"
                Else
                    Title = "Gas Production Rate [km³/d]"
                    lblUltRecovery.Text = "Ultimate Recovery [Gm³]"
                End If
                chartTime.ChartAreas("Default").AxisY.Title = Title
                ' Same index mapping as for oil: Exponential = 0, Harmonic = 1, Hyperbolic = 2.
                If DecTypeGas = "Exponential" Then
                    cboPDeclineGas.SelectedIndex = 0
                ElseIf DecTypeGas = "Hyperbolic" Then
                    cboPDeclineGas.SelectedIndex = 2
                ElseIf DecTypeGas = "Harmonic" Then
                    cboPDeclineGas.SelectedIndex = 1
                End If
                If DValueGas > 0 Then
                    txtPaValueGas.Text = DValueGas
                Else
                    txtPaValueGas.Text = ""
                End If
                If nValueGas > 0 Then
                    txtPnValueGas.Text = nValueGas
                Else
                    txtPnValueGas.Text = ""
                End If
                ' Same range rule as PredQpiOil. An out-of-range index ends up in the Catch.
                cboPInitRateGas.SelectedIndex = PredQpiGas
                If PredQaGas > 0 Then
                    txtPFinalRateGas.Text = PredQaGas
                Else
                    txtPFinalRateGas.Text = ""
                End If
                If UltRecoveryGas > 0 Then
                    txtUltRecovery.Text = UltRecoveryGas
                Else
                    txtUltRecovery.Text = ""
                End If
                SetupGasRateChart()
            ElseIf cboChartTime.SelectedIndex = 2 Then 'Water
                DispOil = False
                DispGas = False
                DispWater = True
                DispLiquid = False
                DispWINJ = False
                If UKFieldsUnits = 0 Then
                    Title = "Water Production Rate [bbls/d]"
                Else
                    Title = "Water Production Rate [m³/d]"
                End If
                chartTime.ChartAreas("Default").AxisY.Title = Title
                ' Each regression series is looked up before RemoveAt, because a series that was
                ' never added returns -1. A name appears at most once, so one removal clears it.
                If chartTime.Series.GetIndex("Decline Regression") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression"))
                If chartTime.Series.GetIndex("Decline Regression2") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression2"))
                ' These boxes hold decline-fit results, which do not apply to the non-decline
                ' rates. They are cleared so values from the last oil or gas fit are not left
                ' beside this chart.
                txtQi.Text = ""
                txtQf.Text = ""
                txtTime.Text = ""
                txtNp.Text = ""
                txtDeclA.Text = ""
                txtDecln.Text = ""
                txtDeclQa.Text = ""
                txtNpa.Text = ""
                txtTa.Text = ""
            ElseIf cboChartTime.SelectedIndex = 3 Then 'Liquid
                DispOil = False
                DispGas = False
                DispWater = False
                DispLiquid = True
                DispWINJ = False
                If UKFieldsUnits = 0 Then
                    Title = "Liquid Production Rate [bbls/d]"
                Else
                    Title = "Liquid Production Rate [m³/d]"
                End If
                chartTime.ChartAreas("Default").AxisY.Title = Title
                If chartTime.Series.GetIndex("Decline Regression") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression"))
                If chartTime.Series.GetIndex("Decline Regression2") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression2"))
                txtQi.Text = ""
                txtQf.Text = ""
                txtTime.Text = ""
                txtNp.Text = ""
                txtDeclA.Text = ""
                txtDecln.Text = ""
                txtDeclQa.Text = ""
                txtNpa.Text = ""
                txtTa.Text = ""
            ElseIf cboChartTime.SelectedIndex = 4 Then 'Water Injection
                DispOil = False
                DispGas = False
                DispWater = False
                DispLiquid = False
                DispWINJ = True
                If UKFieldsUnits = 0 Then
                    Title = "Water Injection Rate [bbls/d]"
                Else
                    Title = "Water Injection Rate [m³/d]"
                End If
                chartTime.ChartAreas("Default").AxisY.Title = Title
                If chartTime.Series.GetIndex("Decline Regression") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression"))
                If chartTime.Series.GetIndex("Decline Regression2") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression2"))
                txtQi.Text = ""
                txtQf.Text = ""
                txtTime.Text = ""
                txtNp.Text = ""
                txtDeclA.Text = ""
                txtDecln.Text = ""
                txtDeclQa.Text = ""
                txtNpa.Text = ""
                txtTa.Text = ""
            End If

            ' A series is shown only if it exists, its Sum total is above zero, and its Disp flag
            ' is set. A total of zero keeps it hidden whatever the selector says. For example,
            ' with SumGasRate = 0, "Gas Rate" stays off even when gas is picked.
            With chartTime
                If .Series.GetIndex("Oil Rate") > -1 Then
                    If SumOilRate > 0 Then
                        .Series("Oil Rate").Enabled = DispOil
                    Else
                        .Series("Oil Rate").Enabled = False
                    End If
                End If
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
                ' Each cumulative series follows the same Disp flag as its rate, so it appears
                ' with the matching rate chart.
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
                ' This runs after the cumulative series are set and overrides them. When
                ' cumulative display is off, all five stay hidden even if they have data.
                If DispCumulative = False Then
                    If .Series.GetIndex("Cumulative Oil") > -1 Then .Series("Cumulative Oil").Enabled = False
                    If .Series.GetIndex("Cumulative Gas") > -1 Then .Series("Cumulative Gas").Enabled = False
                    If .Series.GetIndex("Cumulative Water") > -1 Then .Series("Cumulative Water").Enabled = False
                    If .Series.GetIndex("Cumulative Liquid") > -1 Then .Series("Cumulative Liquid").Enabled = False
                    If .Series.GetIndex("Cumulative Water Injection") > -1 Then .Series("Cumulative Water Injection").Enabled = False
                End If
                ' The cut and ratio series follow their own Disp flags, not the selector, so they
                ' stay as set elsewhere while the rate changes.
                If .Series.GetIndex("Oilcut") > -1 Then
                    If SumOCUT > 0 Then
                        .Series("Oilcut").Enabled = DispOilcut
                    Else
                        .Series("Oilcut").Enabled = False
                    End If
                End If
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
                ' The secondary axis can carry only one title. The first true flag in this order
                ' wins: cumulative, oilcut, watercut, WOR, GOR, CGR, WGR, voidage. Volumes use
                ' "#,#", cuts use four decimals, and ratios use two.
                If DispCumulative = True Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Cumulative"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "#,#"
                ElseIf DispOilcut Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Oilcut"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F4"
                ElseIf DispWatercut Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Watercut"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F4"
                ElseIf DispWOR Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Water Oil Ratio"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"
                ElseIf DispGOR Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Gas Oil Ratio"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"
                ElseIf DispCGR Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Condensate Gas Ratio"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"
                ElseIf DispWGR Then
                    chartTime.ChartAreas("Default").AxisY2.Title = "Water Gas Ratio"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "F2"
                ElseIf DispVoidage Then
                    ' Voidage forces the secondary axis to linear. The two menu checks are set to
                    ' match so the menu matches the axis.
                    ChartTime_AxisY2Scale = "Linear"
                    chartTime.ChartAreas("Default").AxisY2.Logarithmic = False
                    cmnuY2AxisLinear.Checked = True
                    cmnuY2AxisLog.Checked = False
                    chartTime.ChartAreas("Default").AxisY2.Title = "Cumulative Voidage Replacement"
                    chartTime.ChartAreas("Default").AxisY2.LabelStyle.Format = "#,#"
                Else
                    ' With no secondary display selected, the title is blanked, but the label
                    ' format from the last choice is kept.
                    chartTime.ChartAreas("Default").AxisY2.Title = ""
                End If
                ' Voidage depends on injection data, so it is gated on the cumulative injection
                ' total and not a voidage total of its own.
                If .Series.GetIndex("Cumulative Voidage Replacement") > -1 Then
                    If SumCumWI > 0 Then
                        .Series("Cumulative Voidage Replacement").Enabled = DispVoidage
                    Else
                        .Series("Cumulative Voidage Replacement").Enabled = False
                    End If
                End If
                ' ResetAutoValues makes the axes rescale to the series that are now enabled.
                ' Without it, the ranges could stay fitted to the previous selection.
                .Invalidate()
                .ResetAutoValues()
                .Refresh()
                ' This makes the chart visible again after an earlier failure hid it in the Catch.
                .Visible = True
            End With
        Catch ex As Exception
            ' Any error hides the chart and reports the message. Flags and fields set before the
            ' error keep their new values.
            chartTime.Visible = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
