Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents txtFieldName3 As System.Windows.Forms.TextBox

    ' Global variables for model
    Dim nValue() As Double              ' Array
    Dim DValue() As Double              ' Array
    Private NBrackets As Double         ' Root search parameter
    Dim NBMAX As Double                 ' Root search parameter
    Dim XACC As Double                  ' Root search parameter
    Dim a() As Double

    ' Button for calculating decline rate
    Private Sub btnCalcDecRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcDecRate.Click

        Dim DaysT As Double                 ' Data interval
        Dim I As Integer                    ' Data counter
        Dim Msg As String                   ' Message string

        Const MsgTitle As String = "Please input a value"
        Const MsgStyle As Microsoft.VisualBasic.MsgBoxStyle = vbCritical

        ' Initialise parameters
        If txtQi.Text <> "" Then
            qi = Val(txtQi.Text)        ' Initial oil rate (e.g., Barrels per day)
        Else
            Msg = "Please input a value for Initial Production Rate"
            MsgBox(Msg, MsgStyle, MsgTitle)
            ControlSetFocus(txtQi)
            Exit Sub
        End If

        If txtQf.Text <> "" Then
            qt = Val(txtQf.Text)        ' Final oil rate (e.g., Barrels per day)
        Else
            Msg = "Please input a value for Final Production Rate"
            MsgBox(Msg, MsgStyle, MsgTitle)
            ControlSetFocus(txtQf)
            Exit Sub
        End If

        If txtTime.Text <> "" Then
            TimeVal = Val(txtTime.Text) ' Time value
        Else
            Msg = "Please input a value for Time"
            MsgBox(Msg, MsgStyle, MsgTitle)
            ControlSetFocus(txtTime)
            Exit Sub
        End If

        If rdoDecline1.Checked Then
            ' Exponential decline
            If cboChartTime.SelectedIndex = 1 Then DecTypeGas = "Exponential" Else DecTypeOil = "Exponential"
            NB = 1
            ReDim nValue(NB)
            ReDim DValue(NB)
            ' Set n value
            nValue(1) = 0
            ' Calculate decline rate
            DValue(1) = -(Math.Log(qt / qi)) / TimeVal
            txtDeclA.Text = Format(DValue(1), "0.000000") & "/day " & Format(DValue(1) * 365.25, "0.000000") & "/year"
            txtDecln.Text = ""
            cboRoot.Items.Clear()
            lblRoot.Enabled = False
            cboRoot.Enabled = False

            If cboChartTime.SelectedIndex = 0 Then
                DaysT = DateDiff(DateInterval.Day, SelectT(1, 1), SelectT(1, 2)) / 99
                fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(1, 1))

            ElseIf cboChartTime.SelectedIndex = 1 Then
                DaysT = DateDiff(DateInterval.Day, SelectT(2, 1), SelectT(2, 2)) / 99
                fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(2, 1))

            End If

            For I = 1 To 101
                fitTime(I) = DateAdd(DateInterval.Day, DaysT, fitTime(I - 1))

                If cboChartTime.SelectedIndex = 0 Then
                    fitRate(I) = SelectQ(1, 1) * Math.Exp(-DValue(1) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I)))

                ElseIf cboChartTime.SelectedIndex = 1 Then
                    fitRate(I) = SelectQ(2, 1) * Math.Exp(-DValue(1) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I)))

                End If
            Next

        ElseIf rdoDecline2.Checked Then
            ' Harmonic decline
            If cboChartTime.SelectedIndex = 1 Then DecTypeGas = "Harmonic" Else DecTypeOil = "Harmonic"
            NB = 1
            ReDim nValue(NB)
            ReDim DValue(NB)
            nValue(1) = 1
            DValue(1) = ((qi / qt) - 1) / TimeVal
            txtDeclA.Text = Format(DValue(1), "0.000000") & "/day " & Format(DValue(1) * 365.25, "0.000000") & "/year"
            txtDecln.Text = ""
            cboRoot.Items.Clear()
            lblRoot.Enabled = False
            cboRoot.Enabled = False

            If cboChartTime.SelectedIndex = 0 Then
                DaysT = DateDiff(DateInterval.Day, SelectT(1, 1), SelectT(1, 2)) / 99
                fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(1, 1))

            ElseIf cboChartTime.SelectedIndex = 1 Then
                DaysT = DateDiff(DateInterval.Day, SelectT(2, 1), SelectT(2, 2)) / 99
                fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(2, 1))

            End If

            For I = 1 To 101
                fitTime(I) = DateAdd(DateInterval.Day, DaysT, fitTime(I - 1))

                If cboChartTime.SelectedIndex = 0 Then
                    fitRate(I) = SelectQ(1, 1) / (1 + (DValue(1) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I))))

                ElseIf cboChartTime.SelectedIndex = 1 Then
                    fitRate(I) = SelectQ(2, 1) / (1 + (DValue(1) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I))))

                End If
            Next

        ElseIf rdoDecline3.Checked Then
            ' Hyperbolic decline
            ' Initialize data
            If txtNp.Text <> "" Then
                Np = Val(txtNp.Text)
            Else
                Msg = "Please input a value for Cumulative Production"
                MsgBox(Msg, MsgStyle, MsgTitle)
                ControlSetFocus(txtNp)
                Exit Sub
            End If

            If cboChartTime.SelectedIndex = 1 Then DecTypeGas = "Hyperbolic" Else DecTypeOil = "Hyperbolic"
            NIters = 100
            NBrackets = 2000
            NBMAX = 20
            X1 = -50
            X2 = 50
            ReDim XB1(NBMAX)
            ReDim XB2(NBMAX)

            ' Find multiple roots
            NB = NBMAX
            ZBRAK(DUM, X1, X2, NBrackets, XB1, XB2, NB)

            ReDim nValue(NB)
            ReDim DValue(NB)

            ' Find root of n value and d value
            For I = 1 To NB
                XACC = 0.00001 * (XB1(I) + XB2(I)) / 2
                nValue(I) = ZBRENT(DUM, XB1(I), XB2(I), XACC)
                DValue(I) = ((qi / qt) ^ nValue(I) - 1) / nValue(I) / TimeVal
            Next

            ' Select Root numbers
            cboRoot.Items.Clear()
            For I = 1 To NB
                cboRoot.Items.Add("Root " & I)
            Next I
            ' Root 2 when there are several, Root 1 when there is one, and none when no root was
            ' found; the values shown and drawn are those of the selected root.
            cboRoot.SelectedIndex = If(NB > 1, 1, NB - 1)
            lblRoot.Enabled = True
            cboRoot.Enabled = True

            If NB > 0 Then
                txtDeclA.Text = Format(DValue(cboRoot.SelectedIndex + 1), "0.000000") & "/day " & Format(DValue(cboRoot.SelectedIndex + 1) * 365.25, "0.000000") & "/year"
                txtDecln.Text = Format(nValue(cboRoot.SelectedIndex + 1), "0.000000")

                If cboChartTime.SelectedIndex = 0 Then
                    DaysT = DateDiff(DateInterval.Day, SelectT(1, 1), SelectT(1, 2)) / 99
                    fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(1, 1))

                ElseIf cboChartTime.SelectedIndex = 1 Then
                    DaysT = DateDiff(DateInterval.Day, SelectT(2, 1), SelectT(2, 2)) / 99
                    fitTime(0) = DateAdd(DateInterval.Day, -DaysT, SelectT(2, 1))

                End If

                For I = 1 To 101
                    fitTime(I) = DateAdd(DateInterval.Day, DaysT, fitTime(I - 1))

                    If cboChartTime.SelectedIndex = 0 Then
                        fitRate(I) = SelectQ(1, 1) * (1 + (nValue(cboRoot.SelectedIndex + 1) * Val(DValue(cboRoot.SelectedIndex + 1)) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I)))) ^ (-1 / nValue(cboRoot.SelectedIndex + 1))

                    ElseIf cboChartTime.SelectedIndex = 1 Then
                        fitRate(I) = SelectQ(2, 1) * (1 + (nValue(cboRoot.SelectedIndex + 1) * Val(DValue(cboRoot.SelectedIndex + 1)) * DateDiff(DateInterval.Day, fitTime(1), fitTime(I)))) ^ (-1 / nValue(cboRoot.SelectedIndex + 1))

                    End If
                Next

            End If

        End If

        ' Draw chart
        With chartTime

            If .Series.GetIndex("Decline Regression2") > -1 Then
                .Series.RemoveAt(.Series.GetIndex("Decline Regression2"))
            End If

            .Series.Add("Decline Regression2")
            .Series("Decline Regression2").Type = Dundas.Charting.WinControl.SeriesChartType.Line
            .Series("Decline Regression2").MarkerStyle = Dundas.Charting.WinControl.MarkerStyle.None
            .Series("Decline Regression2").BorderWidth = 2
            .Series("Decline Regression2").MarkerSize = MarkerSize
            .Series("Decline Regression2").Color = SelectColorRegression
            .Series("Decline Regression2").ShowInLegend = False
            .Series("Decline Regression2").ShadowOffset = SeriesShadowOffset

            For I = 1 To 101
                If fitRate(I) > 0 Then
                    .Series("Decline Regression2").Points.AddXY(fitTime(I), fitRate(I))
                Else
                    .Series("Decline Regression2").Points.AddXY(fitTime(I), Double.NaN)
                End If
            Next
        End With  ' .chartTime

    End Sub

    ' Apply the result box colour to the result fields
    Public Sub Init_ResultBox()

        SetResultColor = My.Settings.ResultBoxColor
        txtQi.BackColor = SetResultColor
        txtQf.BackColor = SetResultColor
        txtNp.BackColor = SetResultColor
        txtTime.BackColor = SetResultColor
        txtDeclA.BackColor = SetResultColor
        txtDecln.BackColor = SetResultColor
        txtNpa.BackColor = SetResultColor
        txtTa.BackColor = SetResultColor
        txtFieldName2.BackColor = SetResultColor
        txtFieldName3.BackColor = SetResultColor
        txtFieldName4.BackColor = SetResultColor
        txtGradient.BackColor = SetResultColor
        txtIntercept.BackColor = SetResultColor
        txtXIntercept.BackColor = SetResultColor
        txtNpa2.BackColor = SetResultColor

    End Sub

    ' Button for predicting completion and forecast for oil production
    Private Sub btnPredict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPredict.Click

        Dim DeclA As Double         ' Constant decline
        Dim DeclN As Double         ' Exponent decline
        Dim DeltaT As Double        ' Delta time
        Dim Msg As String           ' Message string
        Dim NCumProd As Double      ' N cumulative production
        Dim NpProj As Double        ' Projected production difference
        Dim QAband As Double        ' Abandonment production rate
        Dim QInit As Double         ' Starting production rate
        Dim QProj As Double         ' Projected production rate

        Const MsgTitle As String = "Please input a value"
        Const MsgStyle As Microsoft.VisualBasic.MsgBoxStyle = vbCritical

        ' For chartTime.SelectedIndex = 0, cboChartTime.SelectedIndex = 0
        If cboChartTime.SelectedIndex = 0 Then
            ' Read parameters
            If cboPredQpi.SelectedIndex = 0 Then
                ' Get starting production rate from Input data field
                QInit = Val(txtQi.Text)    ' Initial production rate

            Else
                ' Get starting production rate from last observable production rate
                QInit = OilRate(NumMonths)     ' Initial production rate

            End If

            If txtDeclQa.Text <> "" Then
                QAband = Val(txtDeclQa.Text)

            Else
                Msg = "Please input a value for Final Abandonment Production Rate"
                MsgBox(Msg, MsgStyle, MsgTitle)
                ControlSetFocus(txtDeclQa)
                Exit Sub

            End If

            If txtDeclA.Text <> "" Then
                DeclA = Val(txtDeclA.Text)

            Else
                Msg = "Please input a value for Constant Decline Rate"
                MsgBox(Msg, MsgStyle, MsgTitle)
                ControlSetFocus(txtDeclA)
                Exit Sub

            End If

            DeclN = Val(txtDecln.Text)

            ' Prediction
            If DecTypeOil = "Hyperbolic" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = QInit / ((1 - DeclN) * DeclA) * (1 - (QAband / QInit) ^ (1 - DeclN))
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) ^ (DeclN) - 1) / DeclN / DeclA

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(1, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) * (1 + (DeclN * Val(DeclA) * DeltaT)) ^ (-1 / DeclN)
                    ' Projected cumulative oil
                    NpProj = OilRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj

                    ' Predict cumulative production at final production rate
                    NCumProd = QInit / ((1 - DeclN) * DeclA) * (1 - (QAband / QInit) ^ (1 - DeclN))
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) ^ (DeclN) - 1) / DeclN / DeclA

                End If

            ElseIf DecTypeOil = "Exponential" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = 1 / DeclA * (QInit - QAband)
                    ' Predict completion time
                    DeltaT = Math.Log(QAband / QInit) / -(DeclA)

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(1, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) * Math.Exp(-(DeclA * DeltaT))
                    ' Projected cumulative oil
                    NpProj = OilRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj
                    ' Predict cumulative production at final production rate
                    NCumProd = 1 / DeclA * (QInit - QAband)
                    ' Predict completion time
                    DeltaT = Math.Log(QAband / QInit) / -(DeclA)

                End If

            ElseIf DecTypeOil = "Harmonic" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = (QInit / DeclA) * Math.Log(QInit / QAband)
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) - 1) / DeclA

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(1, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) / (1 + (DeclA * DeltaT))
                    ' Projected cumulative oil
                    NpProj = OilRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj
                    ' Predict cumulative production at final production rate
                    NCumProd = (QInit / DeclA) * Math.Log(QInit / QAband)
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) - 1) / DeclA

                End If

            End If

            ' Show result
            ' N production at initial production rate
            txtNpa.Text = Format(SelectNp(1, 1) + NCumProd, "#,##0.0")
            If DeltaT > 0 Then
                txtTa.Text = Format(DateAdd(DateInterval.Day, DeltaT, SelectT(1, 1)), "dd-MMM-yyyy")
            Else
                txtTa.Text = ""
            End If


            ' For chartTime.SelectedIndex = 1, cboChartTime.SelectedIndex = 1
        ElseIf cboChartTime.SelectedIndex = 1 Then

            ' Read parameters
            If cboPredQpi.SelectedIndex = 0 Then
                ' Get starting production rate from Input data field
                QInit = Val(txtQi.Text) ' Initial production rate

            Else
                ' Get starting production rate from last observable production rate
                QInit = GasRate(NumMonths) '    Initial production rate

            End If

            If txtDeclQa.Text <> "" Then
                QAband = Val(txtDeclQa.Text)

            Else
                Msg = "Please input a value for Final Abandonment Production Rate"
                MsgBox(Msg, MsgStyle, MsgTitle)
                ControlSetFocus(txtDeclQa)
                Exit Sub

            End If

            If txtDeclA.Text <> "" Then
                DeclA = Val(txtDeclA.Text)

            Else
                Msg = "Please input a value for Constant Decline Rate"
                MsgBox(Msg, MsgStyle, MsgTitle)
                ControlSetFocus(txtDeclA)
                Exit Sub

            End If

            DeclN = Val(txtDecln.Text)

            ' Prediction
            If DecTypeGas = "Hyperbolic" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = QInit / ((1 - DeclN) * DeclA) * (1 - (QAband / QInit) ^ (1 - DeclN))
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) ^ (DeclN) - 1) / DeclN / DeclA

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(2, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) * (1 + (DeclN * Val(DeclA) * DeltaT)) ^ (-1 / DeclN)
                    ' Projected cumulative gas
                    NpProj = GasRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj

                    ' Predict cumulative production at final production rate
                    NCumProd = QInit / ((1 - DeclN) * DeclA) * (1 - (QAband / QInit) ^ (1 - DeclN))
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) ^ (DeclN) - 1) / DeclN / DeclA

                End If

            ElseIf DecTypeGas = "Exponential" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = 1 / DeclA * (QInit - QAband)
                    ' Predict completion time
                    DeltaT = Math.Log(QAband / QInit) / -(DeclA)

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(2, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) * Math.Exp(-(DeclA * DeltaT))
                    ' Projected cumulative gas
                    NpProj = GasRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj

                    ' Predict cumulative production at final production rate
                    NCumProd = 1 / DeclA * (QInit - QAband)
                    ' Predict completion time
                    DeltaT = Math.Log(QAband / QInit) / -(DeclA)

                End If

            ElseIf DecTypeGas = "Harmonic" Then
                If cboPredQpi.SelectedIndex = 0 Then
                    ' Predict cumulative production at final production rate
                    NCumProd = (QInit / DeclA) * Math.Log(QInit / QAband)
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) - 1) / DeclA

                Else
                    DeltaT = DateDiff(DateInterval.Day, SelectT(2, 1), CalcMonths(NumMonths))
                    QProj = Val(txtQi.Text) / (1 + (DeclA * DeltaT))
                    ' Projected cumulative gas
                    NpProj = GasRate(NumMonths) - QProj
                    ' New production rate
                    QInit = Val(txtQi.Text) + NpProj

                    ' Predict cumulative production at final production rate
                    NCumProd = (QInit / DeclA) * Math.Log(QInit / QAband)
                    ' Predict completion time
                    DeltaT = ((QInit / QAband) - 1) / DeclA

                End If

            End If

            ' Show result
            ' N production at initial production rate
            txtNpa.Text = Format(SelectNp(2, 1) + NCumProd, "#,##0.0")
            If DeltaT > 0 Then
                txtTa.Text = Format(DateAdd(DateInterval.Day, DeltaT, SelectT(2, 1)), "dd-MMM-yyyy")

            Else
                txtTa.Text = ""

            End If

        End If

    End Sub

End Class
