' Turns per-well production summary rows and precomputed decline predictions into two C1FlexGrid
' tables on the main form. Fill_GridWellImport copies each DataRow into the per-well arrays,
' converting volumes when UKFieldsUnits is 0. It computes min, average and max rows for peak oil
' and gas, then writes one grid row per well plus three summary rows. Fill_GridPrediction reads
' the calc_* arrays and their month counts, which must already be filled, and lays each requested
' series side by side in its own block of columns. Both methods reset their grid through its Init_
' routine before writing.
Imports System.Drawing.Printing
Imports C1.Win.C1Ribbon
Imports Dundas.Charting.WinControl
Imports System.Math
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Reporting Variables"

    ''' <summary>
    ''' Per-well arrays are sized NumWells + 1 and used from index 1, matching grid row numbers;
    ''' index 0 stays at its default.
    ''' </summary>
    Private WellNumMonths() As Integer
    Private WellMaxOilVol() As Double
    Private WellSumOilVol() As Double
    Private WellMaxGasVol() As Double
    Private WellSumGasVol() As Double
    Private WellMaxWaterVol() As Double
    Private WellSumWaterVol() As Double
    ''' <summary>
    ''' Set from the row count on every fill, including zero, so the arrays can be longer than
    ''' NumWells after an empty import.
    ''' </summary>
    Private NumWells As Integer

#End Region

#Region "Prediction"

    ''' <summary>
    ''' Each prediction series is a month/rate/cumulative array set plus a count holding its last
    ''' index, so every array in a series must have at least count + 1 entries.
    ''' </summary>
    Private calc_OilMonth() As Date
    Private calc_OilRate() As Double
    Private calc_OilCum() As Double
    Private cOilMonths As Integer
    Private calc_GasMonth() As Date
    Private calc_GasRate() As Double
    Private calc_GasCum() As Double
    Private cGasMonths As Integer
    Private calc_cOilMonth() As Date
    Private calc_cOilRate() As Double
    Private calc_cOilCum() As Double
    Private ccOilMonths As Integer
    Private calc_cGasMonth() As Date
    Private calc_cGasRate() As Double
    Private calc_cGasCum() As Double
    Private ccGasMonths As Integer
    ''' <summary>
    ''' The oil-cut, water-cut and WOR series add water rate, water cumulative and the ratio itself;
    ''' the ratio arrays are declared but not written into the grid below.
    ''' </summary>
    Private calc_cOilcutMonth() As Date
    Private calc_cOilcutOilRate() As Double
    Private calc_cOilcutOilCum() As Double
    Private calc_cOilcutWaterRate() As Double
    Private calc_cOilcutWaterCum() As Double
    Private calc_cOilcut() As Double
    Private ccOilcutMonths As Integer
    Private calc_cWatercutMonth() As Date
    Private calc_cWatercutOilRate() As Double
    Private calc_cWatercutOilCum() As Double
    Private calc_cWatercutWaterRate() As Double
    Private calc_cWatercutWaterCum() As Double
    Private calc_cWatercut() As Double
    Private ccWatercutMonths As Integer
    Private calc_cWORMonth() As Date
    Private calc_cWOROilRate() As Double
    Private calc_cWOROilCum() As Double
    Private calc_cWORWaterRate() As Double
    Private calc_cWORWaterCum() As Double
    Private calc_cWOR() As Double
    Private ccWORMonths As Integer

#End Region

