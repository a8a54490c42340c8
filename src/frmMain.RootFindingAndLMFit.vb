Option Explicit On

Imports System
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports DevComponents.DotNetBar

Partial Public Class frmMain
    Inherits C1RibbonForm
    Dim NTerms As Integer
    'Now stuff needed for iterative solutions
    Dim NPts As Integer
    Dim DataX() As Double
    Dim DataY() As Double
    Dim YAutoScaler As Double 'value to divide the y data so the normal equations do not get messed up
    Dim NB As Double
    Dim X1 As Double
    Dim X2 As Double
    Dim XB1() As Double
    Dim XB2() As Double
    Dim DUM As Double
    Dim No As Double

    Public Sub ZBRAK(ByVal DUM As Double, ByVal X1 As Double, ByVal X2 As Double, ByVal N As Integer, ByVal XB1() As Double, ByVal XB2() As Double, ByRef NB As Integer)
        Dim NBB, DX, F1, F2 As Object, I As Integer
        ' NB on entry is the number of brackets wanted; the scan stops once that many are found.
        ' XB1 and XB2 are filled from index 1.
        NBB = NB
        NB = 0
        Dim XVal As Object = X1
        DX = (X2 - X1) / N
        F1 = FUNCS(qi, qt, Np, TimeVal, XVal)
        For I = 1 To N
            XVal = XVal + DX
            F2 = FUNCS(qi, qt, Np, TimeVal, XVal)
            ' A grid point where F is exactly zero gives a product of 0 and is not recorded.
            If F2 * F1 < 0 Then
                NB = NB + 1
                XB1(NB) = XVal - DX
                XB2(NB) = XVal
            End If
            F1 = F2
            If NBB = NB Then Exit Sub
        Next
    End Sub
    Public Function ZBRENT(ByVal DUM, ByVal X1, ByVal X2, ByVal TOL)
        Dim ITMAX As Object
        Dim EPS As Object
        ITMAX = 100
        EPS = 0.00000003
        Dim A As Object = X1
        Dim B As Object = X2
        Dim FA As Object = FUNCS(qi, qt, Np, TimeVal, A)
        Dim FB As Object = FUNCS(qi, qt, Np, TimeVal, B)
        ' Without a sign change the function exits with no value set.
        If FB * FA > 0 Then
            MsgBox("The root musted be bracketed")
            Exit Function
        End If
        Dim FC As Object = FB
        Dim C As Object
        Dim D As Object
        Dim E As Object
        For ITER As Integer = 1 To ITMAX
            ' Keeps B and C on opposite sides of the root; D and E are reset to a full-interval
            ' step.
            If FB * FC > 0 Then
                C = A
                FC = FA
                D = B - A
                E = D
            End If
            ' Swaps so B always holds the point with the smallest |f|, the current best estimate.
            If Math.Abs(FC) < Math.Abs(FB) Then
                A = B
                B = C
                C = A
                FA = FB
                FB = FC
                FC = FA
            End If
            ' Stop tolerance mixes a relative part and half the requested TOL. With B = 100 and
            ' TOL = 0.001 it is 0.000006 + 0.0005 = 0.000506.
            Dim TOL1 As Object = 2 * EPS * Math.Abs(B) + 0.5 * TOL
            Dim XM As Object = 0.5 * (C - B)
            If Math.Abs(XM) <= TOL1 Or FB = 0 Then
                ZBRENT = B
                Exit Function
            End If
            If Math.Abs(E) >= TOL1 And Math.Abs(FA) > Math.Abs(FB) Then
                Dim S As Object = FB / FA
                Dim p As Object
                Dim Q As Object
                ' With only two distinct points the step is a secant; otherwise it is inverse
                ' quadratic interpolation.
                If A = C Then
                    p = 2 * XM * S
                    Q = 1 - S
                Else
                    Dim R As Object = FB / FC
                    Q = FA / FC
                    p = S * (2 * XM * Q * (Q - R) - (B - A) * (R - 1))
                    Q = (Q - 1) * (R - 1) * (S - 1)
                End If
                If p > 0 Then Q = -Q
                p = Math.Abs(p)
                ' The interpolated step is accepted only when 2p is under this bound; otherwise it
                ' falls back to bisection.
                DUM = 3 * XM * Q - Math.Abs(TOL1 * Q)
                If DUM > Math.Abs(E * Q) Then DUM = Math.Abs(E * Q)
                If 2 * p < DUM Then
                    E = D
                    D = p / Q
                Else
                    D = XM
                    E = D
                End If
            Else
                D = XM
                E = D
            End If
            A = B
            FA = FB
            If Math.Abs(D) > TOL1 Then
                B = B + D
            Else
                ' Steps smaller than TOL1 are raised to TOL1 toward the midpoint, so the search
                ' always moves.
                B = B + Math.Abs(TOL1) * Math.Sign(XM)
            End If
            FB = FUNCS(qi, qt, Np, TimeVal, B)


        Next ITER
        MsgBox("Exceeded Maximum Iterations")
        ZBRENT = B
    End Function
    Private Sub LMFit(ByVal Method As String, ByVal FitTolerance As Double, ByRef NIters As Integer, ByRef SumSq As Double, ByRef Message As String)
        'Uses Levenberg-Marquardt algorithm to fit data to the five co-oficients
        'Uses derivatives instead of numerical approximations
        Dim Alpha(NTerms, NTerms) As Double
        Dim Bad As Boolean
        Dim ALamda As Double
        Dim Xmtx(NIters) As Double
        Dim Im1, Iter As Long
        Dim SaveSumSq As Double

        ALamda = -1
        Call LMIter(Method, SumSq, Alpha, ALamda, Bad) 'Perform a first iteration
        If Bad Then 'must be an error
            Message = "There was an error in the Levenberg-Marquardt fit"
            Exit Sub 'The program does not return a good sumsq
        End If
        SaveSumSq = SumSq
        Im1 = 0
        For Iter = 2 To NIters
            Call LMIter(Method, SumSq, Alpha, ALamda, Bad)
            If Bad Then
                Message = "There was an error in the Levenberg-Marquardt fit"
                Exit For
            End If

            ' Lambda only climbs above 0.1 after repeated rejected steps: from 0.0001 it grows
            ' tenfold per rejection. So this also ends a fit that cannot improve.
            If ALamda > 0.1 Or SumSq < FitTolerance Then
                Exit For 'The fit has converged to our FitTolerance: quit
            End If
            'Test if no change in SumSq happends
            If SaveSumSq = SumSq Then
                Im1 = Im1 + 1
                If Im1 > 3 Then
                    Message = "SumSq got stuck: fit probably imperfect"
                    Exit For ' Sumsq is stuck
                End If
            Else
                Im1 = 0
            End If
            SaveSumSq = SumSq
            Xmtx(Iter - 1) = SumSq 'set the new sum square value
        Next Iter
        ' A loop that runs to completion leaves Iter at NIters + 1.
        If Iter > NIters Then Message = "No conversion after Max Iters"
        NIters = Iter - 1 'Set the Iters to the last one to test for error
    End Sub
    Private Sub LMIter(ByVal Method As String, ByRef Chisq As Double, ByRef Alpha(,) As Double, ByRef ALamda As Double, ByRef Bad As Boolean)
        Dim Oneda(NTerms, NTerms) As Double
        ' Statics survive between calls and between fits, and are reset only on a pass with ALamda
        ' below zero. A, Atry and Da allow at most 50 terms.
        Static Ochisq As Double
        Static A(50) As Double
        Static Atry(50) As Double
        Static Da(50) As Double

        Dim I, J, K As Long
        If ALamda < 0 Then 'First pass
            ALamda = 0.0001
            Call LMAlpha(Method, DataX, DataY, NPts, Params, Alpha, A, Chisq) 'make the alpha matrix
            Ochisq = Chisq
            For I = 1 To NTerms
                Atry(I) = Params(I)
            Next
        End If
        For I = 1 To NTerms
            For J = 1 To NTerms
                Oneda(I, J) = Alpha(I, J)
            Next
            ' Scaling the diagonal by 1+lambda blends a Gauss-Newton step (small lambda) with a
            ' short gradient step (large lambda).
            Oneda(I, I) = Alpha(I, I) * (1 + ALamda)
            Da(I) = A(I)
        Next I
        GaussJordan(Oneda, NTerms, Da, Bad)
        If Bad Then Exit Sub 'IE Rhe determinant is zero or there is an error? Not returning is what we want
        ' With a lambda of exactly 0 the system is solved but no trial step is taken.
        If ALamda = 0 Then Exit Sub 'we are done
        For K = 1 To NTerms
            'I forgot to get an initial value of A to feed back into the loop
            Atry(K) = Params(K) + Da(K)
        Next K
        ' Oneda and Da are reused to receive the trial curvature matrix and gradient, and are
        ' copied into Alpha and A only if the step is accepted.
        Call LMAlpha(Method, DataX, DataY, NPts, Atry, Oneda, Da, Chisq) 'This gets a new array based on the Da just made...

        If Chisq < Ochisq Then
            ALamda = 0.1 * ALamda 'Achiev
            Ochisq = Chisq
            For I = 1 To NTerms
                For J = 1 To NTerms
                    Alpha(I, J) = Oneda(I, J)
                Next J
                A(I) = Da(I)
            Next I
            For K = 1 To NTerms
                'Forgot to reset the params to the new ones...
                Params(K) = Atry(K)
            Next K
        Else
            ALamda = 10 * ALamda
            ' A rejected step restores the last accepted sum, so the caller sees SumSq unchanged
            ' and lambda ten times larger.
            Chisq = Ochisq
        End If
    End Sub
    Private Sub GaussJordan(ByRef A(,) As Double, ByRef N As Integer, ByRef B() As Double, ByRef Bad As Boolean)
        Dim Am As Double
        Dim Dummy As Double
        Dim I, ICol, IRow, J, K As Long
        'Use Gauss-Jordan elimination


        Dim IPiv(N) As Long, IndXR(N) As Long, IndxC(N) As Long 'needed work arrays


        'Initialize
        Bad = False
        'Find pivot element

        On Error GoTo handler
        For J = 1 To N
            Am = 0
            For K = 1 To N
                If IPiv(K) <> 1 Then
                    For I = 1 To N
                        If IPiv(I) = 0 Then
                            If Math.Abs(A(K, I)) >= Am Then
                                Am = Math.Abs(A(K, I))
                                IRow = K
                                ICol = I
                            End If

                        End If
                    Next I
                End If
            Next K
            IPiv(ICol) = IPiv(ICol) + 1

            If IRow <> ICol Then
                For I = 1 To N ' Reduce Rows order to find one entry in the ICol column
                    Dummy = A(IRow, I)
                    A(IRow, I) = A(ICol, I)
                    A(ICol, I) = Dummy
                Next I
                Dummy = B(IRow)
                B(IRow) = B(ICol)
                B(ICol) = Dummy
            End If
            IndXR(J) = IRow
            IndxC(J) = ICol

            ' Division by zero on Doubles gives Infinity instead of raising an error, so a zero
            ' pivot has to be caught here. The >= test above picks a pivot even when every
            ' candidate is zero.
            If A(ICol, ICol) = 0 Then
                Bad = True
                Exit Sub
            End If
            'reduce the rest of the row so the element left accessed is one
            Dim Pivinv As Double
            Pivinv = 1 / A(ICol, ICol)

            ' Setting the pivot to 1 before scaling leaves 1/pivot in its place, so A is turned
            ' into its own inverse in place while B becomes the solution.
            A(ICol, ICol) = 1 'used to fool program

            For I = 1 To N
                A(ICol, I) = A(ICol, I) * Pivinv
            Next I
            B(ICol) = B(ICol) * Pivinv
            'Reduce all but the element in the row to 0
            For K = 1 To N
                If K <> ICol Then
                    Dummy = A(K, ICol)
                    ' Zeroing before the subtraction leaves -Dummy*Pivinv in this column, which is
                    ' the inverse's entry rather than an eliminated zero.
                    A(K, ICol) = 0
                    For I = 1 To N
                        A(K, I) = A(K, I) - A(ICol, I) * Dummy
                    Next I
                    B(K) = B(K) - B(ICol) * Dummy
                End If
            Next K
        Next J

        ' Column swaps are undone in reverse order of the pivots so the inverse comes back in the
        ' original column order.
        For J = N To 1 Step -1
            If IndXR(J) <> IndxC(J) Then
                For K = 1 To N
                    Dummy = A(K, IndXR(J))
                    A(K, IndXR(J)) = A(K, IndxC(J))
                    A(K, IndxC(J)) = Dummy
                Next K
            End If
        Next J

        Exit Sub 'Leave if done 
