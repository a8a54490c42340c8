' Handles a context-menu click by copying the import grid to the clipboard as tab-separated text
' that pastes into a spreadsheet as cells. Row 0 is built first as a header line, with line breaks
' inside captions turned into spaces. Rows 1 through NumMonths follow, one line each. The finished
' string is then put on the clipboard. Columns 0 to 26 are hard-coded, so any column past 26 is
' left out, and a narrower grid makes the indexing throw into the Catch.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.Data.SqlClient
Imports Dundas.Charting.WinControl
Imports C1.Win.C1Ribbon

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Grids"
    Private Sub ctmnuCopyGridField_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles ctmnuCopyGridField.Click
        ' Accumulates the whole clipboard payload. A tab separates cells and CRLF ends each line.
        Dim strGrid As String = ""
        Dim i As Integer

        ' Any failure while reading cells or setting the clipboard lands in the Catch, so the
        ' success message only appears after a complete copy.
        Try
            ' Flattens CRLF inside each header caption so one caption cannot split the header
            ' line. For example, "Total" CRLF "Cost" becomes "Total Cost".
            strGrid = _
             gridImport(0, 0).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 1).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 2).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 3).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 4).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 5).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 6).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 7).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 8).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 9).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 10).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 11).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 12).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 13).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 14).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 15).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 16).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 17).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 18).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 19).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 20).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 21).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 22).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 23).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 24).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 25).Replace(Chr(13) & Chr(10), " ") _
             & vbTab & gridImport(0, 26).Replace(Chr(13) & Chr(10), " ")

            'get the data
            strGrid = strGrid.Replace(Chr(13) & Chr(10), " ") + Chr(13) & Chr(10)
            ' Data rows start at 1 because row 0 is the header. If NumMonths is 0 or negative the
            ' loop body never runs and only the header line is copied.
            For i = 1 To NumMonths
                ' Each data row gets 26 tabs between its 27 cells and a closing CRLF, so the
                ' columns line up with the header when pasted.
                strGrid = strGrid _
                 & (gridImport(i, 0) & Chr(9) _
                 & gridImport(i, 1) & Chr(9) _
                 & gridImport(i, 2) & Chr(9) _
                 & gridImport(i, 3) & Chr(9) _
                 & gridImport(i, 4) & Chr(9) _
                 & gridImport(i, 5) & Chr(9) _
                 & gridImport(i, 6) & Chr(9) _
                 & gridImport(i, 7) & Chr(9) _
                 & gridImport(i, 8) & Chr(9) _
                 & gridImport(i, 9) & Chr(9) _
                 & gridImport(i, 10) & Chr(9) _
                 & gridImport(i, 11) & Chr(9) _
                 & gridImport(i, 12) & Chr(9) _
                 & gridImport(i, 13) & Chr(9) _
                 & gridImport(i, 14) & Chr(9) _
                 & gridImport(i, 15) & Chr(9) _
                 & gridImport(i, 16) & Chr(9) _
                 & gridImport(i, 17) & Chr(9) _
                 & gridImport(i, 18) & Chr(9) _
                 & gridImport(i, 19) & Chr(9) _
                 & gridImport(i, 20) & Chr(9) _
                 & gridImport(i, 21) & Chr(9) _
                 & gridImport(i, 22) & Chr(9) _
                 & gridImport(i, 23) & Chr(9) _
                 & gridImport(i, 24) & Chr(9) _
                 & gridImport(i, 25) & Chr(9) _
                 & gridImport(i, 26) & Chr(13) & Chr(10))
            Next i

            ' Passing True asks the clipboard to keep the text after the application exits.
            Clipboard.SetDataObject(strGrid, True)
            MessageBox.Show("Grid data copied to clipboard successfully", Shared_Variables.APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Errors are captioned with the form's own title, while the success message uses the
            ' shared application name.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try
    End Sub

#End Region

End Class
