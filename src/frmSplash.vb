''' <summary>
''' Splash form that fades itself in when shown and, when either link label is clicked, opens the
''' link chosen by that label's Tag.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        For intOpacity As Integer = 0 To 300
            ' Opacity rises from 0 to 1 over 301 steps (step 150 gives 0.5), and DoEvents repaints
            ' the form between steps.
            Me.Opacity = intOpacity / 300
            Application.DoEvents()
        Next intOpacity

    End Sub

    Private Sub MixedControls_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel3.Click, LinkLabel1.Click
        ' A Tag other than 1 or 3 does nothing.
        Select Case sender.tag
            Case 1
                LinkLabel1.LinkVisited = True
                System.Diagnostics.Process.Start("http://www.SollaBex.example")
            Case 3
                LinkLabel3.LinkVisited = True
                System.Diagnostics.Process.Start("mailto:info@SollaBex.example")
        End Select
    End Sub

End Class
