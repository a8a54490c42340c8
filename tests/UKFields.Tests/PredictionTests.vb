Imports Dundas.Charting.WinControl
Imports Xunit

''' <summary>The Predictions tab: forecasts from the fitted declines and lines.</summary>
Public Class PredictionTests
    ''' <summary>Fits an exponential decline to two picks of the rate shown; returns the picks and D as shown.</summary>
    Private Shared Function FitDecline(ByVal view As Integer, ByVal series As String) As Double()
        ' View 0 is used with the oil rate series and view 1 with the gas rate series. The picks
        ' below index the same rows that Months returns, as the callers show.
        OnUi(Sub() Field(Main(), "cboChartTime").SelectedIndex = view)
        Dim p() As Integer = AnalysisTests.PickTwo("chartTime", "cmnuSelectPoints", series, 0.5, 0.8)
        Dim d As Double
        OnUi(Sub()
                 ' The radio button is set before the calculation so that the exponential fit is
                 ' the one run. Val returns 0 if the box holds no number.
                 Field(Main(), "rdoDecline1").Checked = True
                 Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                 d = Val(Field(Main(), "txtDeclA").Text)
             End Sub)
        ' The two pick indices travel as doubles beside D; callers turn them back with CInt.
        Return {p(0), p(1), d}
    End Function

    <Fact>
    Public Sub OilForecastFromTheDeclineFillsTheGridAndChart()
        Dim rows() As DataRow = Months("Ashcombe")
        ChooseField("Ashcombe")
        Dim fit() As Double = FitDecline(0, "Oil Rate")
        ' The first pick's rate and month anchor the decline curve: q = q1 e^(-D t), with t in
        ' days since t1.
        Dim q1 As Double = Rate(rows(CInt(fit(0))), "OilVolumem3", Bbl), t1 As Date = CDate(rows(CInt(fit(0)))("Month"))
        ' Month 0 is the last history month; each month after it follows q1 e^(-D t) down to 2000 bbl/d.
        Dim last As Date = CDate(rows(rows.Length - 1)("Month"))
        Dim expected As New List(Of Double)
        Do
            ' At least two months are always kept even if the first is already at or below 2000.
            ' The last entry is the first month that reaches 2000 or less, and it is included.
            expected.Add(q1 * Math.Exp(-fit(2) * (last.AddMonths(expected.Count) - t1).TotalDays))
        Loop Until expected.Count > 1 AndAlso expected(expected.Count - 1) <= 2000
        OnUi(Sub()
                 ' The other forecasts' inputs are blanked so only the oil decline is computed.
                 ' Init rate index 0 starts from the fitted curve, which is why row 1 equals
                 ' expected(0) and not the last actual rate.
                 SetText("txtPaValueOil", CStr(fit(2)), "txtPnValueOil", "", "txtPFinalRateOil", "2000", "txtPaValueGas", "",
                         "txtPGradientOil", "", "txtPGradientGas", "", "txtPGradientOilcut", "", "txtPGradientWatercut", "", "txtPGradientWOR", "")
                 Field(Main(), "cboPDeclineOil").SelectedIndex = 0
                 Field(Main(), "cboPInitRateOil").SelectedIndex = 0
                 Field(Main(), "cboChartPred").SelectedIndex = 0
                 Run(Main(), "btnCalcPredictions_Click", Nothing, EventArgs.Empty)
                 Dim grid As Object = Field(Main(), "gridPrediction")
                 ' Row 0 of the grid is the header, so forecast month k sits in row k + 1.
                 Dim n As Integer = expected.Count - 1
                 Assert.Equal(Format(last, "MMM-yyyy"), CStr(grid(1, 0)))
                 Assert.Equal(Format(expected(0), "#,##0.0"), CStr(grid(1, 1)))
                 Assert.Equal(Format(last.AddMonths(n), "MMM-yyyy"), CStr(grid(n + 1, 0)))
                 Assert.Equal(Format(expected(n), "#,##0.0"), CStr(grid(n + 1, 1)))
                 ' The cumulative adds each month's rate over the days since the month before.
                 Dim cum As Double = Total(rows, "OilVolumem3", Bbl, rows.Length)
                 For k As Integer = 1 To n
                     cum += expected(k) * (last.AddMonths(k) - last.AddMonths(k - 1)).TotalDays
                 Next
                 Assert.Equal(cum, CDbl(grid(n + 1, 2)), 1.0)
                 Dim chart As Chart = Field(Main(), "chartPrediction")
                 Dim forecast As Series = chart.Series("Time Analysis Oil Rate")
                 Assert.True(forecast.Enabled)
                 Assert.Equal(expected.Count, forecast.Points.Count)
                 Assert.Equal(expected(n), forecast.Points(n).YValues(0), 0.001)
                 ' The history series keeps one point per month of Ashcombe's data alongside the
                 ' forecast.
                 Assert.Equal(rows.Length, chart.Series("Oil Rate History").Points.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub GasForecastsFromTimeAndCumulativeAreBothDrawn()
        Dim rows() As DataRow = Months("Ashcombe")
        ChooseField("Ashcombe")
        ' The Finally puts every view and choice back to index 0, since the picks and forecasts
        ' here change shared form state that later tests read.
        Try
            Dim fit() As Double = FitDecline(1, "Gas Rate")
            OnUi(Sub() Field(Main(), "cboChartCumulative").SelectedIndex = 1)
            ' This second pair of picks fits a straight line on the cumulative chart. Its gradient
            ' and intercept are then read from the form.
            AnalysisTests.PickTwo("chartCumulative", "cmnu2SelectPoints", "Gas Rate", 0.3, 0.6)
            Dim q1 As Double = Rate(rows(CInt(fit(0))), "GasVolumekm3", Mcf), t1 As Date = CDate(rows(CInt(fit(0)))("Month"))
            Dim last As Date = CDate(rows(rows.Length - 1)("Month"))
            OnUi(Sub()
                     Dim m As Double = CDbl(Field(Main(), "txtGradient").Text), c As Double = CDbl(Field(Main(), "txtIntercept").Text)
                     SetText("txtPaValueGas", CStr(fit(2)), "txtPnValueGas", "", "txtPFinalRateGas", "1500", "txtPaValueOil", "",
                             "txtPGradientGas", CStr(m), "txtPInterceptGas", CStr(c), "txtPFinalValueGas", "1500",
                             "txtPGradientOil", "", "txtPGradientOilcut", "", "txtPGradientWatercut", "", "txtPGradientWOR", "")
                     Field(Main(), "chkCumGas").Checked = False
                     Field(Main(), "cboPDeclineGas").SelectedIndex = 0
                     Field(Main(), "cboPInitRateGas").SelectedIndex = 0
                     ' The cumulative forecast's first point is expected on that line at the
                     ' history's total gas: c + m × total.
                     Field(Main(), "cboPInitValueGas").SelectedIndex = 0
                     Field(Main(), "cboChartPred").SelectedIndex = 1
                     Run(Main(), "btnCalcPredictions_Click", Nothing, EventArgs.Empty)
                     Dim chart As Chart = Field(Main(), "chartPrediction")
                     Dim byTime As Series = chart.Series("Time Analysis Gas Rate")
                     Dim byCum As Series = chart.Series("Cumulative Analysis Gas Rate")
                     Assert.True(byTime.Enabled)
                     Assert.True(byCum.Enabled)
                     Assert.True(byTime.Points.Count > 1)
                     Assert.True(byCum.Points.Count > 1)
                     ' Point 0 is the last history month and point 1 the month after, both on the
                     ' exponential through the first pick.
                     Assert.Equal(q1 * Math.Exp(-fit(2) * (last - t1).TotalDays), byTime.Points(0).YValues(0), 0.001)
                     Assert.Equal(q1 * Math.Exp(-fit(2) * (last.AddMonths(1) - t1).TotalDays), byTime.Points(1).YValues(0), 0.001)
                     Assert.Equal(c + m * Total(rows, "GasVolumekm3", Mcf, rows.Length), byCum.Points(0).YValues(0), 0.001)
                     ' Harmonic from the last rate: the curve through the gas pick, moved to pass
                     ' through the last month's gas rate.
                     Field(Main(), "cboPDeclineGas").SelectedIndex = 1
                     Field(Main(), "cboPInitRateGas").SelectedIndex = 1
                     Run(Main(), "btnCalcPredictions_Click", Nothing, EventArgs.Empty)
                     ' The shift is the gap between the actual last rate and the harmonic curve at
                     ' that month. For example, an actual 1,000 against a curve value of 900 lifts
                     ' every forecast point by 100.
                     Dim shift As Double = Rate(rows(rows.Length - 1), "GasVolumekm3", Mcf) - q1 / (1 + fit(2) * (last - t1).TotalDays)
                     Assert.Equal(q1 / (1 + fit(2) * (last.AddMonths(1) - t1).TotalDays) + shift, chart.Series("Time Analysis Gas Rate").Points(1).YValues(0), 0.001)
                 End Sub)
        Finally
            ' Reset on the UI thread so the next test finds the default views whether or not the
            ' assertions passed.
            OnUi(Sub()
                     Field(Main(), "cboPDeclineGas").SelectedIndex = 0
                     Field(Main(), "cboPInitRateGas").SelectedIndex = 0
                     Field(Main(), "cboChartTime").SelectedIndex = 0
                     Field(Main(), "cboChartCumulative").SelectedIndex = 0
                     Field(Main(), "cboChartPred").SelectedIndex = 0
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub OilcutForecastAgainstCumulativeStartsAtThisFieldsLastMonth()
        Dim last As DataRow = Months("Ashcombe").Last()
        Dim first() As String = Nothing
        Dim said As List(Of String) = Answering(Sub()
                 ' A time forecast for another field first: its months must not start this one.
                 ChooseField("Dunmere")
                 SetText("txtPaValueOil", "0.001", "txtPFinalRateOil", "5000", "txtPaValueGas", "", "txtPGradientOil", "",
                         "txtPGradientGas", "", "txtPGradientOilcut", "", "txtPGradientWatercut", "", "txtPGradientWOR", "")
                 Field(Main(), "cboPDeclineOil").SelectedIndex = 0
                 Field(Main(), "cboPInitRateOil").SelectedIndex = 1
                 Run(Main(), "btnCalcPredictions_Click", Nothing, EventArgs.Empty)
                 ChooseField("Ashcombe")
                 ' The oil decline is blanked so only the cumulative lines for oil and oilcut
                 ' drive this run.
                 SetText("txtPaValueOil", "", "txtPGradientOil", "-0.001", "txtPInterceptOil", "0", "txtPFinalValueOil", "1000",
                         "txtPGradientOilcut", "-0.00000001", "txtPInterceptOilcut", "0", "txtPFinalValueOilcut", "0.01")
                 Field(Main(), "chkCumOil").Checked = False
                 Field(Main(), "chkCumOilcut").Checked = False
                 Field(Main(), "cboPInitValueOil").SelectedIndex = 1
                 Field(Main(), "cboPInitValueOilcut").SelectedIndex = 1
                 ' Converting the cumulative forecast to time fills columns 12 and 13. The test
                 ' reads their first row, then turns the conversion off and blanks the gradients
                 ' so later tests start without them.
                 Field(Main(), "cboConvertTime").SelectedIndex = 1
                 Run(Main(), "btnCalcPredictions_Click", Nothing, EventArgs.Empty)
                 Dim grid As Object = Field(Main(), "gridPrediction")
                 first = {CStr(grid(1, 12)), CStr(grid(1, 13))}
                 Field(Main(), "cboConvertTime").SelectedIndex = 0
                 SetText("txtPGradientOil", "", "txtPGradientOilcut", "")
             End Sub)
        Assert.Empty(said)
        ' The first converted row must show Ashcombe's last history month and its actual oil rate
        ' then.
        Assert.Equal({Format(CDate(last("Month")), "MMM-yyyy"), Format(Rate(last, "OilVolumem3", Bbl), "#,##0.0")}, first)
    End Sub
End Class
