' Turns a set of dated import rows into month-by-month production, injection, cumulative and ratio
' series held in class-level arrays, then shows them in gridImport; a separate routine lays out
' the 27-column header of gridPrediction in field or metric units. Fill_GridImport takes the month
' range from the first and last row and sizes every array from it. It builds a calendar of month
' start dates and day counts, then sums each row's volumes into its month, converting units
' according to UKFieldsUnits. From those sums it derives rates, running totals, voidage and
' ratios, and only then rebuilds the grid and writes one row per month. The arrays are used from
' index 1; index 0 stays zero and is the starting value for every cumulative.
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Variables Declaration"

#Region "Local Imports Variables Declaration"

    'Production
    Private CalcMonths() As Date 'Calculated Monthly Dates (CalcMonths(1) = first month of data)
    ''' <summary>
    ''' Filled up to index NumMonths+1, like CalcMonths, so the month after the last one also has a
    ''' start date that can bound the last bucket.
    ''' </summary>
    Private CalcDays() As Integer 'Calculated Number of Days in each Month
    Private OilRate() As Double 'Monthly Oil Rate (stb/d, m3/d)
    Private GasRate() As Double 'Monthly Gas Rate (Mcf/d, Mm3/d)
    Private WaterRate() As Double 'Monthly Water Rate (stb/d, m3/d)
    Private WINJRate() As Double 'Monthly Water Injection Rate (stb/d, m3/d)
    Private GINJRate() As Double 'Monthly Gas Injection Rate (Mcf/d, M3/d)
    Private LiquidRate() As Double 'Monthly Liquid Rate (stb/d, m3/d)
    Private OilVol() As Double 'Monthly Oil Volume (stb, m3)
    Private GasVol() As Double 'Monthly Gas Volume (Mcf, Mm3)
    Private WaterVol() As Double 'Monthly Water Volume (stb, m3)
    Private WINJVol() As Double 'Monthly Water Injection Volume (stb, m3)
    Private GINJVol() As Double 'Monthly Gas Injection Volume (Mcf, m3)
    Private LiquidVol() As Double 'Monthly Liquid Volume (stb, m3)
    Private OilCum() As Double 'Monthly Cumulative Oil (stb, m3)
    Private GasCum() As Double 'Monthly Cumulative Gas (Mcf, Mm3)
    Private WaterCum() As Double 'Monthly Cumulative Water (stb, m3)
    Private WINJCum() As Double 'Monthly Cumulative Water Injection (stb, m3)
    Private GINJCum() As Double 'Monthly Cumulative Gas Injection (Mcf, m3)
    Private LiquidCum() As Double 'Monthly Cumulative Liquid (stb, m3)
    ''' <summary>
    ''' Injected water rate minus the reservoir-volume withdrawal of oil and water; it goes negative
    ''' when withdrawal exceeds injection, and gas plays no part in it.
    ''' </summary>
    Private VoidRate() As Double 'Void Rate (rb/d, rm3/d)
    Private VoidCum() As Double 'Void Cumulative (rb, rm3)
    Private WCUT() As Double 'Water Cut (%)
    Private OCUT() As Double 'Oil Cut (%)
    Private WOR() As Double 'Water-Oil-Ratio (stb/stb, m3/m3)
    ''' <summary>
    ''' Computed as gas volume over oil volume times 1000, so Mcf per barrel becomes scf per barrel.
    ''' </summary>
    Private GOR() As Double 'Gas-Oil-Ratio (scf/stb, sm3/sm3)
    ''' <summary>
    ''' Oil volume over gas volume expressed in thousands, so Mcf turns into MMcf in the
    ''' denominator.
    ''' </summary>
    Private CGR() As Double 'Condensate-Gas-Ratio (stb/MMcf, m3/m3)
    Private WGR() As Double 'Water-Gas-Ratio (stb/MMcf, m3/m3)
    ''' <summary>
    ''' Inclusive count of calendar months from the first row's Month to the last row's, e.g. any
    ''' January date to any March date gives 3.
    ''' </summary>
    Private NumMonths As Integer 'Months Number
    ''' <summary>
    ''' Multiplies the oil rate in the void calculation; as a Double field it is 0 unless assigned
    ''' first, which would drop oil from the voidage.
    ''' </summary>
    Private Bo As Double 'Oil Formation Volume Factor (Unitless)
    ''' <summary>
    ''' Multiplies the water rate in the void calculation, with the same zero default as Bo.
    ''' </summary>
    Private Bw As Double 'Water Formation Volume Factor (Unitless)

