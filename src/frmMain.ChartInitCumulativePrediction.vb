' Sets up two Dundas charts on the main form: the cumulative chart and the prediction chart, with
' the prediction chart using a date axis. Saved user settings are read into form fields and
' Shared_Variables, then applied to the chart axes. The matching context-menu items are ticked so
' the menus agree with what is shown. InitChartCumulative reads which secondary-axis series to
' show and the linear or log scale for both Y axes. InitChartPrediction reads only the Y-axis
' scale and applies month-based date formatting to the X axis.
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    'Chart Display Options --------------------------------------------------------------------------------------------------------------

    Dim Disp2None As Boolean
    Dim Disp2Oilcut As Boolean
    Dim Disp2Watercut As Boolean
    Dim Disp2WOR As Boolean
    Dim Disp2GOR As Boolean
    Dim Disp2CGR As Boolean
    Dim Disp2WGR As Boolean
    ''' <summary>
    ''' Holds the raw setting text that selected the active Disp2 flag, such as "None", "WOR" or
    ''' "Cumulative Voidage".
    ''' </summary>
    Dim chartCumulativeDisplayY2 As String

    ''' <summary>
    ''' Applies saved settings to chartCumulative. The order is: cursor step, then the
    ''' secondary-axis choice and its menu ticks, then scale settings, then fixed axis formatting,
    ''' then linear or log per axis.
    ''' </summary>
    Private Sub InitChartCumulative()
        ' Makes the cursor move in steps of 0.001 axis units, so selections land on fine positions
        ' rather than being snapped to coarse whole values.
        chartCumulative.ChartAreas("Default").CursorX.Interval = 0.001
        chartCumulative.ChartAreas("Default").CursorY.Interval = 0.001

        chartCumulativeDisplayY2 = My.Settings.chartCumDisplayY2
        ' An unrecognised setting string matches no case, so the flags and menu ticks keep
        ' whatever values they already had.
        Select Case chartCumulativeDisplayY2
            Case "None"
                Disp2None = True
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = True
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
            Case "Oilcut"
                Disp2None = False
                Disp2Oilcut = True
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = True
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
            Case "Watercut"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = True
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = True
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
            Case "WOR"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = True
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = True
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
            Case "GOR"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = True
                Disp2CGR = False
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = True
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
            Case "CGR"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = True
                Disp2WGR = False
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = True
                cmnu2SetY2AxisGWR.Checked = False
            ' The setting text "GWR" and the menu item named GWR both map to the field Disp2WGR.
            Case "GWR"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = True
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = True
            ' This case also sets Disp2Voidage and ticks the voidage menu item, which the other
            ' cases do not touch.
            Case "Cumulative Voidage"
                Disp2None = False
                Disp2Oilcut = False
                Disp2Watercut = False
                Disp2WOR = False
                Disp2GOR = False
                Disp2CGR = False
                Disp2WGR = False
                Disp2Voidage = True
                cmnu2SetY2AxisNone.Checked = False
                cmnu2SetY2AxisOilcut.Checked = False
                cmnu2SetY2AxisWatercut.Checked = False
                cmnu2SetY2AxisWOR.Checked = False
                cmnu2SetY2AxisGOR.Checked = False
                cmnu2SetY2AxisCGR.Checked = False
                cmnu2SetY2AxisGWR.Checked = False
                cmnu2SetY2AxisVoidageCum.Checked = True
        End Select

        ' Both scale values are stored in Shared_Variables, not form fields, so other code can
        ' read the current scale after start-up; each is expected to be "Linear" or "Logarithmic".
        Shared_Variables.ChartCum_AxisYScale = My.Settings.chartCumYAxisUnits
        Shared_Variables.ChartCum_AxisY2Scale = My.Settings.chartCumY2AxisUnits

        With chartCumulative
            .ChartAreas("Default").AxisX.RoundAxisValues()
            .ChartAreas("Default").AxisY.RoundAxisValues()

            ' The cumulative X axis starts at zero because its values are cumulative quantities,
            ' not dates.
            .ChartAreas("Default").AxisX.StartFromZero = True
            .ChartAreas("Default").AxisY.StartFromZero = True
            .ChartAreas("Default").AxisY2.StartFromZero = True
            ' The custom format "#,#" adds thousands separators, so 1234567 shows as "1,234,567".
            ' A value of exactly zero formats as empty text.
            .ChartAreas("Default").AxisX.LabelStyle.Format = "#,#"
            .ChartAreas("Default").AxisY.LabelStyle.Format = "#,#"

            .Legends("Default").LegendStyle = Dundas.Charting.WinControl.LegendStyle.Table

            ' Any scale string other than the two handled leaves the axis at its current scale and
            ' leaves both menu items unchanged.
            Select Case Shared_Variables.ChartCum_AxisYScale
                Case "Linear"
                    .ChartAreas("Default").AxisY.Logarithmic = False
                    cmnu2YAxisLinear.Checked = True
                    cmnu2YAxisLog.Checked = False

                Case "Logarithmic"
                    .ChartAreas("Default").AxisY.Logarithmic = True
                    cmnu2YAxisLinear.Checked = False
                    cmnu2YAxisLog.Checked = True
            End Select

            'Cum Chart 2nd Y Axis
            Select Case Shared_Variables.ChartCum_AxisY2Scale
                Case "Linear"
                    .ChartAreas("Default").AxisY2.Logarithmic = False
                    cmnu2Y2AxisLinear.Checked = True
                    cmnu2Y2AxisLog.Checked = False

                Case "Logarithmic"
                    .ChartAreas("Default").AxisY2.Logarithmic = True
                    cmnu2Y2AxisLinear.Checked = False
                    cmnu2Y2AxisLog.Checked = True
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Applies saved settings to chartPrediction. Only the primary Y-axis scale comes from
    ''' settings; the date formatting is fixed.
    ''' </summary>
    Private Sub InitChartPrediction()
        ' The prediction chart's Y scale is read from the setting named for the time chart and
        ' stored in Shared_Variables.ChartTime_AxisYScale.
        Shared_Variables.ChartTime_AxisYScale = My.Settings.chartTimeYAxisUnits

        With chartPrediction
            .ChartAreas("Default").AxisX.RoundAxisValues()
            .ChartAreas("Default").AxisY.RoundAxisValues()

            ' The X axis holds dates, so StartFromZero is off to keep the axis starting near the
            ' first data date instead of being stretched back to the zero date value.
            .ChartAreas("Default").AxisX.StartFromZero = False
            .ChartAreas("Default").AxisY.StartFromZero = True
            .ChartAreas("Default").AxisY2.StartFromZero = True
            ' Labels show the abbreviated month name and the four-digit year, matching the
            ' month-based grid and tick intervals set just below.
            .ChartAreas("Default").AxisX.LabelStyle.Format = "MMM-yyyy"

            ' The grid and tick marks both use DateTimeIntervalType.Months, so gridlines line up
            ' with the month labels.
            .ChartAreas("Default").AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Months

            .ChartAreas("Default").AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Months

            .Legends("Default").LegendStyle = Dundas.Charting.WinControl.LegendStyle.Table
            .ChartAreas("Default").AxisY.Title = "Production Rates"
            ' This uses the cmnuYAxis menu pair (no "2"), unlike the cumulative chart. An
            ' unmatched scale string leaves the axis and menus unchanged.
            Select Case Shared_Variables.ChartTime_AxisYScale
                Case "Linear"
                    .ChartAreas("Default").AxisY.Logarithmic = False
                    cmnuYAxisLinear.Checked = True

                    cmnuYAxisLog.Checked = False

                Case "Logarithmic"
                    .ChartAreas("Default").AxisY.Logarithmic = True

                    cmnuYAxisLinear.Checked = False

                    cmnuYAxisLog.Checked = True
            End Select
        End With
    End Sub

End Class
