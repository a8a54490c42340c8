Imports Dundas.Charting.WinControl
Imports Xunit

''' <summary>The time and cumulative charts: what each view draws, and the saved secondary-axis choices.</summary>
Public Class ChartTests
    ''' <summary>
    ''' For each of the five time views, only the chosen series is enabled. It has one point per
    ''' month, with X as the month's OLE date and Y as the daily rate, or NaN where that rate is not
    ''' above zero. Liquid rate is oil plus water in bbl/d.
    ''' </summary>
    <Fact>
    Public Sub TimeChartDrawsTheChosenRateForEveryMonth()
        Dim rows() As DataRow = Months("Ashcombe")
        Dim names() As String = {"Oil Rate", "Gas Rate", "Water Rate", "Liquid Rate", "Water Injection Rate"}
        Dim rates() As Func(Of DataRow, Double) = {
            Function(r) Rate(r, "OilVolumem3", Bbl), Function(r) Rate(r, "GasVolumekm3", Mcf),
            Function(r) Rate(r, "ProducedWaterVolumem3", Bbl),
            Function(r) Rate(r, "OilVolumem3", Bbl) + Rate(r, "ProducedWaterVolumem3", Bbl),
            Function(r) Rate(r, "InjectedWaterVolumem3", Bbl)}
        ChooseField("Ashcombe")
        OnUi(Sub()
                 Dim combo As ComboBox = Field(Main(), "cboChartTime")
                 Dim chart As Chart = Field(Main(), "chartTime")
                 For v As Integer = 0 To 4
                     combo.SelectedIndex = v
                     For s As Integer = 0 To 4
                         Assert.Equal(s = v, chart.Series(names(s)).Enabled)
                     Next
                     Dim points As DataPointCollection = chart.Series(names(v)).Points
                     Assert.Equal(rows.Length, points.Count)
                     For i As Integer = 0 To rows.Length - 1
                         Dim q As Double = rates(v)(rows(i))
                         Assert.Equal(CDate(rows(i)("Month")).ToOADate(), points(i).XValue)
                         Assert.Equal(If(q > 0, q, Double.NaN), points(i).YValues(0), 6)
                     Next
                 Next
                 ' This returns the view to oil for later tests.
                 combo.SelectedIndex = 0
             End Sub)
    End Sub

    ''' <summary>
    ''' Choosing cumulative voidage for Y2 on view 0 and then switching to view 2 must keep
    ''' DispVoidage true, the voidage series enabled and the Y2 title unchanged. The Finally puts
    ''' the Y2 choice back to cumulative.
    ''' </summary>
    <Fact>
    Public Sub CumulativeVoidageStaysShownWhenTheTimeViewChanges()
        ChooseField("Ashcombe")
        OnUi(Sub()
                 Dim f As UKFields.frmMain = Main()
                 Dim combo As ComboBox = Field(f, "cboChartTime")
                 Dim chart As Chart = Field(f, "chartTime")
                 Try
                     combo.SelectedIndex = 0
                     Field(f, "cmnuSetY2AxisVoidageCum").PerformClick()
                     combo.SelectedIndex = 2
                     Assert.True(CBool(Field(f, "DispVoidage")))
                     Assert.True(chart.Series("Cumulative Voidage Replacement").Enabled)
                     Assert.Equal("Cumulative Voidage Replacement", chart.ChartAreas("Default").AxisY2.Title)
                 Finally
                     Field(f, "cmnuSetY2AxisCum").PerformClick()
                     combo.SelectedIndex = 0
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The test passes if drawing the chart to a bitmap completes with cumulative voidage on Y2.
    ''' The chartCumDisplayY2 setting is saved first and put back in the Finally.
    ''' </summary>
    <Fact>
    Public Sub CumulativeVoidageOnTheCumulativeChartDraws()
        ChooseField("Ashcombe")
        OnUi(Sub()
                 Dim f As UKFields.frmMain = Main()
                 Dim chart As Chart = Field(f, "chartCumulative")
                 Dim saved As Object = Settings()("chartCumDisplayY2")
                 Try
                     Field(f, "cmnu2SetY2AxisVoidageCum").PerformClick()
                     Using picture As New Bitmap(chart.Width, chart.Height)
                         chart.DrawToBitmap(picture, New Rectangle(Point.Empty, chart.Size))
                     End Using
                 Finally
                     Field(f, "cmnu2SetY2AxisNone").PerformClick()
                     Settings()("chartCumDisplayY2") = saved
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The expected points are oil rate against Np, gas rate against Gp, then oilcut o/(o+w),
    ''' watercut w/(o+w) and WOR w/o against Np, and watercut again against Np/N. A point is kept
    ''' only where its y value is above zero. For example, o 600 and w 400 give oilcut 0.6, watercut
    ''' 0.4 and WOR 0.667.
    ''' </summary>
    <Fact>
    Public Sub CumulativeChartDrawsEachPlotAgainstCumulativeProduction()
        Dim names() As String = {"Oil Rate", "Gas Rate", "Oilcut1", "Watercut1", "WOR1", "Watercut2"}
        Dim expected(5) As List(Of Double())
        For v As Integer = 0 To 5 : expected(v) = New List(Of Double()) : Next
        Dim np, gp As Double
        For Each r As DataRow In Months("Ashcombe")
            Dim o As Double = CDbl(r("OilVolumem3")) * Bbl, g As Double = CDbl(r("GasVolumekm3")) * Mcf
            Dim w As Double = CDbl(r("ProducedWaterVolumem3")) * Bbl
            ' The month's own volume is added before its point is made, so each x includes that
            ' month.
            np += o : gp += g
            ' A month with no oil and no water gives 0/0 = NaN for the cut values. NaN fails the
            ' "above zero" test, so no point is expected for that month.
            Dim ys() As Double = {Rate(r, "OilVolumem3", Bbl), Rate(r, "GasVolumekm3", Mcf), o / (o + w), w / (o + w), w / o, w / (o + w)}
            For v As Integer = 0 To 5
                If ys(v) > 0 Then expected(v).Add({If(v = 1, gp, np), ys(v)})
            Next
        Next
        ' Np/N is taken against the in-place volume entered, in millions.
        For Each p As Double() In expected(5) : p(0) /= 210000000.0 : Next
        ChooseField("Ashcombe")
        Answering(Sub()
                 ' The 210 entered here is the 210,000,000 used to scale expected(5). For example,
                 ' an Np of 21,000,000 bbl plots at x = 0.1.
                 SetText("txtInPlace", "210", "txtRF", "0.4", "txtAbandfw", "0.95")
                 Dim combo As ComboBox = Field(Main(), "cboChartCumulative")
                 Dim chart As Chart = Field(Main(), "chartCumulative")
                 For v As Integer = 0 To 5
                     combo.SelectedIndex = v
                     For s As Integer = 0 To 5
                         Assert.Equal(s = v, chart.Series(names(s)).Enabled)
                     Next
                     Dim points As DataPointCollection = chart.Series(names(v)).Points
                     Assert.Equal(expected(v).Count, points.Count)
                     For i As Integer = 0 To points.Count - 1
                         Assert.Equal(expected(v)(i)(0), points(i).XValue, 6)
                         Assert.Equal(expected(v)(i)(1), points(i).YValues(0), 6)
                     Next
                 Next
                 combo.SelectedIndex = 0
                 ' This clears the three boxes inside the same Answering call as the checks.
                 SetText("txtInPlace", "", "txtRF", "", "txtAbandfw", "")
             End Sub)
    End Sub

    ''' <summary>
    ''' Running the Validated handler with non-numeric text in txtInPlace must bring up the STOIIP
    ''' prompt.
    ''' </summary>
    <Fact>
    Public Sub InPlaceVolumeThatIsNotANumberIsAskedForAgain()
        ChooseField("Ashcombe")
        Dim said As List(Of String) = Answering(Sub()
                                                    SetText("txtInPlace", "unknown", "txtRF", "40", "txtAbandfw", "95")
                                                    Run(Main(), "txtInPlace_Validated", Nothing, EventArgs.Empty)
                                                    SetText("txtInPlace", "", "txtRF", "", "txtAbandfw", "")
                                                End Sub)
        Assert.Contains(said, Function(t) t.Contains("Please input a value for STOIIP"))
    End Sub

    ''' <summary>
    ''' With the setting "Cumulative Voidage", InitChartCumulative must set Disp2Voidage and check
    ''' the voidage menu item instead of None. The Finally clicks None, restores the setting and
    ''' initialises again.
    ''' </summary>
    <Fact>
    Public Sub SavedCumulativeVoidageChoiceIsRestoredAtStart()
        OnUi(Sub()
                 Dim f As UKFields.frmMain = Main()
                 Dim saved As Object = Settings()("chartCumDisplayY2")
                 Try
                     Settings()("chartCumDisplayY2") = "Cumulative Voidage"
                     Run(f, "InitChartCumulative")
                     Assert.True(CBool(Field(f, "Disp2Voidage")))
                     Assert.True(Field(f, "cmnu2SetY2AxisVoidageCum").Checked)
                     Assert.False(Field(f, "cmnu2SetY2AxisNone").Checked)
                 Finally
                     Field(f, "cmnu2SetY2AxisNone").PerformClick()
                     Settings()("chartCumDisplayY2") = saved
                     Run(f, "InitChartCumulative")
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub YAxisLogAndLinearItemsSwitchTheRateAxis()
        Dim form As UKFields.frmMain = Main()
        ' linear starts True and logarithmic starts False, so the assertions fail if the OnUi
        ' block never assigned them.
        Dim logarithmic As Boolean, saved As String = "", linear As Boolean = True
        OnUi(Sub()
                 ' Clicking Linear first, if needed, means the Log click below is always a change
                 ' from a known state.
                 If Not form.cmnuYAxisLinear.Checked Then form.cmnuYAxisLinear.PerformClick()
                 form.cmnuYAxisLog.PerformClick()
                 logarithmic = form.chartTime.ChartAreas("Default").AxisY.Logarithmic
                 saved = UKFields.My.MySettings.Default.chartTimeYAxisUnits
                 form.cmnuYAxisLinear.PerformClick()
                 linear = form.chartTime.ChartAreas("Default").AxisY.Logarithmic
             End Sub)
        Assert.True(logarithmic)
        Assert.Equal("Logarithmic", saved)
        Assert.False(linear)
    End Sub

    <Fact>
    Public Sub MarkerSizeEnteredIsSavedAndAppliedToBothCharts()
        Dim form As UKFields.frmMain = Main()
        Dim original As String = UKFields.My.MySettings.Default.MarkerSize
        ' sizes starts as Nothing, so the array comparison fails if the OnUi block never ran.
        Dim sizes As Integer() = Nothing, saved As String = ""
        Try
            ChooseField("Ashcombe")
            ' The marker-size prompt is answered with "11". Both charts' Oil Rate series must then
            ' use size 11, and the setting must read "11".
            Answering(Sub() form.ctmnuMarkerSize.PerformClick(), "11")
            OnUi(Sub()
                     sizes = {form.chartTime.Series("Oil Rate").MarkerSize, form.chartCumulative.Series("Oil Rate").MarkerSize}
                     saved = UKFields.My.MySettings.Default.MarkerSize
                 End Sub)
        Finally
            ' The prompt is answered again with the original setting text, so the original size is
            ' entered back.
            Answering(Sub() form.ctmnuMarkerSize.PerformClick(), original)
        End Try
        Assert.Equal({11, 11}, sizes)
        Assert.Equal("11", saved)
    End Sub

    <Fact>
    Public Sub CopyChartCopiesTheChartWithoutError()
        ChooseField("Ashcombe")
        ' Mono's X11 clipboard gives no image back in-process, so only the outcome message is read.
        Dim said As List(Of String) = Answering(Sub() Field(Main(), "ctmnuCopyChartTime").PerformClick())
        ' Exactly one message is expected, and it must be the success text.
        Assert.Equal(1, said.Count)
        Assert.Contains("Active chart copied to clipboard successfully", said(0))
    End Sub

    <Fact>
    Public Sub SaveChartWritesAPngOfTheChart()
        ChooseField("Ashcombe")
        AssertSavesPng(Sub() Field(Main(), "ctmnuSaveChartTime").PerformClick(), "Active chart saved successfully", Field(Main(), "chartTime"))
        ' The second save uses an upper-case ".PNG" ending and must still write a PNG.
        AssertSavesPng(Sub() Field(Main(), "ctmnuSaveChartTime").PerformClick(), "Active chart saved successfully", Field(Main(), "chartTime"), ".PNG")
    End Sub

    <Fact>
    Public Sub ScreenCaptureWritesAPngOfTheWindow()
        AssertSavesPng(Sub() Field(Main(), "btnScreenCapture").PerformClick(), "Screen capture saved successfully", Main())
    End Sub

    ''' <summary>Answers the save dialog the action opens with a new file of that ending, which must be a PNG the size of what was saved.</summary>
    Private Shared Sub AssertSavesPng(ByVal action As Action, ByVal message As String, ByVal saved As Control, Optional ByVal ending As String = ".png")
        ' The "N" format writes the GUID as 32 hex digits without dashes, so each call names a new
        ' file in the temp folder. The file is deleted in the Finally even when a check fails.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "ukfields-" & Guid.NewGuid().ToString("N") & ending)
        Try
            Dim said As List(Of String) = Answering(action, file)
            Assert.Contains(said, Function(t) t.Contains(message))
            Dim size As Size
            ' The control's size is read inside OnUi, and the saved image must match it exactly.
            OnUi(Sub() size = saved.Size)
            Using image As Image = image.FromFile(file)
                ' Comparing RawFormat with the PNG format GUID checks the file's content, not just
                ' its name.
                Assert.Equal(Imaging.ImageFormat.Png.Guid, image.RawFormat.Guid)
                Assert.Equal(size, image.Size)
            End Using
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SavedAxisFontIsUsedByTheChartsOfANewWindow()
        ' Shared_Variables is found by name in the program's assembly. Its AxisFont and
        ' AxisFontSize fields are read with Nothing as the instance, which treats them as shared
        ' fields.
        Dim variables As Type = GetType(UKFields.frmMain).Assembly.GetType("UKFields.Shared_Variables")
        OnUi(Sub()
                 ' Both settings and both shared fields are kept, so that the Finally can put all
                 ' four back.
                 Dim saved() As Object = {Settings()("AxisFont"), Settings()("AxisFontSize"), variables.GetField("AxisFont").GetValue(Nothing), variables.GetField("AxisFontSize").GetValue(Nothing)}
                 Dim second As UKFields.frmMain = Nothing
                 Try
                     Settings()("AxisFont") = "DejaVu Serif"
                     Settings()("AxisFontSize") = 13.0F
                     second = New UKFields.frmMain
                     ' Reading Handle creates the window before LoadData runs.
                     Dim h As IntPtr = second.Handle
                     Run(second, "LoadData")
                     Dim font As Font = Field(second, "chartTime").ChartAreas("Default").AxisX.LabelStyle.Font
                     Assert.Equal(13.0F, font.Size)
                     ' The expected name comes from a Font built the same way, so it matches
                     ' whatever family name the system gives for "DejaVu Serif".
                     Using expected As New Font("DejaVu Serif", 13.0F)
                         Assert.Equal(expected.Name, font.Name)
                     End Using
                     ' Creating a second form must leave the default frmMain instance as the
                     ' test's main form.
                     Assert.Same(Main(), UKFields.My.MyProject.Forms.frmMain)
                 Finally
                     Settings()("AxisFont") = saved(0)
                     Settings()("AxisFontSize") = saved(1)
                     variables.GetField("AxisFont").SetValue(Nothing, saved(2))
                     variables.GetField("AxisFontSize").SetValue(Nothing, saved(3))
                     If second IsNot Nothing Then second.Dispose()
                 End Try
             End Sub)
    End Sub
End Class

''' <summary>The sample data as the database holds it, with the unit factors of the program's default (field) units.</summary>
Friend Module SampleData
    ''' <summary>
    ''' For example, 100 m3 is about 628.98 bbl.
    ''' </summary>
    Public Const Bbl As Double = 6.2898104115282     ' barrels in a cubic metre
    Public Const Mcf As Double = 35.3146667214886    ' thousand cubic feet in a thousand cubic metres

    ''' <summary>Types into the main form's boxes: name, text, name, text...</summary>
    Sub SetText(ByVal ParamArray pairs() As String)
        ' Names sit at even indices and their texts at the next odd index.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Field(Main(), pairs(i)).Text = pairs(i + 1)
        Next
    End Sub

    ''' <summary>A field's monthly rows, in month order.</summary>
    Function Months(ByVal name As String) As DataRow()
        Dim table As DataTable = Field(Main(), "tblMonthlyOilGasWater")
        ' FieldNameFull is compared with the upper-cased name, and the rows are sorted by Month
        ' ascending, which makes a row's index its position in time.
        Return table.Select("FieldNameFull='" & name.ToUpper() & "'", "Month ASC")
    End Function

    ''' <summary>A month's daily rate of one column.</summary>
    Function Rate(ByVal row As DataRow, ByVal column As String, ByVal factor As Double) As Double
        Dim m As Date = CDate(row("Month"))
        ' The month's volume is spread over that month's own day count. For example, 2800 m3 in a
        ' 28-day February is 100 m3/d, about 628.98 bbl/d.
        Return CDbl(row(column)) * factor / Date.DaysInMonth(m.Year, m.Month)
    End Function

    ''' <summary>The column's total over the first count months.</summary>
    Function Total(ByVal rows() As DataRow, ByVal column As String, ByVal factor As Double, ByVal count As Integer) As Double
        ' A count of 0 gives 0, and a count larger than the row count sums every row.
        Return rows.Take(count).Sum(Function(r) CDbl(r(column)) * factor)
    End Function
End Module
