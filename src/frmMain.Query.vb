' Loads one field for display and analysis. Query finds the field's detail row and fills the
' header boxes, converting in-place volumes by the chosen unit system. It then lists reservoir
' age, restores the user's saved settings for that field from mySaveFile, and rebuilds the rate
' chart, cumulative chart and well grid. The saved settings are read under the proper-case name
' written into txtFieldName, so that box must be filled before any read. The form-level selection
' arrays and counters are cleared before saved values are loaded into them. They then feed the
' chart setup calls near the end.
Imports System.Data.OleDb
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon

Partial Public Class frmMain
    Inherits C1RibbonForm

#Region " Query Fields "

    ''' <summary>
    ''' Fills the form for the field named by SelFieldName, matched against FieldNameFull in upper
    ''' case. If there is no matching detail row, nothing on the form changes and the previous field
    ''' stays on screen. All later reads of saved settings are keyed by txtFieldName.Text rather
    ''' than by SelFieldName, so a name that matches the table in a different case still finds its
    ''' settings.
    ''' </summary>
    Sub Query(ByVal SelFieldName As String)

        Dim FindFields As String
        Dim SorterFields As String
        Dim FoundFields() As DataRow   'Collection of all relevent Field Details
        Dim FoundRate() As DataRow     'Collection of all relevent Rate and Cumulative Production
        Dim FoundAge() As DataRow      'Collection of all relevent Age Data
        Dim FoundWells() As DataRow    'Collection of all relevent Well Summaries
        Dim i As Integer
        Dim j As Integer

        ' Detail, age and rate rows come back ordered by FieldNameFull; the rate and well lookups
        ' later swap this sort order for their own while keeping the same filter. An input of ab'c
        ' gives the filter FieldNameFull='AB''C'.
        SorterFields = "FieldNameFull ASC"
        ' The name is upper-cased, and an apostrophe doubled, before it goes into the filter. The
        ' same filter is reused for the detail, age, rate and well tables.
        FindFields = "FieldNameFull='" & StrConv(SelFieldName, vbUpperCase).Replace("'", "''") & "'"

        ' Only the first matching row, FoundFields(0), is read from here on; any further matches
        ' are ignored.
        FoundFields = tblFieldDetails.Select(FindFields, SorterFields)
        ' An empty result skips the whole body, so no control, chart, grid or saved-setting
        ' variable is touched.
        If FoundFields.Length = 0 Then  'No records found to match criteria
        Else

            ' A row can only match the filter when FieldNameFull equals the name, so this value is
            ' never null here. The proper-case copy becomes the key for every mySaveFile.Read
            ' below.
            If Not IsDBNull(FoundFields(0)!FieldNameFull) Then
                Me.txtFieldName.Text = StrConv(FoundFields(0)!FieldNameFull, vbProperCase)  'Populate in each of the 4 boxes if they are on display
                Me.txtFieldName2.Text = Me.txtFieldName.Text
                Me.txtFieldName3.Text = Me.txtFieldName.Text
                Me.txtFieldName4.Text = Me.txtFieldName.Text
            End If

            If Not IsDBNull(FoundFields(0)!Location) Then
                Me.txtLocation.Text = StrConv(FoundFields(0)!Location, vbProperCase)
            End If

            ' Convert.ToString turns a null Block into an empty string, so a Quadrant of 21 with
            ' no Block shows as "21/", and with Block 10 shows as "21/10".
            If Not IsDBNull(FoundFields(0)!Quadrant) Then
                Me.txtQuadrant.Text = StrConv(FoundFields(0)!Quadrant, vbProperCase) & "/" & StrConv(Convert.ToString(FoundFields(0)!Block), vbProperCase)
            End If
            If Not IsDBNull(FoundFields(0)!Operator) Then
                Me.txtOperator.Text = StrConv(FoundFields(0)!Operator, vbProperCase)
            Else
                Me.txtOperator.Text = ""
            End If
            If Not IsDBNull(FoundFields(0)!FieldType) Then
                Me.txtFieldType.Text = StrConv(FoundFields(0)!FieldType, vbProperCase)
            Else
                Me.txtFieldType.Text = ""
            End If

            ' The format gives the culture's short month name, a hyphen and the four-digit year;
            ' the day is dropped.
            If Not IsDBNull(FoundFields(0)!DiscoveryDate) Then
                Me.txtDiscoveryDate.Text = Format(CDate(FoundFields(0)!DiscoveryDate), "MMM-yyyy")
            Else
                Me.txtDiscoveryDate.Text = ""
            End If
            If Not IsDBNull(FoundFields(0)!ProductionStart) Then
                Me.txtProductionStart.Text = Format(CDate(FoundFields(0)!ProductionStart), "MMM-yyyy")
            Else
                Me.txtProductionStart.Text = ""
            End If
            If Not IsDBNull(FoundFields(0)!FieldStatus) Then
                Me.txtFieldStatus.Text = StrConv(FoundFields(0)!FieldStatus, vbProperCase)
            Else
                Me.txtFieldStatus.Text = ""
            End If

            ' A UKFieldsUnits value of 0 shows the stored figures unchanged; any other value takes
            ' the SI branch. The in-place label is copied from the STOIIP label in both branches,
            ' so the two always read the same.
            If UKFieldsUnits = 0 Then   '#### UKOOA Units ####
                Me.lblSTOIIP.Text = "STOIIP [MMstb]"
                Me.lblGIIP.Text = "GIIP [TCF]"
                Me.lblInPlace.Text = Me.lblSTOIIP.Text

                ' The format rounds to one decimal and groups thousands, so 1234.56 shows as
                ' "1,234.6".
                If Not IsDBNull(FoundFields(0)!STOOIP_MMBO) Then
                    Me.txtSTOIIP.Text = Format(CDbl(FoundFields(0)!STOOIP_MMBO), "#,##0.0")
                Else
                    Me.txtSTOIIP.Text = ""
                End If
                If Not IsDBNull(FoundFields(0)!GIIP_TCF) Then
                    Me.txtGIIP.Text = Format(CDbl(FoundFields(0)!GIIP_TCF), "#,##0.0")
                Else
                    Me.txtGIIP.Text = ""
                End If

            Else    '############## Use SI Units ##################

                ' The labels are switched together with the values, so the units on screen match
                ' whichever branch ran.
                Me.lblSTOIIP.Text = "STOIIP [Mm³]"
                Me.lblGIIP.Text = "GIIP [Gm³]"
                Me.lblInPlace.Text = Me.lblSTOIIP.Text

                If Not IsDBNull(FoundFields(0)!STOOIP_MMBO) Then
                    Me.txtSTOIIP.Text = Format(CDbl(FoundFields(0)!STOOIP_MMBO) * bbltometre3, "#,##0.0")
                Else
                    Me.txtSTOIIP.Text = ""
                End If
                If Not IsDBNull(FoundFields(0)!GIIP_TCF) Then
                    ' The gas figure is scaled twice, so a stored 2 becomes 2 × 0.0283168… × 1000
                    ' ≈ 56.6 and shows as "56.6".
                    Me.txtGIIP.Text = Format(CDbl(FoundFields(0)!GIIP_TCF * 0.028316846591999992182374157D * 1000), "#,##0.0")
                Else
                    Me.txtGIIP.Text = ""
                End If
            End If

            ' Only the first age row is used. The box is cleared first, so a field with no age row
            ' ends up blank rather than keeping the previous field's text.
            FoundAge = tblReservoirAgeData.Select(FindFields, SorterFields)
            Me.txtReservoirAge.Text = ""
            If Not (FoundAge.Length = 0) Then
                ' The gravity line comes first, and each non-null ReservoirAge value is appended
                ' on its own line in order 1 to 5. If APIGravity is null, the text starts with a
                ' line break.
                If Not IsDBNull(FoundAge(0)!APIGravity) Then
                    Me.txtReservoirAge.Text = CStr(FoundAge(0)!APIGravity) & " API Gravity"
                End If
                ' Values are appended as they are, without the proper-case conversion used for the
                ' header boxes.
                If Not IsDBNull(FoundAge(0)!ReservoirAge1) Then
                    Me.txtReservoirAge.Text &= ControlChars.NewLine & FoundAge(0)!ReservoirAge1
                End If
                If Not IsDBNull(FoundAge(0)!ReservoirAge2) Then
                    Me.txtReservoirAge.Text &= ControlChars.NewLine & FoundAge(0)!ReservoirAge2
                End If
                If Not IsDBNull(FoundAge(0)!ReservoirAge3) Then
                    Me.txtReservoirAge.Text &= ControlChars.NewLine & FoundAge(0)!ReservoirAge3
                End If
                If Not IsDBNull(FoundAge(0)!ReservoirAge4) Then
                    Me.txtReservoirAge.Text &= ControlChars.NewLine & FoundAge(0)!ReservoirAge4
                End If
                If Not IsDBNull(FoundAge(0)!ReservoirAge5) Then
                    Me.txtReservoirAge.Text &= ControlChars.NewLine & FoundAge(0)!ReservoirAge5
                End If
            End If

            ' Each setting is read twice, once to test for an empty value and once to convert it.
            ' A stored value that is present but not numeric makes CDbl throw.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Bo", "") = "") Then
                Bo = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Bo", ""))
                Me.txtBo.Text = CStr(Bo) 'Load the Volume Factors entered by the User.
            Else
                ' A missing volume factor leaves the box blank but sets the variable to 1.0, so
                ' the blank box does not carry a value of zero.
                Bo = 1.0
                Me.txtBo.Text = ""
            End If
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Bw", "") = "") Then
                Bw = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Bw", ""))
                Me.txtBw.Text = CStr(Bw) 'Load the Volume Factors entered by the User.
            Else
                Bw = 1.0
                Me.txtBw.Text = ""
            End If

            ' The comparison is exact against the proper-cased type, so a stored "OIL" becomes
            ' "Oil" and enables the boxes, while any other wording such as "Oil And Gas" disables
            ' them.
            If Me.txtFieldType.Text = "Oil" Then
                Me.txtBo.Enabled = True
                Me.txtBw.Enabled = True
                Me.lblBo.Enabled = True
                Me.lblBw.Enabled = True
            Else
                Me.txtBo.Enabled = False
                Me.txtBw.Enabled = False
                Me.lblBo.Enabled = False
                Me.lblBw.Enabled = False
            End If



            ' Rate rows are ordered by month before they reach the grid. The grid is filled first,
            ' and only then is the time chart drawn from NumMonths.
            SorterFields = "Month ASC"
            FoundRate = tblMonthlyOilGasWater.Select(FindFields, SorterFields)
            Fill_GridImport(FoundRate)
            chartTime_AddXY(NumMonths)
            ' Row 1 of the selection arrays holds oil picks and row 2 gas picks, as the key names
            ' below show. Every slot is cleared so the previous field's picks do not survive. Only
            ' columns 1 and 2 are reloaded; column 3 stays at its cleared value.
            For i = 1 To 2
                For j = 1 To 3
                    SelectT(i, j) = Nothing
                    SelectQ(i, j) = 0
                    SelectNp(i, j) = 0
                Next
            Next
            SelectNumberPoints1a = 0
            SelectNumberPoints1b = 0

            ' The decline result boxes and the root list are emptied and disabled for the new
            ' field.
            Me.txtDeclA.Text = ""
            Me.txtDecln.Text = ""
            Me.txtDeclQa.Text = ""
            Me.txtNpa.Text = ""
            Me.txtTa.Text = ""
            Me.cboRoot.Items.Clear()
            Me.lblRoot.Enabled = False
            Me.cboRoot.Enabled = False

            ' A date or number is restored only when its key holds a non-empty string; otherwise
            ' the cleared value from the loop above remains.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilT1", "") = "") Then SelectT(1, 1) = CDate(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilT1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilT2", "") = "") Then SelectT(1, 2) = CDate(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilT2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilQ1", "") = "") Then SelectQ(1, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilQ1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilQ2", "") = "") Then SelectQ(1, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilQ2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilNp1", "") = "") Then SelectNp(1, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilNp1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectOilNp2", "") = "") Then SelectNp(1, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectOilNp2", ""))
            ' A missing or empty recovery value gives 0, which the display step below shows as a
            ' blank box.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "UltRecoveryOil", "") = "") Then
                UltRecoveryOil = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "UltRecoveryOil", "0"))
            Else
                UltRecoveryOil = 0
            End If
            ' Missing keys default to "Exponential", to index -1 and to 0.
            DecTypeOil = mySaveFile.Read(Me.txtFieldName.Text, "DecTypeOil", "Exponential")
            DecRootOil = CInt(mySaveFile.Read(Me.txtFieldName.Text, "DecRootOil", "-1"))
            PredQpiOil = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredQpiOil", "-1"))
            ' Val never throws: an empty or missing value gives 0, and a value with trailing text
            ' keeps only its leading number, so "12abc" gives 12.
            PredQaOil = Val(mySaveFile.Read(Me.txtFieldName.Text, "PredQaOil", ""))
            nValueOil = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "nValueOil", "0"))
            DValueOil = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "DValueOil", "0"))

            ' The saved oil settings are always loaded into the variables, but the oil boxes are
            ' refreshed only while the time chart shows oil.
            If Me.cboChartTime.SelectedIndex = 0 Then  'Oil is shown
                ' The list order is Exponential 0, Harmonic 1, Hyperbolic 2. Any other stored
                ' string leaves the list's current selection as it was.
                If DecTypeOil = "Exponential" Then
                    cboPDeclineOil.SelectedIndex = 0
                ElseIf DecTypeOil = "Hyperbolic" Then
                    cboPDeclineOil.SelectedIndex = 2
                ElseIf DecTypeOil = "Harmonic" Then
                    cboPDeclineOil.SelectedIndex = 1
                End If
                ' Values of zero or below show as blank, so the stored default of 0 reads as "not
                ' set".
                If DValueOil > 0 Then
                    txtPaValueOil.Text = CStr(DValueOil)
                Else
                    txtPaValueOil.Text = ""
                End If
                If nValueOil > 0 Then
                    txtPnValueOil.Text = CStr(nValueOil)
                Else
                    txtPnValueOil.Text = ""
                End If
                ' The stored default of -1 sets the combo to no selection.
                cboPInitRateOil.SelectedIndex = PredQpiOil
                If PredQaOil > 0 Then
                    txtPFinalRateOil.Text = CStr(PredQaOil)
                Else
                    txtPFinalRateOil.Text = ""
                End If
                ' The oil and gas blocks share txtUltRecovery, so it shows the figure for
                ' whichever product is on the chart.
                If UltRecoveryOil > 0 Then
                    txtUltRecovery.Text = CStr(UltRecoveryOil)
                Else
                    txtUltRecovery.Text = ""
                End If
            End If

            ' The gas keys fill row 2 of the same arrays and follow the same empty-check rules as
            ' the oil keys.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasT1", "") = "") Then SelectT(2, 1) = CDate(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasT1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasT2", "") = "") Then SelectT(2, 2) = CDate(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasT2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasQ1", "") = "") Then SelectQ(2, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasQ1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasQ2", "") = "") Then SelectQ(2, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasQ2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasNp1", "") = "") Then SelectNp(2, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasNp1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "SelectGasNp2", "") = "") Then SelectNp(2, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "SelectGasNp2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "UltRecoveryGas", "") = "") Then
                UltRecoveryGas = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "UltRecoveryGas", "0"))
            Else
                UltRecoveryGas = 0
            End If
            DecTypeGas = mySaveFile.Read(Me.txtFieldName.Text, "DecTypeGas", "Exponential")
            DecRootGas = CInt(mySaveFile.Read(Me.txtFieldName.Text, "DecRootGas", "-1"))
            PredQpiGas = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredQpiGas", "-1"))
            PredQaGas = Val(mySaveFile.Read(Me.txtFieldName.Text, "PredQaGas", ""))
            nValueGas = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "nValueGas", "0"))
            DValueGas = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "DValueGas", "0"))

            ' As with oil, the gas boxes are refreshed only while the time chart shows gas.
            If Me.cboChartTime.SelectedIndex = 1 Then  'Gas is shown
                If DecTypeGas = "Exponential" Then
                    cboPDeclineGas.SelectedIndex = 0
                ElseIf DecTypeGas = "Hyperbolic" Then
                    cboPDeclineGas.SelectedIndex = 2
                ElseIf DecTypeGas = "Harmonic" Then
                    cboPDeclineGas.SelectedIndex = 1
                End If
                If DValueGas > 0 Then
                    txtPaValueGas.Text = CStr(DValueGas)
                Else
                    txtPaValueGas.Text = ""
                End If
                If nValueGas > 0 Then
                    txtPnValueGas.Text = CStr(nValueGas)
                Else
                    txtPnValueGas.Text = ""
                End If
                cboPInitRateGas.SelectedIndex = PredQpiGas
                If PredQaGas > 0 Then
                    txtPFinalRateGas.Text = CStr(PredQaGas)
                Else
                    txtPFinalRateGas.Text = ""
                End If
                If UltRecoveryGas > 0 Then
                    txtUltRecovery.Text = CStr(UltRecoveryGas)
                Else
                    txtUltRecovery.Text = ""
                End If
            End If

            ' Selections 0 and 1 redraw the oil or gas rate chart from the values restored above.
            ' Any higher selection has no decline fit, so the fitted series and result boxes are
            ' cleared instead.
            If Me.cboChartTime.SelectedIndex = 0 Then
                SetupOilRateChart()
            ElseIf Me.cboChartTime.SelectedIndex = 1 Then
                SetupGasRateChart()

            ElseIf Me.cboChartTime.SelectedIndex > 1 Then
                ' Each series is looked up before removal so RemoveAt only receives an index that
                ' exists; a missing series is skipped.
                If chartTime.Series.GetIndex("Decline Regression") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression"))
                If chartTime.Series.GetIndex("Decline Regression2") > -1 Then chartTime.Series.RemoveAt(chartTime.Series.GetIndex("Decline Regression2"))
                Me.txtQi.Text = ""
                Me.txtQf.Text = ""
                Me.txtTime.Text = ""
                Me.txtNp.Text = ""
            End If

            ' The cumulative arrays have five slots. The blocks below use slot 1 for the oil
            ' boxes, 2 for gas, 3 for oil cut, 4 for water cut and 5 for WOR. Clearing every slot
            ' and the five counters stops the last field's picks from showing.
            chartCumulative_AddXY(NumMonths)
            For i = 1 To 5
                For j = 1 To 3
                    SelectCumX(i, j) = 0
                    SelectCumY(i, j) = 0
                Next
            Next
            SelectNumberPoints2a = 0
            SelectNumberPoints2b = 0
            SelectNumberPoints2c = 0
            SelectNumberPoints2d = 0
            SelectNumberPoints2e = 0
            Me.txtGradient.Text = ""
            Me.txtIntercept.Text = ""
            Me.txtXIntercept.Text = ""
            Me.txtFinal.Text = ""
            Me.txtNpa2.Text = ""

            ' Each slot restores two picked points, a log-axis flag, the fitted gradient and
            ' intercept, and the prediction start index and final value.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select1X1", "") = "") Then SelectCumX(1, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select1X1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select1X2", "") = "") Then SelectCumX(1, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select1X2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select1Y1", "") = "") Then SelectCumY(1, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select1Y1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select1Y2", "") = "") Then SelectCumY(1, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select1Y2", ""))
            ' CBool needs a stored "True" or "False" (or a number); a missing key gives False.
            RegressLogY(1) = CBool(mySaveFile.Read(Me.txtFieldName.Text, "Regress1LogY", "False"))
            cIntercept(1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "cIntercept1", "0"))
            mGradient(1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "mGradient1", "0"))
            PredCum1Qi = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredCum1i", "-1"))
            PredCum1Qa = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "PredCum1Qa", "0"))
            ' A gradient or intercept of exactly zero is treated as unset and shows blank.
            If Not (mGradient(1) = 0) Then
                Me.txtPGradientOil.Text = CStr(mGradient(1))
            Else
                Me.txtPGradientOil.Text = ""
            End If

            If Not (cIntercept(1) = 0) Then
                Me.txtPInterceptOil.Text = CStr(cIntercept(1))
            Else
                Me.txtPInterceptOil.Text = ""
            End If
            ' A missing start index gives -1 and leaves the combo without a selection.
            Me.cboPInitValueOil.SelectedIndex = PredCum1Qi
            ' This test uses >= 0, unlike the > 0 tests in the rate blocks, so the default of 0
            ' shows as "0" instead of blank.
            If PredCum1Qa >= 0 Then
                Me.txtPFinalValueOil.Text = CStr(PredCum1Qa)
            Else
                Me.txtPFinalValueOil.Text = ""
            End If
            chkCumOil.Checked = RegressLogY(1)


            ' The gas slot follows the same pattern and rules as slot 1.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select2X1", "") = "") Then SelectCumX(2, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select2X1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select2X2", "") = "") Then SelectCumX(2, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select2X2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select2Y1", "") = "") Then SelectCumY(2, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select2Y1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select2Y2", "") = "") Then SelectCumY(2, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select2Y2", ""))
            RegressLogY(2) = CBool(mySaveFile.Read(Me.txtFieldName.Text, "Regress2LogY", "False"))
            cIntercept(2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "cIntercept2", "0"))
            mGradient(2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "mGradient2", "0"))
            PredCum2Qi = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredCum2i", "-1"))
            PredCum2Qa = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "PredCum2Qa", "0"))
            If Not (mGradient(2) = 0) Then
                Me.txtPGradientGas.Text = CStr(mGradient(2))
            Else
                Me.txtPGradientGas.Text = ""
            End If

            If Not (cIntercept(2) = 0) Then
                Me.txtPInterceptGas.Text = CStr(cIntercept(2))
            Else
                Me.txtPInterceptGas.Text = ""
            End If
            Me.cboPInitValueGas.SelectedIndex = PredCum2Qi
            If PredCum2Qa >= 0 Then
                Me.txtPFinalValueGas.Text = CStr(PredCum2Qa)
            Else
                Me.txtPFinalValueGas.Text = ""
            End If
            chkCumGas.Checked = RegressLogY(2)


            ' Slot 3 feeds the oil-cut boxes and check box under the same rules.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select3X1", "") = "") Then SelectCumX(3, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select3X1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select3X2", "") = "") Then SelectCumX(3, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select3X2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select3Y1", "") = "") Then SelectCumY(3, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select3Y1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select3Y2", "") = "") Then SelectCumY(3, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select3Y2", ""))
            RegressLogY(3) = CBool(mySaveFile.Read(Me.txtFieldName.Text, "Regress3LogY", "False"))
            cIntercept(3) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "cIntercept3", "0"))
            mGradient(3) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "mGradient3", "0"))
            PredCum3Qi = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredCum3i", "-1"))
            PredCum3Qa = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "PredCum3Qa", "0"))
            If Not (mGradient(3) = 0) Then
                Me.txtPGradientOilcut.Text = CStr(mGradient(3))
            Else
                Me.txtPGradientOilcut.Text = ""
            End If

            If Not (cIntercept(3) = 0) Then
                Me.txtPInterceptOilcut.Text = CStr(cIntercept(3))
            Else
                Me.txtPInterceptOilcut.Text = ""
            End If
            Me.cboPInitValueOilcut.SelectedIndex = PredCum3Qi
            If PredCum3Qa >= 0 Then
                Me.txtPFinalValueOilcut.Text = CStr(PredCum3Qa)
            Else
                Me.txtPFinalValueOilcut.Text = ""
            End If
            chkCumOilcut.Checked = RegressLogY(3)


            ' Slot 4 feeds the water-cut boxes and check box under the same rules.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select4X1", "") = "") Then SelectCumX(4, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select4X1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select4X2", "") = "") Then SelectCumX(4, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select4X2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select4Y1", "") = "") Then SelectCumY(4, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select4Y1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select4Y2", "") = "") Then SelectCumY(4, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select4Y2", ""))
            RegressLogY(4) = CBool(mySaveFile.Read(Me.txtFieldName.Text, "Regress4LogY", "False"))
            cIntercept(4) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "cIntercept4", "0"))
            mGradient(4) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "mGradient4", "0"))
            PredCum4Qi = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredCum4i", "-1"))
            PredCum4Qa = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "PredCum4Qa", "0"))
            If Not (mGradient(4) = 0) Then
                Me.txtPGradientWatercut.Text = CStr(mGradient(4))
            Else
                Me.txtPGradientWatercut.Text = ""
            End If

            If Not (cIntercept(4) = 0) Then
                Me.txtPInterceptWatercut.Text = CStr(cIntercept(4))
            Else
                Me.txtPInterceptWatercut.Text = ""
            End If
            Me.cboPInitValueWatercut.SelectedIndex = PredCum4Qi
            If PredCum4Qa >= 0 Then
                Me.txtPFinalValueWatercut.Text = CStr(PredCum4Qa)
            Else
                Me.txtPFinalValueWatercut.Text = ""
            End If
            chkCumWatercut.Checked = RegressLogY(4)


            ' Slot 5 feeds the WOR boxes and check box under the same rules.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select5X1", "") = "") Then SelectCumX(5, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select5X1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select5X2", "") = "") Then SelectCumX(5, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select5X2", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select5Y1", "") = "") Then SelectCumY(5, 1) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select5Y1", ""))
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Select5Y2", "") = "") Then SelectCumY(5, 2) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Select5Y2", ""))
            RegressLogY(5) = CBool(mySaveFile.Read(Me.txtFieldName.Text, "Regress5LogY", "False"))
            cIntercept(5) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "cIntercept5", "0"))
            mGradient(5) = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "mGradient5", "0"))
            PredCum5Qi = CInt(mySaveFile.Read(Me.txtFieldName.Text, "PredCum5i", "-1"))
            PredCum5Qa = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "PredCum5Qa", "0"))
            If Not (mGradient(5) = 0) Then
                Me.txtPGradientWOR.Text = CStr(mGradient(5))
            Else
                Me.txtPGradientWOR.Text = ""
            End If

            If Not (cIntercept(5) = 0) Then
                Me.txtPInterceptWOR.Text = CStr(cIntercept(5))
            Else
                Me.txtPInterceptWOR.Text = ""
            End If
            Me.cboPInitValueWOR.SelectedIndex = PredCum5Qi
            If PredCum5Qa >= 0 Then
                Me.txtPFinalValueWOR.Text = CStr(PredCum5Qa)
            Else
                Me.txtPFinalValueWOR.Text = ""
            End If
            chkCumWOR.Checked = RegressLogY(5)

            ' The in-place, recovery-factor and abandonment values go through CDbl and back to
            ' text, so a stored "12.50" shows as "12.5". A non-numeric value throws.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "STOOIP", "") = "") Then
                Me.txtInPlace.Text = CStr(CDbl(mySaveFile.Read(Me.txtFieldName.Text, "STOOIP", "")))
            Else
                Me.txtInPlace.Text = ""
            End If
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "AbandRF", "") = "") Then
                Me.txtRF.Text = CStr(CDbl(mySaveFile.Read(Me.txtFieldName.Text, "AbandRF", "")))
            Else
                Me.txtRF.Text = ""
            End If
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "Abandfw", "") = "") Then
                Me.txtAbandfw.Text = CStr(CDbl(mySaveFile.Read(Me.txtFieldName.Text, "Abandfw", "")))
            Else
                Me.txtAbandfw.Text = ""
            End If
            ' Both up-down controls fall back to 1 when no value is stored.
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "EarlyValue", "") = "") Then
                Me.udEarly.Value = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "EarlyValue", ""))
            Else
                Me.udEarly.Value = 1
            End If
            If Not (mySaveFile.Read(Me.txtFieldName.Text, "LateValue", "") = "") Then
                Me.udLate.Value = CDbl(mySaveFile.Read(Me.txtFieldName.Text, "LateValue", ""))
            Else
                Me.udLate.Value = 1
            End If
            ' The new and old trackers for both up-downs are zeroed only after the controls have
            ' been loaded.
            newEarlyValue = 0
            oldEarlyValue = 0
            newLateValue = 0
            oldLateValue = 0

            ' List positions 0 to 5 map to SetupCumChart arguments 1 to 6. Any other selection,
            ' such as -1, redraws nothing.
            If Me.cboChartCumulative.SelectedIndex = 0 Then
                SetupCumChart(1)
            ElseIf Me.cboChartCumulative.SelectedIndex = 1 Then
                SetupCumChart(2)
            ElseIf Me.cboChartCumulative.SelectedIndex = 2 Then
                SetupCumChart(3)
            ElseIf Me.cboChartCumulative.SelectedIndex = 3 Then
                SetupCumChart(4)
            ElseIf Me.cboChartCumulative.SelectedIndex = 4 Then
                SetupCumChart(5)
            ElseIf Me.cboChartCumulative.SelectedIndex = 5 Then
                SetupCumChart(6)
            End If

            ' Well rows are ordered by well name before they reach the well grid.
            SorterFields = "WellName ASC"
            FoundWells = tblWellSummaries.Select(FindFields, SorterFields)
            Fill_GridWellImport(FoundWells)

            ' The prediction grid and chart are hidden at the end, so no earlier field's forecast
            ' stays visible after a new field is loaded.
            Me.gridPrediction.Visible = False
            Me.chartPrediction.Visible = False
        End If
    End Sub

#End Region
End Class