handler: Bad = True
        On Error GoTo 0
    End Sub
    Private Sub LMAlpha(ByVal Method As String, ByRef X() As Double, ByRef Y() As Double, ByRef NData As Long, ByRef A() As Double, ByRef Alpha(,) As Double, ByRef Beta() As Double, ByRef Chisq As Double)
        'Evaluate with new parameters
        Dim I, J, K As Long
        Dim YM, DyDa() As Double
        Dim Dummy As Double
        Dim Wt As Double
        ' Derivative array allows at most 20 terms.
        ReDim DyDa(20)

        For J = 1 To NTerms
            For K = 1 To J
                Alpha(J, K) = 0
            Next K
            Beta(J) = 0
        Next J
        Chisq = 0
        For I = 1 To NData
            Call LMGetVals(Method, X(I), A, YM, DyDa)
            ' Dividing by YAutoScaler keeps the normal equations well scaled, so it must not be 0.
            ' With Y = 5000 and a scaler of 1000, the model is compared against 5.
            Dummy = Y(I) / YAutoScaler - YM
            For J = 1 To NTerms 'each derivative
                Wt = DyDa(J)
                For K = 1 To J
                    Alpha(J, K) = Alpha(J, K) + Wt * DyDa(K)
                Next K
                Beta(J) = Beta(J) + Dummy * Wt
            Next J
            Chisq = Chisq + Dummy * Dummy
        Next
        ' Only the lower triangle is accumulated; it is mirrored here to make Alpha symmetric.
        For J = 2 To NTerms
            For K = 1 To J - 1
                Alpha(K, J) = Alpha(J, K)
            Next K
        Next J
    End Sub
End Class
