Imports System.Math
Imports Dundas.Charting.WinControl

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub cboChartPred_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChartPred.SelectedIndexChanged
        ' Only these five flags gate the redraw; CalcCumWatercut or CalcCumWOR alone doesn't
        ' trigger it.
        If CalcRateOil = True Or CalcRateGas = True Or CalcCumOil = True Or CalcCumGas = True _
        Or CalcCumOilcut = True Then
            chartPrediction_AddXY(NumMonths, CalcRateOil, CalcRateGas, CalcCumOil, CalcCumGas, CalcCumOilcut, CalcCumWatercut, CalcCumWOR)
        End If
    End Sub

    Private Nw As Double
    Private RecFactor As Double
    Private Abandonfw As Double
    Private krw() As Double
    Private kro() As Double
    Private NpN() As Double
    Private fw() As Double
    Private newEarlyValue As Integer
    Private oldEarlyValue As Integer
    Private newLateValue As Integer
    Private oldLateValue As Integer

    Private Sub udEarly_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udEarly.ValueChanged
        Dim boxMsg As String
        Dim boxTitle As String
        boxTitle = "Early Curvature value"
        ' Out-of-range values leave oldEarlyValue and Nw untouched and skip the recalculation.
        If udEarly.Value > 20 Then
            boxMsg = "Input value cannot exceed 20"
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(udEarly)
        ElseIf udEarly.Value < -20 Then
            boxMsg = "Input value cannot be less than -20"
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(udEarly)
        Else
            newEarlyValue = CInt(udEarly.Value)
            If newEarlyValue < oldEarlyValue Then
                ' Each unit of change scales Nw by 10/11. Raising by 1 multiplies by 10/11 (1.5
                ' to 1.364) and lowering by 1 divides by it, so a step up and back restores Nw. A
                ' jump of 2 uses (10/11)², so the result depends only on the final value, not on
                ' the step sizes taken. While Nw is still 0, scaling leaves it 0.
                Nw /= (10 / 11) ^ Math.Abs(oldEarlyValue - newEarlyValue)
            ElseIf newEarlyValue > oldEarlyValue Then
                Nw *= (10 / 11) ^ Math.Abs(oldEarlyValue - newEarlyValue)
            End If
            oldEarlyValue = newEarlyValue
            Water_NpNfw()
        End If
    End Sub

    Private Sub udLate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udLate.ValueChanged
        Dim boxMsg As String
        Dim boxTitle As String
        boxTitle = "Late Curvature value"
        If udLate.Value > 20 Then
            boxMsg = "Input value cannot exceed 20"
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(udLate)
        ElseIf udLate.Value < -20 Then
            boxMsg = "Input value cannot be less than -20"
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(udLate)
        Else
            newLateValue = CInt(udLate.Value)
            If newLateValue < oldLateValue Then
                ' Same scaling as the early control, applied to No.
                No /= (10 / 11) ^ Math.Abs(oldLateValue - newLateValue)
            ElseIf newLateValue > oldLateValue Then
                No *= (10 / 11) ^ Math.Abs(oldLateValue - newLateValue)
            End If
            oldLateValue = newLateValue
            Water_NpNfw()
        End If
    End Sub

    ''' <summary>
    ''' Redraws the recovered-fraction plots on chartCumulative: history watercut against OilCum /
    ''' Pirt, then a predicted watercut curve from krw = 0.5·Pw^Nw and kro = (1 - Pw)^No.
    ''' </summary>
    Private Sub Water_NpNfw()
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim krwAband As Double
        Dim kroAband As Double
        Dim fwAband As Double
        Dim counter As Integer
        Dim boxMsg As String
        Dim boxTitle As String
        boxTitle = "Please input a value"
        Dim Pirt As Double
        Dim Pw() As Double
        Dim step_perm As Double
        Dim i As Integer
        Dim chtVar As Chart
        Dim j1 As Integer
        Dim k As Integer
        Dim chtCumulative As Chart
        Dim VL1 As Double

        'need to get rid of the prediction lines before recalculating
        If chartCumulative.Series.GetIndex("Decline Regression") > -1 Then
            chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Decline Regression"))
        End If
        If chartCumulative.Series.GetIndex("Decline Regression2") > -1 Then
            chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Decline Regression2"))
        End If
        If chartCumulative.Series.GetIndex("Watercut2") > -1 Then
            chartCumulative.Series.RemoveAt(chartCumulative.Series.GetIndex("Watercut2"))
        End If

        ' All three inputs blank means nothing to calculate, so exit quietly. With only some
        ' filled, the missing one is reported below.
        If txtInPlace.Text = "" And txtRF.Text = "" And txtAbandfw.Text = "" Then
            Exit Sub
        End If

        If Val(txtInPlace.Text) > 0 Then
            ' In-place volume is entered in millions: 50 becomes 50,000,000, so a cumulative of
            ' 10,000,000 plots at 0.2. Text that reads as no volume is asked for again.
            Pirt = (Val(txtInPlace.Text) * 1000000)
        Else
            boxMsg = "Please input a value for " & lblInPlace.Text
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(txtInPlace)
            Exit Sub
        End If


        chtVar = chartCumulative
        ' Watercut history is drawn only when monthly data is loaded; OilCum and WCUT are read
        ' 1-based up to NumMonths.
        If NumMonths > 0 Then


            chtVar.Series.Add("Watercut2")
            With chtVar.Series("Watercut2")
                .XValueType = ChartValueTypes.Double
                .ShowInLegend = True
                .Type = SeriesChartType.Line
                .MarkerStyle = SelectMarkerWatercut
                .BorderWidth = 2
                .MarkerSize = MarkerSize
                .Color = SelectColorWatercut
                .Enabled = Disp2Watercut3
                .ShadowOffset = SeriesShadowOffset
                .LegendText = "Watercut"
            End With

            For i = 1 To NumMonths
                ' Zero watercut, or a field that isn't oil, adds NaN, so the point keeps its x
                ' position but leaves a gap in the line.
                If WCUT(i) > 0 And txtFieldType.Text = "Oil" Then
                    chtVar.Series("Watercut2").Points.AddXY(OilCum(i) / Pirt, WCUT(i))
                Else
                    chtVar.Series("Watercut2").Points.AddXY(OilCum(i) / Pirt, Double.NaN)
                End If
            Next

            If chtVar.Series.GetIndex("Watercut2") > -1 Then
                ' With no summed watercut the series stays hidden, whatever Disp2Watercut3 says.
                If Sum2WCUT > 0 Then
                    chtVar.Series("Watercut2").Enabled = Disp2Watercut3
                Else
                    chtVar.Series("Watercut2").Enabled = False
                End If
            End If
        End If
        chtVar.Invalidate()
        ' Resetting auto values lets the axes rescale to the series just added.
        chtVar.ResetAutoValues()

        'start calcs here
        If txtRF.Text = "" And txtAbandfw.Text = "" Then
            Exit Sub
        End If

        If Not txtRF.Text = "" Then
            ' Percent inputs are stored as fractions: 30 becomes 0.3.
            RecFactor = Val(txtRF.Text) / 100
        Else
            boxMsg = "Please input a value for " & lblRF.Text
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(txtRF)
            Exit Sub
        End If

        If Not txtAbandfw.Text = "" Then
            Abandonfw = Val(txtAbandfw.Text) / 100
        Else
            boxMsg = "Please input a value for " & lblAbandfw.Text
            MsgBox(boxMsg, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, boxTitle)
            ControlSetFocus(txtAbandfw)
            Exit Sub
        End If

        ReDim NpN(150)
        ReDim fw(150)
        ' Both exponents still 0 means neither has been set, so both start at 1.5. The curvature
        ' controls only rescale a nonzero value.
        If Nw = 0 And No = 0 Then
            Nw = 1.5
            No = 1.5
        End If

        ' c and b are the lower and upper bounds of the search, and a is its starting guess near
        ' 1.
        a = 0.99999
        b = 0.9999999 'some large number greater than 0.99999
        c = 0.0001
        counter = 0

        ' Bisection for the saturation a at which predicted watercut equals the abandonment
        ' watercut. fw rises with a, so an fw above the target pulls the upper bound b down to a;
        ' otherwise the lower bound c moves up. With Nw = No = 1.5 and a = 0.5, krw = 0.177, kro =
        ' 0.354, and fw = 1/(1+2) = 0.333.
        Do
            krwAband = 0.5 * a ^ Nw
            ' 10 ^ (No · Log10(1 - a)) is (1 - a)^No.
            kroAband = 10 ^ (No * Log10(1 - a))
            fwAband = 1 / (1 + kroAband / krwAband)
            If fwAband - Abandonfw > 0 Then
                b = a
                a = (a + c) / 2
            Else
                c = a
                a = (a + b) / 2
            End If
            counter = counter + 1
            ' Doubles seldom compare exactly equal, so this 2000-pass cap is what normally ends
            ' the loop. By then the interval has halved far below double resolution and a no
            ' longer changes.
            If counter > 2000 Then Exit Do
        Loop Until fwAband = Abandonfw

        step_perm = 0.025
        VL1 = 41

        ReDim Pw(VL1), krw(VL1), kro(VL1), NpN(VL1), fw(VL1)
        ' Starting one step below zero makes Pw(1) = 0 and Pw(41) = 40 × 0.025 = 1, so the 41
        ' points span the whole 0 to 1 range.
        Pw(0) = -step_perm
        For k = 1 To VL1

            Pw(k) = Pw(k - 1) + step_perm
            krw(k) = 0.5 * Pw(k) ^ Nw
            ' At the last point 1 - Pw is zero or a tiny rounding residue that may be negative,
            ' where Log10 gives -Infinity or NaN. So kro is set to 0 directly, which makes fw 1.
            If k <> VL1 Then
                kro(k) = 10 ^ (No * Log10(1 - Pw(k)))
            Else
                kro(k) = 0
            End If
            ' Pw(1) is 0, so krw(1) is 0; fw is set to 0 there instead of dividing kro by zero.
            If krw(k) = 0 Then
                fw(k) = 0
            Else
                fw(k) = 1 / (1 + kro(k) / krw(k))
            End If
        Next

        For j1 = 1 To VL1
            ' Dividing by the abandonment saturation a stretches the curve so that Pw = a lands at
            ' the recovery factor. With RecFactor 0.3 and a 0.8, Pw 0.8 gives 0.3 and the last
            ' point, Pw 1.0, gives 0.375. This puts it on the same recovered-fraction axis as
            ' OilCum / Pirt.
            NpN(j1) = Pw(j1) * RecFactor / a
        Next

        chtCumulative = chartCumulative
        '******************************************************************************
        '    now update the Cumulative plots to predicted data only to avoid scaling issues
        '******************************************************************************

        If chtCumulative.Series.GetIndex("Decline Regression") > -1 Then
            chtCumulative.Series.RemoveAt(chtCumulative.Series.GetIndex("Decline Regression"))
        End If

        chtCumulative.Series.Add("Decline Regression")
        chtCumulative.Series("Decline Regression").Type = SeriesChartType.Point
        chtCumulative.Series("Decline Regression").MarkerStyle = SelectMarkerRegression
        chtCumulative.Series("Decline Regression").BorderWidth = 2
        chtCumulative.Series("Decline Regression").MarkerSize = MarkerSize
        chtCumulative.Series("Decline Regression").Color = SelectColorRegression
        If chtCumulative.Series.GetIndex("Decline Regression2") > -1 Then
            chtCumulative.Series.RemoveAt(chtCumulative.Series.GetIndex("Decline Regression2"))
        End If


        chtCumulative.Series.Add("Decline Regression2")
        chtCumulative.Series("Decline Regression2").Type = SeriesChartType.Line
        chtCumulative.Series("Decline Regression2").MarkerStyle = MarkerStyle.None
        chtCumulative.Series("Decline Regression2").BorderWidth = 2
        chtCumulative.Series("Decline Regression2").MarkerSize = MarkerSize
        chtCumulative.Series("Decline Regression2").Color = SelectColorRegression
        chtCumulative.Series("Decline Regression2").ShowInLegend = False
        chtCumulative.Series("Decline Regression2").ShadowOffset = SeriesShadowOffset
        ' The point series gets only the two end points. The line series carries all 41 and is
        ' kept out of the legend, so the prediction has one legend entry.
        chtCumulative.Series("Decline Regression").Points.AddXY(NpN(1), fw(1))
        chtCumulative.Series("Decline Regression").Points.AddXY(NpN(VL1), fw(VL1))

        For k = 1 To VL1
            chtCumulative.Series("Decline Regression2").Points.AddXY(NpN(k), fw(k))
        Next
        chtCumulative.Invalidate()
        chtCumulative.ResetAutoValues()


    End Sub


    Private Sub txtInPlace_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInPlace.Validated
        Water_NpNfw()
    End Sub

    Private Sub F1HelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles F1HelpButton.Click
        'check if file exists, if yes then load else error
        ItsThere = FileExists(Application.StartupPath & "\UKfieldshelp.chm")
        If ItsThere = True Then
            Help.ShowHelp(Me, Application.StartupPath & "\UKfieldshelp.chm")
        Else
            MessageBox.Show("Error loading help file UKfieldshelp.chm", "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Units change what the tree shows, so the tree is rebuilt rather than the chart styles.
    ''' </summary>
    Public Sub setAppUnits(ByVal SelectedInt As Integer)
        UKFieldsUnits = SelectedInt
        My.Settings.UKFieldsUnits = SelectedInt
        Call Update_Treeview()
    End Sub
    Public Sub setTreeView(ByVal SelectedInt As Integer)
        TreeSortType = SelectedInt
        My.Settings.TreeSortType = SelectedInt
        Call Update_Treeview()
    End Sub
    ''' <summary>
    ''' Each setter updates the field read at draw time, mirrors it into My.Settings, then restyles
    ''' the charts.
    ''' </summary>
    Public Sub setOilColor(ByVal SelectedColor As Color)
        SelectColorOilRate = SelectedColor
        My.Settings.ColorOilRate = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setGasColor(ByVal SelectedColor As Color)
        SelectColorGasRate = SelectedColor
        My.Settings.ColorGasRate = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setWaterColor(ByVal SelectedColor As Color)
        SelectColorWaterRate = SelectedColor
        My.Settings.ColorWaterRate = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setLiquidColor(ByVal SelectedColor As Color)
        SelectColorLiquidRate = SelectedColor
        My.Settings.ColorLiquidRate = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setWIColor(ByVal SelectedColor As Color)
        SelectColorWatInjRate = SelectedColor
        My.Settings.ColorWatInjRate = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setCumOilColor(ByVal SelectedColor As Color)
        SelectColorOilCum = SelectedColor
        My.Settings.ColorOilCum = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setCumGasColor(ByVal SelectedColor As Color)
        SelectColorGasCum = SelectedColor
        My.Settings.ColorGasCum = SelectedColor
        Call setMarkerColorStyle()
    End Sub

    Public Sub setCumWaterColor(ByVal SelectedColor As Color)
        SelectColorWaterCum = SelectedColor
        My.Settings.ColorWaterCum = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setCumLiquidColor(ByVal SelectedColor As Color)
        SelectColorLiquidCum = SelectedColor
        My.Settings.ColorLiquidCum = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setCumWIColor(ByVal SelectedColor As Color)
        SelectColorWatInjCum = SelectedColor
        My.Settings.ColorWatInjCum = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setWatercutColor(ByVal SelectedColor As Color)
        SelectColorWatercut = SelectedColor
        My.Settings.ColorWatercut = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setOilcutColor(ByVal SelectedColor As Color)
        SelectColorOilcut = SelectedColor
        My.Settings.ColorOilcut = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setWORColor(ByVal SelectedColor As Color)
        SelectColorWOR = SelectedColor
        My.Settings.ColorWOR = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setGORColor(ByVal SelectedColor As Color)
        SelectColorGOR = SelectedColor
        My.Settings.ColorGOR = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setCGRColor(ByVal SelectedColor As Color)
        SelectColorCGR = SelectedColor
        My.Settings.ColorCGR = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setWGRColor(ByVal SelectedColor As Color)
        SelectColorWGR = SelectedColor
        My.Settings.ColorWGR = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setRegressColor(ByVal SelectedColor As Color)
        SelectColorRegression = SelectedColor
        My.Settings.ColorRegression = SelectedColor
        Call setMarkerColorStyle()
    End Sub
    Public Sub setOilMarker(ByVal SelectedInt As Integer)
        SelectMarkerOilRate = SelectedInt
        My.Settings.MarkerOilRate = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setGasMarker(ByVal SelectedInt As Integer)
        SelectMarkerGasRate = SelectedInt
        My.Settings.MarkerGasRate = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setWaterMarker(ByVal SelectedInt As Integer)
        SelectMarkerWaterRate = SelectedInt
        My.Settings.MarkerWaterRate = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setLiquidMarker(ByVal SelectedInt As Integer)
        SelectMarkerLiquidRate = SelectedInt
        My.Settings.MarkerLiquidRate = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setWIMarker(ByVal SelectedInt As Integer)
        SelectMarkerWatInjRate = SelectedInt
        My.Settings.MarkerWatInjRate = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCumOilMarker(ByVal SelectedInt As Integer)
        SelectMarkerOilCum = SelectedInt
        My.Settings.MarkerOilCum = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCumGasMarker(ByVal SelectedInt As Integer)
        SelectMarkerGasCum = SelectedInt
        My.Settings.MarkerGasCum = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCumWaterMarker(ByVal SelectedInt As Integer)
        SelectMarkerWaterCum = SelectedInt
        My.Settings.MarkerWaterCum = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCumLiquidMarker(ByVal SelectedInt As Integer)
        SelectMarkerLiquidCum = SelectedInt
        My.Settings.MarkerLiquidCum = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCumWIMarker(ByVal SelectedInt As Integer)
        SelectMarkerWatInjCum = SelectedInt
        My.Settings.MarkerWatInjCum = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setWatercutMarker(ByVal SelectedInt As Integer)
        SelectMarkerWatercut = SelectedInt
        My.Settings.MarkerWatercut = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setOilcutMarker(ByVal SelectedInt As Integer)
        SelectMarkerOilcut = SelectedInt
        My.Settings.MarkerOilcut = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setWORMarker(ByVal SelectedInt As Integer)
        SelectMarkerWOR = SelectedInt
        My.Settings.MarkerWOR = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setGORMarker(ByVal SelectedInt As Integer)
        SelectMarkerGOR = SelectedInt
        My.Settings.MarkerGOR = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setCGRMarker(ByVal SelectedInt As Integer)
        SelectMarkerCGR = SelectedInt
        My.Settings.MarkerCGR = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setWGRMarker(ByVal SelectedInt As Integer)
        SelectMarkerWGR = SelectedInt
        My.Settings.MarkerWGR = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setRegressMarker(ByVal SelectedInt As Integer)
        SelectMarkerRegression = SelectedInt
        My.Settings.MarkerRegression = SelectedInt
        Call setMarkerColorStyle()

    End Sub
    Public Sub setShadow(ByVal Selected As Integer)
        SeriesShadowOffset = Selected
        My.Settings.SeriesShadowOffset = SeriesShadowOffset
        Call setMarkerColorStyle()

    End Sub
    ''' <summary>
    ''' Both charts get the same legend settings. If anything fails first, such as a null font, the
    ''' message box shows it and the two My.Settings writes are skipped.
    ''' </summary>
    Public Sub setLegendFont(ByVal fnt As Font)

        Try
            LegendFont = fnt.Name
            LegendFontSize = fnt.Size

            With chartTime
                .Legends("Default").Font = New Font(LegendFont, LegendFontSize)
                .Legends("Default").EquallySpacedItems = True
                .Legends("Default").AutoFitText = False
                .Legends("Default").Position.Auto = True
            End With

            With chartCumulative
                .Legends("Default").Font = New Font(LegendFont, LegendFontSize)
                .Legends("Default").EquallySpacedItems = True
                .Legends("Default").AutoFitText = False
                .Legends("Default").Position.Auto = True
            End With

            My.Settings.LegendFont = LegendFont
            My.Settings.LegendFontSize = LegendFontSize

        Catch z As Exception
            MessageBox.Show(z.Message, APP_NAME)
        End Try


    End Sub
    ''' <summary>
    ''' The choice is saved even when it matches none of the names, in which case the charts keep
    ''' their current style.
    ''' </summary>
    Public Sub setLegendType(ByVal selected As String)
        My.Settings.LegendType = selected
        If selected = "Row" Then
            chartTime.Legends("Default").LegendStyle = LegendStyle.Row
            chartCumulative.Legends("Default").LegendStyle = LegendStyle.Row

        ElseIf selected = "Column" Then
            chartTime.Legends("Default").LegendStyle = LegendStyle.Column
            chartCumulative.Legends("Default").LegendStyle = LegendStyle.Column
        ElseIf selected = "Table" Then
            chartTime.Legends("Default").LegendStyle = LegendStyle.Table
            chartCumulative.Legends("Default").LegendStyle = LegendStyle.Table
        End If

    End Sub
    Public Sub setLegendPosition(ByVal selected As String)
        My.Settings.LegendDock = selected
        If selected = "Top" Then
            chartTime.Legends("Default").Docking = LegendDocking.Top
            chartCumulative.Legends("Default").Docking = LegendDocking.Top
        ElseIf selected = "Bottom" Then
            chartTime.Legends("Default").Docking = LegendDocking.Bottom
            chartCumulative.Legends("Default").Docking = LegendDocking.Bottom
        ElseIf selected = "Left" Then
            chartTime.Legends("Default").Docking = LegendDocking.Left
            chartCumulative.Legends("Default").Docking = LegendDocking.Left
        ElseIf selected = "Right" Then
            chartTime.Legends("Default").Docking = LegendDocking.Right
            chartCumulative.Legends("Default").Docking = LegendDocking.Right
        End If

    End Sub
    Public Sub setLegendAlignment(ByVal selected As String)
        My.Settings.LegendAlign = selected
        If selected = "Near" Then
            chartTime.Legends("Default").Alignment = StringAlignment.Near
            chartCumulative.Legends("Default").Alignment = StringAlignment.Near

        ElseIf selected = "Center" Then
            chartTime.Legends("Default").Alignment = StringAlignment.Center
            chartCumulative.Legends("Default").Alignment = StringAlignment.Center
        ElseIf selected = "Far" Then
            chartTime.Legends("Default").Alignment = StringAlignment.Far
            chartCumulative.Legends("Default").Alignment = StringAlignment.Far
        End If

    End Sub
    ''' <summary>
    ''' "Default" names the chart area the legend sits inside; an empty name puts the legend outside
    ''' the plot area.
    ''' </summary>
    Public Sub setLegendPlace(ByVal selected As String)
        My.Settings.LegendPlace = selected
        If selected = "Inside" Then
            chartTime.Legends("Default").InsideChartArea = "Default"
            chartCumulative.Legends("Default").InsideChartArea = "Default"
        ElseIf selected = "Outside" Then
            chartTime.Legends("Default").InsideChartArea = ""
            chartCumulative.Legends("Default").InsideChartArea = ""
        End If

    End Sub
End Class
