Imports System.ComponentModel
Imports System.Reflection
Imports Dundas.Charting.WinControl
Imports Xunit

''' <summary>
''' The options grid (AdvPropertyGrid1's AppSettings): each setter stores the choice and passes it
''' to frmMain's default instance, which must be used on the UI thread that made it.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' Switching to Metric must relabel and convert what is already shown, and switching back must
    ''' restore the oilfield labels. The setting is read back after each switch: the test expects 1
    ''' for Metric and 0 for Oilfield. The Finally puts Oilfield back even if an assertion inside
    ''' fails, so later tests see the units they expect.
    ''' </summary>
    <Fact>
    Public Sub MetricUnitsRelabelAndConvertTheFieldDetailsAndTables()
        Dim form As UKFields.frmMain = Main()
        Dim metric As String() = Nothing, restored As String() = Nothing
        Dim settingMetric, settingRestored As Integer
        OnUi(Sub()
                 Dim options As New UKFields.AppSettings
                 Try
                     options.ApplicationUnits = "Metric"
                     settingMetric = UKFields.My.MySettings.Default.UKFieldsUnits
                     ChooseField("Dunmere")
                     ' Traced expectations: 160 MMstb × 0.158987294928 gives 25.4 Mm³, and 0.12
                     ' TCF × 28.316846592 gives 3.4 Gm³. Dunmere's first month of 96,100 m³ over
                     ' October's 31 days gives 3,100.0 m³/d.
                     metric = {form.lblSTOIIP.Text, form.txtSTOIIP.Text, form.lblGIIP.Text, form.txtGIIP.Text,
                               form.gridImport(0, 1), form.gridImport(1, 1)}
                 Finally
                     options.ApplicationUnits = "Oilfield"
                 End Try
                 settingRestored = UKFields.My.MySettings.Default.UKFieldsUnits
                 restored = {form.lblSTOIIP.Text, form.lblGIIP.Text}
             End Sub)
        ' 160 MMstb and 0.12 TCF (0.12e12 ft³ of 0.028316846592 m³); 96,100 m³ of oil over 31 days.
        Assert.Equal({"STOIIP [Mm³]", Format(160 * FieldTests.M3PerBbl, "#,##0.0"), "GIIP [Gm³]", Format(0.12 * 28.316846592, "#,##0.0"),
                      "Oil Rate" & vbCrLf & "[m³/d]", "3,100.0"}, metric)
        Assert.Equal(1, settingMetric)
        Assert.Equal(0, settingRestored)
        Assert.Equal({"STOIIP [MMstb]", "GIIP [TCF]"}, restored)
    End Sub

    ''' <summary>
    ''' Every property that declares a TypeConverterAttribute should offer a drop-down that accepts
    ''' only its listed values. Each listed value must read back unchanged through the getter. No
    ''' setter may open a dialog.
    ''' </summary>
    <Fact>
    Public Sub EachOptionListIsExclusiveAndEveryChoiceIsKeptByItsSetter()
        Dim wrong As New List(Of String)
        Dim lists As New HashSet(Of Type)
        Main()
        Dim said As List(Of String) = Answering(
            Sub()
                Dim options As New UKFields.AppSettings
                For Each p As PropertyInfo In GetType(UKFields.AppSettings).GetProperties()
                    ' Passing False means only attributes declared on the property itself count;
                    ' properties without one are skipped.
                    If p.GetCustomAttributes(GetType(TypeConverterAttribute), False).Length = 0 Then Continue For
                    ' The converter comes through TypeDescriptor, which builds the one named by
                    ' the attribute, rather than from the attribute itself.
                    Dim list As TypeConverter = TypeDescriptor.GetProperties(options)(p.Name).Converter
                    ' Lists is a HashSet of converter types, so properties that share a converter
                    ' count once toward the total of 11.
                    lists.Add(list.GetType())
                    If Not (list.GetStandardValuesSupported(Nothing) AndAlso list.GetStandardValuesExclusive(Nothing)) Then wrong.Add(p.Name & " is not an exclusive list")
                    ' The starting value is kept so the Finally can restore it after all choices
                    ' have been tried, even if a setter threw.
                    Dim original As Object = p.GetValue(options, Nothing)
                    Try
                        For Each choice As String In list.GetStandardValues(Nothing)
                            p.SetValue(options, choice, Nothing)
                            Dim back As String = CStr(p.GetValue(options, Nothing))
                            If back <> choice Then wrong.Add(p.Name & ": " & choice & " read back as " & back)
                        Next
                    Catch ex As Exception
                        ' Reflection's SetValue wraps a setter's exception, so GetBaseException
                        ' reaches the innermost message.
                        wrong.Add(p.Name & ": " & ex.GetBaseException().Message)
                    Finally
                        p.SetValue(options, original, Nothing)
                    End Try
                Next
            End Sub)
        Assert.Empty(wrong)
        ' Answering records the text of every modal dialog opened while the loop ran, so an empty
        ' list means no setter raised a message.
        Assert.Empty(said)
        ' gAppUnits, gFieldSort, gMarkerStyle, gLineStyle, gGradient, the four gLegend lists,
        ' gSeriesDecimals and ShadowDepth.
        Assert.Equal(11, lists.Count)
    End Sub

    <Fact>
    Public Sub LegendPositionOptionDocksTheLegendOfBothCharts()
        Dim form As UKFields.frmMain = Main()
        Dim docked As LegendDocking() = Nothing
        OnUi(Sub()
                 Dim options As New UKFields.AppSettings
                 ' The current dock is saved first so the Finally returns both charts to it for
                 ' later tests.
                 Dim original As String = options.pgLegendDock
                 Try
                     options.pgLegendDock = "Bottom"
                     docked = {form.chartTime.Legends("Default").Docking, form.chartCumulative.Legends("Default").Docking}
                 Finally
                     options.pgLegendDock = original
                 End Try
             End Sub)
        Assert.Equal({LegendDocking.Bottom, LegendDocking.Bottom}, docked)
    End Sub
End Class
