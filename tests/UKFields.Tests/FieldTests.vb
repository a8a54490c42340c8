Imports Xunit

''' <summary>
''' The fields tree, a field's details, tables and the copies of the tables to the clipboard. The
''' expected figures come from src/UKFields.sql: Dunmere (Northern North Sea, 211/27, oil, STOIIP
''' 160 MMstb, GIIP 0.12 TCF) produces monthly from Oct-1996 to Sep-2004 (96 months), 96,100 m³ of
''' oil in its first month; its five wells begin with 211/27-D1 (peak month 50,578.9 m³).
''' </summary>
Public Class FieldTests
    ''' <summary>Cubic metres in one oil barrel.</summary>
    Friend Const M3PerBbl As Double = 0.158987294928

    <Fact>
    Public Sub TreeviewSortOptionListsFieldsFlatThenByLocationAndQuadrant()
        Dim tree As TreeView = Field(Main(), "FieldView")
        Dim flat As List(Of String) = Nothing
        Dim located As List(Of String) = Nothing
        OnUi(Sub()
                 Dim options As New UKFields.AppSettings
                 Try
                     options.TreeviewSort = "Alphabetical Sort"
                     flat = Paths(tree.Nodes, "")
                 Finally
                     options.TreeviewSort = "Location Sort"
                 End Try
                 located = Paths(tree.Nodes, "")
             End Sub)
        Assert.Equal({"Ashcombe", "Brindlewood North", "Dunmere", "Halverton"}, flat)
        Assert.Equal({"Central North Sea/Quad 21/Brindlewood North", "Central North Sea/Quad 22/Ashcombe",
                      "Northern North Sea/Quad 211/Dunmere", "Southern North Sea/Quad 48/Halverton"}, located)
    End Sub

    <Fact>
    Public Sub SelectingAFieldShowsItsDetailsAgesMonthlyAndWellTables()
        Dim form As UKFields.frmMain = Main()
        Dim details As String() = Nothing, ages As String() = Nothing
        Dim months As Integer, first As String = "", last As String = ""
        Dim wells As Integer, well As String = "", maximum As String = ""
        OnUi(Sub()
                 ChooseField("Dunmere")
                 details = {form.txtFieldName.Text, form.txtLocation.Text, form.txtQuadrant.Text, form.txtFieldType.Text,
                            form.lblSTOIIP.Text, form.txtSTOIIP.Text, form.lblGIIP.Text, form.txtGIIP.Text}
                 ages = form.txtReservoirAge.Text.Split({vbCr(0), vbLf(0)}, StringSplitOptions.RemoveEmptyEntries)
                 months = form.gridImport.Rows.Count
                 first = form.gridImport(1, 0) & "|" & form.gridImport(1, 1)
                 last = form.gridImport(96, 0)
                 wells = form.gridImportWells.Rows.Count
                 well = form.gridImportWells(1, 0) & "|" & form.gridImportWells(1, 1) & "|" & form.gridImportWells(1, 2)
                 maximum = form.gridImportWells(wells - 1, 0)
             End Sub)
        Assert.Equal({"Dunmere", "Northern North Sea", "211/27", "Oil", "STOIIP [MMstb]", "160.0", "GIIP [TCF]", "0.1"}, details)
        Assert.Equal({"33 API Gravity", "Middle Jurassic", "Lower Jurassic", "Triassic"}, ages)
        ' 96 months and the header row; October has 31 days.
        Assert.Equal(97, months)
        Assert.Equal("Oct-1996|" & Format(96100.0 / M3PerBbl / 31, "#,##0.0"), first)
        Assert.Equal("Sep-2004", last)
        ' Five wells, the header and the minimum, average and maximum rows; a peak month is taken
        ' as 365.25 / 12 days.
        Assert.Equal(9, wells)
        Assert.Equal("211/27-D1|96|" & Format(50578.9 / M3PerBbl / 30.4375, "#,##0.0"), well)
        Assert.Equal("Maximum", maximum)
    End Sub

    <Fact>
    Public Sub InjectedGasIsShownInMcfLikeTheProducedGas()
        Dim form As UKFields.frmMain = Main()
        Dim caption As String = "", volume As String = ""
        OnUi(Sub()
                 ChooseField("Dunmere")
                 caption = form.gridImport(0, 12)
                 volume = form.gridImport(1, 12)
             End Sub)
        ' Oct-1996: 7,063.35 km³ injected, a third of the 20,181 km³ produced.
        Assert.Equal("GI Volume" & vbCrLf & "[Mcf]", caption)
        Assert.Equal(Format(7063.35 * Mcf, "#,##0.0"), volume)
    End Sub

    <Fact>
    Public Sub CopyFieldTablePutsTheMonthlyTableOnTheClipboard()
        Dim form As UKFields.frmMain = Main()
        OnUi(Sub() ChooseField("Dunmere"))
        Dim said As List(Of String) = Answering(Sub() form.ctmnuCopyGridField.PerformClick())
        Dim lines As String() = ClipboardLines()
        AssertCopied(form, said)
        Assert.StartsWith("Month" & vbTab & "Oil Rate [bbls/d]" & vbTab & "Gas Rate [Mcf/d]" & vbTab, lines(0))
        Assert.StartsWith("Oct-1996" & vbTab & Format(96100.0 / M3PerBbl / 31, "#,##0.0") & vbTab, lines(1))
        Assert.Equal(97, lines.Length)
    End Sub

    <Fact>
    Public Sub CopyWellTablePutsTheWellTableOnTheClipboard()
        Dim form As UKFields.frmMain = Main()
        OnUi(Sub() ChooseField("Dunmere"))
        Dim said As List(Of String) = Answering(Sub() form.ctmnuCopyGridWell.PerformClick())
        Dim lines As String() = ClipboardLines()
        AssertCopied(form, said)
        Assert.StartsWith("WellName" & vbTab & "Months on Production" & vbTab & "Max Oil Rate [bbls/d]" & vbTab, lines(0))
        Assert.StartsWith("211/27-D1" & vbTab & "96" & vbTab & Format(50578.9 / M3PerBbl / 30.4375, "#,##0.0") & vbTab, lines(1))
        Assert.StartsWith("Maximum", lines(8))
    End Sub

    <Fact>
    Public Sub CopyPredictionTablePutsAnExponentialForecastOnTheClipboard()
        Dim form As UKFields.frmMain = Main()
        Dim said As List(Of String) = Answering(Sub()
                                                    ChooseField("Dunmere")
                                                    ' Exponential decline of 0.001 a day from the last month's rate down to 5,000 bbl/d.
                                                    form.cboPDeclineOil.SelectedIndex = 0
                                                    form.cboPInitRateOil.SelectedIndex = 1
                                                    form.txtPaValueOil.Text = "0.001"
                                                    form.txtPFinalRateOil.Text = "5000"
                                                    Run(form, "btnCalcPredictions_Click", form.btnCalcPredictions, EventArgs.Empty)
                                                    form.ctmnuCopyGridPrediction.PerformClick()
                                                End Sub)
        Dim lines As String() = ClipboardLines()
        AssertCopied(form, said)
        Assert.StartsWith("Month" & vbTab & "Oilrate Time Oil Rate [bbls/d]" & vbTab & "Oilrate Time Cumulative Oil [bbls]" & vbTab, lines(0))
        ' Sep-2004 gave 25,907.6 m³ over 30 days; the forecast steps 30 days to Oct-2004.
        Dim lastRate As Double = 25907.6 / M3PerBbl / 30
        Assert.StartsWith("Sep-2004" & vbTab & Format(lastRate, "#,##0.0") & vbTab, lines(1))
        Assert.StartsWith("Oct-2004" & vbTab & Format(lastRate * Math.Exp(-0.001 * 30), "#,##0.0") & vbTab, lines(2))
    End Sub

    ''' <summary>
    ''' One dialog, the success message, which is captioned with the application's name; a failure
    ''' is reported under the main form's title.
    ''' </summary>
    Private Shared Sub AssertCopied(ByVal form As UKFields.frmMain, ByVal said As List(Of String))
        Assert.StartsWith("UKFields", Assert.Single(said))
        Assert.DoesNotContain(form.Text, said(0))
    End Sub

    Private Shared Function Paths(ByVal nodes As TreeNodeCollection, ByVal prefix As String) As List(Of String)
        Dim found As New List(Of String)
        For Each node As TreeNode In nodes
            If node.Nodes.Count = 0 Then found.Add(prefix & node.Text) Else found.AddRange(Paths(node.Nodes, prefix & node.Text & "/"))
        Next
        Return found
    End Function

    ''' <summary>The clipboard's text as lines, read on the UI thread.</summary>
    Private Shared Function ClipboardLines() As String()
        Dim text As String = ""
        OnUi(Sub() text = Clipboard.GetText())
        Return text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function
End Class