#End Region

#End Region

#Region "Functions"

    ''' <summary>
    ''' Rebuilds gridPrediction's header as repeating blocks, each a Month column followed by rate
    ''' and cumulative columns for one case; every caption is three lines joined by CR LF, which is
    ''' why the header row is made three rows tall.
    ''' </summary>
    Private Sub Init_GridPrediction()

        Dim i As Integer

        With gridPrediction

            ' Clearing with All removes earlier data and formatting, so repeat calls start from an
            ' empty grid.
            .Clear(ClearFlags.All)

            .Cols.Count = 27

            'Init_Grid
            .Rows(0).Height = 3 * .Rows.DefaultSize

            .Cols(0).Caption = "Month"

            ' A value of 0 selects barrel and Mcf captions; any other value falls to the metric
            ' branch here, while Fill_GridImport converts only for 0 and 1.
            If UKFieldsUnits = 0 Then
                .Cols(1).Caption = "Oilrate Time" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(2).Caption = "Oilrate Time" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [bbls]"

                .Cols(3).Caption = "Month"
                .Cols(4).Caption = "Gasrate Time" & Chr(13) & Chr(10) & "Gas Rate" & Chr(13) & Chr(10) & "[Mcf/d]"
                .Cols(5).Caption = "Gasrate Time" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Gas [Mcf]"

                .Cols(6).Caption = "Month"
                .Cols(7).Caption = "Oilrate Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(8).Caption = "Oilrate Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [bbls]"

                .Cols(9).Caption = "Month"
                .Cols(10).Caption = "Gasrate Cumulative" & Chr(13) & Chr(10) & "Gas Rate" & Chr(13) & Chr(10) & "[Mcf/d]"
                .Cols(11).Caption = "Gasrate Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Gas [Mcf]"

                .Cols(12).Caption = "Month"
                .Cols(13).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(14).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [bbls]"
                .Cols(15).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(16).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [bbls]"

                .Cols(17).Caption = "Month"
                .Cols(18).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(19).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [bbls]"
                .Cols(20).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(21).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [bbls]"

                .Cols(22).Caption = "Month"
                .Cols(23).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(24).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [bbls]"
                .Cols(25).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[bbls/d]"
                .Cols(26).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [bbls]"
            Else
                .Cols(1).Caption = "Oilrate Time" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(2).Caption = "Oilrate Time" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [m³]"

                .Cols(3).Caption = "Month"
                .Cols(4).Caption = "Gasrate Time" & Chr(13) & Chr(10) & "Gas Rate" & Chr(13) & Chr(10) & "[km³/d]"
                .Cols(5).Caption = "Gasrate Time" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Gas [km³]"

                .Cols(6).Caption = "Month"
                .Cols(7).Caption = "Oilrate Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(8).Caption = "Oilrate Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [m³]"

                .Cols(9).Caption = "Month"
                .Cols(10).Caption = "Gasrate Cumulative" & Chr(13) & Chr(10) & "Gas Rate" & Chr(13) & Chr(10) & "[km³/d]"
                .Cols(11).Caption = "Gasrate Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Gas [km³]"

                .Cols(12).Caption = "Month"
                .Cols(13).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(14).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [m³]"
                .Cols(15).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(16).Caption = "Oilcut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [m³]"

                .Cols(17).Caption = "Month"
                .Cols(18).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(19).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [m³]"
                .Cols(20).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(21).Caption = "Watercut Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [m³]"

                .Cols(22).Caption = "Month"
                .Cols(23).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Oil Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(24).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Oil [m³]"
                .Cols(25).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Water Rate" & Chr(13) & Chr(10) & "[m³/d]"
                .Cols(26).Caption = "WOR Cumulative" & Chr(13) & Chr(10) & "Cumulative" & Chr(13) & Chr(10) & "Water [m³]"
            End If

            ' A width of -1 hands each column back to the grid's default width, and header text is
            ' centred in both directions.
            For i = 0 To .Cols.Count - 1
                .Cols(i).Width = -1
                .Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
            Next

        End With

    End Sub

    ''' <summary>
    ''' Expects rows sorted ascending by "Month", since only the first and last rows set the range,
    ''' and each row needs the Month column plus the five volume columns read below.
    ''' </summary>
    Private Sub Fill_GridImport(ByVal qDataRow As DataRow())

        Dim curMonth As Date
        Dim endMonth As Date
        Dim i As Integer

        ' With no rows the grid is reset and the routine returns, leaving the arrays and NumMonths
        ' from any earlier call untouched.
        If Not qDataRow.Length = 0 Then
            curMonth = qDataRow(0).Item("Month")
            endMonth = qDataRow(qDataRow.Length - 1).Item("Month")
            ' DateDiff by month counts month boundaries crossed, not elapsed days, so 15 Jan to 3
            ' Mar gives 2 and NumMonths becomes 3.
            NumMonths = CInt(DateDiff(DateInterval.Month, curMonth, endMonth)) + 1
        Else
            Init_GridImport()
            Exit Sub
        End If

        ' CalcMonths and CalcDays get one extra slot because CalcMonths(NumMonths+1) is the
        ' exclusive upper bound of the last month's bucket.
        ReDim CalcMonths(NumMonths + 1)
        ReDim CalcDays(NumMonths + 1)
        ' ReDim without Preserve zeroes every element, which the summing and the cumulative chains
        ' below depend on.
        ReDim OilRate(NumMonths)
        ReDim GasRate(NumMonths)
        ReDim WaterRate(NumMonths)
        ReDim WINJRate(NumMonths)
        ReDim LiquidRate(NumMonths)
        ReDim OilVol(NumMonths)
        ReDim GasVol(NumMonths)
        ReDim WaterVol(NumMonths)
        ReDim WINJVol(NumMonths)
        ReDim LiquidVol(NumMonths)
        ReDim GINJRate(NumMonths)
        ReDim GINJVol(NumMonths)
        ReDim GINJCum(NumMonths)
        ReDim OilCum(NumMonths)
        ReDim GasCum(NumMonths)
        ReDim WaterCum(NumMonths)
        ReDim WINJCum(NumMonths)
        ReDim LiquidCum(NumMonths)
        ReDim WCUT(NumMonths)
        ReDim OCUT(NumMonths)
        ReDim WOR(NumMonths)
        ReDim GOR(NumMonths)
        ReDim CGR(NumMonths)
        ReDim WGR(NumMonths)
        ReDim VoidRate(NumMonths)
        ReDim VoidCum(NumMonths)

        ' The first month starts at the first row's own date rather than the 1st, and its day
        ' count runs from that date through the date FindEOCM returns, inclusive; e.g. 10 Jan with
        ' a return of 31 Jan gives 22 days.
        CalcMonths(1) = curMonth
        CalcDays(1) = DateDiff(DateInterval.Day, CalcMonths(1), Shared_Variables.FindEOCM(CalcMonths(1))) + 1

        ' The loop body runs before the test, so it fills indices 2 through NumMonths+1; with
        ' NumMonths 3 it fills 2, 3 and 4. DateAdd keeps the first row's day of month and clamps
        ' it in shorter months.
        i = 1
        Do
            i = i + 1
            CalcMonths(i) = DateAdd(DateInterval.Month, i - 1, curMonth)
            CalcDays(i) = DateDiff(DateInterval.Day, CalcMonths(i), FindEOCM(CalcMonths(i))) + 1
        Loop While i <= NumMonths

        Dim ii As Integer, iii As Integer
        ' Every row is tested against every month; a row falls into month ii when its date is on
        ' or after CalcMonths(ii) and before CalcMonths(ii+1), so buckets run from one start date
        ' to the next rather than by calendar month.
        For ii = 1 To NumMonths
            For iii = 1 To qDataRow.Length
                If CDate(qDataRow(iii - 1).Item("Month")) >= CalcMonths(ii) And CDate(qDataRow(iii - 1).Item("Month")) < CalcMonths(ii + 1) Then
                    ' In field units, m3 volumes are multiplied by metre3tobbl and both gas
                    ' columns by 35.3146667214886 cubic feet per cubic metre, turning km3 into
                    ' Mcf; when UKFieldsUnits is neither 0 nor 1, every volume stays zero.
                    If UKFieldsUnits = 0 Then
                        If Not IsDBNull(qDataRow(iii - 1).Item("OilVolumem3")) Then
                            OilVol(ii) = OilVol(ii) + CDbl(qDataRow(iii - 1).Item("OilVolumem3")) * metre3tobbl
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("GasVolumekm3")) Then
                            GasVol(ii) = GasVol(ii) + CDbl(qDataRow(iii - 1).Item("GasVolumekm3")) * 35.3146667214886
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("ProducedWaterVolumem3")) Then
                            WaterVol(ii) = WaterVol(ii) + CDbl(qDataRow(iii - 1).Item("ProducedWaterVolumem3")) * metre3tobbl
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("InjectedWaterVolumem3")) Then
                            WINJVol(ii) = WINJVol(ii) + CDbl(qDataRow(iii - 1).Item("InjectedWaterVolumem3")) * metre3tobbl
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("InjectedGasVolumem3")) Then
                            GINJVol(ii) = GINJVol(ii) + CDbl(qDataRow(iii - 1).Item("InjectedGasVolumem3")) * 35.3146667214886
                        End If
                    ElseIf UKFieldsUnits = 1 Then
                        If Not IsDBNull(qDataRow(iii - 1).Item("OilVolumem3")) Then
                            OilVol(ii) = OilVol(ii) + CDbl(qDataRow(iii - 1).Item("OilVolumem3"))
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("GasVolumekm3")) Then
                            GasVol(ii) = GasVol(ii) + CDbl(qDataRow(iii - 1).Item("GasVolumekm3"))
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("ProducedWaterVolumem3")) Then
                            WaterVol(ii) = WaterVol(ii) + CDbl(qDataRow(iii - 1).Item("ProducedWaterVolumem3"))
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("InjectedWaterVolumem3")) Then
                            WINJVol(ii) = WINJVol(ii) + CDbl(qDataRow(iii - 1).Item("InjectedWaterVolumem3"))
                        End If
                        If Not IsDBNull(qDataRow(iii - 1).Item("InjectedGasVolumem3")) Then
                            GINJVol(ii) = GINJVol(ii) + CDbl(qDataRow(iii - 1).Item("InjectedGasVolumem3"))
                        End If
                    End If
                End If
            Next
            ' Liquid counts oil and water only, so gas never enters the liquid totals or the cuts.
            LiquidVol(ii) = OilVol(ii) + WaterVol(ii)
            ' Daily rates divide the bucket's volume by its day count, e.g. 3,100 over 31 days
            ' gives 100 per day.
            OilRate(ii) = OilVol(ii) / CalcDays(ii)
            GasRate(ii) = GasVol(ii) / CalcDays(ii)
            WaterRate(ii) = WaterVol(ii) / CalcDays(ii)
            WINJRate(ii) = WINJVol(ii) / CalcDays(ii)
            GINJRate(ii) = GINJVol(ii) / CalcDays(ii)
            LiquidRate(ii) = LiquidVol(ii) / CalcDays(ii)
            ' Each cumulative adds to the previous slot, so for ii = 1 it reads the zero left in
            ' index 0.
            OilCum(ii) = OilCum(ii - 1) + OilVol(ii)
            GasCum(ii) = GasCum(ii - 1) + GasVol(ii)
            WaterCum(ii) = WaterCum(ii - 1) + WaterVol(ii)
            WINJCum(ii) = WINJCum(ii - 1) + WINJVol(ii)
            GINJCum(ii) = GINJCum(ii - 1) + GINJVol(ii)
            LiquidCum(ii) = LiquidCum(ii - 1) + LiquidVol(ii)
            ' Example: water injection 500, oil 100 with Bo 1.2, water 200 with Bw 1.0 gives 500 -
            ' (120 + 200) = 180.
            VoidRate(ii) = WINJRate(ii) - (OilRate(ii) * Bo + WaterRate(ii) * Bw)
            ' The daily void rate is multiplied back by the bucket's day count before it is added
            ' to the running total.
            VoidCum(ii) = VoidCum(ii - 1) + VoidRate(ii) * CalcDays(ii)
            ' Cuts are fractions between 0 and 1, shown as percentages by the format below; a
            ' month with no liquid gets 0 instead of a Double division that would yield NaN.
            If Not LiquidVol(ii) = 0 Then
                WCUT(ii) = WaterVol(ii) / LiquidVol(ii)
            Else
                WCUT(ii) = 0
            End If
            If Not LiquidVol(ii) = 0 Then
                OCUT(ii) = OilVol(ii) / LiquidVol(ii)
            Else
                OCUT(ii) = 0
            End If
            ' A month with no oil gets 0 for WOR and GOR rather than infinity or NaN.
            If Not OilVol(ii) = 0 Then
                WOR(ii) = WaterVol(ii) / OilVol(ii)
            Else
                WOR(ii) = 0
            End If
            ' Example: 50 Mcf of gas over 100 barrels of oil gives 0.5 × 1000 = 500.
            If Not OilVol(ii) = 0 Then
                GOR(ii) = GasVol(ii) / OilVol(ii) * 1000
            Else
                GOR(ii) = 0
            End If
            ' Example: 10 barrels over 2,000 Mcf gives 10 / 2 = 5 per MMcf; a month with no gas
            ' gets 0 for both gas ratios.
            If Not GasVol(ii) = 0 Then
                CGR(ii) = OilVol(ii) / (GasVol(ii) / 1000)
            Else
                CGR(ii) = 0
            End If
            If Not GasVol(ii) = 0 Then
                WGR(ii) = WaterVol(ii) / (GasVol(ii) / 1000)
            Else
                WGR(ii) = 0
            End If
        Next

        ' The grid layout is rebuilt before the row count and values are set, so each call writes
        ' into a fresh header.
        Init_GridImport()
        With gridImport
            ' Row 0 holds the header, so grid row i maps directly to array index i.
            .Rows.Count = NumMonths + 1

            For i = 1 To NumMonths
                ' Every cell receives formatted text, so the grid holds strings and later readers
                ' must parse them to get numbers back.
                gridImport(i, 0) = Format(CalcMonths(i), "MMM-yyyy")
                gridImport(i, 1) = Format(OilRate(i), "#,##0.0")
                gridImport(i, 2) = Format(GasRate(i), "#,##0.0")
                gridImport(i, 3) = Format(WaterRate(i), "#,##0.0")
                gridImport(i, 4) = Format(LiquidRate(i), "#,##0.0")
                gridImport(i, 5) = Format(WINJRate(i), "#,##0.0")
                gridImport(i, 6) = Format(GINJRate(i), "#,##0.0")
                gridImport(i, 7) = Format(OilVol(i), "#,##0.0")
                gridImport(i, 8) = Format(GasVol(i), "#,##0.0")
                gridImport(i, 9) = Format(WaterVol(i), "#,##0.0")
                gridImport(i, 10) = Format(LiquidVol(i), "#,##0.0")
                gridImport(i, 11) = Format(WINJVol(i), "#,##0.0")
                gridImport(i, 12) = Format(GINJVol(i), "#,##0.0")
                gridImport(i, 13) = Format(OilCum(i), "#,##0.0")
                gridImport(i, 14) = Format(GasCum(i), "#,##0.0")
                gridImport(i, 15) = Format(WaterCum(i), "#,##0.0")
                gridImport(i, 16) = Format(LiquidCum(i), "#,##0.0")
                gridImport(i, 17) = Format(WINJCum(i), "#,##0.0")
                gridImport(i, 18) = Format(GINJCum(i), "#,##0.0")
                gridImport(i, 19) = Format(WCUT(i), "0.00%")
                gridImport(i, 20) = Format(OCUT(i), "0.00%")
                gridImport(i, 21) = Format(WOR(i), "0.0000")
                gridImport(i, 22) = Format(GOR(i), "0.0000")
                gridImport(i, 23) = Format(CGR(i), "0.0000")
                gridImport(i, 24) = Format(WGR(i), "0.0000")
                gridImport(i, 25) = Format(VoidRate(i), "#,##0.0")
                gridImport(i, 26) = Format(VoidCum(i), "#,##0.0")
            Next

            ' Column widths and header alignment are reset after the values are written, matching
            ' the prediction grid's treatment.
            For i = 0 To .Cols.Count - 1
                .Cols(i).Width = -1
                .Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
            Next

            ' Only the exact text "Oil" shows the listed columns; with the write order above they
            ' are liquid rate, water injection rate, liquid volume, water injection volume, liquid
            ' and water injection cumulatives, oil cut, WOR, GOR and both void columns, and any
            ' other text hides them.
            If Me.txtFieldType.Text = "Oil" Then
                .Cols(4).Visible = True
                .Cols(5).Visible = True
                .Cols(10).Visible = True
                .Cols(11).Visible = True
                .Cols(16).Visible = True
                .Cols(17).Visible = True
                .Cols(19).Visible = True
                .Cols(20).Visible = True
                .Cols(21).Visible = True
                .Cols(25).Visible = True
                .Cols(26).Visible = True
            Else
                .Cols(4).Visible = False
                .Cols(5).Visible = False
                .Cols(10).Visible = False
                .Cols(11).Visible = False
                .Cols(16).Visible = False
                .Cols(17).Visible = False
                .Cols(19).Visible = False
                .Cols(20).Visible = False
                .Cols(21).Visible = False
                .Cols(25).Visible = False
                .Cols(26).Visible = False
            End If

            ' Columns are sized to content only after visibility is settled, so the widths follow
            ' the final layout.
            .AutoSizeCols(15)

            .Visible = True
        End With

    End Sub

#End Region

End Class
