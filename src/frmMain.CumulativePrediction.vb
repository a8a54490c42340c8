' Handlers in this part of the main form turn fitted decline lines into forecasts. The prediction
' button inverts a straight-line fit against cumulative production to find where a chosen final
' value is reached, and records that choice for the active cumulative chart. The root selector
' redraws a hyperbolic decline curve on the time chart from the chosen root's D and n values. The
' save button writes the selected points and decline parameters for oil or gas under the field
' name, fills the prediction controls, then calls Query. The handlers share form-level arrays
' (SelectT, SelectQ, DValue, nValue, RegressLogY), and cboChartTime and cboChartCumulative pick
' which slot each handler reads or writes.
Option Explicit On

Imports Dundas.Charting.WinControl
Imports Microsoft.Win32
Imports DevComponents.DotNetBar
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports System.ComponentModel


Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Production Prediction"


    ''' <summary>
    ''' Solves y = slope * x + intercept for x at y = final value, so the result is the cumulative
    ''' at which the line reaches the final value. For example, slope -0.01, intercept 500 and final
    ''' 100 give (100 - 500) / -0.01 = 40,000.
    ''' </summary>
    Private Sub btnPredict2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPredict2.Click
        Dim RegressSlope As Double
        Dim RegressYIntercept As Double
        Dim PredNpa As Double 'This predicts the Np given a certain rate e.g. when the rate has been if X months
        Dim PredNpi As Double 'This is the initial value for the prediction
        Dim PredNpf As Double 'This is the final value for the prediction e.g. abandonment rate

        ' One caption is shared by all three input checks so their message boxes look alike.
        Const CaptionPredict As String = "Please input a value"
        Dim strE As String
        Dim mySty As MsgBoxStyle = MsgBoxStyle.Critical

        ' check valid input 
        ' gradient
        If txtGradient.Text <> "" Then
            ' Val reads only the leading numeric part of the text, so non-numeric text gives 0
            ' rather than an error. A zero slope makes the later division give Infinity or NaN in
            ' Double arithmetic, which is then formatted as it stands.
            RegressSlope = Val(txtGradient.Text)
        Else
            strE = "Please input a value for Regression Gradient"
            MsgBox(strE, mySty, CaptionPredict)
            ' Exit Sub after setting focus reports missing fields one at a time, in the order
            ' gradient, intercept, final value.
            ControlSetFocus(txtGradient)
            Exit Sub
        End If
        ' intercept
        If txtIntercept.Text <> "" Then
            RegressYIntercept = Val(txtIntercept.Text)
        Else
            strE = "Please input a value for Regression Y Intercept"
            MsgBox(strE, mySty, CaptionPredict)
            ControlSetFocus(txtIntercept)
            Exit Sub
        End If
        ' Npf
        If txtFinal.Text <> "" Then
            PredNpf = Val(txtFinal.Text)
        Else
            strE = "Please input a value for Final Abandonment Value"
            MsgBox(strE, mySty, CaptionPredict)
            ControlSetFocus(txtFinal)
            Exit Sub
        End If

        ' Index 0 uses the typed intercept as it stands. Index 1 recomputes the intercept so the
        ' line passes through the last month's actual point. Any other index leaves PredNpa at 0,
        ' which is shown as "0.0".
        If (cboInitial.SelectedIndex = 0) Then

            ' Chart indices 0 to 4 map to RegressLogY(1) to RegressLogY(5) and to the PredCum1 to
            ' PredCum5 fields. When the log flag is set, the y axis was fitted as log10, so the
            ' final value is converted with Log10 before inverting. A final value of 0 gives
            ' -Infinity, and a negative one gives NaN.
            If (cboChartCumulative.SelectedIndex = 0) Then
                If (RegressLogY(1)) Then
                    PredNpa = (Math.Log10(PredNpf) - RegressYIntercept) / RegressSlope
                Else
                    PredNpa = (PredNpf - RegressYIntercept) / RegressSlope
                End If
                ' Records, for cumulative chart 1, which initial option was used (0 here) and the
                ' final value entered.
                PredCum1Qi = cboInitial.SelectedIndex
                PredCum1Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 1) Then
                If (RegressLogY(2)) Then
                    PredNpa = (Math.Log10(PredNpf) - RegressYIntercept) / RegressSlope
                Else
                    PredNpa = (PredNpf - RegressYIntercept) / RegressSlope
                End If
                PredCum2Qi = cboInitial.SelectedIndex
                PredCum2Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 2) Then
                If (RegressLogY(3)) Then
                    PredNpa = (Math.Log10(PredNpf) - RegressYIntercept) / RegressSlope
                Else
                    PredNpa = (PredNpf - RegressYIntercept) / RegressSlope
                End If
                PredCum3Qi = cboInitial.SelectedIndex
                PredCum3Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 3) Then
                If (RegressLogY(4)) Then
                    PredNpa = (Math.Log10(PredNpf) - RegressYIntercept) / RegressSlope
                Else
                    PredNpa = (PredNpf - RegressYIntercept) / RegressSlope
                End If
                PredCum4Qi = cboInitial.SelectedIndex
                PredCum4Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 4) Then
                If (RegressLogY(5)) Then
                    PredNpa = (Math.Log10(PredNpf) - RegressYIntercept) / RegressSlope
                Else
                    PredNpa = (PredNpf - RegressYIntercept) / RegressSlope
                End If
                PredCum5Qi = cboInitial.SelectedIndex
                PredCum5Qa = PredNpf
            End If

        ElseIf (cboInitial.SelectedIndex = 1) Then
            ' The intercept becomes y(last month) - slope * cum(last month), with the same log10
            ' handling as the fit. For example, rate 200, cum 50,000 and slope -0.002 give 200 +
            ' 100 = 300. A final value of 100 then gives (100 - 300) / -0.002 = 100,000.
            If (cboChartCumulative.SelectedIndex = 0) Then
                If (RegressLogY(1)) Then
                    PredNpi = Math.Log10(OilRate(NumMonths)) - (RegressSlope * OilCum(NumMonths))
                Else
                    PredNpi = OilRate(NumMonths) - (RegressSlope * OilCum(NumMonths))
                End If
                If (RegressLogY(1)) Then
                    PredNpa = (Math.Log10(PredNpf) - PredNpi) / RegressSlope
                Else
                    PredNpa = (PredNpf - PredNpi) / RegressSlope
                End If
                'oilCum starts from the first actual value in prediction (Ex if before 1st prediction, oilcum was 100 MM, OilCum starts form 100MM, not from 0
                ' RegressSlope is the changing value 
                PredCum1Qi = cboInitial.SelectedIndex
                PredCum1Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 1) Then
                ' Only the gas chart pairs GasRate with GasCum. The other four charts all use
                ' OilCum on the x axis.
                If (RegressLogY(2)) Then
                    PredNpi = Math.Log10(GasRate(NumMonths)) - (RegressSlope * GasCum(NumMonths))
                Else
                    PredNpi = GasRate(NumMonths) - (RegressSlope * GasCum(NumMonths))
                End If
                If (RegressLogY(2)) Then
                    PredNpa = (Math.Log10(PredNpf) - PredNpi) / RegressSlope
                Else
                    PredNpa = (PredNpf - PredNpi) / RegressSlope
                End If
                PredCum2Qi = cboInitial.SelectedIndex
                PredCum2Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 2) Then
                If (RegressLogY(3)) Then
                    ' The oil-cut chart keeps OilCum as x, so the slope entered must come from a
                    ' fit against oil cumulative.
                    PredNpi = Math.Log10(OCUT(NumMonths)) - (RegressSlope * OilCum(NumMonths))
                Else
                    PredNpi = OCUT(NumMonths) - (RegressSlope * OilCum(NumMonths))
                End If
                If (RegressLogY(3)) Then
                    PredNpa = (Math.Log10(PredNpf) - PredNpi) / RegressSlope
                Else
                    PredNpa = (PredNpf - PredNpi) / RegressSlope
                End If
                PredCum3Qi = cboInitial.SelectedIndex
                PredCum3Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 3) Then
                If (RegressLogY(4)) Then
                    PredNpi = Math.Log10(WCUT(NumMonths)) - (RegressSlope * OilCum(NumMonths))
                Else
                    PredNpi = WCUT(NumMonths) - (RegressSlope * OilCum(NumMonths))
                End If
                If (RegressLogY(4)) Then
                    PredNpa = (Math.Log10(PredNpf) - PredNpi) / RegressSlope
                Else
                    PredNpa = (PredNpf - PredNpi) / RegressSlope
                End If
                PredCum4Qi = cboInitial.SelectedIndex
                PredCum4Qa = PredNpf
            ElseIf (cboChartCumulative.SelectedIndex = 4) Then
                If (RegressLogY(5)) Then
                    PredNpi = Math.Log10(WOR(NumMonths)) - (RegressSlope * OilCum(NumMonths))
                Else
                    PredNpi = WOR(NumMonths) - (RegressSlope * OilCum(NumMonths))
                End If
                If (RegressLogY(5)) Then
                    PredNpa = (Math.Log10(PredNpf) - PredNpi) / RegressSlope
                Else
                    PredNpa = (PredNpf - PredNpi) / RegressSlope
                End If
                PredCum5Qi = cboInitial.SelectedIndex
                PredCum5Qa = PredNpf
            End If
        End If
        ' Shown with thousands separators and one decimal. This box is the handler's only visible
        ' output.
        txtNpa2.Text = Format(PredNpa, "#,##0.0")
    End Sub

#End Region

    ''' <summary>
    ''' Nothing happens unless NB is greater than 1. DValue and nValue are indexed from 1, so each
    ''' lookup adds 1 to the combo index.
    ''' </summary>
    Private Sub cboRoot_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoot.SelectedIndexChanged
        Dim DateIncr As Double 'This value is the increment for the date prediction, it will allow for there to be 100 predictions that follow on from the actual data
        Dim LoopTimeIncr As Integer

        If (NB > 1) Then
            ' D is shown per day and per year at 365.25 days per year. For example, 0.001/day
            ' shows as 0.365250/year.
            txtDeclA.Text = Format(DValue(cboRoot.SelectedIndex + 1), "0.000000") & "/day " & Format(DValue(cboRoot.SelectedIndex + 1) * 365.25, "0.000000") & "/year"
            txtDecln.Text = Format(nValue(cboRoot.SelectedIndex + 1), "0.000000")

            If cboChartTime.SelectedIndex = 0 Then
                ' The span between the two selected dates is split into 99 steps. fitTime(0) sits
                ' one step before the start, so fitTime(1) is the start date, fitTime(100) is the
                ' end date and fitTime(101) is one step beyond. For example, a span of 198 days
                ' gives a step of 2 days.
                DateIncr = DateDiff(DateInterval.Day, SelectT(1, 1), SelectT(1, 2)) / 99

                fitTime(0) = DateAdd(DateInterval.Day, -DateIncr, SelectT(1, 1))
            ElseIf cboChartTime.SelectedIndex = 1 Then
                DateIncr = DateDiff(DateInterval.Day, SelectT(2, 1), SelectT(2, 2)) / 99

                fitTime(0) = DateAdd(DateInterval.Day, -DateIncr, SelectT(2, 1))
            End If

            ' Each time is built from the previous one, so the loop must run in ascending order
            ' from 1.
            For LoopTimeIncr = 1 To 101
                fitTime(LoopTimeIncr) = DateAdd(DateInterval.Day, DateIncr, fitTime(LoopTimeIncr - 1))
                If cboChartTime.SelectedIndex = 0 Then
                    ' Hyperbolic decline q = qi * (1 + n*D*t)^(-1/n), with qi the first selected
                    ' rate and t the days since fitTime(1). For example, qi 1000, n 0.5, D 0.002
                    ' and t 500 give 1 + 0.5 = 1.5, and 1.5^-2 = 0.444, so q is about 444.4.
                    fitRate(LoopTimeIncr) = SelectQ(1, 1) * Math.Pow(1 + nValue(cboRoot.SelectedIndex + 1) * Val(DValue(cboRoot.SelectedIndex + 1)) * DateDiff(DateInterval.Day, fitTime(1), fitTime(LoopTimeIncr)), -1 / nValue(cboRoot.SelectedIndex + 1))
                ElseIf cboChartTime.SelectedIndex = 1 Then
                    ' The gas branch uses the same formula with the gas start rate SelectQ(2, 1).
                    fitRate(LoopTimeIncr) = SelectQ(2, 1) * Math.Pow(1 + nValue(cboRoot.SelectedIndex + 1) * Val(DValue(cboRoot.SelectedIndex + 1)) * DateDiff(DateInterval.Day, fitTime(1), fitTime(LoopTimeIncr)), -1 / nValue(cboRoot.SelectedIndex + 1))
                End If

            Next LoopTimeIncr

            ' The series is removed and added again on each selection, so repeated changes replace
            ' the curve instead of adding more points to it.
            With chartTime
                ' First remove the data if it has already been added
                If .Series.GetIndex("Decline Regression2") > -1 Then
                    .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
                End If
                .Series.Add("Decline Regression2")
                .Series("Decline Regression2").Type = SeriesChartType.Line
                .Series("Decline Regression2").MarkerStyle = MarkerStyle.None
                .Series("Decline Regression2").BorderWidth = 2
                ' Marker size is set from shared settings even though MarkerStyle is None, so no
                ' markers are drawn for this series.
                .Series("Decline Regression2").MarkerSize = Shared_Variables.MarkerSize
                .Series("Decline Regression2").Color = SelectColorRegression
                .Series("Decline Regression2").ShowInLegend = False

                .Series("Decline Regression2").ShadowOffset = SeriesShadowOffset
                For LoopTimeIncr = 1 To 101
                    ' A rate that is zero, negative or NaN fails the > 0 test, so that time is
                    ' plotted with NaN instead of the computed value. This keeps impossible rates
                    ' off the log-style rate axis.
                    If fitRate(LoopTimeIncr) > 0 Then
                        .Series("Decline Regression2").Points.AddXY(fitTime(LoopTimeIncr), fitRate(LoopTimeIncr))
                    Else
                        .Series("Decline Regression2").Points.AddXY(fitTime(LoopTimeIncr), Double.NaN)
                    End If
                Next LoopTimeIncr
            End With
        End If
    End Sub

    ''' <summary>
    ''' Index 0 saves oil keys and index 1 saves gas keys. All values go to mySaveFile under the key
    ''' named in txtFieldName, so an empty field name still writes under that key.
    ''' </summary>
    Private Sub btnSaveTimeForecast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTimeForecast.Click

        If (cboChartTime.SelectedIndex = 0) Then

            ' Both selected end points are stored as text: their time, rate and cumulative.
            mySaveFile.Save(txtFieldName.Text, "SelectOilT1", CStr(SelectT(1, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectOilT2", CStr(SelectT(1, 2)))
            mySaveFile.Save(txtFieldName.Text, "SelectOilQ1", CStr(SelectQ(1, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectOilQ2", CStr(SelectQ(1, 2)))
            mySaveFile.Save(txtFieldName.Text, "SelectOilNp1", CStr(SelectNp(1, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectOilNp2", CStr(SelectNp(1, 2)))

            mySaveFile.Save(txtFieldName.Text, "DecTypeOil", DecTypeOil)
            ' The root index is saved so the same root can be selected again when the data is
            ' reloaded.
            mySaveFile.Save(txtFieldName.Text, "DecRootOil", CStr(cboRoot.SelectedIndex))
            ' Hyperbolic takes D and n for the selected root. Exponential and Harmonic always take
            ' the first entry. Any other type saves no D or n and leaves DValueOil and nValueOil
            ' as they were.
            If DecTypeOil = "Hyperbolic" Then
                DValueOil = DValue(cboRoot.SelectedIndex + 1)
                nValueOil = nValue(cboRoot.SelectedIndex + 1)
                mySaveFile.Save(txtFieldName.Text, "nValueOil", CStr(nValue(cboRoot.SelectedIndex + 1)))
                mySaveFile.Save(txtFieldName.Text, "DValueOil", CStr(DValue(cboRoot.SelectedIndex + 1)))
            ElseIf DecTypeOil = "Exponential" Or DecTypeOil = "Harmonic" Then
                DValueOil = DValue(1)
                nValueOil = nValue(1)
                mySaveFile.Save(txtFieldName.Text, "nValueOil", CStr(nValue(1)))
                mySaveFile.Save(txtFieldName.Text, "DValueOil", CStr(DValue(1)))
            End If
            ' The combo index and the text are saved as they stand. The PredQpiOil and PredQaOil
            ' fields read below are not assigned in this handler.
            mySaveFile.Save(txtFieldName.Text, "PredQpiOil", CStr(cboPredQpi.SelectedIndex))
            mySaveFile.Save(txtFieldName.Text, "PredQaOil", txtDeclQa.Text)

            ' Decline type text maps to the prediction combo: Exponential 0, Harmonic 1,
            ' Hyperbolic 2.
            If DecTypeOil = "Exponential" Then
                cboPDeclineOil.SelectedIndex = 0
            ElseIf DecTypeOil = "Harmonic" Then
                cboPDeclineOil.SelectedIndex = 1
            ElseIf DecTypeOil = "Hyperbolic" Then
                cboPDeclineOil.SelectedIndex = 2
            End If
            ' A negative D or n is shown as a blank box rather than a number.
            If DValueOil >= 0 Then
                txtPaValueOil.Text = CStr(DValueOil)
            Else
                txtPaValueOil.Text = ""
            End If
            If nValueOil >= 0 Then
                txtPnValueOil.Text = CStr(nValueOil)
            Else
                txtPnValueOil.Text = ""
            End If
            ' Assigning SelectedIndex raises that combo's change event, if it has a handler.
            cboPInitRateOil.SelectedIndex = PredQpiOil
            ' A final rate of zero or less is shown blank. Only positive rates fill the box.
            If PredQaOil > 0 Then
                txtPFinalRateOil.Text = CStr(PredQaOil)
            Else
                txtPFinalRateOil.Text = ""
            End If
            ' Ultimate recovery is saved only when the box has text, so an empty box keeps any
            ' earlier saved value.
            If (txtUltRecovery.Text <> "") Then
                mySaveFile.Save(txtFieldName.Text, "UltRecoveryOil", txtUltRecovery.Text)
            End If
        ElseIf cboChartTime.SelectedIndex = 1 Then

            ' The gas branch mirrors the oil branch step for step, using Gas keys, gas fields and
            ' the gas prediction controls.
            mySaveFile.Save(txtFieldName.Text, "SelectGasT1", CStr(SelectT(2, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectGasT2", CStr(SelectT(2, 2)))
            mySaveFile.Save(txtFieldName.Text, "SelectGasQ1", CStr(SelectQ(2, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectGasQ2", CStr(SelectQ(2, 2)))
            mySaveFile.Save(txtFieldName.Text, "SelectGasNp1", CStr(SelectNp(2, 1)))
            mySaveFile.Save(txtFieldName.Text, "SelectGasNp2", CStr(SelectNp(2, 2)))

            mySaveFile.Save(txtFieldName.Text, "DecTypeGas", DecTypeGas)
            mySaveFile.Save(txtFieldName.Text, "DecRootGas", CStr(cboRoot.SelectedIndex))
            If DecTypeGas = "Hyperbolic" Then
                DValueGas = DValue(cboRoot.SelectedIndex + 1)
                nValueGas = nValue(cboRoot.SelectedIndex + 1)
                mySaveFile.Save(txtFieldName.Text, "nValueGas", CStr(nValue(cboRoot.SelectedIndex + 1)))
                mySaveFile.Save(txtFieldName.Text, "DValueGas", CStr(DValue(cboRoot.SelectedIndex + 1)))
            ElseIf DecTypeGas = "Exponential" Or DecTypeGas = "Harmonic" Then
                DValueGas = DValue(1)
                nValueGas = nValue(1)
                mySaveFile.Save(txtFieldName.Text, "nValueGas", CStr(nValue(1)))
                mySaveFile.Save(txtFieldName.Text, "DValueGas", CStr(DValue(1)))
            End If
            ' The shared cboPredQpi and txtDeclQa controls feed the gas keys here, exactly as they
            ' feed the oil keys in the other branch.
            mySaveFile.Save(txtFieldName.Text, "PredQpiGas", CStr(cboPredQpi.SelectedIndex))
            mySaveFile.Save(txtFieldName.Text, "PredQaGas", txtDeclQa.Text)

            If DecTypeGas = "Exponential" Then
                cboPDeclineGas.SelectedIndex = 0
            ElseIf DecTypeGas = "Harmonic" Then
                cboPDeclineGas.SelectedIndex = 1
            ElseIf DecTypeGas = "Hyperbolic" Then
                cboPDeclineGas.SelectedIndex = 2
            End If
            If DValueGas >= 0 Then
                txtPaValueGas.Text = CStr(DValueGas)
            Else
                txtPaValueGas.Text = ""
            End If
            If nValueGas >= 0 Then
                txtPnValueGas.Text = CStr(nValueGas)
            Else
                txtPnValueGas.Text = ""
            End If
            cboPInitRateGas.SelectedIndex = PredQpiGas
            If PredQaGas > 0 Then
                txtPFinalRateGas.Text = CStr(PredQaGas)
            Else
                txtPFinalRateGas.Text = ""
            End If

            If (txtUltRecovery.Text <> "") Then
                mySaveFile.Save(txtFieldName.Text, "UltRecoveryGas", txtUltRecovery.Text)
            End If

        End If

        ' Bo and Bw are saved for either chart, and only when their boxes are not empty.
        If (txtBo.Text <> "") Then
            mySaveFile.Save(txtFieldName.Text, "Bo", txtBo.Text)
        End If
        If (txtBw.Text <> "") Then
            mySaveFile.Save(txtFieldName.Text, "Bw", txtBw.Text)
        End If


        ' Called after all saves so Query works from the values just written. Note it uses
        ' SelectedFieldName rather than txtFieldName.Text.
        Query(SelectedFieldName)
    End Sub


End Class
