Partial Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim ChartArea1 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend1 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        '
        'TabControlPanel2
        '
        Me.TabControlPanel2.Size = New System.Drawing.Size(1019, 780)
        Me.TabControlPanel2.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel2.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel2.Style.GradientAngle = 90
        Me.TabControlPanel2.TabIndex = 2
        Me.TabControlPanel2.TabItem = Me.TabItem2
        Me.TabControlPanel2.Text = "Time Analysis"
        '
        'txtBw
        '
        Me.txtBw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBw.Location = New System.Drawing.Point(909, 661)
        Me.txtBw.Name = "txtBw"
        Me.txtBw.Size = New System.Drawing.Size(100, 20)
        Me.txtBw.TabIndex = 14
        '
        'lblBw
        '
        Me.lblBw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBw.BackColor = System.Drawing.Color.Transparent
        Me.lblBw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBw.Location = New System.Drawing.Point(804, 661)
        Me.lblBw.Name = "lblBw"
        Me.lblBw.Size = New System.Drawing.Size(100, 21)
        Me.lblBw.TabIndex = 35
        Me.lblBw.Text = "Bw (Water FVF)"
        Me.lblBw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBo
        '
        Me.txtBo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBo.Location = New System.Drawing.Point(909, 636)
        Me.txtBo.Name = "txtBo"
        Me.txtBo.Size = New System.Drawing.Size(100, 20)
        Me.txtBo.TabIndex = 13
        '
        'lblBo
        '
        Me.lblBo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBo.BackColor = System.Drawing.Color.Transparent
        Me.lblBo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBo.Location = New System.Drawing.Point(804, 636)
        Me.lblBo.Name = "lblBo"
        Me.lblBo.Size = New System.Drawing.Size(100, 21)
        Me.lblBo.TabIndex = 34
        Me.lblBo.Text = "Bo (Oil FVF)"
        Me.lblBo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUltRecovery
        '
        Me.txtUltRecovery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUltRecovery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltRecovery.Location = New System.Drawing.Point(804, 608)
        Me.txtUltRecovery.Name = "txtUltRecovery"
        Me.txtUltRecovery.Size = New System.Drawing.Size(205, 20)
        Me.txtUltRecovery.TabIndex = 12
        Me.txtUltRecovery.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUltRecovery
        '
        Me.lblUltRecovery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUltRecovery.BackColor = System.Drawing.Color.Transparent
        Me.lblUltRecovery.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUltRecovery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltRecovery.Location = New System.Drawing.Point(804, 583)
        Me.lblUltRecovery.Name = "lblUltRecovery"
        Me.lblUltRecovery.Size = New System.Drawing.Size(205, 21)
        Me.lblUltRecovery.TabIndex = 33
        Me.lblUltRecovery.Text = "Ultimate Recovery [mmstb]"
        Me.lblUltRecovery.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSaveTimeForecast
        '
        Me.btnSaveTimeForecast.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveTimeForecast.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveTimeForecast.Location = New System.Drawing.Point(804, 690)
        Me.btnSaveTimeForecast.Name = "btnSaveTimeForecast"
        Me.btnSaveTimeForecast.Size = New System.Drawing.Size(205, 30)
        Me.btnSaveTimeForecast.TabIndex = 15
        Me.btnSaveTimeForecast.Text = "Save Forecast"
        Me.btnSaveTimeForecast.UseVisualStyleBackColor = True
        '
        'txtFieldName2
        '
        Me.txtFieldName2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFieldName2.Location = New System.Drawing.Point(804, 38)
        Me.txtFieldName2.Name = "txtFieldName2"
        Me.txtFieldName2.Size = New System.Drawing.Size(205, 20)
        Me.txtFieldName2.TabIndex = 0
        Me.txtFieldName2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFieldName2
        '
        Me.lblFieldName2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFieldName2.BackColor = System.Drawing.Color.Transparent
        Me.lblFieldName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFieldName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldName2.Location = New System.Drawing.Point(804, 13)
        Me.lblFieldName2.Name = "lblFieldName2"
        Me.lblFieldName2.Size = New System.Drawing.Size(205, 21)
        Me.lblFieldName2.TabIndex = 32
        Me.lblFieldName2.Text = "Field Name"
        Me.lblFieldName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpPrediction
        '
        Me.grpPrediction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPrediction.BackColor = System.Drawing.Color.Transparent
        Me.grpPrediction.Controls.Add(Me.cboPredQpi)
        Me.grpPrediction.Controls.Add(Me.lblQpi)
        Me.grpPrediction.Controls.Add(Me.txtDeclQa)
        Me.grpPrediction.Controls.Add(Me.txtTa)
        Me.grpPrediction.Controls.Add(Me.lblTa)
        Me.grpPrediction.Controls.Add(Me.lblDeclQa)
        Me.grpPrediction.Controls.Add(Me.btnPredict)
        Me.grpPrediction.Controls.Add(Me.txtNpa)
        Me.grpPrediction.Controls.Add(Me.lblNpa)
        Me.grpPrediction.Location = New System.Drawing.Point(804, 392)
        Me.grpPrediction.Name = "grpPrediction"
        Me.grpPrediction.Size = New System.Drawing.Size(205, 185)
        Me.grpPrediction.TabIndex = 11
        Me.grpPrediction.TabStop = False
        Me.grpPrediction.Text = "Prediction"
        '
        'cboPredQpi
        '
        Me.cboPredQpi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPredQpi.Location = New System.Drawing.Point(8, 45)
        Me.cboPredQpi.Name = "cboPredQpi"
        Me.cboPredQpi.Size = New System.Drawing.Size(189, 21)
        Me.cboPredQpi.TabIndex = 0
        '
        'lblQpi
        '
        Me.lblQpi.BackColor = System.Drawing.Color.Transparent
        Me.lblQpi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQpi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQpi.Location = New System.Drawing.Point(8, 20)
        Me.lblQpi.Name = "lblQpi"
        Me.lblQpi.Size = New System.Drawing.Size(189, 21)
        Me.lblQpi.TabIndex = 6
        Me.lblQpi.Text = "Initial Rate"
        Me.lblQpi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDeclQa
        '
        Me.txtDeclQa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclQa.Location = New System.Drawing.Point(112, 72)
        Me.txtDeclQa.Name = "txtDeclQa"
        Me.txtDeclQa.Size = New System.Drawing.Size(85, 20)
        Me.txtDeclQa.TabIndex = 1
        '
        'txtTa
        '
        Me.txtTa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTa.Location = New System.Drawing.Point(112, 155)
        Me.txtTa.Name = "txtTa"
        Me.txtTa.Size = New System.Drawing.Size(85, 20)
        Me.txtTa.TabIndex = 4
        '
        'lblTa
        '
        Me.lblTa.BackColor = System.Drawing.Color.Transparent
        Me.lblTa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTa.Location = New System.Drawing.Point(8, 155)
        Me.lblTa.Name = "lblTa"
        Me.lblTa.Size = New System.Drawing.Size(100, 21)
        Me.lblTa.TabIndex = 9
        Me.lblTa.Text = "Abandonment Date"
        Me.lblTa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeclQa
        '
        Me.lblDeclQa.BackColor = System.Drawing.Color.Transparent
        Me.lblDeclQa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeclQa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeclQa.Location = New System.Drawing.Point(8, 72)
        Me.lblDeclQa.Name = "lblDeclQa"
        Me.lblDeclQa.Size = New System.Drawing.Size(100, 21)
        Me.lblDeclQa.TabIndex = 7
        Me.lblDeclQa.Text = "Abandonment Rate"
        Me.lblDeclQa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPredict
        '
        Me.btnPredict.BackColor = System.Drawing.SystemColors.Control
        Me.btnPredict.Location = New System.Drawing.Point(8, 100)
        Me.btnPredict.Name = "btnPredict"
        Me.btnPredict.Size = New System.Drawing.Size(189, 25)
        Me.btnPredict.TabIndex = 2
        Me.btnPredict.Text = "Predict"
        Me.btnPredict.UseVisualStyleBackColor = True
        '
        'txtNpa
        '
        Me.txtNpa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNpa.Location = New System.Drawing.Point(112, 130)
        Me.txtNpa.Name = "txtNpa"
        Me.txtNpa.Size = New System.Drawing.Size(85, 20)
        Me.txtNpa.TabIndex = 3
        '
        'lblNpa
        '
        Me.lblNpa.BackColor = System.Drawing.Color.Transparent
        Me.lblNpa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNpa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNpa.Location = New System.Drawing.Point(8, 130)
        Me.lblNpa.Name = "lblNpa"
        Me.lblNpa.Size = New System.Drawing.Size(100, 21)
        Me.lblNpa.TabIndex = 8
        Me.lblNpa.Text = "Cumulative (Npa)"
        Me.lblNpa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboChartTime
        '
        Me.cboChartTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboChartTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChartTime.Location = New System.Drawing.Point(584, 744)
        Me.cboChartTime.Name = "cboChartTime"
        Me.cboChartTime.Size = New System.Drawing.Size(215, 21)
        Me.cboChartTime.TabIndex = 17
        '
        'lblChartTime
        '
        Me.lblChartTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChartTime.BackColor = System.Drawing.Color.Transparent
        Me.lblChartTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChartTime.Location = New System.Drawing.Point(419, 744)
        Me.lblChartTime.Name = "lblChartTime"
        Me.lblChartTime.Size = New System.Drawing.Size(160, 23)
        Me.lblChartTime.TabIndex = 16
        Me.lblChartTime.Text = "Select Chart to Display"
        Me.lblChartTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpDeclineFit
        '
        Me.grpDeclineFit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpDeclineFit.BackColor = System.Drawing.Color.Transparent
        Me.grpDeclineFit.Controls.Add(Me.cboRoot)
        Me.grpDeclineFit.Controls.Add(Me.lblRoot)
        Me.grpDeclineFit.Controls.Add(Me.lblDeclA)
        Me.grpDeclineFit.Controls.Add(Me.txtDecln)
        Me.grpDeclineFit.Controls.Add(Me.txtDeclA)
        Me.grpDeclineFit.Controls.Add(Me.lblDecln)
        Me.grpDeclineFit.Controls.Add(Me.btnCalcDecRate)
        Me.grpDeclineFit.Controls.Add(Me.txtTime)
        Me.grpDeclineFit.Controls.Add(Me.lblTime)
        Me.grpDeclineFit.Controls.Add(Me.txtNp)
        Me.grpDeclineFit.Controls.Add(Me.lblNp)
        Me.grpDeclineFit.Controls.Add(Me.txtQf)
        Me.grpDeclineFit.Controls.Add(Me.lblQf)
        Me.grpDeclineFit.Controls.Add(Me.txtQi)
        Me.grpDeclineFit.Controls.Add(Me.lblQi)
        Me.grpDeclineFit.Controls.Add(Me.rdoDecline3)
        Me.grpDeclineFit.Controls.Add(Me.rdoDecline2)
        Me.grpDeclineFit.Controls.Add(Me.rdoDecline1)
        Me.grpDeclineFit.Location = New System.Drawing.Point(804, 66)
        Me.grpDeclineFit.Name = "grpDeclineFit"
        Me.grpDeclineFit.Size = New System.Drawing.Size(205, 320)
        Me.grpDeclineFit.TabIndex = 10
        Me.grpDeclineFit.TabStop = False
        Me.grpDeclineFit.Text = "Decline Fit"
        '
        'cboRoot
        '
        Me.cboRoot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoot.Enabled = False
        Me.cboRoot.Location = New System.Drawing.Point(112, 216)
        Me.cboRoot.Name = "cboRoot"
        Me.cboRoot.Size = New System.Drawing.Size(85, 21)
        Me.cboRoot.TabIndex = 8
        '
        'lblRoot
        '
        Me.lblRoot.BackColor = System.Drawing.Color.Transparent
        Me.lblRoot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRoot.Enabled = False
        Me.lblRoot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRoot.Location = New System.Drawing.Point(8, 216)
        Me.lblRoot.Name = "lblRoot"
        Me.lblRoot.Size = New System.Drawing.Size(100, 21)
        Me.lblRoot.TabIndex = 17
        Me.lblRoot.Text = "Root"
        Me.lblRoot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeclA
        '
        Me.lblDeclA.BackColor = System.Drawing.Color.Transparent
        Me.lblDeclA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeclA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeclA.Location = New System.Drawing.Point(8, 266)
        Me.lblDeclA.Name = "lblDeclA"
        Me.lblDeclA.Size = New System.Drawing.Size(189, 21)
        Me.lblDeclA.TabIndex = 19
        Me.lblDeclA.Text = "Decline Rate (a)"
        Me.lblDeclA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDecln
        '
        Me.txtDecln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDecln.Location = New System.Drawing.Point(112, 241)
        Me.txtDecln.Name = "txtDecln"
        Me.txtDecln.Size = New System.Drawing.Size(85, 20)
        Me.txtDecln.TabIndex = 9
        '
        'txtDeclA
        '
        Me.txtDeclA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclA.Location = New System.Drawing.Point(8, 291)
        Me.txtDeclA.Name = "txtDeclA"
        Me.txtDeclA.Size = New System.Drawing.Size(189, 20)
        Me.txtDeclA.TabIndex = 10
        '
        'lblDecln
        '
        Me.lblDecln.BackColor = System.Drawing.Color.Transparent
        Me.lblDecln.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDecln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecln.Location = New System.Drawing.Point(8, 241)
        Me.lblDecln.Name = "lblDecln"
        Me.lblDecln.Size = New System.Drawing.Size(100, 21)
        Me.lblDecln.TabIndex = 18
        Me.lblDecln.Text = "Exponent (n)"
        Me.lblDecln.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCalcDecRate
        '
        Me.btnCalcDecRate.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalcDecRate.Location = New System.Drawing.Point(8, 184)
        Me.btnCalcDecRate.Name = "btnCalcDecRate"
        Me.btnCalcDecRate.Size = New System.Drawing.Size(189, 25)
        Me.btnCalcDecRate.TabIndex = 7
        Me.btnCalcDecRate.Text = "Fit Decline Rate"
        Me.btnCalcDecRate.UseVisualStyleBackColor = True
        '
        'txtTime
        '
        Me.txtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTime.Location = New System.Drawing.Point(112, 132)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(85, 20)
        Me.txtTime.TabIndex = 5
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(8, 132)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(100, 21)
        Me.lblTime.TabIndex = 15
        Me.lblTime.Text = "Time [days]"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNp
        '
        Me.txtNp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNp.Location = New System.Drawing.Point(112, 157)
        Me.txtNp.Name = "txtNp"
        Me.txtNp.Size = New System.Drawing.Size(85, 20)
        Me.txtNp.TabIndex = 6
        '
        'lblNp
        '
        Me.lblNp.BackColor = System.Drawing.Color.Transparent
        Me.lblNp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNp.Location = New System.Drawing.Point(8, 157)
        Me.lblNp.Name = "lblNp"
        Me.lblNp.Size = New System.Drawing.Size(100, 21)
        Me.lblNp.TabIndex = 16
        Me.lblNp.Text = "Cumulative (Np)"
        Me.lblNp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQf
        '
        Me.txtQf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQf.Location = New System.Drawing.Point(112, 107)
        Me.txtQf.Name = "txtQf"
        Me.txtQf.Size = New System.Drawing.Size(85, 20)
        Me.txtQf.TabIndex = 4
        '
        'lblQf
        '
        Me.lblQf.BackColor = System.Drawing.Color.Transparent
        Me.lblQf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQf.Location = New System.Drawing.Point(8, 107)
        Me.lblQf.Name = "lblQf"
        Me.lblQf.Size = New System.Drawing.Size(100, 21)
        Me.lblQf.TabIndex = 14
        Me.lblQf.Text = "Final Rate (qf)"
        Me.lblQf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQi
        '
        Me.txtQi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQi.Location = New System.Drawing.Point(112, 82)
        Me.txtQi.Name = "txtQi"
        Me.txtQi.Size = New System.Drawing.Size(85, 20)
        Me.txtQi.TabIndex = 3
        '
        'lblQi
        '
        Me.lblQi.BackColor = System.Drawing.Color.Transparent
        Me.lblQi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQi.Location = New System.Drawing.Point(8, 82)
        Me.lblQi.Name = "lblQi"
        Me.lblQi.Size = New System.Drawing.Size(100, 21)
        Me.lblQi.TabIndex = 13
        Me.lblQi.Text = "Initial Rate (qi)"
        Me.lblQi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoDecline3
        '
        Me.rdoDecline3.Location = New System.Drawing.Point(12, 58)
        Me.rdoDecline3.Name = "rdoDecline3"
        Me.rdoDecline3.Size = New System.Drawing.Size(185, 20)
        Me.rdoDecline3.TabIndex = 2
        Me.rdoDecline3.Text = "Hyperbolic"
        '
        'rdoDecline2
        '
        Me.rdoDecline2.Location = New System.Drawing.Point(12, 38)
        Me.rdoDecline2.Name = "rdoDecline2"
        Me.rdoDecline2.Size = New System.Drawing.Size(185, 20)
        Me.rdoDecline2.TabIndex = 1
        Me.rdoDecline2.Text = "Harmonic"
        '
        'rdoDecline1
        '
        Me.rdoDecline1.Checked = True
        Me.rdoDecline1.Location = New System.Drawing.Point(12, 18)
        Me.rdoDecline1.Name = "rdoDecline1"
        Me.rdoDecline1.Size = New System.Drawing.Size(185, 20)
        Me.rdoDecline1.TabIndex = 0
        Me.rdoDecline1.TabStop = True
        Me.rdoDecline1.Text = "Exponential"
        '
        'chartTime
        '
        Me.chartTime.AlwaysRecreateHotregions = True
        Me.chartTime.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.C1CommandHolder1.SetC1ContextMenu(Me.chartTime, Me.ctmnuChartTime)
        ChartArea1.AxisX.LabelStyle.Interval = 0
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.Interval = 0
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.Interval = 0
        ChartArea1.AxisX.MajorTickMark.IntervalOffset = 0
        ChartArea1.AxisX.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.LabelStyle.Interval = 0
        ChartArea1.AxisX2.LabelStyle.IntervalOffset = 0
        ChartArea1.AxisX2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.MajorGrid.Interval = 0
        ChartArea1.AxisX2.MajorGrid.IntervalOffset = 0
        ChartArea1.AxisX2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.MajorTickMark.Interval = 0
        ChartArea1.AxisX2.MajorTickMark.IntervalOffset = 0
        ChartArea1.AxisX2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisX2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.LabelStyle.Interval = 0
        ChartArea1.AxisY.LabelStyle.IntervalOffset = 0
        ChartArea1.AxisY.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorGrid.Interval = 0
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 0
        ChartArea1.AxisY.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorTickMark.Interval = 0
        ChartArea1.AxisY.MajorTickMark.IntervalOffset = 0
        ChartArea1.AxisY.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.LabelStyle.Interval = 0
        ChartArea1.AxisY2.LabelStyle.IntervalOffset = 0
        ChartArea1.AxisY2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorGrid.Interval = 0
        ChartArea1.AxisY2.MajorGrid.IntervalOffset = 0
        ChartArea1.AxisY2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorTickMark.Interval = 0
        ChartArea1.AxisY2.MajorTickMark.IntervalOffset = 0
        ChartArea1.AxisY2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.AxisY2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 82.6787!
        ChartArea1.InnerPlotPosition.Width = 82.18141!
        ChartArea1.InnerPlotPosition.X = 10.02632!
        ChartArea1.InnerPlotPosition.Y = 4.30652!
        ChartArea1.Name = "Default"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 85.33575!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 3.0!
        Me.chartTime.ChartAreas.Add(ChartArea1)
        Legend1.Alignment = System.Drawing.StringAlignment.Center
        Legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend1.LegendStyle = Dundas.Charting.WinControl.LegendStyle.Row
        Legend1.Name = "Default"
        Legend1.Position.Auto = False
        Legend1.Position.Height = 5.664251!
        Legend1.Position.Width = 45.34972!
        Legend1.Position.X = 27.32514!
        Legend1.Position.Y = 91.33575!
        Me.chartTime.Legends.Add(Legend1)
        Me.chartTime.Location = New System.Drawing.Point(10, 13)
        Me.chartTime.Name = "chartTime"
        Me.chartTime.Palette = Dundas.Charting.WinControl.ChartColorPalette.Light
        Me.chartTime.Size = New System.Drawing.Size(789, 726)
        Me.chartTime.TabIndex = 20
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "Time Analysis"
        '
        'TabControlPanel3
        '
        Me.TabControlPanel3.Controls.Add(Me.grpWaterProduction)
        Me.TabControlPanel3.Controls.Add(Me.grpCustomise)
        Me.TabControlPanel3.Controls.Add(Me.txtInPlace)
        Me.TabControlPanel3.Controls.Add(Me.lblInPlace)
        Me.TabControlPanel3.Controls.Add(Me.btnSaveForecast)
        Me.TabControlPanel3.Controls.Add(Me.grpCumulative)
        Me.TabControlPanel3.Controls.Add(Me.cboChartCumulative)
        Me.TabControlPanel3.Controls.Add(Me.lblChartCumulative)
        Me.TabControlPanel3.Controls.Add(Me.chartCumulative)
        Me.TabControlPanel3.Controls.Add(Me.txtFieldName3)
        Me.TabControlPanel3.Controls.Add(Me.lblFieldName3)
        Me.TabControlPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel3.Location = New System.Drawing.Point(0, 22)
        Me.TabControlPanel3.Name = "TabControlPanel3"
        Me.TabControlPanel3.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel3.Size = New System.Drawing.Size(1019, 780)
        Me.TabControlPanel3.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabControlPanel3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.TabControlPanel3.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
                    Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel3.Style.GradientAngle = 90
        Me.TabControlPanel3.TabIndex = 3
        Me.TabControlPanel3.TabItem = Me.TabItem5
        Me.TabControlPanel3.Text = "Cumulative Analysis"
        '
        'grpWaterProduction
        '
        Me.grpWaterProduction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpWaterProduction.BackColor = System.Drawing.Color.Transparent
        Me.grpWaterProduction.Controls.Add(Me.lblAbandfw)
        Me.grpWaterProduction.Controls.Add(Me.txtAbandfw)
        Me.grpWaterProduction.Controls.Add(Me.lblRF)
        Me.grpWaterProduction.Controls.Add(Me.txtRF)
        Me.grpWaterProduction.Enabled = False
        Me.grpWaterProduction.Location = New System.Drawing.Point(804, 405)
        Me.grpWaterProduction.Name = "grpWaterProduction"
        Me.grpWaterProduction.Size = New System.Drawing.Size(205, 80)
        Me.grpWaterProduction.TabIndex = 26
        Me.grpWaterProduction.TabStop = False
        Me.grpWaterProduction.Text = "Watercut v's Np/N"
        '
        'lblAbandfw
        '
        Me.lblAbandfw.BackColor = System.Drawing.Color.Transparent
        Me.lblAbandfw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAbandfw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbandfw.Location = New System.Drawing.Point(8, 47)
        Me.lblAbandfw.Name = "lblAbandfw"
        Me.lblAbandfw.Size = New System.Drawing.Size(125, 21)
        Me.lblAbandfw.TabIndex = 3
        Me.lblAbandfw.Text = "Abandonment fw [%]"
        Me.lblAbandfw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAbandfw
        '
        Me.txtAbandfw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAbandfw.Location = New System.Drawing.Point(137, 47)
        Me.txtAbandfw.Name = "txtAbandfw"
        Me.txtAbandfw.Size = New System.Drawing.Size(60, 20)
        Me.txtAbandfw.TabIndex = 1
        '
        'lblRF
        '
        Me.lblRF.BackColor = System.Drawing.Color.Transparent
        Me.lblRF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRF.Location = New System.Drawing.Point(8, 22)
        Me.lblRF.Name = "lblRF"
        Me.lblRF.Size = New System.Drawing.Size(125, 21)
        Me.lblRF.TabIndex = 2
        Me.lblRF.Text = "Recovery Factor [%]"
        Me.lblRF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRF
        '
        Me.txtRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRF.Location = New System.Drawing.Point(137, 22)
        Me.txtRF.Name = "txtRF"
        Me.txtRF.Size = New System.Drawing.Size(60, 20)
        Me.txtRF.TabIndex = 0
        '
        'grpCustomise
        '
        Me.grpCustomise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCustomise.BackColor = System.Drawing.Color.Transparent
        Me.grpCustomise.Controls.Add(Me.lblLateCurve)
        Me.grpCustomise.Controls.Add(Me.udLate)
        Me.grpCustomise.Controls.Add(Me.lblEarlyCurve)
        Me.grpCustomise.Controls.Add(Me.udEarly)
        Me.grpCustomise.Location = New System.Drawing.Point(804, 491)
        Me.grpCustomise.Name = "grpCustomise"
        Me.grpCustomise.Size = New System.Drawing.Size(205, 80)
        Me.grpCustomise.TabIndex = 27
        Me.grpCustomise.TabStop = False
        Me.grpCustomise.Text = "Customise Curve"
        '
        'lblLateCurve
        '
        Me.lblLateCurve.BackColor = System.Drawing.Color.Transparent
        Me.lblLateCurve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLateCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLateCurve.Location = New System.Drawing.Point(8, 47)
        Me.lblLateCurve.Name = "lblLateCurve"
        Me.lblLateCurve.Size = New System.Drawing.Size(100, 21)
        Me.lblLateCurve.TabIndex = 3
        Me.lblLateCurve.Text = "Late Curvature"
        Me.lblLateCurve.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udLate
        '
        Me.udLate.Location = New System.Drawing.Point(112, 47)
        Me.udLate.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udLate.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.udLate.Name = "udLate"
        Me.udLate.Size = New System.Drawing.Size(85, 20)
        Me.udLate.TabIndex = 1
        Me.udLate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEarlyCurve
        '
        Me.lblEarlyCurve.BackColor = System.Drawing.Color.Transparent
        Me.lblEarlyCurve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEarlyCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEarlyCurve.Location = New System.Drawing.Point(8, 22)
        Me.lblEarlyCurve.Name = "lblEarlyCurve"
        Me.lblEarlyCurve.Size = New System.Drawing.Size(100, 21)
        Me.lblEarlyCurve.TabIndex = 2
        Me.lblEarlyCurve.Text = "Early Curvature"
        Me.lblEarlyCurve.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udEarly
        '
        Me.udEarly.Location = New System.Drawing.Point(112, 22)
        Me.udEarly.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.udEarly.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.udEarly.Name = "udEarly"
        Me.udEarly.Size = New System.Drawing.Size(85, 20)
        Me.udEarly.TabIndex = 0
        Me.udEarly.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInPlace
        '
        Me.txtInPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInPlace.Location = New System.Drawing.Point(804, 379)
        Me.txtInPlace.Name = "txtInPlace"
        Me.txtInPlace.Size = New System.Drawing.Size(205, 20)
        Me.txtInPlace.TabIndex = 25
        Me.txtInPlace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInPlace
        '
        Me.lblInPlace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInPlace.BackColor = System.Drawing.Color.Transparent
        Me.lblInPlace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInPlace.Location = New System.Drawing.Point(804, 354)
        Me.lblInPlace.Name = "lblInPlace"
        Me.lblInPlace.Size = New System.Drawing.Size(205, 21)
        Me.lblInPlace.TabIndex = 28
        Me.lblInPlace.Text = "STOIIP [MMstb]"
        Me.lblInPlace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSaveForecast
        '
        Me.btnSaveForecast.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveForecast.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveForecast.Location = New System.Drawing.Point(804, 579)
        Me.btnSaveForecast.Name = "btnSaveForecast"
        Me.btnSaveForecast.Size = New System.Drawing.Size(205, 30)
        Me.btnSaveForecast.TabIndex = 29
        Me.btnSaveForecast.Text = "Save Forecast"
        Me.btnSaveForecast.UseVisualStyleBackColor = True
        '
        'grpCumulative
        '
        Me.grpCumulative.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCumulative.BackColor = System.Drawing.Color.Transparent
        Me.grpCumulative.Controls.Add(Me.chkLogRegression)
        Me.grpCumulative.Controls.Add(Me.txtXIntercept)
        Me.grpCumulative.Controls.Add(Me.lblXIntercept)
        Me.grpCumulative.Controls.Add(Me.lblPrediction)
        Me.grpCumulative.Controls.Add(Me.cboInitial)
        Me.grpCumulative.Controls.Add(Me.lblInitial)
        Me.grpCumulative.Controls.Add(Me.txtFinal)
        Me.grpCumulative.Controls.Add(Me.lblFinal)
        Me.grpCumulative.Controls.Add(Me.txtIntercept)
        Me.grpCumulative.Controls.Add(Me.txtGradient)
        Me.grpCumulative.Controls.Add(Me.lblGradient)
        Me.grpCumulative.Controls.Add(Me.lblIntercept)
        Me.grpCumulative.Controls.Add(Me.btnPredict2)
        Me.grpCumulative.Controls.Add(Me.txtNpa2)
        Me.grpCumulative.Controls.Add(Me.lblNpa2)
        Me.grpCumulative.Location = New System.Drawing.Point(804, 66)
        Me.grpCumulative.Name = "grpCumulative"
        Me.grpCumulative.Size = New System.Drawing.Size(205, 282)
        Me.grpCumulative.TabIndex = 24
        Me.grpCumulative.TabStop = False
        Me.grpCumulative.Text = "Oil Rate"
        '
        'chkLogRegression
        '
        Me.chkLogRegression.Location = New System.Drawing.Point(12, 18)
        Me.chkLogRegression.Name = "chkLogRegression"
        Me.chkLogRegression.Size = New System.Drawing.Size(185, 20)
        Me.chkLogRegression.TabIndex = 0
        Me.chkLogRegression.Text = "Log Y Fit"
        '
        'txtXIntercept
        '
        Me.txtXIntercept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXIntercept.Location = New System.Drawing.Point(112, 92)
        Me.txtXIntercept.Name = "txtXIntercept"
        Me.txtXIntercept.Size = New System.Drawing.Size(85, 20)
        Me.txtXIntercept.TabIndex = 3
        '
        'lblXIntercept
        '
        Me.lblXIntercept.BackColor = System.Drawing.Color.Transparent
        Me.lblXIntercept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblXIntercept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXIntercept.Location = New System.Drawing.Point(8, 92)
        Me.lblXIntercept.Name = "lblXIntercept"
        Me.lblXIntercept.Size = New System.Drawing.Size(100, 21)
        Me.lblXIntercept.TabIndex = 12
        Me.lblXIntercept.Text = "X Intercept"
        Me.lblXIntercept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPrediction
        '
        Me.lblPrediction.BackColor = System.Drawing.Color.Transparent
        Me.lblPrediction.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrediction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrediction.Location = New System.Drawing.Point(8, 120)
        Me.lblPrediction.Name = "lblPrediction"
        Me.lblPrediction.Size = New System.Drawing.Size(189, 21)
        Me.lblPrediction.TabIndex = 13
        Me.lblPrediction.Text = "Prediction"
        Me.lblPrediction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboInitial
        '
        Me.cboInitial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInitial.Location = New System.Drawing.Point(8, 170)
        Me.cboInitial.Name = "cboInitial"
        Me.cboInitial.Size = New System.Drawing.Size(189, 21)
        Me.cboInitial.TabIndex = 4
        '
        'lblInitial
        '
        Me.lblInitial.BackColor = System.Drawing.Color.Transparent
        Me.lblInitial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInitial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInitial.Location = New System.Drawing.Point(8, 145)
        Me.lblInitial.Name = "lblInitial"
        Me.lblInitial.Size = New System.Drawing.Size(189, 21)
        Me.lblInitial.TabIndex = 14
        Me.lblInitial.Text = "Initial Value"
        Me.lblInitial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFinal
        '
        Me.txtFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinal.Location = New System.Drawing.Point(112, 197)
        Me.txtFinal.Name = "txtFinal"
        Me.txtFinal.Size = New System.Drawing.Size(85, 20)
        Me.txtFinal.TabIndex = 5
        '
        'lblFinal
        '
        Me.lblFinal.BackColor = System.Drawing.Color.Transparent
        Me.lblFinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinal.Location = New System.Drawing.Point(8, 197)
        Me.lblFinal.Name = "lblFinal"
        Me.lblFinal.Size = New System.Drawing.Size(100, 21)
        Me.lblFinal.TabIndex = 15
        Me.lblFinal.Text = "Final Value"
        Me.lblFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIntercept
        '
        Me.txtIntercept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntercept.Location = New System.Drawing.Point(112, 67)
        Me.txtIntercept.Name = "txtIntercept"
        Me.txtIntercept.Size = New System.Drawing.Size(85, 20)
        Me.txtIntercept.TabIndex = 2
        '
        'txtGradient
        '
        Me.txtGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGradient.Location = New System.Drawing.Point(112, 42)
        Me.txtGradient.Name = "txtGradient"
        Me.txtGradient.Size = New System.Drawing.Size(85, 20)
        Me.txtGradient.TabIndex = 1
        '
        'lblGradient
        '
        Me.lblGradient.BackColor = System.Drawing.Color.Transparent
        Me.lblGradient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGradient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGradient.Location = New System.Drawing.Point(8, 42)
        Me.lblGradient.Name = "lblGradient"
        Me.lblGradient.Size = New System.Drawing.Size(100, 21)
        Me.lblGradient.TabIndex = 10
        Me.lblGradient.Text = "Gradient"
        Me.lblGradient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIntercept
        '
        Me.lblIntercept.BackColor = System.Drawing.Color.Transparent
        Me.lblIntercept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIntercept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntercept.Location = New System.Drawing.Point(8, 67)
        Me.lblIntercept.Name = "lblIntercept"
        Me.lblIntercept.Size = New System.Drawing.Size(100, 21)
        Me.lblIntercept.TabIndex = 11
        Me.lblIntercept.Text = "Y Intercept"
        Me.lblIntercept.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPredict2
        '
        Me.btnPredict2.BackColor = System.Drawing.SystemColors.Control
        Me.btnPredict2.Location = New System.Drawing.Point(8, 224)
        Me.btnPredict2.Name = "btnPredict2"
        Me.btnPredict2.Size = New System.Drawing.Size(189, 25)
        Me.btnPredict2.TabIndex = 6
        Me.btnPredict2.Text = "Predict"
        Me.btnPredict2.UseVisualStyleBackColor = True
        '
        'txtNpa2
        '
        Me.txtNpa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNpa2.Location = New System.Drawing.Point(112, 254)
        Me.txtNpa2.Name = "txtNpa2"
        Me.txtNpa2.Size = New System.Drawing.Size(85, 20)
        Me.txtNpa2.TabIndex = 7
        '
        'lblNpa2
        '
        Me.lblNpa2.BackColor = System.Drawing.Color.Transparent
        Me.lblNpa2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNpa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNpa2.Location = New System.Drawing.Point(8, 254)
        Me.lblNpa2.Name = "lblNpa2"
        Me.lblNpa2.Size = New System.Drawing.Size(100, 21)
        Me.lblNpa2.TabIndex = 16
        Me.lblNpa2.Text = "Cumulative (Npa)"
        Me.lblNpa2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    End Sub
End Class
