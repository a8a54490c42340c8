Imports Dundas.Charting.WinControl
Imports Xunit

''' <summary>Decline fits on the time chart, regressions on the cumulative chart, and saving them.</summary>
Public Class AnalysisTests
    ''' <summary>
    ''' Reads the Text of the main form's member of that name. Every check below parses this shown
    ''' text with CDbl, so each tolerance has to cover the form's display rounding as well as
    ''' floating error.
    ''' </summary>
    Private Shared Function Txt(ByVal name As String) As String
        Return Field(Main(), name).Text
    End Function

    ''' <summary>
    ''' Subtracting two such dates gives the whole days between picked months, which is the t of
    ''' every decline formula here.
    ''' </summary>
    Private Shared Function Month(ByVal row As DataRow) As Date
        Return CDate(row("Month"))
    End Function

    ''' <summary>Starts picking on the view shown and clicks two points of the series; the second click's message is answered.</summary>
    Friend Shared Function PickTwo(ByVal chart As String, ByVal menu As String, ByVal series As String, ByVal a As Double, ByVal b As Double) As Integer()
        ' The two point indices from the clicks go here. An array is used so that the lambdas
        ' passed to OnUi and Answering can write into it: slot 0 holds the first click and slot 1
        ' the second.
        Dim p(1) As Integer
        OnUi(Sub()
                 Field(Main(), menu).PerformClick()
                 p(0) = Pick(Field(Main(), chart), series, a)
             End Sub)
        ' Only the second click is wrapped in Answering. Its returned messages must include the
        ' "selecting two points" text.
        Dim said As List(Of String) = Answering(Sub() p(1) = Pick(Field(Main(), chart), series, b))
        Assert.Contains(said, Function(t) t.Contains("selecting two points"))
        Return p
    End Function

    ''' <summary>
    ''' Each expected value is rebuilt from the raw rows: rates in bbl/d from the monthly volumes, t
    ''' as the days between the two picked months, and the exponential decline D = ln(qi/qf)/t. For
    ''' example, qi 1000 and qf 500 over 365 days give D = ln 2 / 365 ≈ 0.001899/day.
    ''' </summary>
    <Fact>
    Public Sub TwoOilPicksFitAnExponentialDeclineAndPredictRecovery()
        ' The rows come in month order, so a picked point's index is used directly as its row
        ' index in the formulas below.
        Dim rows() As DataRow = Months("Ashcombe")
        ChooseField("Ashcombe")
        OnUi(Sub() Field(Main(), "cboChartTime").SelectedIndex = 0)
        Dim p() As Integer = PickTwo("chartTime", "cmnuSelectPoints", "Oil Rate", 0.5, 0.8)
        OnUi(Sub()
                 Field(Main(), "rdoDecline1").Checked = True
                 Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                 Field(Main(), "txtDeclQa").Text = "100"
                 Field(Main(), "cboPredQpi").SelectedIndex = 0
                 Run(Main(), "btnPredict_Click", Nothing, EventArgs.Empty)
             End Sub)
        ' Rate turns a month's cubic metres into barrels a day. For example, 3100 m3 in a 31-day
        ' month gives 3100 × 6.2898 / 31 ≈ 629 bbl/d.
        Dim qi As Double = Rate(rows(p(0)), "OilVolumem3", Bbl), qf As Double = Rate(rows(p(1)), "OilVolumem3", Bbl)
        Dim t As Double = (Month(rows(p(1))) - Month(rows(p(0)))).TotalDays
        Dim d As Double = Math.Log(qi / qf) / t
        ' Requires the second pick to fall more than six points after the first.
        Assert.True(p(1) > p(0) + 6)
        Assert.Equal(qi, CDbl(Txt("txtQi")), 0.0001)
        Assert.Equal(qf, CDbl(Txt("txtQf")), 0.0001)
        Assert.Equal(t, CDbl(Txt("txtTime")))
        ' The volume between the picks is the cumulative through the second picked month minus the
        ' cumulative through the first. The count passed to Total is index + 1 because the picked
        ' month itself is included.
        Assert.Equal(Total(rows, "OilVolumem3", Bbl, p(1) + 1) - Total(rows, "OilVolumem3", Bbl, p(0) + 1), CDbl(Txt("txtNp")), 0.001)
        ' txtDeclA shows D to six decimals followed by "/day", so the expected text is built the
        ' same way and only the start of the shown text is compared.
        Assert.StartsWith(Format(d, "0.000000") & "/day", Txt("txtDeclA"))
        ' Recovery at 100 bbl/d: the volume to the first pick plus (qi - qa) / D, D as shown.
        Dim np As Double = Total(rows, "OilVolumem3", Bbl, p(0) + 1) + (qi - 100) / Math.Round(d, 6)
        ' Worked example: with qi 629, qa 100 and D 0.0019, the added recovery is (629 −
        ' 100)/0.0019 ≈ 278,421 bbl on top of the cumulative at the first pick.
        Assert.Equal(np, CDbl(Txt("txtNpa")), 1.0)
    End Sub

    ''' <summary>
    ''' The checks show that a fit made on the gas view with the second decline button is recorded
    ''' as "Harmonic" under DecTypeGas, while DecTypeOil still reads "Exponential".
    ''' </summary>
    <Fact>
    Public Sub GasViewRecordsAndPredictsTheGasDecline()
        Dim rows() As DataRow = Months("Ashcombe")
        ChooseField("Ashcombe")
        OnUi(Sub() Field(Main(), "cboChartTime").SelectedIndex = 1)
        ' The Finally puts the decline button, the prediction start and the chart view back to
        ' their first choices. The form is shared, so later tests depend on that starting state.
        Try
            Dim p() As Integer = PickTwo("chartTime", "cmnuSelectPoints", "Gas Rate", 0.4, 0.7)
            OnUi(Sub()
                     Field(Main(), "rdoDecline2").Checked = True
                     Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                     Field(Main(), "txtDeclQa").Text = "50"
                     Field(Main(), "cboPredQpi").SelectedIndex = 0
                     Run(Main(), "btnPredict_Click", Nothing, EventArgs.Empty)
                 End Sub)
            Assert.Equal("Harmonic", Field(Main(), "DecTypeGas"))
            Assert.Equal("Exponential", Field(Main(), "DecTypeOil"))
            Dim qi As Double = Rate(rows(p(0)), "GasVolumekm3", Mcf), qf As Double = Rate(rows(p(1)), "GasVolumekm3", Mcf)
            ' The harmonic D is (qi/qf − 1)/t. For example, qi 2000 and qf 1000 over 500 days give
            ' 1/500 = 0.002/day.
            Dim d As Double = (qi / qf - 1) / (Month(rows(p(1))) - Month(rows(p(0)))).TotalDays
            Assert.Equal(qi, CDbl(Txt("txtQi")), 0.0001)
            Assert.StartsWith(Format(d, "0.000000") & "/day", Txt("txtDeclA"))
            ' Harmonic recovery at 50 Mcf/d from the gas picks: Gp to the first pick plus qi / D ln(qi / qa).
            Dim gp As Double = Total(rows, "GasVolumekm3", Mcf, p(0) + 1) + qi / Math.Round(d, 6) * Math.Log(qi / 50)
            Assert.Equal(gp, CDbl(Txt("txtNpa")), 1.0)
            ' From the last rate: the curve through the first gas pick is moved to pass through the
            ' last month's gas rate, and the recovery and date count from that pick.
            Dim q1 As Double = CDbl(Txt("txtQi")), last As DataRow = rows(rows.Length - 1)
            ' The harmonic curve q1/(1 + D·t) is evaluated at the last month, and the gap between
            ' that value and the last month's real rate is added to q1. For example, q1 1000, D
            ' 0.002 and t 500 days give a curve value of 500; a last rate of 600 then gives q0 =
            ' 1000 + 600 − 500 = 1100.
            Dim q0 As Double = q1 + Rate(last, "GasVolumekm3", Mcf) - q1 / (1 + Math.Round(d, 6) * (Month(last) - Month(rows(p(0)))).TotalDays)
            OnUi(Sub()
                     ' The second prediction-start choice moves the curve to the last month's
                     ' rate. The expected results reuse the harmonic formulas with q0 in place of
                     ' qi.
                     Field(Main(), "cboPredQpi").SelectedIndex = 1
                     Run(Main(), "btnPredict_Click", Nothing, EventArgs.Empty)
                 End Sub)
            Assert.Equal(Total(rows, "GasVolumekm3", Mcf, p(0) + 1) + q0 / Math.Round(d, 6) * Math.Log(q0 / 50), CDbl(Txt("txtNpa")), 1.0)
            ' The harmonic time to reach the abandonment rate is (q0/qa − 1)/D days after the
            ' first pick. For example, q0 1100, qa 50 and D 0.002 give 21/0.002 = 10,500 days. The
            ' date is formatted as the form shows txtTa.
            Assert.Equal(Format(DateAdd(DateInterval.Day, (q0 / 50 - 1) / Math.Round(d, 6), Month(rows(p(0)))), "dd-MMM-yyyy"), Txt("txtTa"))
        Finally
            OnUi(Sub()
                     Field(Main(), "rdoDecline1").Checked = True
                     Field(Main(), "cboPredQpi").SelectedIndex = 0
                     Field(Main(), "cboChartTime").SelectedIndex = 0
                 End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' The assertion and the reset of the decline button run inside one OnUi block. The Finally
    ''' therefore restores the first decline choice even when the root list is not empty.
    ''' </summary>
    <Fact>
    Public Sub HyperbolicFitOfAnUnchangedRateFindsNoRootAndOffersNone()
        ChooseField("Ashcombe")
        OnUi(Sub()
                 Field(Main(), "cboChartTime").SelectedIndex = 0
                 ' The Np of 365,000 equals 1000 bbl/d for 365 days, which is the cumulative of an
                 ' unchanged rate. For that input the test expects the hyperbolic solve to list no
                 ' roots.
                 SetText("txtQi", "1000", "txtQf", "1000", "txtTime", "365", "txtNp", "365000")
                 Field(Main(), "rdoDecline3").Checked = True
                 Try
                     Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, Field(Main(), "cboRoot").Items.Count)
                 Finally
                     Field(Main(), "rdoDecline1").Checked = True
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' On cumulative view 0 with linear regression, the line passes through the two picked
    ''' (cumulative, rate) points, and the x-intercept −c/m is where the fitted rate reaches zero.
    ''' For example, (100000, 800) and (200000, 600) give m = −0.002, c = 1000 and an x-intercept of
    ''' 500,000.
    ''' </summary>
    <Fact>
    Public Sub TwoPicksOnRateAgainstCumulativeFitTheLineAndPredict()
        Dim rows() As DataRow = Months("Ashcombe")
        ChooseField("Ashcombe")
        OnUi(Sub()
                 Field(Main(), "cboChartCumulative").SelectedIndex = 0
                 Field(Main(), "chkLogRegression").Checked = False
             End Sub)
        Try
            Dim p() As Integer = PickTwo("chartCumulative", "cmnu2SelectPoints", "Oil Rate", 0.3, 0.6)
            ' As on the time chart, x is the cumulative through the picked month inclusive, so the
            ' count is index + 1.
            Dim x1 As Double = Total(rows, "OilVolumem3", Bbl, p(0) + 1), x2 As Double = Total(rows, "OilVolumem3", Bbl, p(1) + 1)
            Dim y1 As Double = Rate(rows(p(0)), "OilVolumem3", Bbl), y2 As Double = Rate(rows(p(1)), "OilVolumem3", Bbl)
            Dim m As Double = (y2 - y1) / (x2 - x1), c As Double = y1 - m * x1
            ' The tolerance is one billionth of the value itself, so the very small gradient and
            ' the large intercept are held to the same relative accuracy.
            Assert.Equal(m, CDbl(Txt("txtGradient")), Math.Abs(m) * 0.000000001)
            Assert.Equal(c, CDbl(Txt("txtIntercept")), Math.Abs(c) * 0.000000001)
            ' The x-intercept is compared as text in the form's "#,##0.0" format.
            Assert.Equal(Format(-c / m, "#,##0.0"), Txt("txtXIntercept"))
            OnUi(Sub()
                     ' The drawn regression series has 101 points, and its last point, at index
                     ' 100, must sit on the second pick.
                     Dim line As Series = Field(Main(), "chartCumulative").Series("Decline Regression2")
                     Assert.Equal(101, line.Points.Count)
                     Assert.Equal(x2, line.Points(100).XValue, 0.001)
                     Assert.Equal(y2, line.Points(100).YValues(0), 0.001)
                     ' After log regression is switched on, predicting refits the same two points
                     ' with log10 of the rate as the y value.
                     Field(Main(), "chkLogRegression").Checked = True
                     Field(Main(), "txtFinal").Text = "1000"
                     Field(Main(), "cboInitial").SelectedIndex = 0
                     Run(Main(), "btnPredict2_Click", Nothing, EventArgs.Empty)
                 End Sub)
            ' These are the gradient and intercept of log10(rate) against cumulative through the
            ' same picks. A target of 1000 bbl/d is log10 = 3, which is why the expected
            ' cumulative below is (3 − cl)/ml.
            Dim ml As Double = (Math.Log10(y2) - Math.Log10(y1)) / (x2 - x1), cl As Double = Math.Log10(y1) - ml * x1
            Assert.Equal(ml, CDbl(Txt("txtGradient")), Math.Abs(ml) * 0.000000001)
            Assert.Equal(cl, CDbl(Txt("txtIntercept")), Math.Abs(cl) * 0.000000001)
            ' The cumulative at which the log line reaches 1000 bbl/d.
            Assert.Equal((3 - cl) / ml, CDbl(Txt("txtNpa2")), 0.1)
        Finally
            ' This turns log regression back off, as it was at the start of the test.
            OnUi(Sub() Field(Main(), "chkLogRegression").Checked = False)
        End Try
    End Sub

    ''' <summary>
    ''' Picks two oil rates of the field's time chart, fits the decline of the button named and saves
    ''' it with that abandonment rate, then runs the check with the INI file's path; the file is put back.
    ''' </summary>
    Private Shared Sub SaveOilFit(ByVal name As String, ByVal decline As String, ByVal abandonment As String, ByVal check As Action(Of String))
        ' The INI text is read before anything is saved and written back in the Finally, so the
        ' saved forecast does not carry over into other tests.
        Dim ini As String = IO.Path.Combine(Application.StartupPath, "UKFields.ini")
        Dim original As String = IO.File.ReadAllText(ini)
        Try
            ChooseField(name)
            OnUi(Sub() Field(Main(), "cboChartTime").SelectedIndex = 0)
            PickTwo("chartTime", "cmnuSelectPoints", "Oil Rate", 0.3, 0.7)
            OnUi(Sub()
                     Field(Main(), decline).Checked = True
                     Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                     Field(Main(), "txtDeclQa").Text = abandonment
                     Run(Main(), "btnSaveTimeForecast_Click", Nothing, EventArgs.Empty)
                 End Sub)
            ' The check runs before the file is restored, so it sees what the save wrote.
            check(ini)
        Finally
            IO.File.WriteAllText(ini, original)
            OnUi(Sub() Field(Main(), "rdoDecline1").Checked = True)
            ' The field is chosen again once the original file is back, so the form's boxes are
            ' reloaded from it.
            ChooseField(name)
        End Try
    End Sub

    ''' <summary>
    ''' With abandonment 40, the hyperbolic fit offers more than one root and shows "Root 2". The
    ''' nValueOil saved under the field's section must equal txtDecln at six decimals, which ties
    ''' the saved n to the root shown.
    ''' </summary>
    <Fact>
    Public Sub HyperbolicFitSelectsAndSavesTheRootItShows()
        SaveOilFit("Brindlewood North", "rdoDecline3", "40",
                   Sub(ini)
                       Assert.True(Field(Main(), "cboRoot").Items.Count > 1)
                       Assert.Equal("Root 2", Txt("cboRoot"))
                       Dim saved As String = New UKFields.INIHandler.INI(ini).Read("Brindlewood North", "nValueOil", "")
                       Assert.Equal(Txt("txtDecln"), Format(CDbl(saved), "0.000000"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' Saving with an empty abandonment rate must give an empty txtPFinalRateOil when read back,
    ''' while the decline value txtPaValueOil is still filled.
    ''' </summary>
    <Fact>
    Public Sub FitSavedWithoutAnAbandonmentRateIsReadBackBlank()
        SaveOilFit("Ashcombe", "rdoDecline1", "",
                   Sub(ini)
                       Assert.Equal("", Txt("txtPFinalRateOil"))
                       Assert.NotEqual("", Txt("txtPaValueOil"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub CurvatureEntryBeyondTwentyGetsTheProgramsOwnMessage()
        ChooseField("Ashcombe")
        Dim said As List(Of String) = Answering(Sub()
                                                    Dim early As NumericUpDown = Field(Main(), "udEarly")
                                                    early.Text = "25"
                                                    ' Reading Value takes in the typed text, as leaving the box does.
                                                    Dim entered As Decimal = early.Value
                                                End Sub)
        Assert.Contains(said, Function(t) t.Contains("Input value cannot exceed 20"))
        ' This sets the curvature back to 0 for later tests.
        OnUi(Sub() Field(Main(), "udEarly").Value = 0)
    End Sub

    ''' <summary>
    ''' Setting udEarly from 0 straight to 15 must scale Nw by (10/11)^15 ≈ 0.2394, the same as
    ''' fifteen single steps each multiplying by 10/11. The check is to nine decimal places.
    ''' </summary>
    <Fact>
    Public Sub CurvatureTypedInOneStepScalesTheWaterExponentAsSingleStepsDo()
        ChooseField("Ashcombe")
        Dim before, after As Double
        Answering(Sub()
                      Dim early As NumericUpDown = Field(Main(), "udEarly")
                      SetText("txtInPlace", "210", "txtRF", "40", "txtAbandfw", "95")
                      early.Value = 0
                      Run(Main(), "Water_NpNfw")
                      before = Field(Main(), "Nw")
                      early.Value = 15
                      after = Field(Main(), "Nw")
                      ' The curvature and the three boxes are reset inside the same Answering
                      ' call, so any messages they cause are answered too.
                      early.Value = 0
                      SetText("txtInPlace", "", "txtRF", "", "txtAbandfw", "")
                  End Sub)
        Assert.Equal(before * (10 / 11) ^ 15, after, 9)
    End Sub

    ''' <summary>
    ''' With an empty INI, choosing the field must show its name while the four prediction boxes
    ''' stay blank. The file is restored and the field chosen again in the Finally.
    ''' </summary>
    <Fact>
    Public Sub FieldWithNothingSavedOpensWithBlankForecastInputs()
        Dim ini As String = IO.Path.Combine(Application.StartupPath, "UKFields.ini")
        Dim original As String = IO.File.ReadAllText(ini)
        Try
            IO.File.WriteAllText(ini, "")
            ChooseField("Halverton")
            Assert.Equal({"Halverton", "", "", "", ""}, {Txt("txtFieldName"), Txt("txtPaValueOil"), Txt("txtPnValueOil"), Txt("txtPGradientOil"), Txt("txtPInterceptOil")})
        Finally
            IO.File.WriteAllText(ini, original)
            ChooseField("Halverton")
        End Try
    End Sub

    ''' <summary>
    ''' The test saves both the time fit and the cumulative line for one field, then switches to
    ''' another field and back. The shown fit, line, prediction inputs and the two-point decline
    ''' regression must all return.
    ''' </summary>
    <Fact>
    Public Sub SavedForecastsAreRestoredWhenTheFieldIsSelectedAgain()
        Dim ini As String = IO.Path.Combine(Application.StartupPath, "UKFields.ini")
        Dim original As String = IO.File.ReadAllText(ini)
        Dim fit(), line() As String
        Try
            ChooseField("Brindlewood North")
            OnUi(Sub()
                     Field(Main(), "cboChartTime").SelectedIndex = 0
                     Field(Main(), "cboChartCumulative").SelectedIndex = 0
                 End Sub)
            PickTwo("chartTime", "cmnuSelectPoints", "Oil Rate", 0.3, 0.7)
            PickTwo("chartCumulative", "cmnu2SelectPoints", "Oil Rate", 0.3, 0.7)
            OnUi(Sub()
                     Field(Main(), "rdoDecline1").Checked = True
                     Run(Main(), "btnCalcDecRate_Click", Nothing, EventArgs.Empty)
                     Field(Main(), "txtDeclQa").Text = "40"
                     Run(Main(), "btnSaveTimeForecast_Click", Nothing, EventArgs.Empty)
                     Run(Main(), "btnSaveForecast_Click", Nothing, EventArgs.Empty)
                 End Sub)
            fit = {Txt("txtQi"), Txt("txtQf"), Txt("txtTime"), Txt("txtNp"), Txt("txtDeclA")}
            line = {Txt("txtGradient"), Txt("txtIntercept"), Txt("txtXIntercept")}
            ' After saving with the first decline button, the INI text holds the oil decline type
            ' as Exponential.
            Assert.Contains("DecTypeOil=Exponential", IO.File.ReadAllText(ini))
            ChooseField("Ashcombe")
            ' This proves that switching field changed txtQi, so equality after choosing the field
            ' again comes from loading, not from leftover text.
            Assert.NotEqual(fit(0), Txt("txtQi"))
            ChooseField("Brindlewood North")
            Assert.Equal(fit, {Txt("txtQi"), Txt("txtQf"), Txt("txtTime"), Txt("txtNp"), Txt("txtDeclA")})
            Assert.Equal(line, {Txt("txtGradient"), Txt("txtIntercept"), Txt("txtXIntercept")})
            ' The prediction inputs come back too: D, the abandonment rate and the line.
            Assert.Equal(Math.Log(CDbl(fit(0)) / CDbl(fit(1))) / CDbl(fit(2)), CDbl(Txt("txtPaValueOil")), 0.000001)
            Assert.Equal("40", Txt("txtPFinalRateOil"))
            Assert.Equal(line(0), Txt("txtPGradientOil"))
            OnUi(Sub() Assert.Equal(2, Field(Main(), "chartTime").Series("Decline Regression").Points.Count))
        Finally
            IO.File.WriteAllText(ini, original)
            ChooseField("Brindlewood North")
        End Try
    End Sub
End Class
