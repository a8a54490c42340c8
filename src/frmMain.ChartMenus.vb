' Handles the context-menu commands of the time chart and the cumulative chart on the main form,
' plus a fitting helper that evaluates a polynomial model and its numeric gradient. The scale
' handlers swap the checked pair of menu items, store the choice in My.Settings and set the Dundas
' chart axis to linear or base-10 logarithmic. Each Y2 selector handler sets its own display flag
' and menu item and clears the rest, saves a label, and then reruns the chart's combo-box
' selection handler so it runs again with those flags. The copy, save and screen-capture commands
' write a chart or the whole window to the clipboard or to an image file.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Command
Imports Dundas.Charting.WinControl
Imports System.IO
Partial Public Class frmMain
	Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " ******* Data Fitting Global Functions *******"
	''' <summary>
	''' A and dYdA are read and written from index 1 to NTerms, so both arrays must have at least
	''' NTerms + 1 slots. A is ByRef and is changed in place while each derivative is found, then
	''' put back, so on a normal return it holds the caller's values. Y and every derivative are
	''' divided by YAutoScaler, so with a scaler of 10 a raw model value of 17 comes back as 1.7.
	''' </summary>
	Private Sub LMGetVals(ByVal Method As String, ByRef X As Double, ByRef A() As Double, ByRef Y As Double, ByRef dYdA() As Double)
		'
		' This sub rerurns a value Y calculated using user-written method .
		' It also returns Gradient of Y with respect to parameters A.
		'
		Dim i As Long
		' Step size used for the current parameter.
		Dim tmp1 As Double
		' Scaled model value at the lower side of the step.
		Dim tmp2 As Double
		' Saved value of the current parameter, used to restore A(i) after both bumped evaluations
		' and in the L1 handler.
		Dim A1 As Double

		' Any runtime error from here on, including one raised inside GetCoreyNLVals, jumps to L1
		' instead of reaching the caller.
		On Error GoTo L1

		'get the point Y value
		Y = GetCoreyNLVals(Method, A, X) / YAutoScaler
		' A scaled value above one million in size counts as a failed evaluation. This also
		' catches an infinite result, because Double overflow yields infinity rather than raising
		' an error.
		If Math.Abs(Y) > 1000000.0 Then GoTo L1

		'calc the gradient reposnse for each parameter A(i)
		For i = 1 To NTerms
			' Kept so the parameter can be restored once both sides of the difference have been
			' evaluated.
			A1 = A(i)

			'set A(i) to Ai - relative bump 1e-7
			tmp1 = A1 * 0.0000001
			' The step is relative to the parameter's size. For A1 = 2.0, tmp1 = 2e-7, so the
			' model is evaluated at 1.9999998 and 2.0000002, and the gradient is the difference
			' divided by 4e-7. A parameter of 0 is bumped by 1e-7 itself.
			If tmp1 = 0 Then tmp1 = 0.0000001
			' Lower side first; its value is held in tmp2 while A(i) moves to the upper side.
			A(i) = A1 - tmp1

			'then calculate the DataEstimate reading
			tmp2 = GetCoreyNLVals(Method, A, X) / YAutoScaler
			'then set A(i) to Ai + relative bump 1e-7 and calculate the DataEstimate  reading again
			A(i) = A1 + tmp1
			'now calculate the gradient for parameter i using :  dY(i)/dA(i) = (DataEstimatePlus - DataEstimateMinus)/(2*tmp1)
			dYdA(i) = 0.5 * (GetCoreyNLVals(Method, A, X) / YAutoScaler - tmp2) / tmp1
			' A derivative above one million in size also counts as a failure. L1 then replaces Y
			' too, so the model value found before the loop is discarded.
			If Math.Abs(dYdA(i)) > 1000000.0 Then GoTo L1


			'reset A(i) to original value Ai
			A(i) = A1
		Next i
		' Without this exit the code would fall into L1 and overwrite the results just computed.
		Exit Sub

		'cope with anomalous result:
		'put some known safe values in the return vars and return
