' Applies the user's chart appearance choices to the form's three Dundas charts (chartTime,
' chartCumulative and chartPrediction) and copies each choice into My.Settings. Each setter
' follows the same steps. It writes the new value into a Shared_Variables field, copies that field
' into My.Settings, then calls SetChartAppear once per chart. SetChartAppear re-reads every
' appearance field from Shared_Variables, so a setter only has to update its own field before the
' repaint, and setters can be called in any order. Axis fonts are the exception: setAxisFont
' applies them directly, because SetChartAppear never touches fonts other than the legend's.
Imports DevComponents

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Chart Settings"

    ''' <summary>
    ''' Only the font's name and size are kept. Each Font is rebuilt from those two values, so bold,
    ''' italic or underline in fnt is dropped. Shared_Variables and My.Settings are updated before
    ''' any chart is touched. If a chart has no "Default" area, the message box shows the error, but
    ''' the new font stays saved and the charts already changed keep it.
    ''' </summary>
    Sub setAxisFont(ByVal fnt As Font)
        'change axis font
        Try
            ' Later calls to New Font use these shared values, not fnt, so what is stored here is
            ' what every axis ends up with.
            Shared_Variables.AxisFont = fnt.Name
            Shared_Variables.AxisFontSize = fnt.Size

            'save to settings
            My.Settings.AxisFont = Shared_Variables.AxisFont
            My.Settings.AxisFontSize = Shared_Variables.AxisFontSize

            'set chart time font
            With Me.chartTime
                ' Every assignment creates its own Font instance, so the axes do not share one
                ' object. chartTime is the only chart whose secondary Y axis (AxisY2) is given the
                ' font; the other two charts set only X and Y.
                .ChartAreas("Default").AxisX.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY2.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisX.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY2.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
            End With

            'set chart cumulative font
            With Me.chartCumulative
                .ChartAreas("Default").AxisX.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisX.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
            End With

            'set chart predicted font
            With Me.chartPrediction
                .ChartAreas("Default").AxisX.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.TitleFont = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisX.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
                .ChartAreas("Default").AxisY.LabelStyle.Font = New Font(Shared_Variables.AxisFont, Shared_Variables.AxisFontSize)
            End With


        Catch ex As Exception
            ' The message box caption is the application name. The exception is not rethrown, so
            ' the caller cannot tell that the font change was only partly applied.
            MessageBox.Show(ex.Message, Shared_Variables.APP_NAME)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole look of one chart from the current Shared_Variables values. It expects
    ''' the chart to have a chart area and a legend both named "Default". There is no error handling
    ''' here, so a missing name throws to the setter that called it, and none of the setters catch
    ''' it.
    ''' </summary>
    Sub SetChartAppear(ByVal chartSet As Dundas.Charting.WinControl.Chart)
        'sets all chart images to new selected settings
        With chartSet
            ' The outer chart background and its gradient are always applied, whether or not
            ' Transparent is set. Only the chart area and legend below switch between transparent
            ' and the stored colours.
            .BackColor = Shared_Variables.ChartBackColor
            .BackGradientEndColor = Shared_Variables.ChartBackGradientEndColor
            .BackGradientType = Shared_Variables.ChartBackGradientType
            ' When Transparent is True, the chart area and legend get a transparent fill and no
            ' gradient. The ChartChart* colour fields are only bypassed, not cleared, so turning
            ' transparency off restores the stored colours on the next call.
            If Shared_Variables.Transparent = True Then
                .ChartAreas("Default").BackColor = Color.Transparent
                .ChartAreas("Default").BackGradientEndColor = Color.Transparent
                .ChartAreas("Default").BackGradientType = Dundas.Charting.WinControl.GradientType.None
                .Legends("Default").BackColor = Color.Transparent
                .Legends("Default").BackGradientEndColor = Color.Transparent
                .Legends("Default").BackGradientType = Dundas.Charting.WinControl.GradientType.None
            Else
                ' The chart area and the legend share the same three ChartChart* values, so their
                ' backgrounds always match.
                .ChartAreas("Default").BackColor = Shared_Variables.ChartChartBackColor
                .ChartAreas("Default").BackGradientEndColor = Shared_Variables.ChartChartBackGradientEndColor
                .ChartAreas("Default").BackGradientType = Shared_Variables.ChartChartBackGradientType
                .Legends("Default").BackColor = Shared_Variables.ChartChartBackColor
                .Legends("Default").BackGradientEndColor = Shared_Variables.ChartChartBackGradientEndColor
                .Legends("Default").BackGradientType = Shared_Variables.ChartChartBackGradientType
            End If

            'Axis Label Colours
            .ChartAreas("Default").AxisX.TitleColor = Shared_Variables.ChartAxisLabelColor
            ' One colour drives both the axis titles and the tick labels of X and Y. AxisY2 picks
            ' up the same colour further down.
            .ChartAreas("Default").AxisY.TitleColor = Shared_Variables.ChartAxisLabelColor
            .ChartAreas("Default").AxisX.LabelStyle.FontColor = Shared_Variables.ChartAxisLabelColor
            .ChartAreas("Default").AxisY.LabelStyle.FontColor = Shared_Variables.ChartAxisLabelColor

            'Axis settings
            .ChartAreas("Default").AxisX.LineColor = Shared_Variables.ChartAxisXLineColor
            ' X and Y have separate line colour, style and width fields. The secondary Y axis has
            ' no fields of its own and mirrors the primary Y values.
            .ChartAreas("Default").AxisY.LineColor = Shared_Variables.ChartAxisYLineColor
            .ChartAreas("Default").AxisX.MajorGrid.LineColor = Shared_Variables.ChartAxisXMajorGridLineColor
            .ChartAreas("Default").AxisY.MajorGrid.LineColor = Shared_Variables.ChartAxisYMajorGridLineColor

            .ChartAreas("Default").AxisX.LineStyle = Shared_Variables.ChartAxisXLineStyle
            .ChartAreas("Default").AxisY.LineStyle = Shared_Variables.ChartAxisYLineStyle
            .ChartAreas("Default").AxisX.MajorGrid.LineStyle = Shared_Variables.ChartAxisXMajorGridLineStyle
            .ChartAreas("Default").AxisY.MajorGrid.LineStyle = Shared_Variables.ChartAxisYMajorGridLineStyle

            .ChartAreas("Default").AxisX.LineWidth = Shared_Variables.ChartAxisXLineWidth
            .ChartAreas("Default").AxisY.LineWidth = Shared_Variables.ChartAxisYLineWidth
            .ChartAreas("Default").AxisX.MajorGrid.LineWidth = Shared_Variables.ChartAxisXMajorGridLineWidth
            .ChartAreas("Default").AxisY.MajorGrid.LineWidth = Shared_Variables.ChartAxisYMajorGridLineWidth

            ' AxisY2 reuses the primary Y width fields. Changing setYAxisWidth or setYGridWidth
            ' therefore also changes the secondary axis on every chart.
            .ChartAreas("Default").AxisY2.LineWidth = Shared_Variables.ChartAxisYLineWidth
            .ChartAreas("Default").AxisY2.MajorGrid.LineWidth = Shared_Variables.ChartAxisYMajorGridLineWidth

            'axis y2
            .ChartAreas("Default").AxisY2.TitleColor = Shared_Variables.ChartAxisLabelColor
            .ChartAreas("Default").AxisY2.LabelStyle.FontColor = Shared_Variables.ChartAxisLabelColor

            ' The secondary axis copies colour, style and width from the primary Y settings. For
            ' example, after setYAxisColor(Color.Red), both the left and right axis lines draw
            ' red.
            .ChartAreas("Default").AxisY2.LineColor = Shared_Variables.ChartAxisYLineColor
            .ChartAreas("Default").AxisY2.MajorGrid.LineColor = Shared_Variables.ChartAxisYMajorGridLineColor
            .ChartAreas("Default").AxisY2.LineStyle = Shared_Variables.ChartAxisYLineStyle
            .ChartAreas("Default").AxisY2.MajorGrid.LineStyle = Shared_Variables.ChartAxisYMajorGridLineStyle
            .ChartAreas("Default").AxisY2.LineWidth = Shared_Variables.ChartAxisYLineWidth
            .ChartAreas("Default").AxisY2.MajorGrid.LineWidth = Shared_Variables.ChartAxisYMajorGridLineWidth

            'Chart Border settings
            .BorderColor = Shared_Variables.ChartBorderColor
            .BorderStyle = Shared_Variables.ChartBorderStyle
            .BorderWidth = Shared_Variables.ChartBorderWidth

            ' One shadow offset is shared by the chart area and the legend. A value of 0 gives
            ' neither of them a shadow.
            .ChartAreas("Default").ShadowOffset = Shared_Variables.ChartShadowOffset
            .Legends("Default").ShadowOffset = Shared_Variables.ChartShadowOffset

            'scroll
            .ChartAreas("Default").AxisX.ScrollBar.BackColor = Color.FromName("Control")
            ' The scroll bar back and button colours are the system colours named "Control" and
            ' "ControlDark", so they follow the Windows colour scheme, not user settings. The
            ' scroll bar line colour follows the matching axis line colour.
            .ChartAreas("Default").AxisX.ScrollBar.ButtonColor = Color.FromName("ControlDark")
            .ChartAreas("Default").AxisX.ScrollBar.LineColor = Shared_Variables.ChartAxisXLineColor
            .ChartAreas("Default").AxisY.ScrollBar.BackColor = Color.FromName("Control")
            .ChartAreas("Default").AxisY.ScrollBar.ButtonColor = Color.FromName("ControlDark")

            .ChartAreas("Default").AxisY.ScrollBar.LineColor = Shared_Variables.ChartAxisYLineColor
            ' Turning automatic positioning back on lets the chart lay out its plot area again.
            ' Any position set by hand elsewhere is lost on every call.
            .ChartAreas("Default").Position.Auto = True
            .ChartAreas("Default").InnerPlotPosition.Auto = True

            'chart legend settings
            .Legends("Default").BorderColor = Drawing.Color.Black
            .Legends("Default").BorderWidth = 1
            .Legends("Default").BorderStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid
            ' The legend font comes from LegendFont and LegendFontSize, which none of the setters
            ' here change. It is rebuilt with name and size only.
            .Legends("Default").Font = New Font(Shared_Variables.LegendFont, Shared_Variables.LegendFontSize)
            .Legends("Default").EquallySpacedItems = True
            .Legends("Default").AutoFitText = False
            .Legends("Default").Position.Auto = True

            'set legend alignment
            If Shared_Variables.LegendType = "Row" Then
                .Legends("Default").LegendStyle = Dundas.Charting.WinControl.LegendStyle.Row
            ElseIf Shared_Variables.LegendType = "Column" Then
                .Legends("Default").LegendStyle = Dundas.Charting.WinControl.LegendStyle.Column
            Else
                .Legends("Default").LegendStyle = Dundas.Charting.WinControl.LegendStyle.Table
            End If

            'check dock
            If Shared_Variables.LegendDock = "Top" Then
                .Legends("Default").Docking = Dundas.Charting.WinControl.LegendDocking.Top
            ElseIf Shared_Variables.LegendDock = "Bottom" Then
                .Legends("Default").Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
            ElseIf Shared_Variables.LegendDock = "Left" Then
                .Legends("Default").Docking = Dundas.Charting.WinControl.LegendDocking.Left
            Else
                .Legends("Default").Docking = Dundas.Charting.WinControl.LegendDocking.Right
            End If

            'check aligning
            If Shared_Variables.LegendAlign = "Near" Then
                .Legends("Default").Alignment = Drawing.StringAlignment.Near
            ElseIf Shared_Variables.LegendAlign = "Center" Then
                .Legends("Default").Alignment = Drawing.StringAlignment.Center
            Else
                .Legends("Default").Alignment = Drawing.StringAlignment.Far
            End If

            'check place
            If Shared_Variables.LegendPlace = "Inside" Then
                .Legends("Default").InsideChartArea = "Default"
            Else
                .Legends("Default").InsideChartArea = ""
            End If

            .ChartAreas("Default").Position.Auto = True
            .ChartAreas("Default").InnerPlotPosition.Auto = True

            'chart legend settings
            .Legends("Default").BorderColor = Drawing.Color.Black
            .Legends("Default").BorderWidth = 1
            .Legends("Default").BorderStyle = Dundas.Charting.WinControl.ChartDashStyle.Solid

        End With
    End Sub

    Sub setAxisLabelColor(ByVal SelectedColor As Color)
        ' The label colour covers both titles and tick labels on X, Y and Y2 of all three charts,
        ' through SetChartAppear.
        Shared_Variables.ChartAxisLabelColor = SelectedColor

        'save to settings
        My.Settings.AxisLabelColor = Shared_Variables.ChartAxisLabelColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXAxisColor(ByVal SelectedColor As Color)
        ' Only the X axis line and the X scroll bar line use this colour. Grid lines have their
        ' own colour, set by setXAxisGridColor.
        Shared_Variables.ChartAxisXLineColor = SelectedColor

        'save to settings
        My.Settings.XAxisColor = Shared_Variables.ChartAxisXLineColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXAxisGridColor(ByVal SelectedColor As Color)
        ' Sets the colour of the X major grid lines only. Minor grid lines are not set anywhere in
        ' this code.
        Shared_Variables.ChartAxisXMajorGridLineColor = SelectedColor

        'save to settings
        My.Settings.XGridColor = Shared_Variables.ChartAxisXMajorGridLineColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYAxisColor(ByVal SelectedColor As Color)
        ' Besides the primary Y axis line and the Y scroll bar line, this colour is also used for
        ' the secondary Y axis line.
        Shared_Variables.ChartAxisYLineColor = SelectedColor

        'save to settings
        My.Settings.YAxisColor = Shared_Variables.ChartAxisYLineColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYAxisGridColor(ByVal SelectedColor As Color)
        ' The Y grid colour is also applied to the secondary Y axis grid.
        Shared_Variables.ChartAxisYMajorGridLineColor = SelectedColor

        'save to settings
        My.Settings.YGridColor = Shared_Variables.ChartAxisYMajorGridLineColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXAxisStyle(ByVal selected As Single)
        ' The value is kept as a Single in Shared_Variables and My.Settings. It is assigned to the
        ' axis LineStyle property only inside SetChartAppear.
        Shared_Variables.ChartAxisXLineStyle = selected

        'save to settings
        My.Settings.XAxisStyle = Shared_Variables.ChartAxisXLineStyle

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXAxisWidth(ByVal selected As Single)
        ' Sets the width of the X axis line. X grid lines take their width from setXGridWidth.
        Shared_Variables.ChartAxisXLineWidth = selected

        'save to settings
        My.Settings.XAxisWidth = Shared_Variables.ChartAxisXLineWidth

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXGridStyle(ByVal selected As Single)
        ' Sets the line style of the X major grid lines.
        Shared_Variables.ChartAxisXMajorGridLineStyle = selected

        'save to settings
        My.Settings.XGridStyle = Shared_Variables.ChartAxisXMajorGridLineStyle

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setXGridWidth(ByVal selected As Single)
        ' Sets the width of the X major grid lines.
        Shared_Variables.ChartAxisXMajorGridLineWidth = selected

        'save to settings
        My.Settings.XGridWidth = Shared_Variables.ChartAxisXMajorGridLineWidth

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYAxisStyle(ByVal selected As Single)
        ' Sets the line style of both the primary and the secondary Y axis lines.
        Shared_Variables.ChartAxisYLineStyle = selected

        'save to settings
        My.Settings.YAxisStyle = Shared_Variables.ChartAxisYLineStyle

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYAxisWidth(ByVal selected As Single)
        ' Sets the width of both the primary and the secondary Y axis lines.
        Shared_Variables.ChartAxisYLineWidth = selected

        'save to settings
        My.Settings.YAxisWidth = Shared_Variables.ChartAxisYLineWidth

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYGridStyle(ByVal selected As Single)
        ' Sets the line style of the primary and the secondary Y major grid lines.
        Shared_Variables.ChartAxisYMajorGridLineStyle = selected

        'save to settings
        My.Settings.YGridStyle = Shared_Variables.ChartAxisYMajorGridLineStyle

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setYGridWidth(ByVal selected As Single)
        ' Sets the width of the primary and the secondary Y major grid lines.
        Shared_Variables.ChartAxisYMajorGridLineWidth = selected

        'save to settings
        My.Settings.YGridWidth = Shared_Variables.ChartAxisYMajorGridLineWidth

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartTransparent(ByVal selected As Boolean)
        ' While True, setChartBackColor, setChartGradForeColor and setChartBackStyle still store
        ' and save their values, but nothing changes on screen until transparency is turned off.
        Shared_Variables.Transparent = selected

        'save to settings
        My.Settings.Transparent = Shared_Variables.Transparent

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBackColor(ByVal SelectedColor As Color)
        ' Sets the fill of the chart area and the legend, not of the outer chart. The outer
        ' background is set by setChartBorderBackColor.
        Shared_Variables.ChartChartBackColor = SelectedColor

        'save to settings
        My.Settings.ChartBackColor = Shared_Variables.ChartChartBackColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartGradForeColor(ByVal SelectedColor As Color)
        ' Sets the end colour of the chart area and legend gradient. It only shows when
        ' ChartChartBackGradientType is not None and Transparent is False.
        Shared_Variables.ChartChartBackGradientEndColor = SelectedColor

        'save to settings
        My.Settings.ChartBackGradientEndColor = Shared_Variables.ChartChartBackGradientEndColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBackStyle(ByVal selected As Single)
        ' Sets the gradient type of the chart area and legend. A type of None shows only
        ' ChartChartBackColor.
        Shared_Variables.ChartChartBackGradientType = selected

        'save to settings
        My.Settings.ChartBackGradientType = Shared_Variables.ChartChartBackGradientType

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBorderColor(ByVal SelectedColor As Color)
        'changes chart border color
        Shared_Variables.ChartBorderColor = SelectedColor

        'save to settings
        My.Settings.BorderColor = Shared_Variables.ChartBorderColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBorderForeColor(ByVal SelectedColor As Color)
        'changes the gradient color
        Shared_Variables.ChartBackGradientEndColor = SelectedColor

        'save to settings
        My.Settings.BackGradientEndColor = Shared_Variables.ChartBackGradientEndColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

        'set context menu bar color
        ctmnuChartTime.SideCaption.BarGradientBegin = Shared_Variables.ChartBackGradientEndColor

        ctmnuChartCumulative.SideCaption.BarGradientBegin = Shared_Variables.ChartBackGradientEndColor

    End Sub

    'sets the border width of all charts
    Sub setChartBorderWidth(ByVal selected As Integer)

        'set border width
        Shared_Variables.ChartBorderWidth = selected

        'save to settings
        My.Settings.BorderWidth = Shared_Variables.ChartBorderWidth

        ' The width applies to the outer chart border only. The legend border width is fixed at 1
        ' inside SetChartAppear.
        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    'sets the chart shadow on all charts
    Sub setChartShadow(ByVal selected As Integer)

        'set shadow width
        Shared_Variables.ChartShadowOffset = selected

        'save to settings
        My.Settings.ShadowOffset = Shared_Variables.ChartShadowOffset

        ' The offset is applied to both the chart area and the legend of every chart.
        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBorderBackColor(ByVal SelectedColor As Color)
        ' Sets the outer chart's BackColor, the colour behind the chart area. It stays visible
        ' even when Transparent is True.
        Shared_Variables.ChartBackColor = SelectedColor

        'save to settings
        My.Settings.BackColor = Shared_Variables.ChartBackColor

        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    'sets the chart border style
    Sub setChartBorderStyle(ByVal selected As Integer)
        'set border style
        Shared_Variables.ChartBorderStyle = selected

        'save to settings
        My.Settings.BorderStyle = Shared_Variables.ChartBorderStyle

        ' The border style is stored as an Integer and assigned to the chart's BorderStyle in
        ' SetChartAppear. The legend border stays solid black whatever is chosen here.
        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub

    Sub setChartBorderBackStyle(ByVal selected As Integer)
        ' Sets the outer chart's gradient type. It pairs with the end colour from
        ' setChartBorderForeColor, so choosing None shows only ChartBackColor.
        Shared_Variables.ChartBackGradientType = selected

        'save to settings
        My.Settings.BackGradientType = Shared_Variables.ChartBackGradientType
        SetChartAppear(chartTime)
        SetChartAppear(chartCumulative)
        SetChartAppear(chartPrediction)

    End Sub


#End Region

End Class
