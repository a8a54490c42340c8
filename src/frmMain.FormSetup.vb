' Loads saved chart appearance settings into form-level variables, reads lookup, field and
' production tables from the OLE DB connection cn into one DataSet, and builds the field tree from
' them. MakeParentTable has to run before the other Make methods, because it creates the DataSet
' that they add their tables to. MakeDataRelation then needs both the field details table and the
' monthly table in that DataSet. Update_Treeview reads the location, quadrant and field tables to
' fill FieldView, then refreshes both charts by calling their combo-box handlers. The exit button
' and the Closing handler both close cn.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports C1.Win.C1FlexGrid

Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "Shared Variables"

    ''' <summary>
    ''' Each Make method overwrites DA with a new adapter, so after loading it holds only the
    ''' adapter for the last table filled.
    ''' </summary>
    Dim DA As OleDbDataAdapter
    ''' <summary>
    ''' Created only in MakeParentTable. A Make method that runs before it gets a null reference on
    ''' Tables.Add, and running MakeParentTable again replaces the DataSet, dropping every table
    ''' added earlier.
    ''' </summary>
    Dim accessDataSet As DataSet
    ''' <summary>
    ''' Filled in FieldNameFull order, so Update_Treeview's FullFieldData array and the first node
    ''' selected in the flat view follow that alphabetical order.
    ''' </summary>
    Dim tblFieldDetails As DataTable
    Dim tblReservoirAgeData As DataTable
    Dim tblLocationData As DataTable
    Dim tblQuadrantData As DataTable
    Dim tblFieldTypeData As DataTable
    Dim tblMonthlyOilGasWater As DataTable
    Dim tblWellSummaries As DataTable

#End Region 'Shared Variables

#Region "Form Setup"

    ''' <summary>
    ''' Copies each saved colour, marker, axis, border, shadow and legend choice from My.Settings
    ''' into form-level fields, so the chart-drawing code reads these fields rather than the
    ''' settings.
    ''' </summary>
    Private Sub InitChartOptions()
        SelectColorOilRate = My.Settings.ColorOilRate
        SelectColorGasRate = My.Settings.ColorGasRate
        SelectColorWaterRate = My.Settings.ColorWaterRate
        SelectColorLiquidRate = My.Settings.ColorLiquidRate
        SelectColorWatInjRate = My.Settings.ColorWatInjRate
        SelectColorOilCum = My.Settings.ColorOilCum
        SelectColorGasCum = My.Settings.ColorGasCum
        SelectColorWaterCum = My.Settings.ColorWaterCum
        SelectColorLiquidCum = My.Settings.ColorLiquidCum
        SelectColorWatInjCum = My.Settings.ColorWatInjCum
        SelectColorOilcut = My.Settings.ColorOilcut
        SelectColorWatercut = My.Settings.ColorWatercut
        SelectColorWOR = My.Settings.ColorWOR
        SelectColorGOR = My.Settings.ColorGOR
        SelectColorCGR = My.Settings.ColorCGR
        SelectColorWGR = My.Settings.ColorWGR
        SelectColorRegression = My.Settings.ColorRegression
        SelectMarkerOilRate = My.Settings.MarkerOilRate
        SelectMarkerGasRate = My.Settings.MarkerGasRate
        SelectMarkerWaterRate = My.Settings.MarkerWaterRate
        SelectMarkerLiquidRate = My.Settings.MarkerLiquidRate
        SelectMarkerWatInjRate = My.Settings.MarkerWatInjRate
        SelectMarkerOilCum = My.Settings.MarkerOilCum
        SelectMarkerGasCum = My.Settings.MarkerGasCum
        SelectMarkerWaterCum = My.Settings.MarkerWaterCum
        SelectMarkerLiquidCum = My.Settings.MarkerLiquidCum
        SelectMarkerWatInjCum = My.Settings.MarkerWatInjCum
        SelectMarkerOilcut = My.Settings.MarkerOilcut
        SelectMarkerWatercut = My.Settings.MarkerWatercut
        SelectMarkerWOR = My.Settings.MarkerWOR
        SelectMarkerGOR = My.Settings.MarkerGOR
        SelectMarkerCGR = My.Settings.MarkerCGR
        SelectMarkerWGR = My.Settings.MarkerWGR
        SelectMarkerRegression = My.Settings.MarkerRegression
        SeriesShadowOffset = My.Settings.SeriesShadowOffset
        Transparent = My.Settings.Transparent
        ChartBackColor = My.Settings.BackColor
        ChartChartBackColor = My.Settings.ChartBackColor
        ChartBackGradientEndColor = My.Settings.BackGradientEndColor
        ChartChartBackGradientEndColor = My.Settings.ChartBackGradientEndColor

        ChartBackGradientType = My.Settings.BackGradientType
        ChartChartBackGradientType = My.Settings.ChartBackGradientType
        ChartLabelColor = My.Settings.LabelColor
        ChartAxisLabelColor = My.Settings.AxisLabelColor

        ChartAxisXLineColor = My.Settings.XAxisColor
        ChartAxisYLineColor = My.Settings.YAxisColor
        ChartAxisXMajorGridLineColor = My.Settings.XGridColor
        ChartAxisYMajorGridLineColor = My.Settings.YGridColor

        ChartAxisXLineStyle = My.Settings.XAxisStyle
        ChartAxisYLineStyle = My.Settings.YAxisStyle
        ChartAxisXMajorGridLineStyle = My.Settings.XGridStyle
        ChartAxisYMajorGridLineStyle = My.Settings.YGridStyle

        ChartAxisXLineWidth = My.Settings.XAxisWidth
        ChartAxisYLineWidth = My.Settings.YAxisWidth
        ChartAxisXMajorGridLineWidth = My.Settings.XGridWidth
        ChartAxisYMajorGridLineWidth = My.Settings.YGridWidth

        ChartBorderColor = My.Settings.BorderColor
        ChartBorderStyle = My.Settings.BorderStyle
        ChartBorderWidth = My.Settings.BorderWidth
        ChartShadowOffset = My.Settings.ShadowOffset

        LegendType = My.Settings.LegendType
        LegendDock = My.Settings.LegendDock
        LegendAlign = My.Settings.LegendAlign
        LegendPlace = My.Settings.LegendPlace

        'set the sidecontrol gradient begin value to match the ChartBackGradientEndColor
        ctmnuChartTime.SideCaption.BarGradientBegin = ChartBackGradientEndColor
        ' Both context menus take the gradient end colour read just above, so these two lines have
        ' to stay after that assignment.
        ctmnuChartCumulative.SideCaption.BarGradientBegin = ChartBackGradientEndColor

    End Sub

    ''' <summary>
    ''' The DataTable names given here and in the other Make methods are the keys MakeDataRelation
    ''' uses to look tables up. Renaming one makes that lookup return Nothing.
    ''' </summary>
    Private Sub MakeParentTable()
        ' Make the table with all the details
        ' Create OleDbDataAdapter and OleDbConnection objects.
        DA = New OleDbDataAdapter("Select * from FieldDetails ORDER By FieldNameFull", cn)

        ' Create the DataTable, named tblFieldDetails.
        tblFieldDetails = New DataTable("tblFieldDetails")

        ' Fill the DataTable with the records from the table.
        DA.Fill(tblFieldDetails)

        ' Create a new DataSet.
        accessDataSet = New DataSet()

        ' Add the DataTables to the DataSet.
        accessDataSet.Tables.Add(tblFieldDetails)
    End Sub

    Private Sub MakeReservoirAgeTable()
        ' Relies on accessDataSet already existing. Adding a table whose name is already in the
        ' DataSet throws a DuplicateNameException, so calling this twice without recreating the
        ' DataSet fails.
        DA = New OleDbDataAdapter("Select * from ReservoirAge", cn)
        tblReservoirAgeData = New DataTable("tblReservoirAgeData")
        DA.Fill(tblReservoirAgeData)
        accessDataSet.Tables.Add(tblReservoirAgeData)
    End Sub

    Private Sub MakeLocationTable()
        DA = New OleDbDataAdapter("Select * from Location", cn)
        tblLocationData = New DataTable("tblLocationData")
        DA.Fill(tblLocationData)
        accessDataSet.Tables.Add(tblLocationData)
    End Sub

    Private Sub MakeQuadrantTable()
        DA = New OleDbDataAdapter("Select * from Quadrant", cn)
        tblQuadrantData = New DataTable("tblQuadrantData")
        DA.Fill(tblQuadrantData)
        accessDataSet.Tables.Add(tblQuadrantData)
    End Sub

    Private Sub MakeFieldTypeTable()
        DA = New OleDbDataAdapter("Select * from FieldType", cn)
        tblFieldTypeData = New DataTable("tblFieldTypeData")
        DA.Fill(tblFieldTypeData)
        accessDataSet.Tables.Add(tblFieldTypeData)
    End Sub

    Private Sub MakeMonthlyTable()
        ' The monthly production rows become the child side of the FieldNameFull relation, so this
        ' table must be loaded before MakeDataRelation runs.
        DA = New OleDbDataAdapter("Select * from FieldMonthlyOilGasWater", cn)
        tblMonthlyOilGasWater = New DataTable("tblMonthlyOilGasWater")
        DA.Fill(tblMonthlyOilGasWater)
        accessDataSet.Tables.Add(tblMonthlyOilGasWater)
    End Sub

    Private Sub MakeWellSummaryTable()
        DA = New OleDbDataAdapter("Select * from WellSummaries", cn)
        tblWellSummaries = New DataTable("tblWellSummaries")
        DA.Fill(tblWellSummaries)
        accessDataSet.Tables.Add(tblWellSummaries)
    End Sub

    ' Add a relation.
    Private Sub MakeDataRelation()
        ' Define two DataColumn variables for the two tables to link.
        Dim parentColumn As DataColumn
        Dim childColumn As DataColumn
        ' The lookups return Nothing if a table was never added, and the Columns call then throws
        ' a NullReferenceException. The child column must also exist under the same name in the
        ' monthly table.
        parentColumn = accessDataSet.Tables("tblFieldDetails").Columns("FieldNameFull")
        childColumn = accessDataSet.Tables("tblMonthlyOilGasWater").Columns("FieldNameFull")

        ' Create the DataRelation.
        Dim FieldName2FieldName As DataRelation
        ' Adding the relation to the DataSet also adds a unique constraint on the parent
        ' FieldNameFull and a foreign key on the child, so duplicate parent names or child
        ' names without a parent make the Add fail.
        FieldName2FieldName = New DataRelation("FieldName2FieldName", parentColumn, childColumn)
        accessDataSet.Tables("tblMonthlyOilGasWater").ParentRelations.Add(FieldName2FieldName)
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Closing the connection again in the Closing handler is harmless, because
        ' OleDbConnection.Close can be called on a connection that is already closed.
        cn.Close()
        Me.Close()
    End Sub

    Private Sub frmUKFields_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Any exception from Close is caught and ignored, so the form still closes even if the
        ' connection cannot be closed.
        Try
            cn.Close()
        Catch ex As System.Exception

        Finally

        End Try
    End Sub

