' Builds production forecasts when the prediction button is clicked, filling the form's calc_
' arrays and then passing seven flags to Fill_GridPrediction and chartPrediction_AddXY. The
' forecasts run in a fixed order. First come oil and gas rate against time by decline formula,
' then oil and gas rate against cumulative along a straight or log line, then oilcut, watercut and
' water-oil ratio against oil cumulative. Each forecast runs only when its input boxes are filled,
' and it sets its Calc flag so later steps know its arrays hold rows from this click. In time or
' cumulative mode the last three copy the oil rows built earlier in the same click, so the oil
' sections must stay ahead of them. Every forecast has row 0 at the last history month NumMonths
' and adds one calendar month per row.
Imports C1.Win.C1Ribbon
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Dundas.Charting.WinControl
Imports System.Math

Partial Public Class frmMain
  Inherits C1RibbonForm

#Region "Calculation Button"

  ''' <summary>
  ''' A failed input check ends the method with Exit Sub, which skips the grid and chart calls at
  ''' the end, while sections already run keep their arrays and flags. Any exception is instead
  ''' caught and shown, and the grid and chart calls still run with the rows filled so far.
  ''' </summary>
  Private Sub btnCalcPredictions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcPredictions.Click

    ' The flags are cleared first so that a section skipped on this click is reported as not
    ' calculated, rather than drawn from arrays left by an earlier click.
    CalcRateOil = False
    CalcRateGas = False
    CalcCumOil = False
    CalcCumGas = False
    CalcCumOilcut = False
    CalcCumWatercut = False
    CalcCumWOR = False

    Try

      Dim j As Integer 'row counter
      ' i counts the passes of each bisection solve below, which stops after its 101st pass even
      ' if it has not met its tolerance.
      Dim i As Integer 'counter

      Dim paValueOil, pnValueOil, pOilFinalRate, pPredDeltaTOil, pOilCalcRate As Double
      Dim paValueGas, pnValueGas, pGasFinalRate, pPredDeltaTGas, pGasCalcRate As Double
      Dim pOilGrad, pOilIntercept, pOilFinalValue As Double
      Dim pGasGrad, pGasIntercept, pGasFinalValue, pLastOCUT As Double
      Dim pOilcutGrad, pOilcutIntercept, pOilcutFinalValue, pLastWPR As Double
      Dim pWatercutGrad, pWatercutIntercept, pWatercutFinalValue As Double
      Dim pWORGrad, pWORIntercept, pWORFinalValue As Double
      Dim pCumWOR As Double

      ' In every solve below, rateQTolerance is the lower end of the bracket around the unknown
      ' oil or gas rate, starting at 10^-5, and rateQGuess is the upper end, starting at ten times
      ' the previous month's rate. cumOGuess is the cumulative that the fitted line gives for the
      ' current trial rate.
      Dim rateQTolerance As Double
      Dim rateQGuess As Double

      Dim cumOGuess As Double

      ' Runs only when both the a-value and the final-rate boxes hold text. The n box is not part
      ' of this test, and Val turns an empty box into 0.
      If txtPaValueOil.Text <> "" And txtPFinalRateOil.Text <> "" Then ' test that at least first input is blank, then carry out below
        CalcRateOil = True

        'Array size override:
        ReDim calc_OilMonth(1200)
        ' ReDim without Preserve gives each array fresh rows 0 to 1200 on every click. A forecast
        ' that has not met its stop test within 1200 monthly rows fails on the next write, and the
        ' Catch below reports it.
        ReDim calc_OilRate(1200)
        ReDim calc_OilCum(1200)

        ' Val reads the leading number of the text and gives 0 when there is none, so a
        ' non-numeric box becomes 0 rather than raising an error.
        paValueOil = Val(txtPaValueOil.Text)
        pnValueOil = Val(txtPnValueOil.Text)
        pOilFinalRate = Val(txtPFinalRateOil.Text)

        ' Row 0 is the last history month and its cumulative; forecast rows start one month after
        ' it.
        calc_OilMonth(0) = CalcMonths(NumMonths)
        calc_OilCum(0) = OilCum(NumMonths)

        ' Init-rate index 0 evaluates the decline curve itself at row 0, with SelectQ(1, 1) as the
        ' rate at date SelectT(1, 1) and time counted in days between the two dates.
        If cboPInitRateOil.SelectedIndex = 0 Then
          If cboPDeclineOil.SelectedIndex = 0 Then
            ' Exponential form q = qi·exp(−a·t). For example, qi 100, a 0.001 and t 365 days give
            ' 100·exp(−0.365) ≈ 69.4.
            calc_OilRate(0) = SelectQ(1, 1) * Exp(-paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(0)))
          ElseIf cboPDeclineOil.SelectedIndex = 1 Then
            ' Harmonic form q = qi / (1 + a·t). With qi 100, a 0.001 and t 365 this gives 100 /
            ' 1.365 ≈ 73.3.
            calc_OilRate(0) = (SelectQ(1, 1) / (1 + paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(0))))
          ElseIf cboPDeclineOil.SelectedIndex = 2 Then
            ' Hyperbolic form q = qi·(1 + n·a·t)^(−1/n). With qi 100, n 0.5, a 0.001 and t 365,
            ' the base is 1.1825 and the power −2 gives about 0.715, so the rate is about 71.5.
            calc_OilRate(0) = SelectQ(1, 1) * (1 + pnValueOil * paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(0))) ^ (-1 / pnValueOil)
          End If

        ElseIf cboPInitRateOil.SelectedIndex = 1 Then 'Based on last rate (usually last point in chart)

          ' Init-rate index 1 starts the forecast at the last history rate instead of the curve's
          ' value at that date.
          calc_OilRate(0) = OilRate(NumMonths)

          'This calcs for Initial value of Q
          pPredDeltaTOil = DateDiff(DateInterval.Day, SelectT(1, 1), CalcMonths(NumMonths))

          ' The exponential case needs no offset, because the loop below chains each month from
          ' the previous row, which row 0 already anchors to history.
          If cboPDeclineOil.SelectedIndex = 0 Then
            pOilCalcRate = 0
            pOilGrad = 0
          ElseIf cboPDeclineOil.SelectedIndex = 1 Then
            pOilCalcRate = SelectQ(1, 1) / (1 + paValueOil * pPredDeltaTOil)
            ' For harmonic and hyperbolic, pOilGrad is an additive offset: the history rate minus
            ' the curve's value at the last month. If history is 90 and the curve gives 80, then
            ' 10 is added to every forecast rate, so the curve passes through the last point.
            pOilGrad = OilRate(NumMonths) - pOilCalcRate
          ElseIf cboPDeclineOil.SelectedIndex = 2 Then
            pOilCalcRate = SelectQ(1, 1) * (1 + pnValueOil * paValueOil * pPredDeltaTOil) ^ (-1 / pnValueOil)
            pOilGrad = OilRate(NumMonths) - pOilCalcRate
          End If

        End If

        ' j is the forecast row; the Do loop runs at least once, so there is always a row 1 even
        ' when the starting rate is already below the final rate.
        j = 0

        Do

          j += 1

          ' Each month is added to row 0 rather than to the previous row, so a month-end day is
          ' kept. From Jan 31, one month gives the end of February and two months give Mar 31.
          calc_OilMonth(j) = DateAdd(DateInterval.Month, j, calc_OilMonth(0))

          If cboPDeclineOil.SelectedIndex = 0 Then
            If cboPInitRateOil.SelectedIndex = 0 Then
              calc_OilRate(j) = SelectQ(1, 1) * Exp(-paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(j)))
            ElseIf cboPInitRateOil.SelectedIndex = 1 Then
              ' Chained exponential: the previous row's rate is multiplied by exp(−a·days in this
              ' month). For example, 100 at a 0.001 over 31 days becomes about 96.9.
              calc_OilRate(j) = calc_OilRate(j - 1) * Exp(-paValueOil * DateDiff(DateInterval.Day, calc_OilMonth(j - 1), calc_OilMonth(j)))
            End If
          ElseIf cboPDeclineOil.SelectedIndex = 1 Then
            If cboPInitRateOil.SelectedIndex = 0 Then
              calc_OilRate(j) = (SelectQ(1, 1) / (1 + paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(j))))
            ElseIf cboPInitRateOil.SelectedIndex = 1 Then
              ' The same harmonic curve as index 0, shifted by the offset worked out above.
              calc_OilRate(j) = (SelectQ(1, 1) / (1 + paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(j)))) + pOilGrad
            End If
          ElseIf cboPDeclineOil.SelectedIndex = 2 Then
            If cboPInitRateOil.SelectedIndex = 0 Then
              calc_OilRate(j) = SelectQ(1, 1) * (1 + pnValueOil * paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(j))) ^ (-1 / pnValueOil)
            ElseIf cboPInitRateOil.SelectedIndex = 1 Then
              calc_OilRate(j) = SelectQ(1, 1) * (1 + pnValueOil * paValueOil * DateDiff(DateInterval.Day, SelectT(1, 1), calc_OilMonth(j))) ^ (-1 / pnValueOil) + pOilGrad
            End If
          End If

          ' The month's volume is the rate times the day gap, so a 31-day gap at 100 per day adds
          ' 3100. Every cumulative in this method is stepped the same way.
          calc_OilCum(j) = calc_OilCum(j - 1) + calc_OilRate(j) * DateDiff(DateInterval.Day, calc_OilMonth(j - 1), calc_OilMonth(j))

          ' cOilMonths counts the forecast rows. The oilcut, watercut and WOR sections use it as
          ' the upper bound of their time-mode loops. The loop ends at the first month whose rate
          ' is at or below the final rate, so a final rate the curve never reaches runs the loop
          ' into the 1200-row limit.
          cOilMonths = j

        Loop Until calc_OilRate(j) <= pOilFinalRate

      End If

      ' Gas rate against time mirrors the oil section above, with SelectQ(2, 1) and SelectT(2, 1)
      ' as the curve's anchor rate and date and GasRate and GasCum as history.
      If txtPaValueGas.Text <> "" And txtPFinalRateGas.Text <> "" Then
        CalcRateGas = True

        'Array size override:
        ReDim calc_GasMonth(1200)
        ReDim calc_GasRate(1200)
        ReDim calc_GasCum(1200)

        ' As for oil, Val makes an empty or non-numeric box 0, and the n box is not checked before
        ' the hyperbolic form uses it.
        paValueGas = Val(txtPaValueGas.Text)
        pnValueGas = Val(txtPnValueGas.Text)
        pGasFinalRate = Val(txtPFinalRateGas.Text)


        ' Row 0 takes the last history month and the last gas cumulative.
        calc_GasMonth(0) = CalcMonths(NumMonths)
        calc_GasCum(0) = GasCum(NumMonths)


        If cboPInitRateGas.SelectedIndex = 0 Then

          If cboPDeclineGas.SelectedIndex = 0 Then
            ' Exponential decline evaluated at the last history month; index 0 starts from the
            ' curve's value, not from history.
            calc_GasRate(0) = SelectQ(2, 1) * Exp(-paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(0)))
          ElseIf cboPDeclineGas.SelectedIndex = 1 Then
            calc_GasRate(0) = (SelectQ(2, 1) / (1 + paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(0))))
          ElseIf cboPDeclineGas.SelectedIndex = 2 Then
            calc_GasRate(0) = SelectQ(2, 1) * (1 + pnValueGas * paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(0))) ^ (-1 / pnValueGas)
          End If

        ElseIf cboPInitRateGas.SelectedIndex = 1 Then 'Based on last rate (usually last point in chart)

          ' Index 1 starts from the last history gas rate.
          calc_GasRate(0) = GasRate(NumMonths)

          'This calcs for Initial value of Q
          pPredDeltaTGas = DateDiff(DateInterval.Day, SelectT(2, 1), CalcMonths(NumMonths))

          ' As for oil, the exponential case needs no offset because each month is chained from
          ' the row before.
          If cboPDeclineGas.SelectedIndex = 0 Then
            pGasCalcRate = 0
            pGasGrad = 0
          ElseIf cboPDeclineGas.SelectedIndex = 1 Then
            pGasCalcRate = SelectQ(2, 1) / (1 + paValueGas * pPredDeltaTGas)
            ' pGasGrad is the gap between the last history rate and the curve at that month, added
            ' to every later harmonic or hyperbolic rate.
            pGasGrad = GasRate(NumMonths) - pGasCalcRate
          ElseIf cboPDeclineGas.SelectedIndex = 2 Then
            pGasCalcRate = SelectQ(2, 1) * (1 + pnValueGas * paValueGas * pPredDeltaTGas) ^ (-1 / pnValueGas)
            pGasGrad = GasRate(NumMonths) - pGasCalcRate
          End If

        End If

        j = 0

        Do

          j += 1

          ' Months are counted from row 0, so the day of month is kept from the last history date.
          calc_GasMonth(j) = DateAdd(DateInterval.Month, j, calc_GasMonth(0))

          If cboPDeclineGas.SelectedIndex = 0 Then
            If cboPInitRateGas.SelectedIndex = 0 Then
              calc_GasRate(j) = SelectQ(2, 1) * Exp(-paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(j)))
            ElseIf cboPInitRateGas.SelectedIndex = 1 Then
              ' Each month multiplies the previous row by exp(−a·days between the two month
              ' dates).
              calc_GasRate(j) = calc_GasRate(j - 1) * Exp(-paValueGas * DateDiff(DateInterval.Day, calc_GasMonth(j - 1), calc_GasMonth(j)))
            End If
          ElseIf cboPDeclineGas.SelectedIndex = 1 Then
            If cboPInitRateGas.SelectedIndex = 0 Then
              calc_GasRate(j) = (SelectQ(2, 1) / (1 + paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(j))))
            ElseIf cboPInitRateGas.SelectedIndex = 1 Then
              calc_GasRate(j) = (SelectQ(2, 1) / (1 + paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(j)))) + pGasGrad
            End If
          ElseIf cboPDeclineGas.SelectedIndex = 2 Then
            If cboPInitRateGas.SelectedIndex = 0 Then
              calc_GasRate(j) = SelectQ(2, 1) * (1 + pnValueGas * paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(j))) ^ (-1 / pnValueGas)
            ElseIf cboPInitRateGas.SelectedIndex = 1 Then
              ' The hyperbolic curve is shifted by pGasGrad so that it continues from the last
              ' history rate.
              calc_GasRate(j) = SelectQ(2, 1) * (1 + pnValueGas * paValueGas * DateDiff(DateInterval.Day, SelectT(2, 1), calc_GasMonth(j))) ^ (-1 / pnValueGas) + pGasGrad
            End If
          End If

          ' The gas cumulative grows by this row's rate times the day gap, as for oil.
          calc_GasCum(j) = calc_GasCum(j - 1) + calc_GasRate(j) * DateDiff(DateInterval.Day, calc_GasMonth(j - 1), calc_GasMonth(j))

          ' cGasMonths ends as the number of forecast rows, and the loop stops at the first rate
          ' at or below the final gas rate.
          cGasMonths = j

        Loop Until calc_GasRate(j) <= pGasFinalRate

      End If

      ' Rate against cumulative oil runs only when the gradient, intercept and final-value boxes
      ' all hold text.
      If txtPGradientOil.Text <> "" And txtPInterceptOil.Text <> "" And txtPFinalValueOil.Text <> "" Then
        ' The final value must be positive, because the loop below also requires a positive rate
        ' to stop. A zero or negative target ends the whole method before the grid and chart
        ' calls.
        If Val(txtPFinalValueOil.Text) <= 0 Then
          MsgBox("Please input a value greater than 0 for Final Production Rate", MsgBoxStyle.Critical, "Please input a value")
          ControlSetFocus(txtPFinalValueOil)
          Exit Sub
        End If

        ' Setting CalcCumOil here lets the later sections in cumulative mode use these rows.
        CalcCumOil = True

        'Array size override:
        ReDim calc_cOilMonth(1200)
        ReDim calc_cOilRate(1200)
        ReDim calc_cOilCum(1200)

        ' The fitted line is rate = intercept + gradient·cumulative, or log10(rate) = intercept +
        ' gradient·cumulative when chkCumOil is checked.
        pOilGrad = Val(txtPGradientOil.Text)
        pOilIntercept = Val(txtPInterceptOil.Text)
        pOilFinalValue = Val(txtPFinalValueOil.Text)

        calc_cOilMonth(0) = CalcMonths(NumMonths) 'This doesn't change for cumulative calcs, unless maybe in future someone wants to input a time for a target cumulative or oilcut, watercut etc.
        calc_cOilCum(0) = OilCum(NumMonths)

        ' Init-value index 0 keeps the typed intercept, so row 0's rate comes from the line at the
        ' last cumulative and may differ from the history rate.
        If cboPInitValueOil.SelectedIndex = 0 Then
          If chkCumOil.Checked = True Then
            ' Log form. For example, intercept 2.5, gradient −0.000001 and cumulative 500000 give
            ' 10^(2.5 − 0.5) = 100.
            calc_cOilRate(0) = 10 ^ (pOilIntercept + pOilGrad * calc_cOilCum(0))
          ElseIf chkCumOil.Checked = False Then
            ' Straight-line form. For example, intercept 120, gradient −0.0001 and cumulative
            ' 200000 give 120 − 20 = 100.
            calc_cOilRate(0) = pOilIntercept + pOilGrad * calc_cOilCum(0)
          End If

        ElseIf cboPInitValueOil.SelectedIndex = 1 Then 'Based on last value (usually last point in chart)

          If chkCumOil.Checked = True Then
            ' Index 1 replaces the intercept so the log line passes through the last history
            ' point. A last rate of 100 (log 2), a cumulative of 500000 and a gradient of
            ' −0.000001 give 2 + 0.5 = 2.5.
            pOilIntercept = (Log10(OilRate(NumMonths)) - (pOilGrad * OilCum(NumMonths)))
          ElseIf chkCumOil.Checked = False Then
            ' The same refit for the straight line. A last rate of 100, a cumulative of 200000 and
            ' a gradient of −0.0001 give an intercept of 120.
            pOilIntercept = (OilRate(NumMonths) - (pOilGrad * OilCum(NumMonths)))
          End If

          ' With the intercept refitted, row 0 is the last history rate itself.
          calc_cOilRate(0) = OilRate(NumMonths)

        End If

        j = 0

        Do

          j += 1

          ' Months are added to row 0, keeping the day of the last history month.
          calc_cOilMonth(j) = DateAdd(DateInterval.Month, j, calc_cOilMonth(0))

          ' For each month the solve finds the rate whose cumulative, stepped forward from last
          ' month, lands on the fitted line at that rate.
          If cboPInitValueOil.SelectedIndex = 0 Then

            ' The bracket starts from zero up to ten times last month's rate. For example, after a
            ' rate of 100 the search runs between 0.00001 and 1000.
            rateQGuess = calc_cOilRate(j - 1) * 10 'initial guess at Qwopr
            rateQTolerance = 10 ^ -5

            ' The first trial is last month's rate.
            calc_cOilRate(j) = calc_cOilRate(j - 1)
            i = 0

            If chkCumOil.Checked = True Then

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                calc_cOilCum(j) = calc_cOilCum(j - 1) + calc_cOilRate(j) * DateDiff(DateInterval.Day, calc_cOilMonth(j - 1), calc_cOilMonth(j))

                ' Inverts the log line: the cumulative at which the line gives this trial rate,
                ' (log10(rate) − intercept) / gradient.
                cumOGuess = (Log10(calc_cOilRate(j)) - pOilIntercept) / pOilGrad  '= Qo  / Np

                ' With a negative gradient, a higher trial rate gives a smaller line cumulative
                ' while the stepped cumulative grows. A positive difference therefore means the
                ' rate is too high, so it becomes the new upper end and the trial moves halfway
                ' toward the lower end. For example, 100 with lower end 0.00001 becomes about 50.
                If calc_cOilCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQTolerance) / 2
                Else
                  ' Otherwise the rate is too low: it becomes the new lower end and the trial
                  ' moves halfway toward the upper end.
                  rateQTolerance = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                ' The pass cap stops the search after 101 halvings even if the cumulatives still
                ' differ by more than 0.001, and the month keeps its latest trial.
                If i > 100 Then Exit Do

              Loop Until Abs(calc_cOilCum(j) - cumOGuess) <= 0.001

            ElseIf chkCumOil.Checked = False Then

              Do

                calc_cOilCum(j) = calc_cOilCum(j - 1) + calc_cOilRate(j) * DateDiff(DateInterval.Day, calc_cOilMonth(j - 1), calc_cOilMonth(j))
                ' Straight-line inverse: the cumulative where intercept + gradient·cumulative
                ' equals the trial rate.
                cumOGuess = (calc_cOilRate(j) - pOilIntercept) / pOilGrad  'Qo /Np

                ' The same bracket rule as in the log case: a stepped cumulative above the line's
                ' means the trial rate is too high.
                If calc_cOilCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cOilCum(j) - cumOGuess) <= 0.001

            End If


          ElseIf cboPInitValueOil.SelectedIndex = 1 Then

            ' This branch runs the same solve as index 0; the only difference is the intercept,
            ' which index 1 refitted through the last history point before the loop.
            rateQGuess = calc_cOilRate(j - 1) * 10 'initial guess at Qwopr
            rateQTolerance = 10 ^ -5

            calc_cOilRate(j) = calc_cOilRate(j - 1)
            i = 0

            If chkCumOil.Checked = True Then

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                calc_cOilCum(j) = calc_cOilCum(j - 1) + calc_cOilRate(j) * DateDiff(DateInterval.Day, calc_cOilMonth(j - 1), calc_cOilMonth(j))

                ' Line cumulative for the trial rate, using the refitted intercept.
                cumOGuess = (Log10(calc_cOilRate(j)) - pOilIntercept) / pOilGrad  '= Qo  / Np

                If calc_cOilCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cOilCum(j) - cumOGuess) <= 0.001

            ElseIf chkCumOil.Checked = False Then

              Do

                calc_cOilCum(j) = calc_cOilCum(j - 1) + calc_cOilRate(j) * DateDiff(DateInterval.Day, calc_cOilMonth(j - 1), calc_cOilMonth(j))
                cumOGuess = (calc_cOilRate(j) - pOilIntercept) / pOilGrad  'Qo /Np

                ' The bracket moves as in the index 0 solve above.
                If calc_cOilCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cOilRate(j)
                  calc_cOilRate(j) = (calc_cOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cOilCum(j) - cumOGuess) <= 0.001

            End If

          End If

          ' ccOilMonths counts the rows and bounds the cumulative-mode loops of the oilcut,
          ' watercut and WOR sections. The outer loop stops at the first month whose solved rate
          ' is positive and at or below the final value.
          ccOilMonths = j

        Loop Until calc_cOilRate(j) <= pOilFinalValue And calc_cOilRate(j) > 0
      End If

      ' Rate against cumulative gas mirrors the oil section, using GasRate and GasCum as history.
      If txtPGradientGas.Text <> "" And txtPInterceptGas.Text <> "" And txtPFinalValueGas.Text <> "" Then
        ' A positive final value is required, since the loop's stop test also needs a positive
        ' rate.
        If Val(txtPFinalValueGas.Text) <= 0 Then
          MsgBox("Please input a value greater than 0 for Final Production Rate", MsgBoxStyle.Critical, "Please input a value")
          ControlSetFocus(txtPFinalValueGas)
          Exit Sub
        End If

        CalcCumGas = True

        'Array size override:
        ReDim calc_cGasMonth(1200)
        ReDim calc_cGasRate(1200)
        ReDim calc_cGasCum(1200)

        pGasGrad = Val(txtPGradientGas.Text)
        pGasIntercept = Val(txtPInterceptGas.Text)
        pGasFinalValue = Val(txtPFinalValueGas.Text)

        ' Row 0 is the last history month and the last gas cumulative.
        calc_cGasMonth(0) = CalcMonths(NumMonths)
        calc_cGasCum(0) = GasCum(NumMonths)

        If cboPInitValueGas.SelectedIndex = 0 Then
          If chkCumGas.Checked = True Then
            ' Log-line rate at the last cumulative when the typed intercept is kept.
            calc_cGasRate(0) = 10 ^ (pGasIntercept + pGasGrad * calc_cGasCum(0))
          ElseIf chkCumGas.Checked = False Then
            calc_cGasRate(0) = pGasIntercept + pGasGrad * calc_cGasCum(0)
          End If

        ElseIf cboPInitValueGas.SelectedIndex = 1 Then 'Based on last value (usually last point in chart)

          If chkCumGas.Checked = True Then
            ' Index 1 refits the intercept through the last history gas point, for the log or the
            ' straight line.
            pGasIntercept = (Log10(GasRate(NumMonths)) - (pGasGrad * GasCum(NumMonths)))
          ElseIf chkCumGas.Checked = False Then
            pGasIntercept = (GasRate(NumMonths) - (pGasGrad * GasCum(NumMonths)))
          End If

          calc_cGasRate(0) = GasRate(NumMonths)

        End If

        j = 0 'row counter
        '----------------------------------------------------------------------------------------------------------------

        Do

          j += 1

          calc_cGasMonth(j) = DateAdd(DateInterval.Month, j, calc_cGasMonth(0))

          If cboPInitValueGas.SelectedIndex = 0 Then

            ' The bracket again spans 10^-5 to ten times the previous month's rate, and the first
            ' trial is that previous rate.
            rateQGuess = calc_cGasRate(j - 1) * 10 'initial guess at Qwopr
            rateQTolerance = 10 ^ -5

            calc_cGasRate(j) = calc_cGasRate(j - 1)
            i = 0

            If chkCumGas.Checked = True Then

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                calc_cGasCum(j) = calc_cGasCum(j - 1) + calc_cGasRate(j) * DateDiff(DateInterval.Day, calc_cGasMonth(j - 1), calc_cGasMonth(j))

                ' The cumulative the log line gives for this trial gas rate.
                cumOGuess = (Log10(calc_cGasRate(j)) - pGasIntercept) / pGasGrad  '= Qo  / Np

                ' A stepped cumulative above the line's (negative gradient) means the trial is too
                ' high, so the upper end comes down; otherwise the lower end goes up.
                If calc_cGasCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQGuess) / 2
                End If

                i += 1

                ' The solve ends after 101 passes at most, keeping its latest trial.
                If i > 100 Then Exit Do

              Loop Until Abs(calc_cGasCum(j) - cumOGuess) <= 0.001

            ElseIf chkCumGas.Checked = False Then

              Do

                calc_cGasCum(j) = calc_cGasCum(j - 1) + calc_cGasRate(j) * DateDiff(DateInterval.Day, calc_cGasMonth(j - 1), calc_cGasMonth(j))
                ' Straight-line inverse for the trial gas rate.
                cumOGuess = (calc_cGasRate(j) - pGasIntercept) / pGasGrad  'Qo /Np

                If calc_cGasCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cGasCum(j) - cumOGuess) <= 0.001

            End If


          ElseIf cboPInitValueGas.SelectedIndex = 1 Then

            ' Same solve as index 0, run with the refitted intercept.
            rateQGuess = calc_cGasRate(j - 1) * 10 'initial guess at Qwopr
            rateQTolerance = 10 ^ -5

            calc_cGasRate(j) = calc_cGasRate(j - 1)
            i = 0

            If chkCumGas.Checked = True Then

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                calc_cGasCum(j) = calc_cGasCum(j - 1) + calc_cGasRate(j) * DateDiff(DateInterval.Day, calc_cGasMonth(j - 1), calc_cGasMonth(j))

                ' The cumulative on the refitted log line at this trial rate.
                cumOGuess = (Log10(calc_cGasRate(j)) - pGasIntercept) / pGasGrad  '= Qo  / Np

                If calc_cGasCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cGasCum(j) - cumOGuess) <= 0.001

            ElseIf chkCumGas.Checked = False Then

              Do

                calc_cGasCum(j) = calc_cGasCum(j - 1) + calc_cGasRate(j) * DateDiff(DateInterval.Day, calc_cGasMonth(j - 1), calc_cGasMonth(j))
                ' The cumulative on the refitted straight line at this trial rate.
                cumOGuess = (calc_cGasRate(j) - pGasIntercept) / pGasGrad  'Qo /Np

                If calc_cGasCum(j) - cumOGuess > 0 Then
                  rateQGuess = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cGasRate(j)
                  calc_cGasRate(j) = (calc_cGasRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(calc_cGasCum(j) - cumOGuess) <= 0.001

            End If

          End If

          ' ccGasMonths counts the rows, and the loop ends at the first positive rate at or below
          ' the final gas value.
          ccGasMonths = j

        Loop Until calc_cGasRate(j) <= pGasFinalValue And calc_cGasRate(j) > 0

      End If

      ' The oilcut forecast treats oilcut as a straight or log10 line in oil cumulative, then
      ' turns it into water rates. It runs only when its gradient, intercept and final-value boxes
      ' all hold text.
      If txtPGradientOilcut.Text <> "" And txtPInterceptOilcut.Text <> "" And txtPFinalValueOilcut.Text <> "" Then

        ' A non-positive target ends the whole method here, before any oilcut row is built and
        ' before the grid and chart calls.
        If Val(txtPFinalValueOilcut.Text) <= 0 Then
          MsgBox("Please input a value greater than 0 for Final Production Value", MsgBoxStyle.Critical, "Please input a value")
          ControlSetFocus(txtPFinalValueOilcut)
          Exit Sub
        End If

        CalcCumOilcut = True

        'Array size override:
        ReDim calc_cOilcutMonth(1200)
        ' The oilcut arrays pair each month with oil rate, oil cumulative, water rate, water
        ' cumulative and the oilcut itself.
        ReDim calc_cOilcutOilRate(1200)
        ReDim calc_cOilcutOilCum(1200)
        ReDim calc_cOilcutWaterRate(1200)
        ReDim calc_cOilcutWaterCum(1200)
        ReDim calc_cOilcut(1200)

        pOilcutGrad = Val(txtPGradientOilcut.Text)
        pOilcutIntercept = Val(txtPInterceptOilcut.Text)
        pOilcutFinalValue = Val(txtPFinalValueOilcut.Text)

        ' Row 0 is the last history month in all three conversion modes. Its oil rate comes from
        ' the oil rate-against-time forecast when that ran on this click, else from history, as
        ' row 0 water does.
        calc_cOilcutMonth(0) = CalcMonths(NumMonths)
        calc_cOilcutOilRate(0) = If(CalcRateOil, calc_OilRate(0), OilRate(NumMonths))
        calc_cOilcutOilCum(0) = OilCum(NumMonths)

        ' Row 0 water rate and cumulative always come from history; forecast water cumulatives are
        ' stepped from this row.
        calc_cOilcutWaterRate(0) = WaterRate(NumMonths)
        calc_cOilcutWaterCum(0) = WaterCum(NumMonths)

        If chkCumOilcut.Checked = True Then
          ' pLastOCUT is the intercept that puts the oilcut line through the last history oilcut
          ' at the last oil cumulative. It is used when init-value index 1 is chosen.
          pLastOCUT = (Log10(OCUT(NumMonths)) - (pOilcutGrad * OilCum(NumMonths)))
        Else
          pLastOCUT = OCUT(NumMonths) - (pOilcutGrad * OilCum(NumMonths))
        End If

        ' cboConvertTime picks where the monthly oil rows come from. Index 0 uses the
        ' rate-against-time oil forecast, index 1 uses the rate-against-cumulative oil forecast,
        ' and index 2 solves oil and water against a constant liquid rate.
        If cboConvertTime.SelectedIndex = 0 Then 'time

          ' Time mode depends on the oil rate-against-time section having run earlier in this same
          ' click.
          If CalcRateOil = False Then
            MsgBox("Please input an Oil Rate v's Time Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Time Forecast")
            ControlSetFocus(txtPaValueOil)
            Exit Sub
          End If

          '--------------------------------------------------------------------------------------------------------------------------
          For j = 1 To cOilMonths

            ' Each row copies month, oil rate and oil cumulative from the time forecast, so the
            ' oilcut rows line up month for month with it.
            calc_cOilcutMonth(j) = calc_OilMonth(j)
            calc_cOilcutOilRate(j) = calc_OilRate(j)
            calc_cOilcutOilCum(j) = calc_OilCum(j)

            ' Index 0 uses the typed intercept, and index 1 uses the intercept refitted through
            ' the last history point.
            If cboPInitValueOilcut.SelectedIndex = 0 Then
              If chkCumOilcut.Checked = True Then
                calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept)
              Else
                calc_cOilcut(j) = (calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept
              End If
            ElseIf cboPInitValueOilcut.SelectedIndex = 1 Then
              If chkCumOilcut.Checked = True Then
                calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
              Else
                calc_cOilcut(j) = ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
              End If
            End If

            ' Water per unit of oil, worked out from oilcut as (1 − oilcut) / oilcut. An oilcut of
            ' 0.25 gives 0.75 / 0.25 = 3, so the water rate is three times the oil rate.
            pLastWPR = (1 - calc_cOilcut(j)) / (1 - (1 - calc_cOilcut(j)))
            calc_cOilcutWaterRate(j) = pLastWPR * calc_cOilcutOilRate(j)
            ' Water cumulative adds this month's water rate times the day gap to the previous row.
            calc_cOilcutWaterCum(j) = calc_cOilcutWaterCum(j - 1) + calc_cOilcutWaterRate(j) * DateDiff(DateInterval.Day, calc_cOilcutMonth(j - 1), calc_cOilcutMonth(j))

            ccOilcutMonths = j

            ' The rows stop at the first oilcut at or below the final value. Otherwise they run to
            ' the end of the oil forecast, and ccOilcutMonths then equals cOilMonths.
            If calc_cOilcut(j) <= pOilcutFinalValue Then Exit For
          Next
          '---------------------------------------------------------------------------------------------------------------------------

        ElseIf cboConvertTime.SelectedIndex = 1 Then 'cum

          ' Cumulative mode needs the oil rate-against-cumulative forecast from earlier in this
          ' click.
          If CalcCumOil = False Then
            MsgBox("Please input an Oil Rate v's Cumulative Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Cumulative Forecast")
            ControlSetFocus(txtPGradientOil)
            Exit Sub
          End If

          '--------------------------------------------------------------------------------------------------------------------------
          For j = 1 To ccOilMonths

            ' Rows are copied from the cumulative oil forecast, bounded by ccOilMonths.
            calc_cOilcutMonth(j) = calc_cOilMonth(j)
            calc_cOilcutOilRate(j) = calc_cOilRate(j)
            calc_cOilcutOilCum(j) = calc_cOilCum(j)

            If cboPInitValueOilcut.SelectedIndex = 0 Then
              If chkCumOilcut.Checked = True Then
                calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept)
              Else
                calc_cOilcut(j) = (calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept
              End If
            ElseIf cboPInitValueOilcut.SelectedIndex = 1 Then
              If chkCumOilcut.Checked = True Then
                calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
              Else
                calc_cOilcut(j) = ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
              End If
            End If

            ' Water-per-oil ratio from the oilcut, as in time mode.
            pLastWPR = (1 - calc_cOilcut(j)) / (1 - (1 - calc_cOilcut(j)))
            calc_cOilcutWaterRate(j) = pLastWPR * calc_cOilcutOilRate(j)
            calc_cOilcutWaterCum(j) = calc_cOilcutWaterCum(j - 1) + calc_cOilcutWaterRate(j) * DateDiff(DateInterval.Day, calc_cOilcutMonth(j - 1), calc_cOilcutMonth(j))

            ccOilcutMonths = j

            ' The loop stops at the first oilcut at or below the target, or when the oil rows run
            ' out.
            If calc_cOilcut(j) <= pOilcutFinalValue Then Exit For
          Next
          '------------------------------------------------------------------------------------------------------------------------


        ElseIf cboConvertTime.SelectedIndex = 2 Then 'Liq%

          ' Liquid mode needs a constant total liquid rate.
          If txtInpLiqRateOilcut.Text = "" Then
            MsgBox("Please input a Constant Liquid Rate Value", MsgBoxStyle.Critical, "Please input Constant Liquid Rate Value")
            ControlSetFocus(txtInpLiqRateOilcut)
            Exit Sub
          End If

          ' The text is converted directly; text that is not a number raises an exception, which
          ' the Catch reports.
          Dim Liquid As Double = txtInpLiqRateOilcut.Text

          '--------------------------------------------------------------------------------------------------------------------------------------
          j = 0

          Do

            j += 1

            ' Months are added to row 0, so the day of the last history month is kept.
            calc_cOilcutMonth(j) = DateAdd(DateInterval.Month, j, calc_cOilcutMonth(0))

            If cboPInitValueOilcut.SelectedIndex = 0 Then

              ' The bracket spans 10^-5 to ten times last month's oil rate, and the first trial is
              ' last month's rate.
              rateQGuess = calc_cOilcutOilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cOilcutOilRate(j) = calc_cOilcutOilRate(j - 1)
              i = 0

              ' The oil cumulative is stepped once, with last month's oil rate, before the solve.
              ' The oilcut inside the loop is therefore fixed for the month, and only the oil and
              ' water rates change.
              calc_cOilcutOilCum(j) = calc_cOilcutOilCum(j - 1) + calc_cOilcutOilRate(j) * DateDiff(DateInterval.Day, calc_cOilcutMonth(j - 1), calc_cOilcutMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumOilcut.Checked = True Then
                  ' The same oilcut line as in the other modes, evaluated at this month's
                  ' cumulative with the typed intercept.
                  calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept)
                Else
                  calc_cOilcut(j) = (calc_cOilcutOilCum(j) * pOilcutGrad) + pOilcutIntercept
                End If

                ' Water per oil from the oilcut; the water rate follows the trial oil rate.
                pLastWPR = (1 - calc_cOilcut(j)) / (1 - (1 - calc_cOilcut(j)))
                calc_cOilcutWaterRate(j) = pLastWPR * calc_cOilcutOilRate(j)

                ' The trial is too high when oil plus water exceeds the liquid rate. The solution
                ' is oil = liquid·oilcut: for liquid 1000 and oilcut 0.25, oil is 250 and water
                ' 750.
                If calc_cOilcutOilRate(j) - (Liquid - calc_cOilcutWaterRate(j)) > 0 Then
                  rateQGuess = calc_cOilcutOilRate(j)
                  calc_cOilcutOilRate(j) = (calc_cOilcutOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cOilcutOilRate(j)
                  calc_cOilcutOilRate(j) = (calc_cOilcutOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                ' The solve caps at 101 passes; otherwise it ends once oil plus water is within
                ' 0.001 of the liquid rate.
                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cOilcutOilRate(j) + calc_cOilcutWaterRate(j))) <= 0.001

            ElseIf cboPInitValueOilcut.SelectedIndex = 1 Then

              rateQGuess = calc_cOilcutOilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cOilcutOilRate(j) = calc_cOilcutOilRate(j - 1)
              i = 0

              ' As in index 0, the cumulative is fixed before the solve, using last month's oil
              ' rate.
              calc_cOilcutOilCum(j) = calc_cOilcutOilCum(j - 1) + calc_cOilcutOilRate(j) * DateDiff(DateInterval.Day, calc_cOilcutMonth(j - 1), calc_cOilcutMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumOilcut.Checked = True Then
                  ' The oilcut line with the intercept refitted through the last history point.
                  calc_cOilcut(j) = 10 ^ ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
                Else
                  calc_cOilcut(j) = ((calc_cOilcutOilCum(j) * pOilcutGrad) + pLastOCUT)
                End If

                pLastWPR = (1 - calc_cOilcut(j)) / (1 - (1 - calc_cOilcut(j)))
                calc_cOilcutWaterRate(j) = pLastWPR * calc_cOilcutOilRate(j)

                If calc_cOilcutOilRate(j) - (Liquid - calc_cOilcutWaterRate(j)) > 0 Then
                  rateQGuess = calc_cOilcutOilRate(j)
                  calc_cOilcutOilRate(j) = (calc_cOilcutOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cOilcutOilRate(j)
                  calc_cOilcutOilRate(j) = (calc_cOilcutOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cOilcutOilRate(j) + calc_cOilcutWaterRate(j))) <= 0.001

            End If

            ' The water cumulative is stepped after the solve, using the month's final water rate.
            calc_cOilcutWaterCum(j) = calc_cOilcutWaterCum(j - 1) + calc_cOilcutWaterRate(j) * DateDiff(DateInterval.Day, calc_cOilcutMonth(j - 1), calc_cOilcutMonth(j))

            ' ccOilcutMonths counts the rows; the loop ends at the first oilcut at or below the
            ' final value.
            ccOilcutMonths = j

          Loop Until calc_cOilcut(j) <= pOilcutFinalValue
          '-----------------------------------------------------------------------------------------------------------------------------------------

        End If

      End If

      ' The watercut forecast treats watercut as a straight or log10 line in oil cumulative, and
      ' it stops once watercut rises to the target.
      If txtPGradientWatercut.Text <> "" And txtPInterceptWatercut.Text <> "" And txtPFinalValueWatercut.Text <> "" Then

        ' A non-positive target ends the whole method here, skipping the grid and chart calls.
        If Val(txtPFinalValueWatercut.Text) <= 0 Then
          MsgBox("Please input a value greater than 0 for Final Production Value", MsgBoxStyle.Critical, "Please input a value")
          ControlSetFocus(txtPFinalValueWatercut)
          Exit Sub
        End If

        ' CalcCumWatercut marks the watercut arrays as filled on this click.
        CalcCumWatercut = True

        'Array size override:
        ReDim calc_cWatercutMonth(1200)
        ReDim calc_cWatercutOilRate(1200)
        ReDim calc_cWatercutOilCum(1200)
        ReDim calc_cWatercutWaterRate(1200)
        ReDim calc_cWatercutWaterCum(1200)
        ReDim calc_cWatercut(1200)

        pWatercutGrad = Val(txtPGradientWatercut.Text)
        pWatercutIntercept = Val(txtPInterceptWatercut.Text)
        pWatercutFinalValue = Val(txtPFinalValueWatercut.Text)

        calc_cWatercutMonth(0) = CalcMonths(NumMonths)
        ' Row 0 oil rate comes from the time forecast's row 0 when it ran on this click, and from
        ' history otherwise.
        calc_cWatercutOilRate(0) = If(CalcRateOil, calc_OilRate(0), OilRate(NumMonths))
        calc_cWatercutOilCum(0) = OilCum(NumMonths)

        calc_cWatercutWaterRate(0) = WaterRate(NumMonths)
        calc_cWatercutWaterCum(0) = WaterCum(NumMonths)

        If chkCumWatercut.Checked = True Then
          ' pLastWPR here holds the intercept that puts the watercut line through the last history
          ' watercut at the last oil cumulative.
          pLastWPR = (Log10(WCUT(NumMonths)) - (pWatercutGrad * OilCum(NumMonths)))
        Else
          pLastWPR = (WCUT(NumMonths) - (pWatercutGrad * OilCum(NumMonths)))
        End If

        ' Watercut rows take their oil months and rates from the time forecast, the cumulative
        ' forecast, or a liquid-rate solve, chosen by the same combo as oilcut.
        If cboConvertTime.SelectedIndex = 0 Then 'time

          ' Time mode needs the oil rate-against-time forecast from this click.
          If CalcRateOil = False Then
            MsgBox("Please input an Oil Rate v's Time Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Time Forecast")
            ControlSetFocus(txtPaValueOil)
            Exit Sub
          End If

          '---------------------------------------------------------------------------------------------------------------------------

          For j = 1 To cOilMonths

            ' Month, oil rate and oil cumulative are copied from the time forecast row by row.
            calc_cWatercutMonth(j) = calc_OilMonth(j)
            calc_cWatercutOilRate(j) = calc_OilRate(j)
            calc_cWatercutOilCum(j) = calc_OilCum(j)

            ' Index 0 uses the typed intercept, and index 1 uses the one refitted through the last
            ' history point.
            If cboPInitValueWatercut.SelectedIndex = 0 Then
              If chkCumWatercut.Checked = True Then
                calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept)
              Else
                calc_cWatercut(j) = (calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept
              End If
            ElseIf cboPInitValueWatercut.SelectedIndex = 1 Then
              If chkCumWatercut.Checked = True Then
                calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
              Else
                calc_cWatercut(j) = ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
              End If
            End If

            ' pLastOCUT here holds water per oil, watercut / (1 − watercut). A watercut of 0.75
            ' gives 3.
            pLastOCUT = calc_cWatercut(j) / (1 - calc_cWatercut(j))
            calc_cWatercutWaterRate(j) = pLastOCUT * calc_cWatercutOilRate(j)
            calc_cWatercutWaterCum(j) = calc_cWatercutWaterCum(j - 1) + calc_cWatercutWaterRate(j) * DateDiff(DateInterval.Day, calc_cWatercutMonth(j - 1), calc_cWatercutMonth(j))

            ccWatercutMonths = j

            ' The loop stops at the first watercut at or above the final value, or at the end of
            ' the oil rows.
            If calc_cWatercut(j) >= pWatercutFinalValue Then Exit For
          Next

          '---------------------------------------------------------------------------------------------------------------------------

        ElseIf cboConvertTime.SelectedIndex = 1 Then 'cum

          ' Cumulative mode needs the oil rate-against-cumulative forecast from this click.
          If CalcCumOil = False Then
            MsgBox("Please input an Oil Rate v's Cumulative Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Cumulative Forecast")
            ControlSetFocus(txtPGradientOil)
            Exit Sub
          End If

          '---------------------------------------------------------------------------------------------------------------------------

          For j = 1 To ccOilMonths

            ' Rows are copied from the cumulative oil forecast, up to ccOilMonths.
            calc_cWatercutMonth(j) = calc_cOilMonth(j)
            calc_cWatercutOilRate(j) = calc_cOilRate(j)
            calc_cWatercutOilCum(j) = calc_cOilCum(j)

            If cboPInitValueWatercut.SelectedIndex = 0 Then
              If chkCumWatercut.Checked = True Then
                calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept)
              Else
                calc_cWatercut(j) = (calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept
              End If
            ElseIf cboPInitValueWatercut.SelectedIndex = 1 Then
              If chkCumWatercut.Checked = True Then
                calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
              Else
                calc_cWatercut(j) = ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
              End If
            End If

            ' Water per oil from watercut, as in time mode.
            pLastOCUT = calc_cWatercut(j) / (1 - calc_cWatercut(j))
            calc_cWatercutWaterRate(j) = pLastOCUT * calc_cWatercutOilRate(j)
            calc_cWatercutWaterCum(j) = calc_cWatercutWaterCum(j - 1) + calc_cWatercutWaterRate(j) * DateDiff(DateInterval.Day, calc_cWatercutMonth(j - 1), calc_cWatercutMonth(j))

            ccWatercutMonths = j

            ' The loop stops once watercut reaches the target or the oil rows run out.
            If calc_cWatercut(j) >= pWatercutFinalValue Then Exit For
          Next

          '---------------------------------------------------------------------------------------------------------------------------

        ElseIf cboConvertTime.SelectedIndex = 2 Then 'Liq%

          ' Liquid mode needs the constant liquid rate for watercut.
          If txtInpLiqRateWatercut.Text = "" Then
            MsgBox("Please input a Constant Liquid Rate Value", MsgBoxStyle.Critical, "Please input Constant Liquid Rate Value")
            ControlSetFocus(txtInpLiqRateWatercut)
            Exit Sub
          End If

          ' Direct conversion of the text; text that is not a number raises an exception, which
          ' the Catch handles.
          Dim Liquid As Double = txtInpLiqRateWatercut.Text

          '-----------------------------------------------------------------------------------------------------------------------

          j = 0

          Do

            j += 1

            ' Months are counted from row 0.
            calc_cWatercutMonth(j) = DateAdd(DateInterval.Month, j, calc_cWatercutMonth(0))

            If cboPInitValueWatercut.SelectedIndex = 0 Then

              ' The bracket and first trial match the other solves: 10^-5 to ten times last
              ' month's oil rate, starting at last month's rate.
              rateQGuess = calc_cWatercutOilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cWatercutOilRate(j) = calc_cWatercutOilRate(j - 1)
              i = 0

              ' The cumulative is stepped with last month's oil rate before the solve, so the
              ' watercut stays fixed while the rates are solved.
              calc_cWatercutOilCum(j) = calc_cWatercutOilCum(j - 1) + calc_cWatercutOilRate(j) * DateDiff(DateInterval.Day, calc_cWatercutMonth(j - 1), calc_cWatercutMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumWatercut.Checked = True Then
                  calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept)
                Else
                  calc_cWatercut(j) = (calc_cWatercutOilCum(j) * pWatercutGrad) + pWatercutIntercept
                End If

                ' Water per oil from the fixed watercut; the water rate scales with the trial oil
                ' rate.
                pLastOCUT = calc_cWatercut(j) / (1 - calc_cWatercut(j))
                calc_cWatercutWaterRate(j) = pLastOCUT * calc_cWatercutOilRate(j)

                ' The trial is too high when oil plus water exceeds the liquid rate. The solution
                ' is oil = liquid·(1 − watercut): liquid 1000 at watercut 0.8 gives 200 oil and
                ' 800 water.
                If calc_cWatercutOilRate(j) - (Liquid - calc_cWatercutWaterRate(j)) > 0 Then
                  rateQGuess = calc_cWatercutOilRate(j)
                  calc_cWatercutOilRate(j) = (calc_cWatercutOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cWatercutOilRate(j)
                  calc_cWatercutOilRate(j) = (calc_cWatercutOilRate(j) + rateQGuess) / 2
                End If


                i += 1

                ' The pass cap ends the solve after 101 passes at most.
                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cWatercutOilRate(j) + calc_cWatercutWaterRate(j))) <= 0.001

            ElseIf cboPInitValueWatercut.SelectedIndex = 1 Then

              rateQGuess = calc_cWatercutOilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cWatercutOilRate(j) = calc_cWatercutOilRate(j - 1)
              i = 0

              calc_cWatercutOilCum(j) = calc_cWatercutOilCum(j - 1) + calc_cWatercutOilRate(j) * DateDiff(DateInterval.Day, calc_cWatercutMonth(j - 1), calc_cWatercutMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumWatercut.Checked = True Then
                  ' The watercut line with the intercept refitted through the last history point.
                  calc_cWatercut(j) = 10 ^ ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
                Else
                  calc_cWatercut(j) = ((calc_cWatercutOilCum(j) * pWatercutGrad) + pLastWPR)
                End If

                pLastOCUT = calc_cWatercut(j) / (1 - calc_cWatercut(j))
                calc_cWatercutWaterRate(j) = pLastOCUT * calc_cWatercutOilRate(j)

                If calc_cWatercutOilRate(j) - (Liquid - calc_cWatercutWaterRate(j)) > 0 Then
                  rateQGuess = calc_cWatercutOilRate(j)
                  calc_cWatercutOilRate(j) = (calc_cWatercutOilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cWatercutOilRate(j)
                  calc_cWatercutOilRate(j) = (calc_cWatercutOilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cWatercutOilRate(j) + calc_cWatercutWaterRate(j))) <= 0.001

            End If

            ' The water cumulative uses the solved month's water rate.
            calc_cWatercutWaterCum(j) = calc_cWatercutWaterCum(j - 1) + calc_cWatercutWaterRate(j) * DateDiff(DateInterval.Day, calc_cWatercutMonth(j - 1), calc_cWatercutMonth(j))

            ' ccWatercutMonths counts the rows; the loop ends at the first watercut at or above
            ' the final value.
            ccWatercutMonths = j

          Loop Until calc_cWatercut(j) >= pWatercutFinalValue

          '-----------------------------------------------------------------------------------------------------------------------------------

        End If

      End If

      ' The WOR forecast treats water-oil ratio as a straight or log10 line in oil cumulative,
      ' with water rate equal to WOR times oil rate.
      If txtPGradientWOR.Text <> "" And txtPInterceptWOR.Text <> "" And txtPFinalValueWOR.Text <> "" Then

        ' A non-positive target stops the whole method here, before the grid and chart calls.
        If Val(txtPFinalValueWOR.Text) <= 0 Then
          MsgBox("Please input a value greater than 0 for Final Production Value", MsgBoxStyle.Critical, "Please input a value")
          ControlSetFocus(txtPFinalValueWOR)
          Exit Sub
        End If

        ' CalcCumWOR marks the WOR arrays as filled on this click.
        CalcCumWOR = True

        'Array size override:
        ReDim calc_cWORMonth(1200)
        ReDim calc_cWOROilRate(1200)
        ReDim calc_cWOROilCum(1200)
        ReDim calc_cWORWaterRate(1200)
        ReDim calc_cWORWaterCum(1200)
        ReDim calc_cWOR(1200)

        pWORGrad = Val(txtPGradientWOR.Text)
        pWORIntercept = Val(txtPInterceptWOR.Text)
        pWORFinalValue = Val(txtPFinalValueWOR.Text)

        calc_cWORMonth(0) = CalcMonths(NumMonths)
        ' Row 0 oil rate comes from the time forecast's row 0 when it ran on this click, and from
        ' history otherwise.
        calc_cWOROilRate(0) = If(CalcRateOil, calc_OilRate(0), OilRate(NumMonths))
        calc_cWOROilCum(0) = OilCum(NumMonths)

        calc_cWORWaterRate(0) = WaterRate(NumMonths)
        calc_cWORWaterCum(0) = WaterCum(NumMonths)

        If chkCumWOR.Checked = True Then
          ' pCumWOR is the intercept that puts the WOR line through the last history WOR at the
          ' last oil cumulative, for the log or the straight form.
          pCumWOR = (Log10(WOR(NumMonths)) - (pWORGrad * OilCum(NumMonths)))
        Else
          pCumWOR = (WOR(NumMonths) - (pWORGrad * OilCum(NumMonths)))
        End If


        ' WOR rows take their oil months and rates from the time forecast, the cumulative
        ' forecast, or a liquid-rate solve.
        If cboConvertTime.SelectedIndex = 0 Then 'time

          ' Time mode needs the oil rate-against-time forecast from this click.
          If CalcRateOil = False Then
            MsgBox("Please input an Oil Rate v's Time Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Time Forecast")
            ControlSetFocus(txtPaValueOil)
            Exit Sub
          End If

          '----------------------------------------------------------------------------------------------------------------------------

          For j = 1 To cOilMonths

            ' Each row copies month, oil rate and oil cumulative from the time forecast.
            calc_cWORMonth(j) = calc_OilMonth(j)
            calc_cWOROilRate(j) = calc_OilRate(j)
            calc_cWOROilCum(j) = calc_OilCum(j)

            ' Index 0 uses the typed intercept, and index 1 uses the one refitted through the last
            ' history point.
            If cboPInitValueWOR.SelectedIndex = 0 Then
              If chkCumWOR.Checked = True Then
                calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pWORIntercept)
              Else
                calc_cWOR(j) = (calc_cWOROilCum(j) * pWORGrad) + pWORIntercept
              End If
            ElseIf cboPInitValueWOR.SelectedIndex = 1 Then
              If chkCumWOR.Checked = True Then
                calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
              Else
                calc_cWOR(j) = ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
              End If
            End If

            ' No conversion is needed: a WOR of 4 with oil at 50 gives water at 200.
            calc_cWORWaterRate(j) = calc_cWOR(j) * calc_cWOROilRate(j)
            calc_cWORWaterCum(j) = calc_cWORWaterCum(j - 1) + calc_cWORWaterRate(j) * DateDiff(DateInterval.Day, calc_cWORMonth(j - 1), calc_cWORMonth(j))

            ccWORMonths = j

            ' The loop stops at the first WOR at or above the final value, or at the end of the
            ' oil rows.
            If calc_cWOR(j) >= pWORFinalValue Then Exit For
          Next
          '-----------------------------------------------------------------------------------------------------------------------------

        ElseIf cboConvertTime.SelectedIndex = 1 Then 'cum

          ' Cumulative mode needs the oil rate-against-cumulative forecast from this click.
          If CalcCumOil = False Then
            MsgBox("Please input an Oil Rate v's Cumulative Forecast", MsgBoxStyle.Critical, "Please input Oil Rate v's Cumulative Forecast")
            ControlSetFocus(txtPGradientOil)
            Exit Sub
          End If

          '-----------------------------------------------------------------------------------------------------------------------------

          For j = 1 To ccOilMonths

            ' Rows are copied from the cumulative oil forecast, up to ccOilMonths.
            calc_cWORMonth(j) = calc_cOilMonth(j)
            calc_cWOROilRate(j) = calc_cOilRate(j)
            calc_cWOROilCum(j) = calc_cOilCum(j)

            If cboPInitValueWOR.SelectedIndex = 0 Then
              If chkCumWOR.Checked = True Then
                calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pWORIntercept)
              Else
                calc_cWOR(j) = (calc_cWOROilCum(j) * pWORGrad) + pWORIntercept
              End If
            ElseIf cboPInitValueWOR.SelectedIndex = 1 Then
              If chkCumWOR.Checked = True Then
                calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
              Else
                calc_cWOR(j) = ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
              End If
            End If

            ' The water rate is the WOR times the copied oil rate.
            calc_cWORWaterRate(j) = calc_cWOR(j) * calc_cWOROilRate(j)
            calc_cWORWaterCum(j) = calc_cWORWaterCum(j - 1) + calc_cWORWaterRate(j) * DateDiff(DateInterval.Day, calc_cWORMonth(j - 1), calc_cWORMonth(j))

            ccWORMonths = j

            ' The loop stops once WOR reaches the target or the oil rows run out.
            If calc_cWOR(j) >= pWORFinalValue Then Exit For
          Next
          '-----------------------------------------------------------------------------------------------------------------------------

        ElseIf cboConvertTime.SelectedIndex = 2 Then 'Liq%

          ' Liquid mode needs the constant liquid rate for WOR.
          If txtInpLiqRateWOR.Text = "" Then
            MsgBox("Please input a Constant Liquid Rate Value", MsgBoxStyle.Critical, "Please input Constant Liquid Rate Value")
            ControlSetFocus(txtInpLiqRateWOR)
            Exit Sub
          End If

          ' Direct conversion of the text; text that is not a number raises an exception, which
          ' the Catch handles.
          Dim Liquid As Double = txtInpLiqRateWOR.Text
          '-----------------------------------------------------------------------------------------------------------------------------------

          j = 0

          Do

            j += 1

            ' Months are counted from row 0, keeping its day of month.
            calc_cWORMonth(j) = DateAdd(DateInterval.Month, j, calc_cWORMonth(0))

            If cboPInitValueWOR.SelectedIndex = 0 Then

              ' The bracket spans 10^-5 to ten times last month's oil rate, and the first trial is
              ' last month's rate.
              rateQGuess = calc_cWOROilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cWOROilRate(j) = calc_cWOROilRate(j - 1)
              i = 0

              ' The oil cumulative is stepped with last month's rate before the solve, so the WOR
              ' stays fixed during it.
              calc_cWOROilCum(j) = calc_cWOROilCum(j - 1) + calc_cWOROilRate(j) * DateDiff(DateInterval.Day, calc_cWORMonth(j - 1), calc_cWORMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumWOR.Checked = True Then
                  calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pWORIntercept)
                Else
                  calc_cWOR(j) = (calc_cWOROilCum(j) * pWORGrad) + pWORIntercept
                End If

                ' The water rate follows the trial oil rate through the fixed WOR.
                calc_cWORWaterRate(j) = calc_cWOR(j) * calc_cWOROilRate(j)

                ' The trial is too high when oil plus water exceeds the liquid rate. The solution
                ' is oil = liquid / (1 + WOR): liquid 1000 at WOR 4 gives 200 oil and 800 water.
                If calc_cWOROilRate(j) - (Liquid - calc_cWORWaterRate(j)) > 0 Then
                  rateQGuess = calc_cWOROilRate(j)
                  calc_cWOROilRate(j) = (calc_cWOROilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cWOROilRate(j)
                  calc_cWOROilRate(j) = (calc_cWOROilRate(j) + rateQGuess) / 2
                End If


                i += 1

                ' The solve ends after 101 passes at most.
                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cWOROilRate(j) + calc_cWORWaterRate(j))) <= 0.001

            ElseIf cboPInitValueWOR.SelectedIndex = 1 Then

              rateQGuess = calc_cWOROilRate(j - 1) * 10 'initial guess at Qwopr
              rateQTolerance = 10 ^ -5

              calc_cWOROilRate(j) = calc_cWOROilRate(j - 1)
              i = 0

              calc_cWOROilCum(j) = calc_cWOROilCum(j - 1) + calc_cWOROilRate(j) * DateDiff(DateInterval.Day, calc_cWORMonth(j - 1), calc_cWORMonth(j))

              Do
                ' This next line must be evaluated every time, as its updated cQoil and/or rateQwopr guess
                If chkCumWOR.Checked = True Then
                  ' The WOR line with the intercept refitted through the last history point.
                  calc_cWOR(j) = 10 ^ ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
                Else
                  calc_cWOR(j) = ((calc_cWOROilCum(j) * pWORGrad) + pCumWOR)
                End If

                calc_cWORWaterRate(j) = calc_cWOR(j) * calc_cWOROilRate(j)

                If calc_cWOROilRate(j) - (Liquid - calc_cWORWaterRate(j)) > 0 Then
                  rateQGuess = calc_cWOROilRate(j)
                  calc_cWOROilRate(j) = (calc_cWOROilRate(j) + rateQTolerance) / 2
                Else
                  rateQTolerance = calc_cWOROilRate(j)
                  calc_cWOROilRate(j) = (calc_cWOROilRate(j) + rateQGuess) / 2
                End If

                i += 1

                If i > 100 Then Exit Do

              Loop Until Abs(Liquid - (calc_cWOROilRate(j) + calc_cWORWaterRate(j))) <= 0.001

            End If

            ' The water cumulative uses the solved month's water rate times the day gap.
            calc_cWORWaterCum(j) = calc_cWORWaterCum(j - 1) + calc_cWORWaterRate(j) * DateDiff(DateInterval.Day, calc_cWORMonth(j - 1), calc_cWORMonth(j))

            ' ccWORMonths counts the rows; the loop ends at the first WOR at or above the final
            ' value.
            ccWORMonths = j

          Loop Until calc_cWOR(j) >= pWORFinalValue

          '-----------------------------------------------------------------------------------------------------------------------------------------

        End If

      End If


    Catch ex As Exception
      ' Any exception, including a write past row 1200 or a failed text conversion, is shown here.
      ' Execution then falls through to the grid and chart calls.
      MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally

    End Try

    ' The flags tell the grid which of the seven forecasts have rows from this click; the row
    ' counts are held in the form's month counters set above.
    Fill_GridPrediction(CalcRateOil, CalcRateGas, CalcCumOil, CalcCumGas, CalcCumOilcut, CalcCumWatercut, CalcCumWOR)
    ' The chart receives the same flags plus NumMonths, the last history row that every forecast
    ' starts from.
    chartPrediction_AddXY(NumMonths, CalcRateOil, CalcRateGas, CalcCumOil, CalcCumGas, CalcCumOilcut, CalcCumWatercut, CalcCumWOR)

  End Sub


#End Region


End Class
