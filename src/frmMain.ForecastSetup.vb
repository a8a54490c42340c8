#Region "Option Statements"

Option Explicit On
Option Strict On

#End Region

Partial Public Class frmMain
	Inherits C1.Win.C1Ribbon.C1RibbonForm

	' Forecast tab declarations

	Friend WithEvents chkCumGas As System.Windows.Forms.CheckBox
	Friend WithEvents txtPFinalValueOil As System.Windows.Forms.TextBox
	Friend WithEvents txtPInterceptOil As System.Windows.Forms.TextBox
	Friend WithEvents txtPGradientOil As System.Windows.Forms.TextBox
	Friend WithEvents chkCumOil As System.Windows.Forms.CheckBox
	Friend WithEvents txtInpLiqRateOilcut As System.Windows.Forms.TextBox
	Friend WithEvents txtInpLiqRateWatercut As System.Windows.Forms.TextBox
	Friend WithEvents txtInpLiqRateWOR As System.Windows.Forms.TextBox
	Friend WithEvents txtPFinalValueWOR As System.Windows.Forms.TextBox
	Friend WithEvents txtPInterceptWOR As System.Windows.Forms.TextBox
	Friend WithEvents txtPGradientWOR As System.Windows.Forms.TextBox
	Friend WithEvents chkCumWOR As System.Windows.Forms.CheckBox
	Friend WithEvents txtPFinalValueWatercut As System.Windows.Forms.TextBox
	Friend WithEvents txtPInterceptWatercut As System.Windows.Forms.TextBox
	Friend WithEvents txtPGradientWatercut As System.Windows.Forms.TextBox
	Friend WithEvents chkCumWatercut As System.Windows.Forms.CheckBox
	Friend WithEvents txtPFinalValueOilcut As System.Windows.Forms.TextBox
	Friend WithEvents txtPInterceptOilcut As System.Windows.Forms.TextBox
	Friend WithEvents txtPGradientOilcut As System.Windows.Forms.TextBox
	Friend WithEvents chkCumOilcut As System.Windows.Forms.CheckBox
	Friend WithEvents txtPFinalValueGas As System.Windows.Forms.TextBox
	Friend WithEvents txtPInterceptGas As System.Windows.Forms.TextBox
	Friend WithEvents txtPGradientGas As System.Windows.Forms.TextBox


#Region "Event Handlers -  Forecasting Observed"


