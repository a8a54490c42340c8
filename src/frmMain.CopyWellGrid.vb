' Copies the first eight columns of the well import grid to the clipboard as tab-separated text, a
' header line then one line per data row, and reports success or the error in a dialog.
Option Explicit On

Imports System.Math
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic
Imports Dundas.Charting.WinControl
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub ctmnuCopyGridWell_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyGridWell.Click
        Dim i As Integer
        Dim s As String = ""

        ' Any failure, such as clipboard access, is shown with the form's caption instead of
        ' propagating.
        Try
            ' write the variables
            s = CStr(gridImportWells(0, 0).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 1).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 2).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 3).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 4).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 5).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 6).Replace(vbNewLine, " ") & vbTab & _
                    gridImportWells(0, 7).Replace(vbNewLine, " ") & vbNewLine)
            ' The header's trailing line break also becomes a space, so that line ends with a
            ' space before its break.
            s = s.Replace(vbNewLine, " ") & vbNewLine
            ' With NumWells = 5, rows 1 through 8 are copied; data cells keep embedded line
            ' breaks.
            For i = 1 To NumWells + 3
                s = s & (gridImportWells(i, 0) & vbTab & _
                        gridImportWells(i, 1) & vbTab & _
                        gridImportWells(i, 2) & vbTab & _
                        gridImportWells(i, 3) & vbTab & _
                        gridImportWells(i, 4) & vbTab & _
                        gridImportWells(i, 5) & vbTab & _
                        gridImportWells(i, 6) & vbTab & _
                        gridImportWells(i, 7) & vbNewLine)
            Next
            ' True keeps the text on the clipboard after the application exits.
            Clipboard.SetDataObject(s, True)
            MessageBox.Show("Grid data copied to clipboard successfully", Shared_Variables.APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub

End Class