#End Region 'Form Setup

#Region "Treeview"

    ''' <summary>
    ''' Rebuilds FieldView from scratch. Every helper array is sized Rows.Count + 1 and filled from
    ''' index 1, so array element i matches table row i - 1 and element 0 stays empty. For example,
    ''' three location rows give LocationData(0 To 3), with rows 0, 1 and 2 copied into elements 1,
    ''' 2 and 3.
    ''' </summary>
    Private Sub Update_Treeview()
        ' Display field types in the treeview, to be sorted by field type, quadrant, name or location

        Me.Cursor = Cursors.WaitCursor

        Dim i As Integer

        'get location data
        FieldView.Nodes.Clear()

        Dim LocationData(tblLocationData.Rows.Count) As String
        For i = 1 To tblLocationData.Rows.Count
            LocationData(i) = (CType(tblLocationData.Rows(i - 1)("Location"), String))
        Next

        ''get quadrant data
        Dim QuadrantData(tblQuadrantData.Rows.Count) As String
        For i = 1 To tblQuadrantData.Rows.Count
            QuadrantData(i) = (CType(tblQuadrantData.Rows(i - 1)("Quadrant"), String))
        Next

        'set array size
        Dim FullFieldData(tblFieldDetails.Rows.Count) As String

        Dim SFullFieldData(tblReservoirAgeData.Rows.Count) As String
        Dim LFullFieldData(tblReservoirAgeData.Rows.Count) As String
        Dim MFullFieldData(tblReservoirAgeData.Rows.Count) As String

        'get full field names
        For i = 1 To tblFieldDetails.Rows.Count
            ' Proper-casing changes only the displayed text and the tag, so "ALPHA FIELD" becomes
            ' "Alpha Field" in the tree while the table keeps its own casing.
            FullFieldData(i) = StrConv((CType(tblFieldDetails.Rows(i - 1)("FieldNameFull"), String)), VbStrConv.ProperCase)
        Next

        Dim PNode As TreeNode
        Dim ChildNode As TreeNode
        Dim LocationNode As TreeNode

        ' A value of 0 gives a flat list of fields, and 1 groups fields under location and
        ' quadrant nodes. Any other value leaves the cleared tree empty, but the tree is still
        ' sorted and the charts still refresh.
        If TreeSortType = 0 Then

            For i = 1 To tblFieldDetails.Rows.Count
                PNode = FieldView.Nodes.Add(FullFieldData(i))
                With PNode
                    ' Assign the value of Tag to the names of the TreeNodes.
                    .Tag = StrConv((CType(tblFieldDetails.Rows(i - 1)("FieldNameFull"), String)), VbStrConv.ProperCase)

                    ' Image 2 marks OIL, 3 marks GAS and 4 marks any other field type. The
                    ' selected image is set to the same index so the icon does not change when a
                    ' node is selected.
                    If CType(tblFieldDetails.Rows(i - 1)("FieldType"), String) = "OIL" Then
                        PNode.ImageIndex = 2
                        PNode.SelectedImageIndex = 2

                    ElseIf CType(tblFieldDetails.Rows(i - 1)("FieldType"), String) = "GAS" Then
                        PNode.ImageIndex = 3
                        PNode.SelectedImageIndex = 3
                    Else
                        PNode.ImageIndex = 4
                        PNode.SelectedImageIndex = 4
                    End If
                End With
                ' Selects the first row, which is the alphabetically first field because of the
                ' ORDER BY in MakeParentTable.
                If i = 1 Then FieldView.SelectedNode = PNode

            Next i

        ElseIf TreeSortType = 1 Then
            Dim Location_Index As Integer
            Dim Child_Index As Integer
            Dim Quad_Index As Integer

            'cycle through locations
            For Location_Index = 1 To tblLocationData.Rows.Count
                LocationNode = FieldView.Nodes.Add((CType(tblLocationData.Rows(Location_Index - 1)("Location"), String)))
                With LocationNode
                    ' Assign the value of Tag to the names of the TreeNodes.
                    .Tag = (CType(tblLocationData.Rows(Location_Index - 1)("Location"), String))

                    LocationNode.ImageIndex = 0
                    LocationNode.SelectedImageIndex = 1
                End With

                'for each location cycle through ALL quads & add any that appear in the location
                For Quad_Index = 1 To tblQuadrantData.Rows.Count
                    ' LocationData(Location_Index) is the Location value of the same row that
                    ' created this node. A quadrant is attached under every location row whose
                    ' name equals its own Location, so duplicate location names attach it more
                    ' than once.
                    If CType(tblQuadrantData.Rows(Quad_Index - 1)("Location"), String) = LocationData(Location_Index) Then
                        'found a match
                        Dim quad As TreeNode = LocationNode.Nodes.Add("Quad " + (CType(tblQuadrantData.Rows(Quad_Index - 1)("Quadrant"), String)))
                        With quad
                            .Tag = (CType(tblQuadrantData.Rows(Quad_Index - 1)("Quadrant"), String))
                            .ImageIndex = 0
                            .SelectedImageIndex = 1
                        End With

                        ''''' then cycle through fields and add any in the right guadrant

                        For Child_Index = 1 To tblFieldDetails.Rows.Count
                            ' A field only appears in this view if its Quadrant matches a quadrant
                            ' row that itself matched a location. The loops cost locations ×
                            ' quadrants checks plus a full field scan per matched quadrant; for
                            ' example, 3 locations and 40 quadrants give 120 quadrant checks.
                            If CType(tblFieldDetails.Rows(Child_Index - 1)("Quadrant"), String) = QuadrantData(Quad_Index) Then
                                ChildNode = quad.Nodes.Add((FullFieldData(Child_Index)))
                                With ChildNode
                                    ' Assign the value of Tag to the names of the TreeNodes.
                                    .Tag = (FullFieldData(Child_Index))
                                    ' Runs for every field under the first quadrant row, so the
                                    ' last such field added ends up selected. If that quadrant has
                                    ' no fields, nothing is selected here.
                                    If Quad_Index = 1 Then FieldView.SelectedNode = ChildNode
                                End With
                                With ChildNode
                                    If CType(tblFieldDetails.Rows(Child_Index - 1)("FieldType"), String) = "OIL" Then
                                        ChildNode.ImageIndex = 2
                                        ChildNode.SelectedImageIndex = 2

                                    ElseIf CType(tblFieldDetails.Rows(Child_Index - 1)("FieldType"), String) = "GAS" Then
                                        ChildNode.ImageIndex = 3
                                        ChildNode.SelectedImageIndex = 3
                                    Else
                                        ChildNode.ImageIndex = 4
                                        ChildNode.SelectedImageIndex = 4
                                    End If
                                End With
                            End If
                        Next Child_Index
                    End If
                Next Quad_Index

            Next Location_Index
        End If

        ' Sorting by node text happens after all nodes are added, so the displayed order ignores
        ' table order. Because the text is compared as a string, "Quad 10" sorts before "Quad 2".
        FieldView.Sorted = True
        Me.Cursor = Cursors.Default
        FieldView.ExpandAll()

        'update the charts
        cboChartTime_SelectedIndexChanged(cboChartTime, New EventArgs())
        cboChartCumulative_SelectedIndexChanged(cboChartCumulative, New EventArgs())

    End Sub

#End Region 'Treeview

End Class
