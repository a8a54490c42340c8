' Handles mouse and menu events on the main form's time, cumulative and prediction charts: zoom
' resets, copy and save, hover tooltips that summarise one month of production, and picking two
' data points to fit a decline. Picking runs in a fixed order. A Select Points menu item sets the
' flag for the plot shown and resets its count, and StartPickSeries gives the chart an empty
' marker series. Each MouseDown on a data point then stores one pick and adds a marker, and the
' second pick or an End Selection item calls EndSelection or EndSelection2. Those fill the decline
' input boxes from time chart picks, or fit and draw a straight line through cumulative chart
' picks. The combo box index is read again at every step to choose the flag, the count and the row
' of the pick arrays, so the plot shown has to stay the same from start to end.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System
Imports Dundas.Charting.WinControl

Partial Public Class frmMain

    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Number of picks made so far on the time chart's oil rate plot. It is reset to 0 when picking
    ''' starts and also serves as the column of row 1 in SelectT, SelectQ and SelectNp that the next
    ''' pick fills, so the two picks land in columns 1 and 2.
    ''' </summary>
    Dim SelectNumberPoints1a As Integer
    ''' <summary>
    ''' The same count for the gas rate plot, which fills row 2 of SelectT, SelectQ and SelectNp.
    ''' </summary>
    Dim SelectNumberPoints1b As Integer
    ''' <summary>
    ''' The MouseUp handlers only clear this field: they turn off its value label and redraw. When
    ''' it is Nothing, they do nothing.
    ''' </summary>
    Dim selectedDataPoint As DataPoint
    ''' <summary>
    ''' Pick counts for the five cumulative plots, combo indexes 0 to 4 in order. Each count is also
    ''' the column of row 1 to 5 in SelectCumX and SelectCumY that its next pick fills.
    ''' </summary>
    Dim SelectNumberPoints2a As Integer
    Dim SelectNumberPoints2b As Integer
    Dim SelectNumberPoints2c As Integer
    Dim SelectNumberPoints2d As Integer
    Dim SelectNumberPoints2e As Integer
    ''' <summary>
    ''' Ultimate recovery values that the tooltips multiply by 1,000,000 and divide by. The offtake
    ''' lines appear only when the matching value is above zero, which also keeps that divisor away
    ''' from zero.
    ''' </summary>
    Dim UltRecoveryOil As Double
    Dim UltRecoveryGas As Double

#Region " Cumulative Chart"
    ''' <summary>
    ''' The copy and save items for the cumulative and prediction charts each pass their own chart
    ''' to the shared CopyChart or SaveChart helper.
    ''' </summary>
    Private Sub ctmnuCopyChartCumulative_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyChartCumulative.Click
        CopyChart(chartCumulative)
    End Sub
    Private Sub ctmnuSaveChartCumulative_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuSaveChartCumulative.Click
        SaveChart(chartCumulative)
    End Sub
    Private Sub ctmnuCopyChartPrediction_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyChartPrediction.Click
        CopyChart(chartPrediction)
    End Sub
    Private Sub ctmnuSaveChartPrediction_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuSaveChartPrediction.Click
        SaveChart(chartPrediction)
    End Sub
    Private Sub chartTime_AxisScrollBarClicked(ByVal sender As Object, ByVal e As Dundas.Charting.WinControl.ScrollBarEventArgs) Handles chartTime.AxisScrollBarClicked
        ' Marking the click as handled takes the reset over from the control. Both axes are reset,
        ' so the reset button on either scroll bar undoes the zoom in both directions.
        If e.ButtonType = ScrollBarButtonType.ZoomReset Then
            e.Handled = True
            chartTime.ChartAreas("Default").AxisX.View.ZoomReset()
            chartTime.ChartAreas("Default").AxisY.View.ZoomReset()
        End If
    End Sub
    Private Sub chartTime_GetToolTipText(ByVal sender As Object, ByVal e As Dundas.Charting.WinControl.ToolTipEventArgs) Handles chartTime.GetToolTipText
        ' Check selected chart element and set tooltip text
        Dim i As Integer
        ' The event's own hit result only chooses the case. The hit test below supplies the series
        ' and point index that the text is built from.
        Select Case e.HitTestResult.ChartElementType
            Case ChartElementType.DataPoint

                i = 1

                Dim hitTest As HitTestResult = chartTime.HitTest(e.X, e.Y)
                ' Only the five rate series get a tooltip. The picked markers, whose point index
                ' counts picks rather than months, and any other series leave e.Text unset.
                If hitTest.Series.Name = "Oil Rate" Or hitTest.Series.Name = "Gas Rate" Or hitTest.Series.Name = "Water Rate" Or hitTest.Series.Name = "Liquid Rate" Or hitTest.Series.Name = "Water Injection Rate" Then
                    If hitTest.ChartElementType = ChartElementType.DataPoint Then
                        Dim tempStr As String
                        ' The chart's zero-based point index plus one reads the month arrays from
                        ' element 1. So the first plotted point shows element 1 of CalcMonths,
                        ' OilRate and the rest.
                        tempStr = "Date : " & Format(CalcMonths(hitTest.PointIndex + 1), "MMM-yyyy") & vbCrLf
                        tempStr = tempStr & "Oil rate : " & Format(OilRate(hitTest.PointIndex + 1), "#,##0.0")
                        ' A UKFieldsUnits value of 0 chooses field unit labels, and any other
                        ' value chooses metric labels. Only the labels change; the numbers are
                        ' shown as stored.
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls/d" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/d" & vbCrLf
                        End If
                        tempStr = tempStr & "Gas rate : " & Format(GasRate(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " Mcf/d" & vbCrLf
                        Else
                            tempStr = tempStr & " km³/d" & vbCrLf
                        End If
                        tempStr = tempStr & "Water rate : " & Format(WaterRate(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls/d" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/d" & vbCrLf
                        End If
                        tempStr = tempStr & "Liquid rate : " & Format(LiquidRate(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls/d" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/d" & vbCrLf
                        End If
                        ' The field type is matched against the exact text "Oil". Any other text,
                        ' an empty box included, takes the gas path: the injection, cut, water oil
                        ' and gas oil lines are left out, and the condensate gas and water gas
                        ' ratio lines are added instead.
                        If txtFieldType.Text = "Oil" Then
                            'Jan 2014 change
                            tempStr = tempStr & "Water injection rate : " & Format(WINJRate(hitTest.PointIndex + 1), "#,##0.0")
                            If UKFieldsUnits = 0 Then
                                tempStr = tempStr & " bbls/d" & vbCrLf
                            Else
                                tempStr = tempStr & " m³/d" & vbCrLf
                            End If
                        End If
                        tempStr = tempStr & "Cumulative Oil : " & Format(OilCum(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls" & vbCrLf
                        Else
                            tempStr = tempStr & " m³" & vbCrLf
                        End If
                        tempStr = tempStr & "Cumulative Gas : " & Format(GasCum(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " Mcf" & vbCrLf
                        Else
                            tempStr = tempStr & " km³" & vbCrLf
                        End If
                        tempStr = tempStr & "Cumulative Water : " & Format(WaterCum(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls" & vbCrLf
                        Else
                            tempStr = tempStr & " m³" & vbCrLf
                        End If
                        tempStr = tempStr & "Cumulative Liquid : " & Format(LiquidCum(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls" & vbCrLf
                        Else
                            tempStr = tempStr & " m³" & vbCrLf
                        End If
                        If txtFieldType.Text = "Oil" Then
                            'Jan 2014 change
                            tempStr = tempStr & "Cumulative Water injection : " & Format(WINJCum(hitTest.PointIndex + 1), "#,##0.0")
                            If UKFieldsUnits = 0 Then
                                tempStr = tempStr & " bbls" & vbCrLf
                            Else
                                tempStr = tempStr & " m³" & vbCrLf
                            End If
                        End If
                        If txtFieldType.Text = "Oil" Then
                            ' Cuts are shown to four decimals, while the ratios below use two.
                            tempStr = tempStr & "Oilcut : " & Format(OCUT(hitTest.PointIndex + 1), "0.0000") & vbCrLf
                        End If
                        If txtFieldType.Text = "Oil" Then
                            tempStr = tempStr & "Watercut : " & Format(WCUT(hitTest.PointIndex + 1), "0.0000") & vbCrLf
                        End If
                        If txtFieldType.Text = "Oil" Then
                            tempStr = tempStr & "Water Oil ratio : " & Format(WOR(hitTest.PointIndex + 1), "0.00") & vbCrLf
                        End If
                        If txtFieldType.Text = "Oil" Then
                            tempStr = tempStr & "Gas Oil ratio : " & Format(GOR(hitTest.PointIndex + 1), "0.00")
                            If UKFieldsUnits = 0 Then
                                tempStr = tempStr & " cf/bbl" & vbCrLf
                            Else
                                tempStr = tempStr & " m³/m³" & vbCrLf
                            End If
                        End If
                        If txtFieldType.Text <> "Oil" Then
                            tempStr = tempStr & "Condensate Gas ratio : " & Format(CGR(hitTest.PointIndex + 1), "0.00")
                            If UKFieldsUnits = 0 Then
                                tempStr = tempStr & " bbl/MMcf" & vbCrLf
                            Else
                                tempStr = tempStr & " m³/Mm³" & vbCrLf
                            End If
                        End If
                        If txtFieldType.Text <> "Oil" Then
                            tempStr = tempStr & "Water Gas ratio : " & Format(WGR(hitTest.PointIndex + 1), "0.00")
                            If UKFieldsUnits = 0 Then
                                tempStr = tempStr & " bbl/MMcf" & vbCrLf
                            Else
                                tempStr = tempStr & " m³/Mm³" & vbCrLf
                            End If
                        End If
                        ' With UltRecoveryOil at 50 the divisor is 50,000,000. An OilVol of
                        ' 500,000 then shows 1.00% monthly and 12.00% annual, and an OilCum of
                        ' 10,000,000 shows 20.00% cumulative. The last line has no line break
                        ' because it ends the text.
                        If txtFieldType.Text = "Oil" And UltRecoveryOil > 0 Then
                            tempStr = tempStr & "Monthly Offtake Rate : " & Format(OilVol(hitTest.PointIndex + 1) / (UltRecoveryOil * 1000000), "0.00%") & vbCrLf
                            tempStr = tempStr & "Annual Offtake Rate : " & Format(OilVol(hitTest.PointIndex + 1) * 12 / (UltRecoveryOil * 1000000), "0.00%") & vbCrLf
                            tempStr = tempStr & "Cumulative Offtake Rate : " & Format(OilCum(hitTest.PointIndex + 1) / (UltRecoveryOil * 1000000), "0.00%")
                        ElseIf txtFieldType.Text <> "Oil" And UltRecoveryGas > 0 Then
                            tempStr = tempStr & "Monthly Offtake Rate : " & Format(GasVol(hitTest.PointIndex + 1) / (UltRecoveryGas * 1000000), "0.00%") & vbCrLf
                            tempStr = tempStr & "Annual Offtake Rate : " & Format(GasVol(hitTest.PointIndex + 1) * 12 / (UltRecoveryGas * 1000000), "0.00%") & vbCrLf
                            tempStr = tempStr & "Cumulative Offtake Rate : " & Format(GasCum(hitTest.PointIndex + 1) / (UltRecoveryGas * 1000000), "0.00%")
                        End If
                        ' Assigned only inside this branch, so hovering over any other element
                        ' leaves the control's text as it came.
                        e.Text = tempStr

                    End If
                End If
        End Select
    End Sub
    Private Sub chartTime_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartTime.MouseDown
        Dim hitTest As HitTestResult = chartTime.HitTest(e.X, e.Y)
        ' A point is recorded only when the combo index matches the plot, the matching flag is
        ' set, and the click lands on a data point. Clicks anywhere else do nothing, as do clicks
        ' on a picked marker, whose index is not a month.
        If hitTest.ChartElementType = ChartElementType.DataPoint AndAlso hitTest.Series.Name = "Decline Regression" Then Exit Sub
        ' Combo index 0 is the oil rate plot. The AndAlso check above has already turned away
        ' marker clicks, and the DataPoint test here turns away clicks on blank chart area.
        If cboChartTime.SelectedIndex = 0 And SelectPoints1a And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints1a = SelectNumberPoints1a + 1
            ' The X value is the month's date from CalcMonths, matching the time axis. The
            ' cumulative at that month is kept so Best_Fit can work out the volume produced
            ' between the two picks.
            SelectT(1, SelectNumberPoints1a) = CalcMonths(hitTest.PointIndex + 1)
            SelectQ(1, SelectNumberPoints1a) = OilRate(hitTest.PointIndex + 1)
            SelectNp(1, SelectNumberPoints1a) = OilCum(hitTest.PointIndex + 1)
            ' The marker goes onto the series that StartPickSeries created. Invalidate and Refresh
            ' repaint it at once, so it is visible before any message box opens.
            chartTime.Series("Decline Regression").Points.AddXY(SelectT(1, SelectNumberPoints1a), SelectQ(1, SelectNumberPoints1a))
            chartTime.Invalidate()
            chartTime.Refresh()

            ' On the second pick the message is shown and EndSelection clears the flag. A third
            ' click then records nothing until Select Points is chosen again, so the picks never
            ' go beyond column 2.
            If SelectNumberPoints1a = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline. Now press the FitDeclineRate button", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection()
            End If

        ElseIf cboChartTime.SelectedIndex = 1 And SelectPoints1b And hitTest.ChartElementType = ChartElementType.DataPoint Then
            ' Combo index 1 is the gas rate plot. It stores gas rate and gas cumulative in row 2,
            ' in the same way as the oil branch.
            SelectNumberPoints1b = SelectNumberPoints1b + 1
            SelectT(2, SelectNumberPoints1b) = CalcMonths(hitTest.PointIndex + 1)
            SelectQ(2, SelectNumberPoints1b) = GasRate(hitTest.PointIndex + 1)
            SelectNp(2, SelectNumberPoints1b) = GasCum(hitTest.PointIndex + 1)
            chartTime.Series("Decline Regression").Points.AddXY(SelectT(2, SelectNumberPoints1b), SelectQ(2, SelectNumberPoints1b))
            chartTime.Invalidate()
            chartTime.Refresh()

            If SelectNumberPoints1b = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline. Now press the FitDeclineRate button", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection()
            End If
        End If
    End Sub
    Private Sub chartTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartTime.MouseUp
        ' Turns off the value label on the remembered point and forgets it. The Invalidate
        ' repaints the chart without the label.
        If Not (selectedDataPoint Is Nothing) Then
            selectedDataPoint.ShowLabelAsValue = False
            selectedDataPoint = Nothing

            ' Force chart re-drawing
            chartTime.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Starts picking two points on the oil (index 0) or gas (index 1) rate plot. The count
    ''' restarts, so the next two clicks fill columns 1 and 2 of that fluid's row, and the old
    ''' picks and fitted line are taken off the chart.
    ''' </summary>
    Private Sub cmnuSelectPoints_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSelectPoints.Click
        If cboChartTime.SelectedIndex = 0 Then
            SelectPoints1a = True
            SelectNumberPoints1a = 0
        ElseIf cboChartTime.SelectedIndex = 1 Then
            SelectPoints1b = True
            SelectNumberPoints1b = 0
        Else
            ' Any other time chart plot has no picking, so the flags, counts and chart series are
            ' left as they were.
            Exit Sub
        End If
        StartPickSeries(chartTime)
    End Sub
    ''' <summary>
    ''' Takes the old picks and fitted line off the chart and gives it an empty "Decline
    ''' Regression" point series, styled as SetupOilRateChart does, for MouseDown to add the picks to.
    ''' </summary>
    Private Sub StartPickSeries(ByVal chart As Chart)
        With chart
            ' Both series are removed first, so a new attempt starts with no markers from an
            ' earlier one. On the cumulative chart this also removes the fitted line that
            ' Best_Fit2 drew.
            If .Series.GetIndex("Decline Regression") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression"))
            If .Series.GetIndex("Decline Regression2") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
            .Series.Add("Decline Regression")
            ' A point series draws the picks as separate markers, not joined by a line.
            .Series("Decline Regression").Type = SeriesChartType.Point
            .Series("Decline Regression").MarkerStyle = Shared_Variables.SelectMarkerRegression
            .Series("Decline Regression").BorderWidth = 2
            .Series("Decline Regression").MarkerSize = Shared_Variables.MarkerSize
            .Series("Decline Regression").Color = Shared_Variables.SelectColorRegression
        End With
    End Sub
    Private Sub cmnuEndSelection_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuEndSelection.Click
        EndSelection()
    End Sub
    ''' <summary>
    ''' Stops picking on the time chart. The fit inputs are filled only when the fluid shown has
    ''' both of its picks, so ending early leaves them as they were.
    ''' </summary>
    Private Sub EndSelection()
        ' Ending does not reset the counts. So ending after one pick leaves that count at 1 until
        ' picking restarts, and Picked stays False. It is also False when the combo shows a plot
        ' other than the oil or gas rate plot.
        Dim Picked As Boolean = (cboChartTime.SelectedIndex = 0 And SelectNumberPoints1a = 2) Or (cboChartTime.SelectedIndex = 1 And SelectNumberPoints1b = 2)
        ' Both flags are cleared whichever plot is shown, so picking stops on the time chart as a
        ' whole.
        SelectPoints1a = False
        SelectPoints1b = False
        If Picked Then Best_Fit()
    End Sub
    ''' <summary>
    ''' Turns the two picks of the fluid shown (row 1 oil, row 2 gas) into the inputs that
    ''' btnCalcDecRate_Click reads: the first and second rates, the days between them and the
    ''' volume produced between them.
    ''' </summary>
    Private Sub Best_Fit()
        ' A combo index of -1, meaning nothing is chosen, gives k = 0 and exits without touching
        ' the boxes.
        Dim k As Integer = cboChartTime.SelectedIndex + 1
        If k < 1 Or k > 2 Then Exit Sub
        ' Val reads these boxes back, so they carry no thousands separators.
        txtQi.Text = Format(SelectQ(k, 1), "0.####")
        txtQf.Text = Format(SelectQ(k, 2), "0.####")
        ' Counts whole days from the first pick's date to the second's. Picking the later month
        ' first therefore gives a negative count.
        txtTime.Text = CStr(DateDiff(DateInterval.Day, SelectT(k, 1), SelectT(k, 2)))
        ' The volume between the picks is the difference of the two cumulatives. For example,
        ' cumulatives of 1,200,000 and 1,500,000 give "300000".
        txtNp.Text = Format(SelectNp(k, 2) - SelectNp(k, 1), "0.####")
    End Sub

    Private Sub chartCumulative_AxisScrollBarClicked(ByVal sender As Object, ByVal e As Dundas.Charting.WinControl.ScrollBarEventArgs) Handles chartCumulative.AxisScrollBarClicked
        ' Resets the zoom on both axes, as the time chart handler does.
        If e.ButtonType = ScrollBarButtonType.ZoomReset Then
            e.Handled = True
            chartCumulative.ChartAreas("Default").AxisX.View.ZoomReset()
            chartCumulative.ChartAreas("Default").AxisY.View.ZoomReset()
        End If
    End Sub
    ''' <summary>
    ''' This tooltip has the same layout as the time chart tooltip. It is given for a data point of
    ''' any series on the cumulative chart but the picked decline points and fitted line, whose
    ''' points are not months.
    ''' </summary>
    Private Sub chartCumulative_GetToolTipText(ByVal sender As Object, ByVal e As Dundas.Charting.WinControl.ToolTipEventArgs) Handles chartCumulative.GetToolTipText
        ' Check selected chart element and set tooltip text
        Dim i As Integer
        Select Case e.HitTestResult.ChartElementType
            Case ChartElementType.DataPoint

                i = 1

                Dim hitTest As HitTestResult = chartCumulative.HitTest(e.X, e.Y)
                ' StartsWith excludes both "Decline Regression" and "Decline Regression2", so the
                ' picked markers and the fitted line get no tooltip. Every other data point is
                ' read as a month.
                If hitTest.ChartElementType = ChartElementType.DataPoint AndAlso Not hitTest.Series.Name.StartsWith("Decline Regression") Then
                    Dim tempStr As String
                    tempStr = "Date : " & Format(CalcMonths(hitTest.PointIndex + 1), "MMM-yyyy") & vbCrLf
                    tempStr = tempStr & "Oil rate : " & Format(OilRate(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls/d" & vbCrLf
                    Else
                        tempStr = tempStr & " m³/d" & vbCrLf
                    End If
                    tempStr = tempStr & "Gas rate : " & Format(GasRate(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " Mcf/d" & vbCrLf
                    Else
                        tempStr = tempStr & " km³/d" & vbCrLf
                    End If
                    tempStr = tempStr & "Water rate : " & Format(WaterRate(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls/d" & vbCrLf
                    Else
                        tempStr = tempStr & " m³/d" & vbCrLf
                    End If
                    tempStr = tempStr & "Liquid rate : " & Format(LiquidRate(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls/d" & vbCrLf
                    Else
                        tempStr = tempStr & " m³/d" & vbCrLf
                    End If
                    If txtFieldType.Text = "Oil" Then
                        'Jan 2014 change
                        tempStr = tempStr & "Water injection rate : " & Format(WINJRate(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls/d" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/d" & vbCrLf
                        End If
                    End If
                    tempStr = tempStr & "Cumulative Oil : " & Format(OilCum(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls" & vbCrLf
                    Else
                        tempStr = tempStr & " m³" & vbCrLf
                    End If
                    tempStr = tempStr & "Cumulative Gas : " & Format(GasCum(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " Mcf" & vbCrLf
                    Else
                        tempStr = tempStr & " km³" & vbCrLf
                    End If
                    tempStr = tempStr & "Cumulative Water : " & Format(WaterCum(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls" & vbCrLf
                    Else
                        tempStr = tempStr & " m³" & vbCrLf
                    End If
                    tempStr = tempStr & "Cumulative Liquid : " & Format(LiquidCum(hitTest.PointIndex + 1), "#,##0.0")
                    If UKFieldsUnits = 0 Then
                        tempStr = tempStr & " bbls" & vbCrLf
                    Else
                        tempStr = tempStr & " m³" & vbCrLf
                    End If
                    If txtFieldType.Text = "Oil" Then
                        'Jan 2014 change
                        tempStr = tempStr & "Cumulative Water injection : " & Format(WINJCum(hitTest.PointIndex + 1), "#,##0.0")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbls" & vbCrLf
                        Else
                            tempStr = tempStr & " m³" & vbCrLf
                        End If
                    End If
                    If txtFieldType.Text = "Oil" Then
                        tempStr = tempStr & "Oilcut : " & Format(OCUT(hitTest.PointIndex + 1), "0.0000") & vbCrLf
                    End If
                    If txtFieldType.Text = "Oil" Then
                        tempStr = tempStr & "Watercut : " & Format(WCUT(hitTest.PointIndex + 1), "0.0000") & vbCrLf
                    End If
                    If txtFieldType.Text = "Oil" Then
                        tempStr = tempStr & "Water Oil ratio : " & Format(WOR(hitTest.PointIndex + 1), "0.00") & vbCrLf
                    End If
                    If txtFieldType.Text = "Oil" Then
                        tempStr = tempStr & "Gas Oil ratio : " & Format(GOR(hitTest.PointIndex + 1), "0.00")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " cf/bbl" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/m³" & vbCrLf
                        End If
                    End If
                    If txtFieldType.Text <> "Oil" Then
                        tempStr = tempStr & "Condensate Gas ratio : " & Format(CGR(hitTest.PointIndex + 1), "0.00")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbl/MMcf" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/Mm³" & vbCrLf
                        End If
                    End If
                    If txtFieldType.Text <> "Oil" Then
                        tempStr = tempStr & "Water Gas ratio : " & Format(WGR(hitTest.PointIndex + 1), "0.00")
                        If UKFieldsUnits = 0 Then
                            tempStr = tempStr & " bbl/MMcf" & vbCrLf
                        Else
                            tempStr = tempStr & " m³/Mm³" & vbCrLf
                        End If
                    End If
                    ' Offtake percentages use the same divisors and conditions as in the time
                    ' chart tooltip.
                    If txtFieldType.Text = "Oil" And UltRecoveryOil > 0 Then
                        tempStr = tempStr & "Monthly Offtake Rate : " & Format(OilVol(hitTest.PointIndex + 1) / (UltRecoveryOil * 1000000), "0.00%") & vbCrLf
                        tempStr = tempStr & "Annual Offtake Rate : " & Format(OilVol(hitTest.PointIndex + 1) * 12 / (UltRecoveryOil * 1000000), "0.00%") & vbCrLf
                        tempStr = tempStr & "Cumulative Offtake Rate : " & Format(OilCum(hitTest.PointIndex + 1) / (UltRecoveryOil * 1000000), "0.00%")
                    ElseIf txtFieldType.Text <> "Oil" And UltRecoveryGas > 0 Then
                        tempStr = tempStr & "Monthly Offtake Rate : " & Format(GasVol(hitTest.PointIndex + 1) / (UltRecoveryGas * 1000000), "0.00%") & vbCrLf
                        tempStr = tempStr & "Annual Offtake Rate : " & Format(GasVol(hitTest.PointIndex + 1) * 12 / (UltRecoveryGas * 1000000), "0.00%") & vbCrLf
                        tempStr = tempStr & "Cumulative Offtake Rate : " & Format(GasCum(hitTest.PointIndex + 1) / (UltRecoveryGas * 1000000), "0.00%")
                    End If
                    e.Text = tempStr

                End If
        End Select
    End Sub
    Private Sub chartCumulative_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartCumulative.MouseDown
        Dim hitTest As HitTestResult = chartCumulative.HitTest(e.X, e.Y)
        ' A click on a picked marker records nothing: its index is not a month.
        If hitTest.ChartElementType = ChartElementType.DataPoint AndAlso hitTest.Series.Name = "Decline Regression" Then Exit Sub
        ' Combo index 0 plots oil rate against oil cumulative. X is the cumulative and Y the
        ' plotted value, so the marker lands on the point that was clicked.
        If cboChartCumulative.SelectedIndex = 0 And SelectPoints2a And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints2a = SelectNumberPoints2a + 1
            SelectCumY(1, SelectNumberPoints2a) = OilRate(hitTest.PointIndex + 1)
            SelectCumX(1, SelectNumberPoints2a) = OilCum(hitTest.PointIndex + 1)
            chartCumulative.Series("Decline Regression").Points.AddXY(SelectCumX(1, SelectNumberPoints2a), SelectCumY(1, SelectNumberPoints2a))
            chartCumulative.Invalidate()
            chartCumulative.Refresh()
            ' Unlike the time chart, EndSelection2 fits and draws the line straight after the
            ' second pick, so no further button press is needed.
            If SelectNumberPoints2a = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline.", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection2()
            End If

        ElseIf cboChartCumulative.SelectedIndex = 1 And SelectPoints2b And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints2b = SelectNumberPoints2b + 1
            ' Row 2 pairs gas rate with gas cumulative. Every other row uses oil cumulative as X.
            SelectCumY(2, SelectNumberPoints2b) = GasRate(hitTest.PointIndex + 1)
            SelectCumX(2, SelectNumberPoints2b) = GasCum(hitTest.PointIndex + 1)
            chartCumulative.Series("Decline Regression").Points.AddXY(SelectCumX(2, SelectNumberPoints2b), SelectCumY(2, SelectNumberPoints2b))
            chartCumulative.Invalidate()
            chartCumulative.Refresh()
            If SelectNumberPoints2b = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline.", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection2()
            End If

        ElseIf cboChartCumulative.SelectedIndex = 2 And SelectPoints2c And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints2c = SelectNumberPoints2c + 1
            ' Row 3 pairs oil cut with oil cumulative.
            SelectCumY(3, SelectNumberPoints2c) = OCUT(hitTest.PointIndex + 1)
            SelectCumX(3, SelectNumberPoints2c) = OilCum(hitTest.PointIndex + 1)
            chartCumulative.Series("Decline Regression").Points.AddXY(SelectCumX(3, SelectNumberPoints2c), SelectCumY(3, SelectNumberPoints2c))
            chartCumulative.Invalidate()
            chartCumulative.Refresh()
            If SelectNumberPoints2c = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline.", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection2()
            End If

        ElseIf cboChartCumulative.SelectedIndex = 3 And SelectPoints2d And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints2d = SelectNumberPoints2d + 1
            ' Row 4 pairs water cut with oil cumulative.
            SelectCumY(4, SelectNumberPoints2d) = WCUT(hitTest.PointIndex + 1)
            SelectCumX(4, SelectNumberPoints2d) = OilCum(hitTest.PointIndex + 1)
            chartCumulative.Series("Decline Regression").Points.AddXY(SelectCumX(4, SelectNumberPoints2d), SelectCumY(4, SelectNumberPoints2d))
            chartCumulative.Invalidate()
            chartCumulative.Refresh()
            If SelectNumberPoints2d = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline.", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection2()
            End If

        ElseIf cboChartCumulative.SelectedIndex = 4 And SelectPoints2e And hitTest.ChartElementType = ChartElementType.DataPoint Then
            SelectNumberPoints2e = SelectNumberPoints2e + 1
            ' Row 5 pairs water oil ratio with oil cumulative.
            SelectCumY(5, SelectNumberPoints2e) = WOR(hitTest.PointIndex + 1)
            SelectCumX(5, SelectNumberPoints2e) = OilCum(hitTest.PointIndex + 1)
            chartCumulative.Series("Decline Regression").Points.AddXY(SelectCumX(5, SelectNumberPoints2e), SelectCumY(5, SelectNumberPoints2e))
            chartCumulative.Invalidate()
            chartCumulative.Refresh()
            If SelectNumberPoints2e = 2 Then
                MessageBox.Show("Thank you for selecting two points to fit a decline.", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                EndSelection2()
            End If
        End If
    End Sub
    Private Sub chartCumulative_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartCumulative.MouseUp
        ' Does the same clean-up as chartTime_MouseUp, but redraws the cumulative chart.
        If Not (selectedDataPoint Is Nothing) Then
            selectedDataPoint.ShowLabelAsValue = False
            selectedDataPoint = Nothing

            ' Force chart re-drawing
            chartCumulative.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Starts picking two points on the cumulative plot shown (index 0 to 4, flags 2a to 2e).
    ''' The Np/N plot (index 5) has no picking.
    ''' </summary>
    Private Sub cmnu2SelectPoints_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SelectPoints.Click
        ' Each case restarts its own count at 0, so the next two picks fill columns 1 and 2 of
        ' that plot's row. Case Else covers index 5 and -1 and leaves the chart and flags
        ' unchanged.
        Select Case cboChartCumulative.SelectedIndex
            Case 0 : SelectPoints2a = True : SelectNumberPoints2a = 0
            Case 1 : SelectPoints2b = True : SelectNumberPoints2b = 0
            Case 2 : SelectPoints2c = True : SelectNumberPoints2c = 0
            Case 3 : SelectPoints2d = True : SelectNumberPoints2d = 0
            Case 4 : SelectPoints2e = True : SelectNumberPoints2e = 0
            Case Else : Exit Sub
        End Select
        StartPickSeries(chartCumulative)
    End Sub
    Private Sub cmnu2EndSelection_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2EndSelection.Click
        EndSelection2()
    End Sub
    ''' <summary>
    ''' Stops picking on the cumulative chart. The line is fitted only when the plot shown has
    ''' both of its picks.
    ''' </summary>
    Private Sub EndSelection2()
        Dim Picked As Boolean
        ' Picked keeps its default of False for any index outside 0 to 4.
        Select Case cboChartCumulative.SelectedIndex
            Case 0 : Picked = (SelectNumberPoints2a = 2)
            Case 1 : Picked = (SelectNumberPoints2b = 2)
            Case 2 : Picked = (SelectNumberPoints2c = 2)
            Case 3 : Picked = (SelectNumberPoints2d = 2)
            Case 4 : Picked = (SelectNumberPoints2e = 2)
        End Select
        ' All five flags are cleared whatever plot is shown, which ends picking on the cumulative
        ' chart as a whole.
        SelectPoints2a = False
        SelectPoints2b = False
        SelectPoints2c = False
        SelectPoints2d = False
        SelectPoints2e = False
        If Picked Then Best_Fit2()
    End Sub
    ''' <summary>
    ''' Fits the straight line y = mGradient * cumulative + cIntercept through the two picks of
    ''' the plot shown (row k = combo index + 1), with y = Log10 of the value when
    ''' chkLogRegression is ticked, and draws it over the picked range. btnPredict2_Click and
    ''' btnSaveForecast_Click read the results.
    ''' </summary>
    Private Sub Best_Fit2()
        Dim k As Integer = cboChartCumulative.SelectedIndex + 1
        Dim y1, y2 As Double
        Dim i As Integer
        ' Five rows exist, so combo index 5 and -1 fall outside the range and exit here.
        If k < 1 Or k > 5 Then Exit Sub
        ' The flag is stored before the check below. It therefore matches the box even when that
        ' check exits and the gradient and intercept keep their earlier values.
        RegressLogY(k) = chkLogRegression.Checked
        ' Two picks at the same cumulative, or a log of a value at or below zero, give no line.
        If SelectCumX(k, 1) = SelectCumX(k, 2) Or (RegressLogY(k) And (SelectCumY(k, 1) <= 0 Or SelectCumY(k, 2) <= 0)) Then Exit Sub
        y1 = SelectCumY(k, 1)
        y2 = SelectCumY(k, 2)
        If RegressLogY(k) Then
            ' For example, picks at (100,000, 500) and (200,000, 250) become log values of about
            ' 2.69897 and 2.39794.
            y1 = Math.Log10(y1)
            y2 = Math.Log10(y2)
        End If
        ' For the linear case with those picks, the gradient is (250 - 500) / 100,000 = -0.0025
        ' and the intercept is 500 + 0.0025 * 100,000 = 750. For the log case the gradient is
        ' about -3.0103E-06 and the intercept about 3.0.
        mGradient(k) = (y2 - y1) / (SelectCumX(k, 2) - SelectCumX(k, 1))
        cIntercept(k) = y1 - mGradient(k) * SelectCumX(k, 1)
        ' Full precision, since Val reads the gradient and intercept back for the prediction.
        txtGradient.Text = CStr(mGradient(k))
        txtIntercept.Text = CStr(cIntercept(k))
        ' The cumulative at which the fitted y reaches zero.
        If mGradient(k) <> 0 Then
            ' In the linear example this gives 750 / 0.0025 = 300,000. In the log case the zero is
            ' in log10 of the value, so it marks where the fitted value reaches 1: about 996,578
            ' in the example. A flat line has no such point, so the box is emptied.
            txtXIntercept.Text = Format(-cIntercept(k) / mGradient(k), "#,##0.0")
        Else
            txtXIntercept.Text = ""
        End If

        ' 101 points from the first pick to the second, as 10^y when y is a log.
        For i = 1 To 101
            ' The step is a hundredth of the gap between the picks, so i = 1 gives the first pick
            ' and i = 101 the second. In the example, X runs from 100,000 to 200,000 in steps of
            ' 1,000. The line is not drawn beyond the picks.
            fitX(i) = SelectCumX(k, 1) + (SelectCumX(k, 2) - SelectCumX(k, 1)) * (i - 1) / 100
            fitY(i) = mGradient(k) * fitX(i) + cIntercept(k)
            ' Turns the log value back into the plotted value. For example, a log value of 3.0
            ' minus 0.30103 gives 10 ^ 2.69897, which is about 500.
            If RegressLogY(k) Then fitY(i) = 10 ^ fitY(i)
        Next i
        With chartCumulative
            ' Replaces only the previous fitted line. The two pick markers in "Decline Regression"
            ' stay on the chart.
            If .Series.GetIndex("Decline Regression2") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
            .Series.Add("Decline Regression2")
            ' A line series with no markers, in the regression colour, so the fit reads as one
            ' line between the pick markers.
            .Series("Decline Regression2").Type = SeriesChartType.Line
            .Series("Decline Regression2").MarkerStyle = MarkerStyle.None
            .Series("Decline Regression2").BorderWidth = 2
            .Series("Decline Regression2").MarkerSize = Shared_Variables.MarkerSize
            .Series("Decline Regression2").Color = Shared_Variables.SelectColorRegression
            ' Kept out of the legend, as are the pick markers' own points. The line is shown only
            ' on the chart area.
            .Series("Decline Regression2").ShowInLegend = False
            .Series("Decline Regression2").ShadowOffset = Shared_Variables.SeriesShadowOffset
            For i = 1 To 101
                .Series("Decline Regression2").Points.AddXY(fitX(i), fitY(i))
            Next i
            .Invalidate()
        End With
    End Sub

#End Region
    Private Sub chartPrediction_AxisScrollBarClicked(ByVal sender As Object, ByVal e As Dundas.Charting.WinControl.ScrollBarEventArgs) Handles chartPrediction.AxisScrollBarClicked
        ' The prediction chart's reset button undoes the zoom on both axes in the same way.
        If e.ButtonType = ScrollBarButtonType.ZoomReset Then
            e.Handled = True
            chartPrediction.ChartAreas("Default").AxisX.View.ZoomReset()
            chartPrediction.ChartAreas("Default").AxisY.View.ZoomReset()
        End If
    End Sub

End Class