L1:
		' A jump from inside the loop puts back the parameter it had bumped.
		If i > 0 Then A(i) = A1
		' Rnd returns a value in [0, 1), so Y lands between 10000 and 10100 and each derivative
		' between 0 and 1; the caller gets these in place of the computed values.
		Y = 10000 + (100 * Rnd())
		For i = 1 To NTerms
			dYdA(i) = Rnd()
		Next i
	End Sub


	''' <summary>
	''' Evaluates a polynomial of degree NTerms - 1, with P(1) as the constant term and P(k)
	''' multiplying X^(k-1). For NTerms = 3, P(1..3) = 1, 2, 3 and X = 2 the result is 1 + 4 + 12 =
	''' 17. An NTerms outside 2 to 6 matches no branch, and the function returns 0.
	''' </summary>
	Private Function GetCoreyNLVals(ByVal Method As String, ByRef P() As Double, ByRef X As Double) As Double
		If NTerms = 6 Then
			GetCoreyNLVals = P(1) + P(2) * X + P(3) * X ^ 2 + P(4) * X ^ 3 + P(5) * X ^ 4 + P(6) * X ^ 5

		ElseIf NTerms = 5 Then
			GetCoreyNLVals = P(1) + P(2) * X + P(3) * X ^ 2 + P(4) * X ^ 3 + P(5) * X ^ 4

		ElseIf NTerms = 4 Then
			GetCoreyNLVals = P(1) + P(2) * X + P(3) * X ^ 2 + P(4) * X ^ 3

		ElseIf NTerms = 3 Then
			GetCoreyNLVals = P(1) + P(2) * X + P(3) * X ^ 2

		ElseIf NTerms = 2 Then
			GetCoreyNLVals = P(1) + P(2) * X

		End If
	End Function

#End Region

#Region " ******* Chart Time Control Menu *******"
	''' <summary>
	''' This one handler serves both the Linear and Log items, and sets the scale of the item that
	''' raised the click, so clicking the item already checked keeps its scale.
	''' </summary>
	Private Sub cmnuYAxisLinear_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuYAxisLinear.Click, cmnuYAxisLog.Click
		Try

			If sender Is cmnuYAxisLinear Then
				cmnuYAxisLinear.Checked = True
				cmnuYAxisLog.Checked = False
				My.Settings.chartTimeYAxisUnits = "Linear"
				With chartTime
					.ChartAreas("Default").AxisY.Logarithmic = False
				End With
			ElseIf sender Is cmnuYAxisLog Then
				cmnuYAxisLinear.Checked = False
				cmnuYAxisLog.Checked = True
				My.Settings.chartTimeYAxisUnits = "Logarithmic"
				With chartTime
					.ChartAreas("Default").AxisY.Logarithmic = True
					' Base 10 is written on every switch to logarithmic, so each decade of values
					' takes the same length on the axis.
					.ChartAreas(0).AxisY.LogarithmBase = 10
				End With
			End If
		Catch ex As Exception
			' The menu check marks and the saved setting are changed before the chart is touched,
			' so they stay changed when the chart raises an error here.
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Handles both Y2 scale items of the time chart the same way as the primary-axis handler,
	''' apart from the voidage case below.
	''' </summary>
	Private Sub cmnuY2AxisLinear_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuY2AxisLinear.Click, cmnuY2AxisLog.Click
		Try

			' While cumulative voidage is the secondary quantity, the Y2 axis is always forced to
			' linear and the choice below is skipped, whichever item was clicked.
			If DispVoidage Then
				cmnuY2AxisLinear.Checked = True
				cmnuY2AxisLog.Checked = False
				My.Settings.chartTimeY2AxisUnits = "Linear"
				chartTime.ChartAreas("Default").AxisY2.Logarithmic = False
				Exit Sub
			End If

			If sender Is cmnuY2AxisLinear Then
				cmnuY2AxisLinear.Checked = True
				cmnuY2AxisLog.Checked = False
				My.Settings.chartTimeY2AxisUnits = "Linear"
				With chartTime
					.ChartAreas("Default").AxisY2.Logarithmic = False
				End With
			ElseIf sender Is cmnuY2AxisLog Then
				cmnuY2AxisLinear.Checked = False
				cmnuY2AxisLog.Checked = True
				My.Settings.chartTimeY2AxisUnits = "Logarithmic"
				With chartTime
					.ChartAreas("Default").AxisY2.Logarithmic = True
					' As on the primary axis, base 10 is set each time the log item is chosen.
					.ChartAreas(0).AxisY2.LogarithmBase = 10
				End With
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Clicking an item that is already checked skips the block, but the chart handler still runs
	''' through ChartTime_AxesYChange. Inside the block the nine Disp flags and the nine menu items
	''' are kept in step: one flag true, one item checked, and a settings label naming it.
	''' </summary>
	Private Sub cmnuSetY2AxisNone_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisNone.Click
		If Not cmnuSetY2AxisNone.Checked Then
			DispNone = True
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			' My.Settings keeps the choice under this label; each selector handler writes its own
			' label.
			My.Settings.chartTimeDisplayY2 = "None"

			cmnuSetY2AxisNone.Checked = True
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern as the None handler, for the cumulative quantity on Y2.
	''' </summary>
	Private Sub cmnuSetY2AxisCum_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisCum.Click
		If Not cmnuSetY2AxisCum.Checked Then
			DispNone = False
			DispCumulative = True
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "Cumulative"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = True
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for oil cut.
	''' </summary>
	Private Sub cmnuSetY2AxisOilcut_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisOilcut.Click
		If Not cmnuSetY2AxisOilcut.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = True
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "Oilcut"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = True
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for water cut.
	''' </summary>
	Private Sub cmnuSetY2AxisWatercut_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisWatercut.Click
		If Not cmnuSetY2AxisWatercut.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = True
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "Watercut"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = True
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the WOR choice.
	''' </summary>
	Private Sub cmnuSetY2AxisWOR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisWOR.Click
		If Not cmnuSetY2AxisWOR.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = True
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "WOR"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = True
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the GOR choice.
	''' </summary>
	Private Sub cmnuSetY2AxisGOR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisGOR.Click
		If Not cmnuSetY2AxisGOR.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = True
			DispCGR = False
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "GOR"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = True
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the CGR choice.
	''' </summary>
	Private Sub cmnuSetY2AxisCGR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisCGR.Click
		If Not cmnuSetY2AxisCGR.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = True
			DispWGR = False
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "CGR"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = True
			cmnuSetY2AxisGWR.Checked = False

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' This item sets DispWGR and stores the label GWR; otherwise it follows the same pattern.
	''' </summary>
	Private Sub cmnuSetY2AxisGWR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisGWR.Click
		If Not cmnuSetY2AxisGWR.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = True
			DispVoidage = False
			My.Settings.chartTimeDisplayY2 = "GWR"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = True

			cmnuSetY2AxisVoidageCum.Checked = False
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Once DispVoidage is true, the next click on either Y2 scale item of the time chart forces a
	''' linear axis, because cmnuY2AxisLinear_Click tests this flag.
	''' </summary>
	Private Sub cmnuSetY2AxisVoidageCum_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnuSetY2AxisVoidageCum.Click
		If Not cmnuSetY2AxisVoidageCum.Checked Then
			DispNone = False
			DispCumulative = False
			DispOilcut = False
			DispWatercut = False
			DispWOR = False
			DispGOR = False
			DispCGR = False
			DispWGR = False
			DispVoidage = True
			My.Settings.chartTimeDisplayY2 = "Cumulative Voidage"

			cmnuSetY2AxisNone.Checked = False
			cmnuSetY2AxisCum.Checked = False
			cmnuSetY2AxisOilcut.Checked = False
			cmnuSetY2AxisWatercut.Checked = False
			cmnuSetY2AxisWOR.Checked = False
			cmnuSetY2AxisGOR.Checked = False
			cmnuSetY2AxisCGR.Checked = False
			cmnuSetY2AxisGWR.Checked = False
			cmnuSetY2AxisVoidageCum.Checked = True
		End If

		ChartTime_AxesYChange()
	End Sub

	''' <summary>
	''' Calls the combo box's selection handler directly with an empty EventArgs, so that handler
	''' runs again with the Disp flags just set even though the selection itself has not changed.
	''' </summary>
	Private Sub ChartTime_AxesYChange()
		cboChartTime_SelectedIndexChanged(Me.cboChartTime, New System.EventArgs)
	End Sub

	Private Sub ctmnuCopyChartTime_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyChartTime.Click
		' Copies the time chart to the clipboard through the shared CopyChart routine.
		CopyChart(chartTime)
	End Sub

	Private Sub ctmnuSaveChartTime_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuSaveChartTime.Click
		' Saves the time chart through the shared SaveChart routine.
		SaveChart(chartTime)
	End Sub

	''' <summary>
	''' Renders the chart as a bitmap into memory and puts it on the clipboard; the True argument to
	''' SetDataObject keeps the image there after the application exits.
	''' </summary>
	Private Sub CopyChart(ByVal ChartName As Dundas.Charting.WinControl.Chart)
		Dim Stream As MemoryStream = New MemoryStream

		Try
			' Save chart to a memory stream as a bitmap image, and then
			' copy the image to the clipboard
			ChartName.SaveAsImage(Stream, Dundas.Charting.WinControl.ChartImageFormat.Bmp)
			Dim bmp As Bitmap = New Bitmap(Stream)
			Clipboard.SetDataObject(bmp, True)
			MessageBox.Show("Active chart copied to clipboard successfully", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)

		Catch ex As Exception
			' Any failure while rendering or copying is shown in a message box, and nothing else
			' changes.
			MessageBox.Show(ex.Message, APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)

		End Try
	End Sub

	''' <summary>
	''' Asks for a file name with the sdlgTextFile dialog and writes the chart in the format chosen
	''' from the name's ending. A cancelled dialog writes nothing and shows no message.
	''' </summary>
	Private Sub SaveChart(ByVal ChartName As Dundas.Charting.WinControl.Chart)
		Try
			With sdlgTextFile
				.Title = "Save Chart Image As ..."
				.AddExtension = True
				.CheckPathExists = True
				.CreatePrompt = False
				.OverwritePrompt = True
				.ValidateNames = True
				.DefaultExt = "PNG"
				.Filter = "PNG (Portable Network Graphics) file (*.png)|*.png|Bitmap file (*.bmp)|*.bmp|JPEG file (*.jpg)|*.jpg"
				' Cleared so a name left over from an earlier use of the same dialog is not
				' offered.
				.FileName = ""
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					' The extension match ignores case. Any ending other than bmp, jpg or jpeg is
					' written as PNG, so every OK from the dialog writes the file.
					If .FileName.ToLower.EndsWith("bmp") Then
						ChartName.SaveAsImage(.FileName, Dundas.Charting.WinControl.ChartImageFormat.Bmp)
					' The match is on the last letters only, so both report.jpg and report.JPEG
					' are written as JPEG.
					ElseIf .FileName.ToLower.EndsWith("jpg") Or .FileName.ToLower.EndsWith("jpeg") Then
						ChartName.SaveAsImage(.FileName, Dundas.Charting.WinControl.ChartImageFormat.Jpeg)
					Else
						ChartName.SaveAsImage(.FileName, Dundas.Charting.WinControl.ChartImageFormat.Png)
					End If
					MessageBox.Show("Active chart saved successfully", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
				' Sets the dialog title back to the generic text; this runs after a cancel too,
				' but not when an exception skips it.
				.Title = "Save As ..."
			End With
		Catch ex As Exception
			MessageBox.Show(ex.Message, APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Saves a picture of the whole main window in the formats SaveChart offers. The window is
	''' taken after the dialog has closed, so the dialog is not in the picture.
	''' </summary>
	Private Sub btnScreenCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScreenCapture.Click
		Try
			' Uses SaveFileDialog1 rather than the chart dialog, and leaves its title as set here.
			With SaveFileDialog1
				.Title = "Save Screen Capture As ..."
				.AddExtension = True
				.CheckPathExists = True
				.CreatePrompt = False
				.OverwritePrompt = True
				.ValidateNames = True
				.DefaultExt = "PNG"
				.Filter = "PNG (Portable Network Graphics) file (*.png)|*.png|Bitmap file (*.bmp)|*.bmp|JPEG file (*.jpg)|*.jpg"
				.FileName = ""
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					' The window is taken from the screen as it shows, once it has repainted where the
					' dialog was.
					Me.Refresh()
					Application.DoEvents()
					' The bitmap has the window's outer size, borders and caption included, and
					' CopyFromScreen fills it with whatever the screen shows at the window's
					' position, so any window lying on top of it is captured as well.
					Dim bmp As Bitmap = New Bitmap(Me.Width, Me.Height)
					Using g As Graphics = Graphics.FromImage(bmp)
						g.CopyFromScreen(Me.Location, Point.Empty, Me.Size)
					End Using
					' Any ending other than bmp, jpg or jpeg is written as PNG.
					If .FileName.ToLower.EndsWith("bmp") Then
						bmp.Save(.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
					ElseIf .FileName.ToLower.EndsWith("jpg") Or .FileName.ToLower.EndsWith("jpeg") Then
						bmp.Save(.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
					Else
						bmp.Save(.FileName, System.Drawing.Imaging.ImageFormat.Png)
					End If
					' Releases the bitmap once the file has been written.
					bmp.Dispose()
					MessageBox.Show("Screen capture saved successfully", APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
			End With
		Catch ex As Exception
			MessageBox.Show(ex.Message, APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
#End Region

#Region " ******* Chart Cumulative Control Menu *******"
	''' <summary>
	''' Handles both primary-axis scale items of the cumulative chart.
	''' </summary>
	Private Sub cmnu2YAxisLinear_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2YAxisLinear.Click, cmnu2YAxisLog.Click
		Try

			' On the cumulative chart, showing voidage forces the primary Y axis to linear and
			' skips the choice, whichever item was clicked.
			If Disp2Voidage Then
				cmnu2YAxisLinear.Checked = True
				cmnu2YAxisLog.Checked = False
				My.Settings.chartCumYAxisUnits = "Linear"
				' Forcing the axis here writes the Linear setting even when the log item was the
				' one clicked.
				chartCumulative.ChartAreas("Default").AxisY.Logarithmic = False
				Exit Sub
			End If


			If sender Is cmnu2YAxisLinear Then
				cmnu2YAxisLinear.Checked = True
				cmnu2YAxisLog.Checked = False
				My.Settings.chartCumYAxisUnits = "Linear"
				With chartCumulative
					.ChartAreas("Default").AxisY.Logarithmic = False
				End With
			ElseIf sender Is cmnu2YAxisLog Then
				cmnu2YAxisLinear.Checked = False
				cmnu2YAxisLog.Checked = True
				My.Settings.chartCumYAxisUnits = "Logarithmic"
				With chartCumulative
					.ChartAreas("Default").AxisY.Logarithmic = True
					' Base 10 is set again on every switch to logarithmic.
					.ChartAreas(0).AxisY.LogarithmBase = 10
				End With
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' This handler sets the scale of the clicked item as the others do but has no Try block, so an
	''' error from the chart here is not caught.
	''' </summary>
	Private Sub cmnu2Y2AxisLinear_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2Y2AxisLinear.Click, cmnu2Y2AxisLog.Click
		If sender Is cmnu2Y2AxisLinear Then
			cmnu2Y2AxisLinear.Checked = True
			cmnu2Y2AxisLog.Checked = False
			My.Settings.chartCumY2AxisUnits = "Linear"
			With chartCumulative
				.ChartAreas("Default").AxisY2.Logarithmic = False
			End With
		ElseIf sender Is cmnu2Y2AxisLog Then
			cmnu2Y2AxisLinear.Checked = False
			cmnu2Y2AxisLog.Checked = True
			My.Settings.chartCumY2AxisUnits = "Logarithmic"
			With chartCumulative
				.ChartAreas("Default").AxisY2.Logarithmic = True
				.ChartAreas(0).AxisY2.LogarithmBase = 10
			End With
		End If
	End Sub

	''' <summary>
	''' Cumulative-chart counterpart of the time chart's Y2 selectors, with eight flags and eight
	''' items because this chart has no cumulative choice. A checked item skips the block, but
	''' ChartCumulative_AxesYChange still runs.
	''' </summary>
	Private Sub cmnu2SetY2AxisNone_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisNone.Click
		If Not cmnu2SetY2AxisNone.Checked Then
			Disp2None = True
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = False
			' Stored under chartCumDisplayY2, separate from the time chart's label.
			My.Settings.chartCumDisplayY2 = "None"

			cmnu2SetY2AxisNone.Checked = True
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for oil cut.
	''' </summary>
	Private Sub cmnu2SetY2AxisOilcut_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisOilcut.Click
		If Not cmnu2SetY2AxisOilcut.Checked Then
			Disp2None = False
			Disp2Oilcut = True
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "Oilcut"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = True
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for water cut.
	''' </summary>
	Private Sub cmnu2SetY2AxisWatercut_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisWatercut.Click
		If Not cmnu2SetY2AxisWatercut.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = True
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "Watercut"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = True
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the WOR choice.
	''' </summary>
	Private Sub cmnu2SetY2AxisWOR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisWOR.Click
		If Not cmnu2SetY2AxisWOR.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = True
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "WOR"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = True
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the GOR choice.
	''' </summary>
	Private Sub cmnu2SetY2AxisGOR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisGOR.Click
		If Not cmnu2SetY2AxisGOR.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = True
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "GOR"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = True
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Same pattern, for the CGR choice.
	''' </summary>
	Private Sub cmnu2SetY2AxisCGR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisCGR.Click
		If Not cmnu2SetY2AxisCGR.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = True
			Disp2WGR = False
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "CGR"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = True
			cmnu2SetY2AxisGWR.Checked = False

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' This item sets Disp2WGR and stores the label GWR; otherwise it follows the same pattern.
	''' </summary>
	Private Sub cmnu2SetY2AxisGWR_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisGWR.Click
		If Not cmnu2SetY2AxisGWR.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = True
			Disp2Voidage = False
			My.Settings.chartCumDisplayY2 = "GWR"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = True

			cmnu2SetY2AxisVoidageCum.Checked = False
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Setting Disp2Voidage makes the next click on either primary-axis scale item of the
	''' cumulative chart force a linear axis, because cmnu2YAxisLinear_Click tests this flag.
	''' </summary>
	Private Sub cmnu2SetY2AxisVoidageCum_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles cmnu2SetY2AxisVoidageCum.Click
		If Not cmnu2SetY2AxisVoidageCum.Checked Then
			Disp2None = False
			Disp2Oilcut = False
			Disp2Watercut = False
			Disp2WOR = False
			Disp2GOR = False
			Disp2CGR = False
			Disp2WGR = False
			Disp2Voidage = True
			My.Settings.chartCumDisplayY2 = "Cumulative Voidage"

			cmnu2SetY2AxisNone.Checked = False
			cmnu2SetY2AxisOilcut.Checked = False
			cmnu2SetY2AxisWatercut.Checked = False
			cmnu2SetY2AxisWOR.Checked = False
			cmnu2SetY2AxisGOR.Checked = False
			cmnu2SetY2AxisCGR.Checked = False
			cmnu2SetY2AxisGWR.Checked = False
			cmnu2SetY2AxisVoidageCum.Checked = True
		End If

		ChartCumulative_AxesYChange()
	End Sub

	''' <summary>
	''' Reruns cboChartCumulative_SelectedIndexChanged with an empty EventArgs, as
	''' ChartTime_AxesYChange does for the time chart, so it runs again with the Disp2 flags just
	''' set.
	''' </summary>
	Private Sub ChartCumulative_AxesYChange()
		cboChartCumulative_SelectedIndexChanged(Me.cboChartCumulative, New System.EventArgs)
	End Sub
#End Region

End Class
