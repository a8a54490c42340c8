Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private WellName() As String
    Private DecTypeOil As String
    Private DecTypeGas As String
    Private DecRootOil As Integer
    Private DecRootGas As Integer
    Private PredQaOil As Double
    Private PredQaGas As Double
    Private PredCum1Qa As Double
    Private PredCum2Qa As Double
    Private PredCum3Qa As Double
    Private PredCum4Qa As Double
    Private PredCum5Qa As Double
    Private d As Double

    ''' <summary>
    ''' Restores the gas decline settings and either redraws the two selected points and refits, or
    ''' clears the fit when no points are stored.
    ''' </summary>
    Public Sub SetupGasRateChart()
        '-------------------------------------------------------------
        'when calling this sub gas rate mode is active
        '-------------------------------------------------------------
        If PredQpiGas > -1 Then Me.cboPredQpi.SelectedIndex = PredQpiGas
        ' The Double is converted to text implicitly, so a stored 0 shows as "0" until the Else
        ' branch below clears it.
        Me.txtDeclQa.Text = PredQaGas

        ' Any other string leaves the radio buttons as they were.
        If DecTypeGas = "Exponential" Then
            Me.rdoDecline1.Checked = True
        ElseIf DecTypeGas = "Harmonic" Then
            Me.rdoDecline2.Checked = True
        ElseIf DecTypeGas = "Hyperbolic" Then
            Me.rdoDecline3.Checked = True
        End If

        ' A zero rate at either point counts as "no selection", so a genuine zero-rate point
        ' cannot start a fit.
        If SelectQ(2, 1) <> 0 And SelectQ(2, 2) <> 0 Then
            With Me.chartTime
                ' Series names must be unique in the chart, so any earlier copy is removed before
                ' Add; GetIndex returns -1 when the name is absent.
                If .Series.GetIndex("Decline Regression") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression"))
                .Series.Add("Decline Regression")
                .Series("Decline Regression").Type = Dundas.Charting.WinControl.SeriesChartType.Point
                .Series("Decline Regression").MarkerStyle = Shared_Variables.SelectMarkerRegression
                .Series("Decline Regression").BorderWidth = 2
                .Series("Decline Regression").MarkerSize = Shared_Variables.MarkerSize
                .Series("Decline Regression").Color = Shared_Variables.SelectColorRegression

                ' This line series is created empty and kept out of the legend; no points are
                ' added to it here.
                If .Series.GetIndex("Decline Regression2") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
                .Series.Add("Decline Regression2")
                .Series("Decline Regression2").Type = Dundas.Charting.WinControl.SeriesChartType.Line
                .Series("Decline Regression2").MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                .Series("Decline Regression2").BorderWidth = 2
                .Series("Decline Regression2").MarkerSize = Shared_Variables.MarkerSize
                .Series("Decline Regression2").Color = Shared_Variables.SelectColorRegression
                .Series("Decline Regression2").ShowInLegend = False
                .Series("Decline Regression2").ShadowOffset = Shared_Variables.SeriesShadowOffset

                ' Only the two selected points are plotted, at their stored dates and rates.
                For i As Integer = 1 To 2
                    .Series("Decline Regression").Points.AddXY(SelectT(2, i), SelectQ(2, i))
                Next i

                .Invalidate()
                .Refresh()
            End With

            ' Runs only after both series have been rebuilt from the stored points.
            Best_Fit()

            Call btnCalcDecRate_Click(Me.btnCalcDecRate, New System.EventArgs)
            ' Applied after the rate calculation so the stored root choice is what stays selected
            ' afterwards.
            Me.cboRoot.SelectedIndex = DecRootGas
        Else

            ' With no selection, the stale fit and every derived decline field are cleared so no
            ' earlier gas or oil result stays on screen.
            If Me.chartTime.Series.GetIndex("Decline Regression") > -1 Then Me.chartTime.Series.RemoveAt(Me.chartTime.Series.GetIndex("Decline Regression"))
            If Me.chartTime.Series.GetIndex("Decline Regression2") > -1 Then Me.chartTime.Series.RemoveAt(Me.chartTime.Series.GetIndex("Decline Regression2"))

            Me.txtQi.Text = ""
            Me.txtQf.Text = ""
            Me.txtTime.Text = ""
            Me.txtNp.Text = ""

            Me.txtDeclA.Text = ""
            Me.txtDecln.Text = ""
            Me.txtDeclQa.Text = ""
            Me.txtNpa.Text = ""
            Me.txtTa.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same as SetupGasRateChart but reads the oil row (index 1) and the oil settings.
    ''' </summary>
    Public Sub SetupOilRateChart()
        '=============================================================
        'when calling this sub oil rate mode is active
        '=============================================================
        If PredQpiOil > -1 Then Me.cboPredQpi.SelectedIndex = PredQpiOil
        Me.txtDeclQa.Text = PredQaOil

        If DecTypeOil = "Exponential" Then
            Me.rdoDecline1.Checked = True
        ElseIf DecTypeOil = "Harmonic" Then
            Me.rdoDecline2.Checked = True
        ElseIf DecTypeOil = "Hyperbolic" Then
            Me.rdoDecline3.Checked = True
        End If

        ' A zero rate at either point counts as "no selection".
        If SelectQ(1, 1) <> 0 And SelectQ(1, 2) <> 0 Then
            With Me.chartTime
                If .Series.GetIndex("Decline Regression") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression"))
                .Series.Add("Decline Regression")
                .Series("Decline Regression").Type = Dundas.Charting.WinControl.SeriesChartType.Point
                .Series("Decline Regression").MarkerStyle = Shared_Variables.SelectMarkerRegression
                .Series("Decline Regression").BorderWidth = 2
                .Series("Decline Regression").MarkerSize = Shared_Variables.MarkerSize
                .Series("Decline Regression").Color = Shared_Variables.SelectColorRegression

                If .Series.GetIndex("Decline Regression2") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
                .Series.Add("Decline Regression2")
                .Series("Decline Regression2").Type = Dundas.Charting.WinControl.SeriesChartType.Line
                .Series("Decline Regression2").MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                .Series("Decline Regression2").BorderWidth = 2
                .Series("Decline Regression2").MarkerSize = Shared_Variables.MarkerSize
                .Series("Decline Regression2").Color = Shared_Variables.SelectColorRegression
                .Series("Decline Regression2").ShowInLegend = False
                .Series("Decline Regression2").ShadowOffset = Shared_Variables.SeriesShadowOffset

                For i As Integer = 1 To 2
                    .Series("Decline Regression").Points.AddXY(SelectT(1, i), SelectQ(1, i))
                Next i

                .Invalidate()
                .Refresh()
            End With
            Best_Fit()

            Call btnCalcDecRate_Click(Me.btnCalcDecRate, New System.EventArgs)
            ' Applied after the rate calculation so the stored root choice is what stays selected
            ' afterwards.
            Me.cboRoot.SelectedIndex = DecRootOil
        Else

            If Me.chartTime.Series.GetIndex("Decline Regression") > -1 Then Me.chartTime.Series.RemoveAt(Me.chartTime.Series.GetIndex("Decline Regression"))
            If Me.chartTime.Series.GetIndex("Decline Regression2") > -1 Then Me.chartTime.Series.RemoveAt(Me.chartTime.Series.GetIndex("Decline Regression2"))

            Me.txtQi.Text = ""
            Me.txtQf.Text = ""
            Me.txtTime.Text = ""
            Me.txtNp.Text = ""

            Me.txtDeclA.Text = ""
            Me.txtDecln.Text = ""
            Me.txtDeclQa.Text = ""
            Me.txtNpa.Text = ""
            Me.txtTa.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Plots 1 to 5 restore regression state, 6 switches to Water_NpNfw, and larger values change
    ''' nothing here; no value below 1 is rejected before RegressLogY is indexed.
    ''' </summary>
    Public Sub SetupCumChart(ByVal ArrayNum As Integer)
        '=============================================================
        'restores the cumulative regression settings for the selected
        'cumulative plot and redraws the selected regression points
        '=============================================================
        If ArrayNum <= 5 Then Me.chkLogRegression.Checked = RegressLogY(ArrayNum)

        If ArrayNum = 1 Then
            If PredCum1Qi > -1 Then Me.cboInitial.SelectedIndex = PredCum1Qi
            Me.txtFinal.Text = PredCum1Qa
        ElseIf ArrayNum = 2 Then
            If PredCum2Qi > -1 Then Me.cboInitial.SelectedIndex = PredCum2Qi
            Me.txtFinal.Text = PredCum2Qa
        ElseIf ArrayNum = 3 Then
            If PredCum3Qi > -1 Then Me.cboInitial.SelectedIndex = PredCum3Qi
            Me.txtFinal.Text = PredCum3Qa
        ElseIf ArrayNum = 4 Then
            If PredCum4Qi > -1 Then Me.cboInitial.SelectedIndex = PredCum4Qi
            Me.txtFinal.Text = PredCum4Qa
        ElseIf ArrayNum = 5 Then
            If PredCum5Qi > -1 Then Me.cboInitial.SelectedIndex = PredCum5Qi
            Me.txtFinal.Text = PredCum5Qa
        End If

        If ArrayNum <= 5 Then
            ' Only the Y values are tested, so a point with X of zero still counts as selected.
            If SelectCumY(ArrayNum, 1) <> 0 And SelectCumY(ArrayNum, 2) <> 0 Then
                With Me.chartCumulative
                    If .Series.GetIndex("Decline Regression") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression"))
                    .Series.Add("Decline Regression")
                    .Series("Decline Regression").Type = Dundas.Charting.WinControl.SeriesChartType.Point
                    .Series("Decline Regression").MarkerStyle = Shared_Variables.SelectMarkerRegression
                    .Series("Decline Regression").BorderWidth = 2
                    .Series("Decline Regression").MarkerSize = Shared_Variables.MarkerSize
                    .Series("Decline Regression").Color = Shared_Variables.SelectColorRegression

                    If .Series.GetIndex("Decline Regression2") > -1 Then .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
                    .Series.Add("Decline Regression2")
                    .Series("Decline Regression2").Type = Dundas.Charting.WinControl.SeriesChartType.Line
                    .Series("Decline Regression2").MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
                    .Series("Decline Regression2").BorderWidth = 2
                    .Series("Decline Regression2").MarkerSize = Shared_Variables.MarkerSize
                    .Series("Decline Regression2").Color = Shared_Variables.SelectColorRegression
                    .Series("Decline Regression2").ShowInLegend = False
                    .Series("Decline Regression2").ShadowOffset = Shared_Variables.SeriesShadowOffset

                    For i As Integer = 1 To 2
                        ' SelectCumX is the horizontal value and SelectCumY the vertical one for
                        ' each of the two points.
                        .Series("Decline Regression").Points.AddXY(SelectCumX(ArrayNum, i), SelectCumY(ArrayNum, i))
                    Next i

                    .Invalidate()
                    .Refresh()
                End With
                Best_Fit2()
            Else

                If Me.chartCumulative.Series.GetIndex("Decline Regression") > -1 Then Me.chartCumulative.Series.RemoveAt(Me.chartCumulative.Series.GetIndex("Decline Regression"))
                If Me.chartCumulative.Series.GetIndex("Decline Regression2") > -1 Then Me.chartCumulative.Series.RemoveAt(Me.chartCumulative.Series.GetIndex("Decline Regression2"))

                Me.txtGradient.Text = ""
                Me.txtIntercept.Text = ""
                Me.txtXIntercept.Text = ""
                ' Clears the final value restored above, since it has no fit to go with.
                Me.txtFinal.Text = ""
                Me.txtNpa2.Text = ""
            End If
        ElseIf ArrayNum = 6 Then
            Water_NpNfw()
        End If
    End Sub

    Private Sub Init_GridImport()
        '=============================================================
        'Clears and initializes the listing of production based on
        'flowstreams grid structure and assigns headers in gridImport
        '=============================================================
        With Me.gridImport

            ' Removes contents and styles, so the captions and alignment below must be set again
            ' after every call.
            .Clear(C1.Win.C1FlexGrid.ClearFlags.All)
            ' Column 0 plus 26 data columns; every index up to 26 is captioned below, so adding a
            ' column means raising this count.
            .Cols.Count = 27

            ' Double height because each caption is split over two lines with vbCrLf.
            .Rows(0).Height = 2 * .Rows.DefaultSize

            .Cols(0).Caption = "Month"

            ' 0 selects oilfield captions; any other value selects metric. Only the headers change
            ' here, not the cell values.
            If Shared_Variables.UKFieldsUnits = 0 Then
                .Cols(1).Caption = "Oil Rate" & vbCrLf & "[bbls/d]"
                .Cols(2).Caption = "Gas Rate" & vbCrLf & "[Mcf/d]"
                .Cols(3).Caption = "Water Rate" & vbCrLf & "[bbls/d]"
                .Cols(4).Caption = "Liquid Rate" & vbCrLf & "[bbls/d]"
                .Cols(5).Caption = "WI Rate" & vbCrLf & "[bbls/d]"
                .Cols(6).Caption = "GI Rate" & vbCrLf & "[Mcf/d]"

                .Cols(7).Caption = "Oil Volume" & vbCrLf & "[bbls]"
                .Cols(8).Caption = "Gas Volume" & vbCrLf & "[Mcf]"
                .Cols(9).Caption = "Water Volume" & vbCrLf & "[bbls]"
                .Cols(10).Caption = "Liquid Volume" & vbCrLf & "[bbls]"
                .Cols(11).Caption = "WI Volume" & vbCrLf & "[bbls]"
                .Cols(12).Caption = "GI Volume" & vbCrLf & "[Mcf]"

                .Cols(13).Caption = "Cumulative" & vbCrLf & "Oil [bbls]"
                .Cols(14).Caption = "Cumulative" & vbCrLf & "Gas [Mcf]"
                .Cols(15).Caption = "Cumulative" & vbCrLf & "Water [bbls]"
                .Cols(16).Caption = "Cumulative" & vbCrLf & "Liquid [bbls]"
                .Cols(17).Caption = "Cumulative" & vbCrLf & "WI [bbls]"
                .Cols(18).Caption = "Cumulative" & vbCrLf & "GI [Mcf]"

                .Cols(19).Caption = "Watercut" & vbCrLf & "[%]"
                .Cols(20).Caption = "Oilcut" & vbCrLf & "WI [%]"
                .Cols(21).Caption = "Water Oil" & vbCrLf & "Ratio [bbl/bbl]"
                .Cols(22).Caption = "Gas Oil" & vbCrLf & "Ratio [cf/bbl]"
                .Cols(23).Caption = "Condensate Gas" & vbCrLf & "Ratio [bbl/MMcf]"
                .Cols(24).Caption = "Water Gas" & vbCrLf & "Ratio [bbl/MMcf]"

                .Cols(25).Caption = "Voidage Rate" & vbCrLf & "[bbls/d]"
                .Cols(26).Caption = "Cumulative" & vbCrLf & "Voidage [bbls]"
            Else
                .Cols(1).Caption = "Oil Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"                         ' Superscripted 3
                .Cols(2).Caption = "Gas Rate" & vbCrLf & "[km" & ChrW(179) & "/d]"
                .Cols(3).Caption = "Water Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"
                .Cols(4).Caption = "Liquid Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"
                .Cols(5).Caption = "WI Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"
                .Cols(6).Caption = "GI Rate" & vbCrLf & "[km" & ChrW(179) & "/d]"

                .Cols(7).Caption = "Oil Volume" & vbCrLf & "[m" & ChrW(179) & "]"
                .Cols(8).Caption = "Gas Volume" & vbCrLf & "[km" & ChrW(179) & "]"
                .Cols(9).Caption = "Water Volume" & vbCrLf & "[m" & ChrW(179) & "]"
                .Cols(10).Caption = "Liquid Volume" & vbCrLf & "[m" & ChrW(179) & "]"
                .Cols(11).Caption = "WI Volume" & vbCrLf & "[m" & ChrW(179) & "]"
                .Cols(12).Caption = "GI Volume" & vbCrLf & "[km" & ChrW(179) & "]"

                .Cols(13).Caption = "Cumulative" & vbCrLf & "Oil [m" & ChrW(179) & "]"
                .Cols(14).Caption = "Cumulative" & vbCrLf & "Gas [km" & ChrW(179) & "]"
                .Cols(15).Caption = "Cumulative" & vbCrLf & "Water [m" & ChrW(179) & "]"
                .Cols(16).Caption = "Cumulative" & vbCrLf & "Liquid [m" & ChrW(179) & "]"
                .Cols(17).Caption = "Cumulative" & vbCrLf & "WI [m" & ChrW(179) & "]"
                .Cols(18).Caption = "Cumulative" & vbCrLf & "GI [km" & ChrW(179) & "]"

                .Cols(19).Caption = "Watercut" & vbCrLf & "[%]"
                .Cols(20).Caption = "Oilcut" & vbCrLf & "WI [%]"
                .Cols(21).Caption = "Water Oil" & vbCrLf & "Ratio [m" & ChrW(179) & "/m" & ChrW(179) & "]"
                .Cols(22).Caption = "Gas Oil" & vbCrLf & "Ratio [m" & ChrW(179) & "/m" & ChrW(179) & "]"
                .Cols(23).Caption = "Condensate Gas" & vbCrLf & "Ratio [m" & ChrW(179) & "/Mm" & ChrW(179) & "]"
                .Cols(24).Caption = "Water Gas" & vbCrLf & "Ratio [m" & ChrW(179) & "/Mm" & ChrW(179) & "]"

                .Cols(25).Caption = "Voidage Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"
                .Cols(26).Caption = "Cumulative" & vbCrLf & "Voidage [m" & ChrW(179) & "]"
            End If

            For I As Integer = 0 To .Cols.Count - 1
                ' -1 returns each column to the grid's default width.
                .Cols(I).Width = -1
                ' Centres the fixed header cells, which hold the two-line captions.
                .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            Next I

        End With
    End Sub
    Private Sub Init_GridWellImport()
        '=============================================================
        'Clears and initializes the listing of well properties grid
        'and sets headers in gridImportWells
        '=============================================================
        With Me.gridImportWells

            .Clear(C1.Win.C1FlexGrid.ClearFlags.All)
            .Cols.Count = 8
            ' Leaves only the header row; well rows are added afterwards.
            .Rows.Count = 1

            .Rows(0).Height = 2 * .Rows.DefaultSize

            .Cols(0).Caption = "WellName"
            .Cols(1).Caption = "Months on" & vbCrLf & "Production"
            ' 0 selects oilfield captions; any other value selects metric.
            If Shared_Variables.UKFieldsUnits = 0 Then
                .Cols(2).Caption = "Max Oil Rate" & vbCrLf & "[bbls/d]"
                .Cols(3).Caption = "Max Gas Rate" & vbCrLf & "[Mcf/d]"
                .Cols(4).Caption = "Max Water Rate" & vbCrLf & "[bbls/d]"

                .Cols(5).Caption = "Cumulative" & vbCrLf & "Oil [bbls]"
                .Cols(6).Caption = "Cumulative" & vbCrLf & "Gas [Mcf]"
                .Cols(7).Caption = "Cumulative" & vbCrLf & "Water [bbls]"
            Else
                .Cols(2).Caption = "Max Oil Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"
                .Cols(3).Caption = "Max Gas Rate" & vbCrLf & "[km" & ChrW(179) & "/d]"
                .Cols(4).Caption = "Max Water Rate" & vbCrLf & "[m" & ChrW(179) & "/d]"

                .Cols(5).Caption = "Cumulative" & vbCrLf & "Oil [m" & ChrW(179) & "]"
                .Cols(6).Caption = "Cumulative" & vbCrLf & "Gas [km" & ChrW(179) & "]"
                .Cols(7).Caption = "Cumulative" & vbCrLf & "Water [m" & ChrW(179) & "]"
            End If


            For I As Integer = 0 To .Cols.Count - 1
                .Cols(I).Width = -1
                .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            Next I

        End With
    End Sub
End Class
