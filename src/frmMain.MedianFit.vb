Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits C1RibbonForm

    Private qi As Double
    Private qt As Double
    Private TimeVal As Double

    ''' <summary>
    ''' Builds tab-separated text from 27 grid columns (0 to 26), one line per grid row. Only the
    ''' header row has its line breaks replaced by spaces, so multi-line captions stay on one line.
    ''' Data rows 1 to Rows.Count - 1 are appended unchanged.
    ''' </summary>
    Private Sub ctmnuCopyGridPrediction_Click(ByVal sender As Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyGridPrediction.Click
        Dim strData As String = ""
        strData = gridPrediction(0, 0).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 1).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 2).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 3).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 4).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 5).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 6).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 7).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 8).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 9).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 10).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 11).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 12).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 13).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 14).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 15).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 16).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 17).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 18).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 19).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 20).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 21).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 22).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 23).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 24).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 25).Replace(ControlChars.NewLine, " ") & ControlChars.Tab & gridPrediction(0, 26).Replace(ControlChars.NewLine, " ")
        strData = strData.Replace(ControlChars.NewLine, " ") & ControlChars.NewLine
        For i As Integer = 1 To gridPrediction.Rows.Count - 1
            strData = strData & (gridPrediction(i, 0) & ControlChars.Tab & gridPrediction(i, 1) & ControlChars.Tab & gridPrediction(i, 2) & ControlChars.Tab & gridPrediction(i, 3) & ControlChars.Tab & gridPrediction(i, 4) & ControlChars.Tab & gridPrediction(i, 5) & ControlChars.Tab & gridPrediction(i, 6) & ControlChars.Tab & gridPrediction(i, 7) & ControlChars.Tab & gridPrediction(i, 8) & ControlChars.Tab & gridPrediction(i, 9) & ControlChars.Tab & gridPrediction(i, 10) & ControlChars.Tab & gridPrediction(i, 11) & ControlChars.Tab & gridPrediction(i, 12) & ControlChars.Tab & gridPrediction(i, 13) & ControlChars.Tab & gridPrediction(i, 14) & ControlChars.Tab & gridPrediction(i, 15) & ControlChars.Tab & gridPrediction(i, 16) & ControlChars.Tab & gridPrediction(i, 17) & ControlChars.Tab & gridPrediction(i, 18) & ControlChars.Tab & gridPrediction(i, 19) & ControlChars.Tab & gridPrediction(i, 20) & ControlChars.Tab & gridPrediction(i, 21) & ControlChars.Tab & gridPrediction(i, 22) & ControlChars.Tab & gridPrediction(i, 23) & ControlChars.Tab & gridPrediction(i, 24) & ControlChars.Tab & gridPrediction(i, 25) & ControlChars.Tab & gridPrediction(i, 26) & ControlChars.NewLine)
        Next
        ' The True argument keeps the text on the clipboard after the application exits.
        Clipboard.SetDataObject(strData, True)
        MessageBox.Show("Grid data copied to clipboard successfully", Shared_Variables.APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutButton.Click
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after the modal call returns.
        Dim fAbout As New frmAbout
        fAbout.ShowDialog(Me)
        fAbout.Dispose()
    End Sub

    ''' <summary>
    ''' MEDFIT copies the data into X and Y (used from index 1) and sets NPT. ROFUNC then reads
    ''' these fields, so MEDFIT must fill them before any ROFUNC call.
    ''' </summary>
    Private NPT As Integer
    Private X() As Double
    Private Y() As Double
    ''' <summary>
    ''' Fits y = A + B·x by least absolute deviation, reading XD and YD from index 1 to NDATA. A
    ''' least-squares line gives the starting slope. A bracket is then widened until ROFUNC changes
    ''' sign, and bisection narrows it. ABDEVD returns the mean absolute residual.
    ''' </summary>
    Sub MEDFIT(ByVal XD() As Double, ByVal YD() As Double, ByVal NDATA As Integer, ByRef A As Double, ByRef B As Double, ByRef ABDEVD As Double)
        ReDim X(NDATA)
        ReDim Y(NDATA)
        Dim chisq, del, f, sigb, b1, b2, ff, BB As Double
        Dim j As Double
        Dim sx As Double = 0.0
        Dim sy As Double = 0.0
        Dim sxy As Double = 0.0
        Dim sxx As Double = 0.0
        For j = 1 To NDATA
            X(j) = XD(j)
            Y(j) = YD(j)
            sx += XD(j)
            sy += YD(j)
            sxy += XD(j) * YD(j)
            sxx += XD(j) ^ 2
        Next j
        NPT = NDATA
        ' With x = 1, 2, 3: sx = 6, sxx = 14, del = 3·14 − 36 = 6. If every x is equal, del is 0
        ' and the Double divisions below give Infinity or NaN.
        del = NDATA * sxx - sx ^ 2
        ' For y = 2, 4, 6 with the x values above: sy = 12, sxy = 28, AA = (168 − 168)/6 = 0 and
        ' BB = (84 − 72)/6 = 2.
        AA = (sxx * sy - sx * sxy) / del
        BB = (NDATA * sxy - sx * sy) / del
        chisq = 0.0
        For j = 1 To NDATA
            chisq += (YD(j) - (AA + BB * XD(j))) ^ 2
        Next j
        ' This is the least-squares slope's standard error. It sets the first bracket width and,
        ' below, the tolerance.
        sigb = Math.Sqrt(chisq / del)
        b1 = BB
        ' Each ROFUNC call also overwrites AA and ABDEV for the slope it was given.
        f = ROFUNC(b1)

        ' Steps three standard errors in the direction of f's sign. If f is 0, b2 equals b1 and
        ' both loops are skipped.
        b2 = BB + Math.Abs(3.0 * sigb) * Math.Sign(f)
        ff = ROFUNC(b2)
        ' Each pass moves the bracket forward by its own width (2·b2 − b1), keeping the last point
        ' as the new b1.
        Do While f * ff > 0
            BB = 2 * b2 - b1
            b1 = b2
            f = ff
            b2 = BB
            ff = ROFUNC(b2)
        Loop
        ' Bisection stops once the bracket is narrower than 1% of the standard error.
        sigb = 0.01 * sigb
        Do While (Math.Abs(b2 - b1) > sigb)
            BB = 0.5 * (b1 + b2)
            ' Stops when the midpoint can no longer be told apart from an endpoint in Double
            ' precision.
            If BB = b1 Or BB = b2 Then Exit Do
            del = ROFUNC(BB)
            ' del is reused here as the function value. The half whose ends have opposite signs is
            ' kept.
            If del * f >= 0.0 Then
                f = del
                b1 = BB
            Else
                ff = del
                b2 = BB
            End If
        Loop
        ' AA and ABDEV come from the most recent ROFUNC call, not from the least-squares pass.
        A = AA
        B = BB
        ABDEVD = ABDEV / NDATA
    End Sub
    Private AA, ABDEV As Double
    Private ARR() As Double

    ''' <summary>
    ''' For slope B, sets AA to the median of y − B·x and ABDEV to the summed absolute residuals. It
    ''' returns the sum of x times the residual's sign, and MEDFIT searches for the slope where this
    ''' changes sign.
    ''' </summary>
    Function ROFUNC(ByVal B) As Object
        Dim n2, nml, j As Integer
        Dim sum, d As Double
        ReDim ARR(NPT)
        n2 = NPT + 1
        ' For NPT = 5: nml = 3 and n2 = 3, so the median is ARR(3). For NPT = 4: nml = 2 and n2 =
        ' 3, so the two middle values are averaged.
        nml = Int(n2 / 2)
        n2 = n2 - nml
        For j = 1 To NPT
            ARR(j) = Y(j) - B * X(j)
        Next j
        Sort(NPT, ARR)
        AA = 0.5 * (ARR(nml) + ARR(n2))
        sum = 0.0
        ABDEV = 0.0
        For j = 1 To NPT
            d = Y(j) - (B * X(j) + AA)
            ABDEV += Math.Abs(d)
            ' Math.Sign returns 0 for an exact-fit point, so such points add nothing to the sum.
            sum = sum + X(j) * Math.Sign(d)
        Next j
        Return sum

    End Function
    ''' <summary>
    ''' In-place ascending heapsort of RA(1) to RA(N). While l &gt; 1 it builds a max-heap; after
    ''' that it moves each root to position ir and shrinks the heap.
    ''' </summary>
    Sub Sort(ByRef N As Integer, ByRef RA() As Double)
        'for sorting double
        Dim l, j, ir, i As Integer
        Dim rra As Double
        l = Int(N / 2) + 1
        ir = N
        Do
            If l > 1 Then
                l -= 1
                rra = RA(l)
            Else
                rra = RA(ir)
                RA(ir) = RA(1)
                ir -= 1
                If ir = 1 Then
                    RA(1) = rra
                    Exit Do
                End If
            End If
            i = l
            j = l + l
            ' Sift-down: the larger child moves up until rra is not less than it. Setting j = ir +
            ' 1 ends the loop.
            Do While j <= ir
                If j < ir Then
                    If RA(j) < RA(j + 1) Then j += 1
                End If
                If rra < RA(j) Then
                    RA(i) = RA(j)
                    i = j
                    j = j + j
                Else
                    j = ir + 1
                End If
            Loop
            RA(i) = rra
        Loop
    End Sub

    ''' <summary>
    ''' The parameters shadow the fields of the same names, so only the values passed in are read.
    ''' With nfactor 0 or 1 both terms are zero, so the result is 0 for any other inputs.
    ''' </summary>
    Function FUNCS(ByVal qi, ByVal qt, ByVal Np, ByVal TimeVal, ByVal nfactor)
        FUNCS = (Np / (qi * TimeVal)) * ((((qi / qt) ^ nfactor) - 1) * (1 - nfactor)) - nfactor * (1 - (qi / qt) ^ (nfactor - 1))
    End Function

End Class
