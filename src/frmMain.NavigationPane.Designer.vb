Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        C1CommandLink52.SortOrder = 6
        ctmnuSaveChartTime.Icon = CType(resources.GetObject("ctmnuSaveChartTime.Icon"), System.Drawing.Icon)
        ctmnuSaveChartTime.Name = "ctmnuSaveChartTime"
        ctmnuSaveChartTime.Text = "Save Chart to File"
        ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList3.TransparentColor = System.Drawing.Color.Transparent
        ImageList3.Images.SetKeyName(0, "")
        ImageList3.Images.SetKeyName(1, "")
        ImageList3.Images.SetKeyName(2, "")
        ImageList3.Images.SetKeyName(3, "")
        ImageList3.Images.SetKeyName(4, "")
        ImageList3.Images.SetKeyName(5, "")
        ImageList3.Images.SetKeyName(6, "")
        ImageList3.Images.SetKeyName(7, "")
        ImageList3.Images.SetKeyName(8, "Stop.ico")
        ImageList3.Images.SetKeyName(9, "")
        ImageList3.Images.SetKeyName(10, "globe_info.ico")
        ImageList3.Images.SetKeyName(11, "Screen.ico")
        ImageList3.Images.SetKeyName(12, "")
        ImageList3.Images.SetKeyName(13, "")
        ImageList3.Images.SetKeyName(14, "Check.ico")
        '
        'FieldView
        '
        Me.FieldView.BackColor = System.Drawing.Color.AliceBlue
        Me.FieldView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FieldView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FieldView.ImageIndex = 0
        Me.FieldView.ImageList = Me.ImageList1
        Me.FieldView.Location = New System.Drawing.Point(0, 0)
        Me.FieldView.Name = "FieldView"
        Me.FieldView.SelectedImageIndex = 0
        Me.FieldView.Size = New System.Drawing.Size(253, 744)
        Me.FieldView.TabIndex = 12
        '
        'NavigationPane1
        '
        Me.NavigationPane1.CanCollapse = True
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel1)
        Me.NavigationPane1.Controls.Add(Me.NavigationPanePanel2)
        Me.NavigationPane1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NavigationPane1.Images = Me.ImageList3
        Me.NavigationPane1.ItemPaddingBottom = 2
        Me.NavigationPane1.ItemPaddingTop = 2
        Me.NavigationPane1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnItemTreeView, Me.btnItemOptions})
        Me.NavigationPane1.Location = New System.Drawing.Point(0, 51)
        Me.NavigationPane1.Name = "NavigationPane1"
        Me.NavigationPane1.Padding = New System.Windows.Forms.Padding(1)
        Me.NavigationPane1.Size = New System.Drawing.Size(255, 802)
        Me.NavigationPane1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TabIndex = 15
        '
        'NavigationPane1.TitlePanel
        '
        Me.NavigationPane1.TitlePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPane1.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavigationPane1.TitlePanel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationPane1.TitlePanel.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPane1.TitlePanel.Name = "panelTitle"
        Me.NavigationPane1.TitlePanel.Size = New System.Drawing.Size(253, 24)
        '
        '
        '
        Me.NavigationPane1.TitlePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.NavigationPane1.TitlePanel.Style.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.NavigationPane1.TitlePanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPane1.TitlePanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.NavigationPane1.TitlePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.NavigationPane1.TitlePanel.Style.GradientAngle = 90
        Me.NavigationPane1.TitlePanel.Style.MarginLeft = 4
        Me.NavigationPane1.TitlePanel.TabIndex = 0
        Me.NavigationPane1.TitlePanel.Text = "Fields Tree View"
        '
        'NavigationPanePanel1
        '
        Me.NavigationPanePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel1.Controls.Add(Me.FieldView)
        Me.NavigationPanePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel1.Location = New System.Drawing.Point(1, 25)
        Me.NavigationPanePanel1.Name = "NavigationPanePanel1"
        Me.NavigationPanePanel1.ParentItem = Me.btnItemTreeView
        Me.NavigationPanePanel1.Size = New System.Drawing.Size(253, 744)
        '
        '
        '
        Me.NavigationPanePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel1.Style.GradientAngle = 90
        Me.NavigationPanePanel1.TabIndex = 2
        '
        'btnItemTreeView
        '
        Me.btnItemTreeView.Checked = True
        Me.btnItemTreeView.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btnItemTreeView.ImageIndex = 9
        Me.btnItemTreeView.Name = "btnItemTreeView"
        Me.btnItemTreeView.OptionGroup = "navBar"
        Me.btnItemTreeView.Text = "Fields Tree View"
        Me.btnItemTreeView.Tooltip = "Fields Tree View"
        '
        'NavigationPanePanel2
        '
        Me.NavigationPanePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.NavigationPanePanel2.Controls.Add(Me.AdvPropertyGrid1)
        Me.NavigationPanePanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationPanePanel2.Location = New System.Drawing.Point(1, 1)
        Me.NavigationPanePanel2.Name = "NavigationPanePanel2"
        Me.NavigationPanePanel2.ParentItem = Me.btnItemOptions
        Me.NavigationPanePanel2.Size = New System.Drawing.Size(253, 800)
        '
        '
        '
        Me.NavigationPanePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.NavigationPanePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.NavigationPanePanel2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.NavigationPanePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.NavigationPanePanel2.Style.GradientAngle = 90
        Me.NavigationPanePanel2.TabIndex = 3
        '
        'AdvPropertyGrid1
        '
        Me.AdvPropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdvPropertyGrid1.GridLinesColor = System.Drawing.Color.WhiteSmoke
        Me.AdvPropertyGrid1.HelpType = DevComponents.DotNetBar.ePropertyGridHelpType.HelpHidden
        Me.AdvPropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.AdvPropertyGrid1.Name = "AdvPropertyGrid1"
        Me.AdvPropertyGrid1.PropertySort = DevComponents.DotNetBar.ePropertySort.Categorized
        Me.AdvPropertyGrid1.SearchBoxVisible = False
        Me.AdvPropertyGrid1.Size = New System.Drawing.Size(253, 800)
        Me.AdvPropertyGrid1.TabIndex = 0
        Me.AdvPropertyGrid1.Text = "AdvPropertyGrid1"
        Me.AdvPropertyGrid1.ToolbarVisible = False
        '
        'btnItemOptions
        '
        Me.btnItemOptions.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.btnItemOptions.ImageIndex = 14
        Me.btnItemOptions.Name = "btnItemOptions"
        Me.btnItemOptions.OptionGroup = "navBar"
        Me.btnItemOptions.Text = "Application Options"
        Me.btnItemOptions.Tooltip = "Application Options"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.TabControlMain)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx1.Location = New System.Drawing.Point(255, 51)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1019, 802)
        '
        '
        '
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 16
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1274, 875)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.NavigationPane1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.c1Ribbon1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "UKFields - UK Oil and Gas Field Production Analysis Software"
        CType(Me.c1Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlMain.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.TabControlPanel1.PerformLayout()
        CType(Me.TabInputData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInputData.ResumeLayout(False)
        Me.TabPanelGradients.ResumeLayout(False)
        CType(Me.gridImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPanelLogs.ResumeLayout(False)
        CType(Me.gridImportWells, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel2.ResumeLayout(False)
        Me.TabControlPanel2.PerformLayout()
        Me.grpPrediction.ResumeLayout(False)
        Me.grpPrediction.PerformLayout()
        Me.grpDeclineFit.ResumeLayout(False)
        Me.grpDeclineFit.PerformLayout()
        CType(Me.chartTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel3.ResumeLayout(False)
        Me.TabControlPanel3.PerformLayout()
        Me.grpWaterProduction.ResumeLayout(False)
        Me.grpWaterProduction.PerformLayout()
        Me.grpCustomise.ResumeLayout(False)
        CType(Me.udLate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udEarly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCumulative.ResumeLayout(False)
        Me.grpCumulative.PerformLayout()
        CType(Me.chartCumulative, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPanel5.ResumeLayout(False)
        CType(Me.TabControlPredictionTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlPredictionTables.ResumeLayout(False)
        Me.TabPanelSetup.ResumeLayout(False)
        Me.grpCumulativePred.ResumeLayout(False)
        Me.grpCumulativePred.PerformLayout()
        Me.grpRateTimePred.ResumeLayout(False)
        Me.grpRateTimePred.PerformLayout()
        Me.TabPanelPredictionCharts.ResumeLayout(False)
        Me.TabPanelPredictionCharts.PerformLayout()
        CType(Me.chartPrediction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPanelPredictionTables.ResumeLayout(False)
        CType(Me.gridPrediction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPanelOil.ResumeLayout(False)
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavigationPane1.ResumeLayout(False)
        Me.NavigationPanePanel1.ResumeLayout(False)
        Me.NavigationPanePanel2.ResumeLayout(False)
        CType(Me.AdvPropertyGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
