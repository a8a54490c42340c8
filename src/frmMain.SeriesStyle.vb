' Applies the user's display preferences to the named series of the two charts on the main form,
' chartTime and chartCumulative. setMarkerColorStyle copies marker styles, colours and one shadow
' offset from form fields onto each series it finds by name. The marker size menu handler asks for
' a size, stores a positive value in the application settings and puts it on the series. Every
' assignment is guarded by a name lookup, so either routine only touches series that are on the
' chart at that moment. The regression marker, regression colour, shadow offset and marker size
' are reread from My.Settings on each call, while the per-series marker and colour fields are used
' as they stand and must already hold the wanted values.
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports System.Data.Odbc
Imports System.Drawing
Imports Microsoft.Win32
Imports Dundas.Charting
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Chart"

    ''' <summary>
    ''' Restyles each chart in three passes: marker style, then colour, then shadow offset. A series
    ''' absent from a chart is skipped, so calling this after the series set changes is how the
    ''' current series pick up the current choices, and a series added afterwards keeps whatever
    ''' style it was created with.
    ''' </summary>
    Private Sub setMarkerColorStyle()

        ' Only the regression marker, the regression colour and the shadow offset are refreshed
        ' from settings here; every other Select value below is applied exactly as the form field
        ' holds it when this runs.
        SelectMarkerRegression = My.Settings.MarkerRegression
        SelectColorRegression = My.Settings.ColorRegression

        ' One offset is shared by all the data series on both charts; neither regression series
        ' receives it in this routine.
        SeriesShadowOffset = My.Settings.SeriesShadowOffset
        '============================================================
        With Me.chartTime

            ' GetIndex returns -1 for a name that is not in the collection, so the guard keeps
            ' Item from being asked for an absent series and lets a chart that shows only some of
            ' the streams be styled without error.
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").MarkerStyle = SelectMarkerOilRate
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").MarkerStyle = SelectMarkerGasRate
            End If
            If .Series.GetIndex("Water Rate") > -1 Then
                .Series.Item("Water Rate").MarkerStyle = SelectMarkerWaterRate
            End If
            If .Series.GetIndex("Liquid Rate") > -1 Then
                .Series.Item("Liquid Rate").MarkerStyle = SelectMarkerLiquidRate
            End If
            ' Water injection has its own field, separate from the water rate above, so injected
            ' and produced water can be styled differently.
            If .Series.GetIndex("Water Injection Rate") > -1 Then
                .Series.Item("Water Injection Rate").MarkerStyle = SelectMarkerWatInjRate
            End If

            ' Cumulative series read their own marker fields rather than those of the rate of the
            ' same fluid, so a rate and its cumulative can carry different markers.
            If .Series.GetIndex("Cumulative Oil") > -1 Then
                .Series.Item("Cumulative Oil").MarkerStyle = SelectMarkerOilCum
            End If
            If .Series.GetIndex("Cumulative Gas") > -1 Then
                .Series.Item("Cumulative Gas").MarkerStyle = SelectMarkerGasCum
            End If
            If .Series.GetIndex("Cumulative Water") > -1 Then
                .Series.Item("Cumulative Water").MarkerStyle = SelectMarkerWaterCum
            End If
            If .Series.GetIndex("Cumulative Liquid") > -1 Then
                .Series.Item("Cumulative Liquid").MarkerStyle = SelectMarkerLiquidCum
            End If
            If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                .Series.Item("Cumulative Water Injection").MarkerStyle = SelectMarkerWatInjCum
            End If

            ' These six ratio names also appear on chartCumulative, and both charts map them to
            ' the same fields, so a ratio is styled alike on either chart.
            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").MarkerStyle = SelectMarkerOilcut
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").MarkerStyle = SelectMarkerWatercut
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").MarkerStyle = SelectMarkerWOR
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").MarkerStyle = SelectMarkerGOR
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").MarkerStyle = SelectMarkerCGR
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").MarkerStyle = SelectMarkerWGR
            End If

            ' Only the first regression series gets a marker style; Decline Regression2 is
            ' coloured in the next pass but keeps its own marker.
            If .Series.GetIndex("Decline Regression") > -1 Then
                .Series.Item("Decline Regression").MarkerStyle = SelectMarkerRegression
            End If

            ' Colour pass, in the same name order as the marker pass.
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").Color = SelectColorOilRate
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").Color = SelectColorGasRate
            End If
            If .Series.GetIndex("Water Rate") > -1 Then
                .Series.Item("Water Rate").Color = SelectColorWaterRate
            End If
            If .Series.GetIndex("Liquid Rate") > -1 Then
                .Series.Item("Liquid Rate").Color = SelectColorLiquidRate
            End If
            If .Series.GetIndex("Water Injection Rate") > -1 Then
                .Series.Item("Water Injection Rate").Color = SelectColorWatInjRate
            End If

            If .Series.GetIndex("Cumulative Oil") > -1 Then
                .Series.Item("Cumulative Oil").Color = SelectColorOilCum
            End If
            If .Series.GetIndex("Cumulative Gas") > -1 Then
                .Series.Item("Cumulative Gas").Color = SelectColorGasCum
            End If
            If .Series.GetIndex("Cumulative Water") > -1 Then
                .Series.Item("Cumulative Water").Color = SelectColorWaterCum
            End If
            If .Series.GetIndex("Cumulative Liquid") > -1 Then
                .Series.Item("Cumulative Liquid").Color = SelectColorLiquidCum
            End If
            If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                .Series.Item("Cumulative Water Injection").Color = SelectColorWatInjCum
            End If

            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").Color = SelectColorOilcut
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").Color = SelectColorWatercut
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").Color = SelectColorWOR
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").Color = SelectColorGOR
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").Color = SelectColorCGR
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").Color = SelectColorWGR
            End If

            If .Series.GetIndex("Decline Regression") > -1 Then
                .Series.Item("Decline Regression").Color = SelectColorRegression
            End If

            ' Both regression series take SelectColorRegression, so after this runs they draw in
            ' the same colour.
            If .Series.GetIndex("Decline Regression2") > -1 Then
                .Series.Item("Decline Regression2").Color = SelectColorRegression
            End If

            ' Shadow pass for the sixteen data series, five rates, five cumulatives and six
            ' ratios; the two regression series are not part of this pass.
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Water Rate") > -1 Then
                .Series.Item("Water Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Liquid Rate") > -1 Then
                .Series.Item("Liquid Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Water Injection Rate") > -1 Then
                .Series.Item("Water Injection Rate").ShadowOffset = SeriesShadowOffset
            End If

            If .Series.GetIndex("Cumulative Oil") > -1 Then
                .Series.Item("Cumulative Oil").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Cumulative Gas") > -1 Then
                .Series.Item("Cumulative Gas").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Cumulative Water") > -1 Then
                .Series.Item("Cumulative Water").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Cumulative Liquid") > -1 Then
                .Series.Item("Cumulative Liquid").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                .Series.Item("Cumulative Water Injection").ShadowOffset = SeriesShadowOffset
            End If

            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").ShadowOffset = SeriesShadowOffset
            End If
        End With

        ' The cumulative chart holds a smaller set: two rates, the six ratio series, and series
        ' suffixed with 1 for oilcut, watercut and WOR. Each suffixed series reuses the fields of
        ' its unsuffixed name, so the two are styled alike.
        With Me.chartCumulative

            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").MarkerStyle = SelectMarkerOilRate
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").MarkerStyle = SelectMarkerGasRate
            End If
            If .Series.GetIndex("Oilcut1") > -1 Then
                .Series.Item("Oilcut1").MarkerStyle = SelectMarkerOilcut
            End If
            If .Series.GetIndex("Watercut1") > -1 Then
                .Series.Item("Watercut1").MarkerStyle = SelectMarkerWatercut
            End If
            If .Series.GetIndex("WOR1") > -1 Then
                .Series.Item("WOR1").MarkerStyle = SelectMarkerWOR
            End If

            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").MarkerStyle = SelectMarkerOilcut
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").MarkerStyle = SelectMarkerWatercut
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").MarkerStyle = SelectMarkerWOR
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").MarkerStyle = SelectMarkerGOR
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").MarkerStyle = SelectMarkerCGR
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").MarkerStyle = SelectMarkerWGR
            End If


            If .Series.GetIndex("Decline Regression") > -1 Then
                .Series.Item("Decline Regression").MarkerStyle = SelectMarkerRegression
            End If


            ' Colour pass for the cumulative chart, covering the same names as its marker pass
            ' plus Decline Regression2.
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").Color = SelectColorOilRate
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").Color = SelectColorGasRate
            End If
            If .Series.GetIndex("Oilcut1") > -1 Then
                .Series.Item("Oilcut1").Color = SelectColorOilcut
            End If
            If .Series.GetIndex("Watercut1") > -1 Then
                .Series.Item("Watercut1").Color = SelectColorWatercut
            End If
            If .Series.GetIndex("WOR1") > -1 Then
                .Series.Item("WOR1").Color = SelectColorWOR
            End If


            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").Color = SelectColorOilcut
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").Color = SelectColorWatercut
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").Color = SelectColorWOR
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").Color = SelectColorGOR
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").Color = SelectColorCGR
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").Color = SelectColorWGR
            End If

            If .Series.GetIndex("Decline Regression") > -1 Then
                .Series.Item("Decline Regression").Color = SelectColorRegression
            End If
            If .Series.GetIndex("Decline Regression2") > -1 Then
                .Series.Item("Decline Regression2").Color = SelectColorRegression
            End If

            ' Shadow pass: each data series listed above gets the shared offset, and the
            ' regression series are again left out.
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Oilcut1") > -1 Then
                .Series.Item("Oilcut1").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Watercut1") > -1 Then
                .Series.Item("Watercut1").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("WOR1") > -1 Then
                .Series.Item("WOR1").ShadowOffset = SeriesShadowOffset
            End If

            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").ShadowOffset = SeriesShadowOffset
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").ShadowOffset = SeriesShadowOffset
            End If

        End With

    End Sub

    ''' <summary>
    ''' Handles both marker size menu items, so either menu gives the same prompt and the same
    ''' result. One size is applied to all covered series of both charts, unlike marker style and
    ''' colour, which differ per series.
    ''' </summary>
    Private Sub ctmnuMarkerSize_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuMarkerSize.Click, ctmnu2MarkerSize.Click

        ' Starting from the stored size lets the prompt show it as the default and lets an entry
        ' that is rejected further down still reapply it.
        MarkerSize = My.Settings.MarkerSize

        Dim strInput As String
        ' The third argument prefills the box with the current size, so pressing OK without
        ' editing reapplies that size, and resaves it when it is positive.
        strInput = InputBox("Please input Marker Size", "Change Series Marker Size", MarkerSize)

        ' InputBox returns an empty string both for Cancel and for a cleared box, and either case
        ' leaves the charts and the settings untouched.
        If strInput = "" Then Exit Sub

        ' Val reads only the leading number and gives 0 when there is none, so "abc", "0" and "-4"
        ' all fail this test. MarkerSize then keeps the stored value, nothing is saved, and the
        ' passes below still reapply that stored size. An entry such as "12px" gives 12 and is
        ' accepted.
        If Val(strInput) > 0 Then
            ' For example, entering 8 sets MarkerSize to 8 here, and both chart passes below then
            ' give every listed series a marker size of 8.
            MarkerSize = Val(strInput)

            ' The setting is written as text, so the next call of this handler reads the new value
            ' back and offers it as the default.
            My.Settings.MarkerSize = CStr(MarkerSize)

        End If

        ' On the time chart the size goes to the sixteen data series; neither regression series is
        ' resized here.
        With Me.chartTime
            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Water Rate") > -1 Then
                .Series.Item("Water Rate").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Liquid Rate") > -1 Then
                .Series.Item("Liquid Rate").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Water Injection Rate") > -1 Then
                .Series.Item("Water Injection Rate").MarkerSize = MarkerSize
            End If

            If .Series.GetIndex("Cumulative Oil") > -1 Then
                .Series.Item("Cumulative Oil").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Cumulative Gas") > -1 Then
                .Series.Item("Cumulative Gas").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Cumulative Water") > -1 Then
                .Series.Item("Cumulative Water").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Cumulative Liquid") > -1 Then
                .Series.Item("Cumulative Liquid").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Cumulative Water Injection") > -1 Then
                .Series.Item("Cumulative Water Injection").MarkerSize = MarkerSize
            End If

            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").MarkerSize = MarkerSize
            End If
        End With

        ' On the cumulative chart only the two rates and the six unsuffixed ratio series are
        ' resized. The series suffixed with 1 and the regression series keep the size they already
        ' had.
        With Me.chartCumulative

            If .Series.GetIndex("Oil Rate") > -1 Then
                .Series.Item("Oil Rate").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Gas Rate") > -1 Then
                .Series.Item("Gas Rate").MarkerSize = MarkerSize
            End If

            ' The ratio series here get the same size as their namesakes on the time chart, since
            ' one MarkerSize value feeds both charts.
            If .Series.GetIndex("Oilcut") > -1 Then
                .Series.Item("Oilcut").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("Watercut") > -1 Then
                .Series.Item("Watercut").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("WOR") > -1 Then
                .Series.Item("WOR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("GOR") > -1 Then
                .Series.Item("GOR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("CGR") > -1 Then
                .Series.Item("CGR").MarkerSize = MarkerSize
            End If
            If .Series.GetIndex("WGR") > -1 Then
                .Series.Item("WGR").MarkerSize = MarkerSize
            End If

        End With


    End Sub

#End Region


End Class