#Region "Save Forecast"

	Private Sub btnSaveForecast_Click(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles btnSaveForecast.Click

		' The branch order follows the series list: combo index 0 to 4 maps to array slot 1 to 5
		' (oil, gas, oilcut, watercut, WOR), so slot 0 of each array is never touched here and
		' reordering the combo items breaks the mapping.
		If cboChartCumulative.SelectedIndex = 0 Then 'oil

			' Keys are stored per field name, so saving under a blank or renamed field name writes
			' a separate entry rather than updating the old one.
			mySaveFile.Save(txtFieldName.Text, "Select1X1", CStr(SelectCumX(1, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select1X2", CStr(SelectCumX(1, 2)))
			mySaveFile.Save(txtFieldName.Text, "Select1Y1", CStr(SelectCumY(1, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select1Y2", CStr(SelectCumY(1, 2)))
			mySaveFile.Save(txtFieldName.Text, "Regress1LogY", CStr(RegressLogY(1)))

			' The key is "PredCum1i" while the variable is PredCum1Qi; any code that reads this
			' value back must use the key exactly as written here. The same pattern holds for
			' series 2 to 5.
			mySaveFile.Save(txtFieldName.Text, "PredCum1i", CStr(PredCum1Qi))
			' CStr formats with the current culture, so the decimal separator written for Double
			' values depends on the machine's regional settings.
			mySaveFile.Save(txtFieldName.Text, "PredCum1Qa", CStr(PredCum1Qa))
			mySaveFile.Save(txtFieldName.Text, "cIntercept1", CStr(cIntercept(1)))
			mySaveFile.Save(txtFieldName.Text, "mGradient1", CStr(mGradient(1)))

			' Zero is shown as a blank box, so a fitted gradient or intercept of exactly 0 is
			' indistinguishable from no fit.
			If mGradient(1) = 0 Then
				txtPGradientOil.Text = ""
			Else
				txtPGradientOil.Text = CStr(mGradient(1))
			End If
			If cIntercept(1) = 0 Then
				txtPInterceptOil.Text = ""
			Else
				txtPInterceptOil.Text = CStr(cIntercept(1))
			End If

			' PredCum1Qi must lie between -1 and the item count minus 1, or setting SelectedIndex
			' throws ArgumentOutOfRangeException.
			cboPInitValueOil.SelectedIndex = PredCum1Qi
			' A negative final value is displayed as blank, so negatives mark an unset value
			' rather than a real target.
			If PredCum1Qa >= 0 Then
				txtPFinalValueOil.Text = CStr(PredCum1Qa)
			Else
				txtPFinalValueOil.Text = ""
			End If

			' Assigning Checked raises chkCumOil_CheckedChanged when the value differs, which also
			' updates the Yes/No caption.
			chkCumOil.Checked = RegressLogY(1)

		ElseIf cboChartCumulative.SelectedIndex = 1 Then 'gas

			mySaveFile.Save(txtFieldName.Text, "Select2X1", CStr(SelectCumX(2, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select2X2", CStr(SelectCumX(2, 2)))
			mySaveFile.Save(txtFieldName.Text, "Select2Y1", CStr(SelectCumY(2, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select2Y2", CStr(SelectCumY(2, 2)))
			mySaveFile.Save(txtFieldName.Text, "Regress2LogY", CStr(RegressLogY(2)))

			mySaveFile.Save(txtFieldName.Text, "PredCum2i", CStr(PredCum2Qi))
			mySaveFile.Save(txtFieldName.Text, "PredCum2Qa", CStr(PredCum2Qa))
			mySaveFile.Save(txtFieldName.Text, "cIntercept2", CStr(cIntercept(2)))
			mySaveFile.Save(txtFieldName.Text, "mGradient2", CStr(mGradient(2)))
			If mGradient(2) = 0 Then
				txtPGradientGas.Text = ""
			Else
				txtPGradientGas.Text = CStr(mGradient(2))
			End If
			If cIntercept(2) = 0 Then
				txtPInterceptGas.Text = ""
			Else
				txtPInterceptGas.Text = CStr(cIntercept(2))
			End If
			cboPInitValueGas.SelectedIndex = PredCum2Qi
			If PredCum2Qa >= 0 Then
				txtPFinalValueGas.Text = CStr(PredCum2Qa)
			Else
				txtPFinalValueGas.Text = ""
			End If

			chkCumGas.Checked = RegressLogY(2)

		ElseIf cboChartCumulative.SelectedIndex = 2 Then 'Oilcut

			mySaveFile.Save(txtFieldName.Text, "Select3X1", CStr(SelectCumX(3, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select3X2", CStr(SelectCumX(3, 2)))
			mySaveFile.Save(txtFieldName.Text, "Select3Y1", CStr(SelectCumY(3, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select3Y2", CStr(SelectCumY(3, 2)))
			mySaveFile.Save(txtFieldName.Text, "Regress3LogY", CStr(RegressLogY(3)))

			mySaveFile.Save(txtFieldName.Text, "PredCum3i", CStr(PredCum3Qi))
			mySaveFile.Save(txtFieldName.Text, "PredCum3Qa", CStr(PredCum3Qa))
			mySaveFile.Save(txtFieldName.Text, "cIntercept3", CStr(cIntercept(3)))
			mySaveFile.Save(txtFieldName.Text, "mGradient3", CStr(mGradient(3)))

			If mGradient(3) = 0 Then
				txtPGradientOilcut.Text = ""
			Else
				txtPGradientOilcut.Text = CStr(mGradient(3))
			End If
			If cIntercept(3) = 0 Then
				txtPInterceptOilcut.Text = ""
			Else
				txtPInterceptOilcut.Text = CStr(cIntercept(3))
			End If
			cboPInitValueOilcut.SelectedIndex = PredCum3Qi
			If PredCum3Qa >= 0 Then
				txtPFinalValueOilcut.Text = CStr(PredCum3Qa)
			Else
				txtPFinalValueOilcut.Text = ""
			End If

			chkCumOilcut.Checked = RegressLogY(3)

		ElseIf cboChartCumulative.SelectedIndex = 3 Then 'Watercut

			mySaveFile.Save(txtFieldName.Text, "Select4X1", CStr(SelectCumX(4, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select4X2", CStr(SelectCumX(4, 2)))
			mySaveFile.Save(txtFieldName.Text, "Select4Y1", CStr(SelectCumY(4, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select4Y2", CStr(SelectCumY(4, 2)))
			mySaveFile.Save(txtFieldName.Text, "Regress4LogY", CStr(RegressLogY(4)))

			mySaveFile.Save(txtFieldName.Text, "PredCum4i", CStr(PredCum4Qi))
			mySaveFile.Save(txtFieldName.Text, "PredCum4Qa", CStr(PredCum4Qa))
			mySaveFile.Save(txtFieldName.Text, "cIntercept4", CStr(cIntercept(4)))
			mySaveFile.Save(txtFieldName.Text, "mGradient4", CStr(mGradient(4)))

			If mGradient(4) = 0 Then
				txtPGradientWatercut.Text = ""
			Else
				txtPGradientWatercut.Text = CStr(mGradient(4))
			End If
			If cIntercept(4) = 0 Then
				txtPInterceptWatercut.Text = ""
			Else
				txtPInterceptWatercut.Text = CStr(cIntercept(4))
			End If
			cboPInitValueWatercut.SelectedIndex = PredCum4Qi
			If PredCum4Qa >= 0 Then
				txtPFinalValueWatercut.Text = CStr(PredCum4Qa)
			Else
				txtPFinalValueWatercut.Text = ""
			End If

			chkCumWatercut.Checked = RegressLogY(4)

		ElseIf cboChartCumulative.SelectedIndex = 4 Then 'WOR

			mySaveFile.Save(txtFieldName.Text, "Select5X1", CStr(SelectCumX(5, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select5X2", CStr(SelectCumX(5, 2)))
			mySaveFile.Save(txtFieldName.Text, "Select5Y1", CStr(SelectCumY(5, 1)))
			mySaveFile.Save(txtFieldName.Text, "Select5Y2", CStr(SelectCumY(5, 2)))
			mySaveFile.Save(txtFieldName.Text, "Regress5LogY", CStr(RegressLogY(5)))

			mySaveFile.Save(txtFieldName.Text, "PredCum5i", CStr(PredCum5Qi))
			mySaveFile.Save(txtFieldName.Text, "PredCum5Qa", CStr(PredCum5Qa))
			mySaveFile.Save(txtFieldName.Text, "cIntercept5", CStr(cIntercept(5)))
			mySaveFile.Save(txtFieldName.Text, "mGradient5", CStr(mGradient(5)))

			If mGradient(5) = 0 Then
				txtPGradientWOR.Text = ""
			Else
				txtPGradientWOR.Text = CStr(mGradient(5))
			End If
			If cIntercept(5) = 0 Then
				txtPInterceptWOR.Text = ""
			Else
				txtPInterceptWOR.Text = CStr(cIntercept(5))
			End If
			cboPInitValueWOR.SelectedIndex = PredCum5Qi
			If PredCum5Qa >= 0 Then
				txtPFinalValueWOR.Text = CStr(PredCum5Qa)
			Else
				txtPFinalValueWOR.Text = ""
			End If

			chkCumWOR.Checked = RegressLogY(5)

		ElseIf cboChartCumulative.SelectedIndex = 5 Then 'Table1

			' These recovery inputs are saved as typed, with no numeric check, so invalid text is
			' stored unchanged.
			mySaveFile.Save(txtFieldName.Text, "STOOIP", txtInPlace.Text)
			mySaveFile.Save(txtFieldName.Text, "AbandRF", txtRF.Text)
			mySaveFile.Save(txtFieldName.Text, "Abandfw", txtAbandfw.Text)
			' NumericUpDown.Value is a Decimal, so it is saved in Decimal format rather than as a
			' Double.
			mySaveFile.Save(txtFieldName.Text, "EarlyValue", CStr(udEarly.Value))
			mySaveFile.Save(txtFieldName.Text, "LateValue", CStr(udLate.Value))

		End If

	End Sub

#End Region

#Region "Perform Log Regression"

	Private Sub chkLogRegression_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkLogRegression.CheckedChanged

		If cboChartCumulative.SelectedIndex = 0 Then 'Oil
			' Both X picks must be above zero before the series counts as having two points. And
			' evaluates both sides, which is harmless here because both are plain array reads.
			If SelectCumX(1, 1) > 0 And SelectCumX(1, 2) > 0 Then
				SelectNumberPoints2a = 2
			End If

			' A count of 2 also comes from two clicks on the chart; Query and Select Points set it
			' back to 0.
			If SelectNumberPoints2a > 1 Then
				Call Best_Fit2()
			End If
		ElseIf cboChartCumulative.SelectedIndex = 1 Then 'Gas

			If SelectCumX(2, 1) > 0 And SelectCumX(2, 2) > 0 Then
				SelectNumberPoints2b = 2
			End If

			If SelectNumberPoints2b > 1 Then
				Call Best_Fit2()
			End If
		ElseIf cboChartCumulative.SelectedIndex = 2 Then 'Oilcut

			If SelectCumX(3, 1) > 0 And SelectCumX(3, 2) > 0 Then
				SelectNumberPoints2c = 2
			End If

			If SelectNumberPoints2c > 1 Then
				Call Best_Fit2()
			End If
		ElseIf cboChartCumulative.SelectedIndex = 3 Then 'Watercut

			If SelectCumX(4, 1) > 0 And SelectCumX(4, 2) > 0 Then
				SelectNumberPoints2d = 2
			End If

			If SelectNumberPoints2d > 1 Then
				Call Best_Fit2()
			End If

		ElseIf cboChartCumulative.SelectedIndex = 4 Then 'WOR

			If SelectCumX(5, 1) > 0 And SelectCumX(5, 2) > 0 Then
				SelectNumberPoints2e = 2
			End If

			If SelectNumberPoints2e > 1 Then
				Call Best_Fit2()
			End If

		End If

	End Sub

#End Region

#Region "Change Cum Y Axis to Yes/No"

	Private Sub chkCumOil_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkCumOil.CheckedChanged

		' The caption mirrors the state so the label reads Yes when log Y scaling is on for this
		' series.
		If chkCumOil.Checked Then
			chkCumOil.Text = "Yes"
		Else
			chkCumOil.Text = "No"
		End If

	End Sub

	Private Sub chkCumGas_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkCumGas.CheckedChanged

		If chkCumGas.Checked Then
			chkCumGas.Text = "Yes"
		Else
			chkCumGas.Text = "No"
		End If

	End Sub

	Private Sub chkCumOilcut_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkCumOilcut.CheckedChanged

		If chkCumOilcut.Checked Then
			chkCumOilcut.Text = "Yes"
		Else
			chkCumOilcut.Text = "No"
		End If

	End Sub

	Private Sub chkCumWatercut_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkCumWatercut.CheckedChanged

		If chkCumWatercut.Checked Then
			chkCumWatercut.Text = "Yes"
		Else
			chkCumWatercut.Text = "No"
		End If

	End Sub

	Private Sub chkCumWOR_CheckedChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles chkCumWOR.CheckedChanged

		If chkCumWOR.Checked Then
			chkCumWOR.Text = "Yes"
		Else
			chkCumWOR.Text = "No"
		End If

	End Sub

#End Region

#Region "Lock Oilcut, Watercut and WOR fields when 'Calculate from oil & gas' selected"

	Private Sub cboConvertTime_SelectedIndexChanged(ByVal sender As System.Object, _
	 ByVal e As System.EventArgs) Handles cboConvertTime.SelectedIndexChanged

		' Only index 2 enables the liquid-rate inputs. Any other choice, including no selection
		' (-1), disables all three.
		If cboConvertTime.SelectedIndex = 2 Then
			txtInpLiqRateOilcut.Enabled = True
			txtInpLiqRateWatercut.Enabled = True
			txtInpLiqRateWOR.Enabled = True
		Else
			txtInpLiqRateOilcut.Enabled = False
			txtInpLiqRateWatercut.Enabled = False
			txtInpLiqRateWOR.Enabled = False
		End If

	End Sub

#End Region


#End Region


End Class