#Region "Fill Grids"

    ''' <summary>
    ''' qDataRow must expose the WellName, NumMonths and the six Max/Sum volume columns, or Item
    ''' throws.
    ''' </summary>
    Private Sub Fill_GridWellImport(ByVal qDataRow() As DataRow)

        Dim Min_WellMaxOilVol, Ave_WellMaxOilVol, Max_WellMaxOilVol As Double
        Dim Min_WellMaxGasVol, Ave_WellMaxGasVol, Max_WellMaxGasVol As Double
        Dim Var_WellMaxOilVol, Var_WellMaxGasVol As Double

        NumWells = qDataRow.Length

        ' With no rows the grid is reset and left, and the arrays are not resized, so they keep
        ' values from the previous import.
        If qDataRow.Length = 0 Then
            Init_GridWellImport()
            Exit Sub
        Else
            ReDim WellName(NumWells)
            ReDim WellNumMonths(NumWells)
            ReDim WellMaxOilVol(NumWells)
            ReDim WellSumOilVol(NumWells)
            ReDim WellMaxGasVol(NumWells)
            ReDim WellSumGasVol(NumWells)
            ReDim WellMaxWaterVol(NumWells)
            ReDim WellSumWaterVol(NumWells)
        End If

        Dim i As Integer
        ' Row i - 1 of the input lands in slot i, so DBNull cells keep the array default of
        ' Nothing or 0 rather than failing.
        For i = 1 To NumWells
            If IsDBNull(qDataRow(i - 1).Item("WellName")) = False Then WellName(i) = CStr(qDataRow(i - 1).Item("WellName"))
            If IsDBNull(qDataRow(i - 1).Item("NumMonths")) = False Then WellNumMonths(i) = CInt(qDataRow(i - 1).Item("NumMonths"))
            ' Unit 0 converts oil and water with metre3tobbl and gas with a fixed factor; unit 1
            ' copies values as stored; any other value leaves every volume at 0 while names and
            ' month counts still load.
            If Shared_Variables.UKFieldsUnits = 0 Then
                If IsDBNull(qDataRow(i - 1).Item("MaxOilVolm3")) = False Then WellMaxOilVol(i) = CDbl(qDataRow(i - 1).Item("MaxOilVolm3")) * metre3tobbl
                If IsDBNull(qDataRow(i - 1).Item("MaxGasVolkm3")) = False Then WellMaxGasVol(i) = CDbl(qDataRow(i - 1).Item("MaxGasVolkm3")) * 35.3146667214886
                If IsDBNull(qDataRow(i - 1).Item("MaxWaterVolm3")) = False Then WellMaxWaterVol(i) = CDbl(qDataRow(i - 1).Item("MaxWaterVolm3")) * metre3tobbl
                If IsDBNull(qDataRow(i - 1).Item("SumOilVolm3")) = False Then WellSumOilVol(i) = CDbl(qDataRow(i - 1).Item("SumOilVolm3")) * metre3tobbl
                If IsDBNull(qDataRow(i - 1).Item("SumGasVolkm3")) = False Then WellSumGasVol(i) = CDbl(qDataRow(i - 1).Item("SumGasVolkm3")) * 35.3146667214886
                If IsDBNull(qDataRow(i - 1).Item("SumWaterVolm3")) = False Then WellSumWaterVol(i) = CDbl(qDataRow(i - 1).Item("SumWaterVolm3")) * metre3tobbl
            ElseIf Shared_Variables.UKFieldsUnits = 1 Then
                If IsDBNull(qDataRow(i - 1).Item("MaxOilVolm3")) = False Then WellMaxOilVol(i) = CDbl(qDataRow(i - 1).Item("MaxOilVolm3"))
                If IsDBNull(qDataRow(i - 1).Item("MaxGasVolkm3")) = False Then WellMaxGasVol(i) = CDbl(qDataRow(i - 1).Item("MaxGasVolkm3"))
                If IsDBNull(qDataRow(i - 1).Item("MaxWaterVolm3")) = False Then WellMaxWaterVol(i) = CDbl(qDataRow(i - 1).Item("MaxWaterVolm3"))
                If IsDBNull(qDataRow(i - 1).Item("SumOilVolm3")) = False Then WellSumOilVol(i) = CDbl(qDataRow(i - 1).Item("SumOilVolm3"))
                If IsDBNull(qDataRow(i - 1).Item("SumGasVolkm3")) = False Then WellSumGasVol(i) = CDbl(qDataRow(i - 1).Item("SumGasVolkm3"))
                If IsDBNull(qDataRow(i - 1).Item("SumWaterVolm3")) = False Then WellSumWaterVol(i) = CDbl(qDataRow(i - 1).Item("SumWaterVolm3"))
            End If
        Next i

        ' Only peak oil and gas get statistics; the water and cumulative columns have no summary
        ' values.
        FindMin(WellMaxOilVol, NumWells, Min_WellMaxOilVol)
        FindMax(WellMaxOilVol, NumWells, Max_WellMaxOilVol)
        AVEVAR(WellMaxOilVol, NumWells, Ave_WellMaxOilVol, Var_WellMaxOilVol)
        FindMin(WellMaxGasVol, NumWells, Min_WellMaxGasVol)
        FindMax(WellMaxGasVol, NumWells, Max_WellMaxGasVol)
        AVEVAR(WellMaxGasVol, NumWells, Ave_WellMaxGasVol, Var_WellMaxGasVol)

        Init_GridWellImport()

        With Me.gridImportWells

            ' One header row, a row per well, then Minimum, Average and Maximum rows; with 5 wells
            ' that is 9 rows, summary in rows 6 to 8.
            .Rows.Count = NumWells + 1 + 3

            For i = 1 To NumWells
                .Item(i, 0) = WellName(i)
                .Item(i, 1) = Format(WellNumMonths(i), "0")
                ' Peak volumes are divided by 30.4375 before display; for example a peak oil
                ' volume of 3043.75 shows as 100.0, while cumulative columns 5 to 7 are shown
                ' undivided.
                .Item(i, 2) = Format(WellMaxOilVol(i) / 30.4375, "#,##0.0")
                .Item(i, 3) = Format(WellMaxGasVol(i) / 30.4375, "#,##0.0")
                .Item(i, 4) = Format(WellMaxWaterVol(i) / 30.4375, "#,##0.0")
                .Item(i, 5) = Format(WellSumOilVol(i), "#,##0.0")
                .Item(i, 6) = Format(WellSumGasVol(i), "#,##0.0")
                .Item(i, 7) = Format(WellSumWaterVol(i), "#,##0.0")
            Next i

            ' Summary labels go in column 0 and only columns 2 and 3 get values; the other summary
            ' cells stay as Init_GridWellImport left them.
            .Item(NumWells + 1, 0) = "Minimum"
            .Item(NumWells + 2, 0) = "Average"
            .Item(NumWells + 3, 0) = "Maximum"
            ' The same 30.4375 divisor is applied here so the summary rows use the same scale as
            ' the per-well peak columns above them.
            .Item(NumWells + 1, 2) = Format(Min_WellMaxOilVol / 30.4375, "#,##0.0")
            .Item(NumWells + 2, 2) = Format(Ave_WellMaxOilVol / 30.4375, "#,##0.0")
            .Item(NumWells + 3, 2) = Format(Max_WellMaxOilVol / 30.4375, "#,##0.0")
            .Item(NumWells + 1, 3) = Format(Min_WellMaxGasVol / 30.4375, "#,##0.0")
            .Item(NumWells + 2, 3) = Format(Ave_WellMaxGasVol / 30.4375, "#,##0.0")
            .Item(NumWells + 3, 3) = Format(Max_WellMaxGasVol / 30.4375, "#,##0.0")

            ' Width -1 returns each column to the default before AutoSizeCols adds 15 extra to fit
            ' content, so widths from an earlier, wider fill do not remain.
            For i = 0 To .Cols.Count - 1
                .Cols(i).Width = -1
                .Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
            Next i

            .AutoSizeCols(15)
            .Visible = True

        End With

    End Sub

    ''' <summary>
    ''' Each flag shows or hides one column block and decides whether that block is written; a set
    ''' flag needs its calc arrays and count already filled.
    ''' </summary>
    Private Sub Fill_GridPrediction(ByVal CalcRateOil As Boolean, ByVal CalcRateGas As Boolean, _
    ByVal CalcCumOil As Boolean, ByVal CalcCumGas As Boolean, _
    ByVal CalcCumOilcut As Boolean, ByVal CalcCumWatercut As Boolean, ByVal CalcCumWOR As Boolean)


        Dim MaxPredictionMonths As Double

        ' Slots 1 to 7 hold the seven series counts; slot 0 and slots 8 to 10 stay 0, and FindMax
        ' is given a count of 7.
        Dim PredictionMonths(10) As Double
        PredictionMonths(1) = cOilMonths
        PredictionMonths(2) = cGasMonths
        PredictionMonths(3) = ccOilMonths
        PredictionMonths(4) = ccGasMonths
        PredictionMonths(5) = ccOilcutMonths
        PredictionMonths(6) = ccWatercutMonths
        PredictionMonths(7) = ccWORMonths
        FindMax(PredictionMonths, 7, MaxPredictionMonths)

        Init_GridPrediction()

        Dim i As Integer

        With gridPrediction

            ' Each loop runs from 0 to its count, giving count + 1 data rows after the header, so
            ' max + 2 rows fit the longest series; with a longest count of 24 there are 26 rows,
            ' data in rows 1 to 25.
            .Rows.Count = CInt(MaxPredictionMonths + 2)

            ' Visibility is set whether or not the block is filled, so a hidden block keeps what
            ' Init_GridPrediction left rather than stale data showing.
            .Cols(0).Visible = CalcRateOil
            .Cols(1).Visible = CalcRateOil
            .Cols(2).Visible = CalcRateOil

            If CalcRateOil = True Then
                ' Array index i maps to grid row i + 1 because row 0 is the header; a series
                ' shorter than the longest leaves blank cells below its last month.
                For i = 0 To cOilMonths
                    gridPrediction.Item(i + 1, 0) = Format(calc_OilMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 1) = Format(calc_OilRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 2) = Format(calc_OilCum(i), "#,##0.0")
                Next i
            End If

            ' Rate-based gas uses columns 3 to 5, following the oil block at 0 to 2; the column
            ' numbers are fixed, so inserting a block means renumbering every later block.
            .Cols(3).Visible = CalcRateGas
            .Cols(4).Visible = CalcRateGas
            .Cols(5).Visible = CalcRateGas

            If CalcRateGas = True Then
                For i = 0 To cGasMonths
                    gridPrediction.Item(i + 1, 3) = Format(calc_GasMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 4) = Format(calc_GasRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 5) = Format(calc_GasCum(i), "#,##0.0")
                Next i
            End If

            ' Cumulative-based oil and gas use 6 to 8 and 9 to 11, each with the same month, rate
            ' and cumulative layout.
            .Cols(6).Visible = CalcCumOil
            .Cols(7).Visible = CalcCumOil
            .Cols(8).Visible = CalcCumOil

            If CalcCumOil = True Then
                For i = 0 To ccOilMonths
                    gridPrediction.Item(i + 1, 6) = Format(calc_cOilMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 7) = Format(calc_cOilRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 8) = Format(calc_cOilCum(i), "#,##0.0")
                Next i
            End If

            .Cols(9).Visible = CalcCumGas
            .Cols(10).Visible = CalcCumGas
            .Cols(11).Visible = CalcCumGas

            If CalcCumGas = True Then
                For i = 0 To ccGasMonths
                    gridPrediction.Item(i + 1, 9) = Format(calc_cGasMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 10) = Format(calc_cGasRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 11) = Format(calc_cGasCum(i), "#,##0.0")
                Next i
            End If

            ' The oil-cut, water-cut and WOR blocks are five columns wide: month, oil rate, oil
            ' cumulative, water rate, water cumulative.
            .Cols(12).Visible = CalcCumOilcut
            .Cols(13).Visible = CalcCumOilcut
            .Cols(14).Visible = CalcCumOilcut
            .Cols(15).Visible = CalcCumOilcut
            .Cols(16).Visible = CalcCumOilcut

            ' Oil-cut results fill columns 12 to 16, reading the five calc_cOilcut arrays up to
            ' ccOilcutMonths.
            If CalcCumOilcut = True Then
                For i = 0 To ccOilcutMonths
                    gridPrediction.Item(i + 1, 12) = Format(calc_cOilcutMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 13) = Format(calc_cOilcutOilRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 14) = Format(calc_cOilcutOilCum(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 15) = Format(calc_cOilcutWaterRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 16) = Format(calc_cOilcutWaterCum(i), "#,##0.0")
                Next i
            End If

            .Cols(17).Visible = CalcCumWatercut
            .Cols(18).Visible = CalcCumWatercut
            .Cols(19).Visible = CalcCumWatercut
            .Cols(20).Visible = CalcCumWatercut
            .Cols(21).Visible = CalcCumWatercut

            ' Water-cut results fill columns 17 to 21 with the same five-column layout.
            If CalcCumWatercut = True Then
                For i = 0 To ccWatercutMonths
                    gridPrediction.Item(i + 1, 17) = Format(calc_cWatercutMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 18) = Format(calc_cWatercutOilRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 19) = Format(calc_cWatercutOilCum(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 20) = Format(calc_cWatercutWaterRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 21) = Format(calc_cWatercutWaterCum(i), "#,##0.0")
                Next i
            End If

            .Cols(22).Visible = CalcCumWOR
            .Cols(23).Visible = CalcCumWOR
            .Cols(24).Visible = CalcCumWOR
            .Cols(25).Visible = CalcCumWOR
            .Cols(26).Visible = CalcCumWOR

            ' WOR results fill the last block, columns 22 to 26, so the grid needs at least 27
            ' columns from Init_GridPrediction.
            If CalcCumWOR = True Then
                For i = 0 To ccWORMonths
                    gridPrediction.Item(i + 1, 22) = Format(calc_cWORMonth(i), "MMM-yyyy")
                    gridPrediction.Item(i + 1, 23) = Format(calc_cWOROilRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 24) = Format(calc_cWOROilCum(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 25) = Format(calc_cWORWaterRate(i), "#,##0.0")
                    gridPrediction.Item(i + 1, 26) = Format(calc_cWORWaterCum(i), "#,##0.0")
                Next i
            End If

            ' As in the import grid, widths are reset and then auto-sized with 15 extra, and the
            ' grid is made visible even when every block is hidden.
            For i = 0 To .Cols.Count - 1
                .Cols(i).Width = -1
                .Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
            Next i
            .AutoSizeCols(15)
            .Visible = True

        End With

    End Sub

#End Region

End Class
