Partial Class frmTaxRates
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart14()
        Me.lblSPPALower.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPALower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPALower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPALower.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPALower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPALower.Location = New System.Drawing.Point(261, 192)
        Me.lblSPPALower.Name = "lblSPPALower"
        Me.lblSPPALower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPALower.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPALower.TabIndex = 400
        Me.lblSPPALower.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPLower.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPLower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPLower.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPLower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPLower.Location = New System.Drawing.Point(309, 192)
        Me.lblSAPLower.Name = "lblSAPLower"
        Me.lblSAPLower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPLower.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPLower.TabIndex = 399
        Me.lblSAPLower.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPStd.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPStd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPStd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPStd.Location = New System.Drawing.Point(164, 100)
        Me.lblSMPStd.Name = "lblSMPStd"
        Me.lblSMPStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPStd.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPStd.TabIndex = 398
        Me.lblSMPStd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPStd.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPStd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPStd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPStd.Location = New System.Drawing.Point(212, 100)
        Me.lblSPPStd.Name = "lblSPPStd"
        Me.lblSPPStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPStd.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPStd.TabIndex = 397
        Me.lblSPPStd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPAStd.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPAStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPAStd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPAStd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPAStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPAStd.Location = New System.Drawing.Point(260, 100)
        Me.lblSPPAStd.Name = "lblSPPAStd"
        Me.lblSPPAStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPAStd.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPAStd.TabIndex = 396
        Me.lblSPPAStd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPStd.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPStd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPStd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPStd.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPStd.Location = New System.Drawing.Point(308, 100)
        Me.lblSAPStd.Name = "lblSAPStd"
        Me.lblSAPStd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPStd.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPStd.TabIndex = 395
        Me.lblSAPStd.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPMaxHigher.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPMaxHigher.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPMaxHigher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPMaxHigher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPMaxHigher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPMaxHigher.Location = New System.Drawing.Point(164, 73)
        Me.lblSMPMaxHigher.Name = "lblSMPMaxHigher"
        Me.lblSMPMaxHigher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPMaxHigher.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPMaxHigher.TabIndex = 394
        Me.lblSMPMaxHigher.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSMPPrior.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPPrior.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPPrior.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPPrior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPPrior.Location = New System.Drawing.Point(164, 46)
        Me.lblSMPPrior.Name = "lblSMPPrior"
        Me.lblSMPPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPPrior.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPPrior.TabIndex = 393
        Me.lblSMPPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPAPrior.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPAPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPAPrior.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPAPrior.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPAPrior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPAPrior.Location = New System.Drawing.Point(260, 45)
        Me.lblSPPAPrior.Name = "lblSPPAPrior"
        Me.lblSPPAPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPAPrior.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPAPrior.TabIndex = 392
        Me.lblSPPAPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSPPPrior.BackColor = System.Drawing.SystemColors.Info
        Me.lblSPPPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSPPPrior.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSPPPrior.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPPPrior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSPPPrior.Location = New System.Drawing.Point(212, 45)
        Me.lblSPPPrior.Name = "lblSPPPrior"
        Me.lblSPPPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSPPPrior.Size = New System.Drawing.Size(43, 21)
        Me.lblSPPPrior.TabIndex = 391
        Me.lblSPPPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPPrior.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPPrior.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPPrior.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPPrior.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPPrior.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPPrior.Location = New System.Drawing.Point(308, 45)
        Me.lblSAPPrior.Name = "lblSAPPrior"
        Me.lblSAPPrior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPPrior.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPPrior.TabIndex = 390
        Me.lblSAPPrior.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_135.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_135.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_135.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_135.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_135, CType(135, Short))
        Me._lblFormLabel_135.Location = New System.Drawing.Point(146, 196)
        Me._lblFormLabel_135.Name = "_lblFormLabel_135"
        Me._lblFormLabel_135.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_135.Size = New System.Drawing.Size(9, 21)
        Me._lblFormLabel_135.TabIndex = 389
        Me._lblFormLabel_135.Text = "£"
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(11, 220)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(117, 23)
        Me.Label18.TabIndex = 388
        Me.Label18.Text = "and Av. Earnings %..."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 196)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(135, 23)
        Me.Label17.TabIndex = 387
        Me.Label17.Text = "STD Rate:     Lesser of..."
        Me.lblAfterDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAfterDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAfterDate.Location = New System.Drawing.Point(36, 137)
        Me.lblAfterDate.Name = "lblAfterDate"
        Me.lblAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAfterDate.Size = New System.Drawing.Size(115, 23)
        Me.lblAfterDate.TabIndex = 386
        Me.lblAfterDate.Text = "After 31/03/2009"
        Me.lblSMPMaxWksatStdRateAfterDate.BackColor = System.Drawing.SystemColors.Info
        Me.lblSMPMaxWksatStdRateAfterDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSMPMaxWksatStdRateAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSMPMaxWksatStdRateAfterDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMPMaxWksatStdRateAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSMPMaxWksatStdRateAfterDate.Location = New System.Drawing.Point(164, 127)
        Me.lblSMPMaxWksatStdRateAfterDate.Name = "lblSMPMaxWksatStdRateAfterDate"
        Me.lblSMPMaxWksatStdRateAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMPMaxWksatStdRateAfterDate.Size = New System.Drawing.Size(43, 21)
        Me.lblSMPMaxWksatStdRateAfterDate.TabIndex = 385
        Me.lblSMPMaxWksatStdRateAfterDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblMaxWksatSTDRate2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxWksatSTDRate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxWksatSTDRate2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxWksatSTDRate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxWksatSTDRate2.Location = New System.Drawing.Point(29, 123)
        Me.lblMaxWksatSTDRate2.Name = "lblMaxWksatSTDRate2"
        Me.lblMaxWksatSTDRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxWksatSTDRate2.Size = New System.Drawing.Size(121, 21)
        Me.lblMaxWksatSTDRate2.TabIndex = 384
        Me.lblMaxWksatSTDRate2.Text = "Max. Wks at STD Rate"
        Me.lblMaxWksatSTDRate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSAPMaxWksatStdRateAfterDate.BackColor = System.Drawing.SystemColors.Info
        Me.lblSAPMaxWksatStdRateAfterDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSAPMaxWksatStdRateAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSAPMaxWksatStdRateAfterDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSAPMaxWksatStdRateAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSAPMaxWksatStdRateAfterDate.Location = New System.Drawing.Point(308, 127)
        Me.lblSAPMaxWksatStdRateAfterDate.Name = "lblSAPMaxWksatStdRateAfterDate"
        Me.lblSAPMaxWksatStdRateAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSAPMaxWksatStdRateAfterDate.Size = New System.Drawing.Size(43, 21)
        Me.lblSAPMaxWksatStdRateAfterDate.TabIndex = 383
        Me.lblSAPMaxWksatStdRateAfterDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._tabRates_TabPage8.Controls.Add(Me.Label26)
        Me._tabRates_TabPage8.Controls.Add(Me.lblSLoanAnnualThreshPlan2)
        Me._tabRates_TabPage8.Controls.Add(Me.Label30)
        Me._tabRates_TabPage8.Controls.Add(Me.lblSLoanRecoveryRatePlan2)
        Me._tabRates_TabPage8.Controls.Add(Me.Label37)
        Me._tabRates_TabPage8.Controls.Add(Me._lblFormLabel_127)
        Me._tabRates_TabPage8.Controls.Add(Me.lblSLoanAnnualThreshPlan1)
        Me._tabRates_TabPage8.Controls.Add(Me._lblFormLabel_128)
        Me._tabRates_TabPage8.Controls.Add(Me.lblSLoanRecoveryRatePlan1)
        Me._tabRates_TabPage8.Controls.Add(Me._lblFormLabel_129)
        Me._tabRates_TabPage8.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage8.Name = "_tabRates_TabPage8"
        Me._tabRates_TabPage8.Size = New System.Drawing.Size(542, 395)
        Me._tabRates_TabPage8.TabIndex = 8
        Me._tabRates_TabPage8.Text = "Student Loan"
        Me._tabRates_TabPage8.UseVisualStyleBackColor = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(14, 217)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(227, 17)
        Me.Label26.TabIndex = 229
        Me.Label26.Text = "Student Loan Annual Threshold Plan Type 2"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSLoanAnnualThreshPlan2.BackColor = System.Drawing.SystemColors.Info
        Me.lblSLoanAnnualThreshPlan2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSLoanAnnualThreshPlan2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSLoanAnnualThreshPlan2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLoanAnnualThreshPlan2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSLoanAnnualThreshPlan2.Location = New System.Drawing.Point(264, 217)
        Me.lblSLoanAnnualThreshPlan2.Name = "lblSLoanAnnualThreshPlan2"
        Me.lblSLoanAnnualThreshPlan2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSLoanAnnualThreshPlan2.Size = New System.Drawing.Size(57, 17)
        Me.lblSLoanAnnualThreshPlan2.TabIndex = 230
        Me.lblSLoanAnnualThreshPlan2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(23, 260)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(218, 17)
        Me.Label30.TabIndex = 231
        Me.Label30.Text = "Student Loan Recovery Rate Plan Type 2"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSLoanRecoveryRatePlan2.BackColor = System.Drawing.SystemColors.Info
        Me.lblSLoanRecoveryRatePlan2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSLoanRecoveryRatePlan2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSLoanRecoveryRatePlan2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLoanRecoveryRatePlan2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSLoanRecoveryRatePlan2.Location = New System.Drawing.Point(264, 260)
        Me.lblSLoanRecoveryRatePlan2.Name = "lblSLoanRecoveryRatePlan2"
        Me.lblSLoanRecoveryRatePlan2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSLoanRecoveryRatePlan2.Size = New System.Drawing.Size(41, 17)
        Me.lblSLoanRecoveryRatePlan2.TabIndex = 232
        Me.lblSLoanRecoveryRatePlan2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(312, 260)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(17, 17)
        Me.Label37.TabIndex = 233
        Me.Label37.Text = "%"
        Me._lblFormLabel_127.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_127.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_127.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_127, CType(127, Short))
        Me._lblFormLabel_127.Location = New System.Drawing.Point(17, 128)
        Me._lblFormLabel_127.Name = "_lblFormLabel_127"
        Me._lblFormLabel_127.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_127.Size = New System.Drawing.Size(224, 17)
        Me._lblFormLabel_127.TabIndex = 224
        Me._lblFormLabel_127.Text = "Student Loan Annual Threshold Plan Type 1"
        Me._lblFormLabel_127.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSLoanAnnualThreshPlan1.BackColor = System.Drawing.SystemColors.Info
        Me.lblSLoanAnnualThreshPlan1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSLoanAnnualThreshPlan1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSLoanAnnualThreshPlan1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLoanAnnualThreshPlan1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSLoanAnnualThreshPlan1.Location = New System.Drawing.Point(264, 128)
        Me.lblSLoanAnnualThreshPlan1.Name = "lblSLoanAnnualThreshPlan1"
        Me.lblSLoanAnnualThreshPlan1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSLoanAnnualThreshPlan1.Size = New System.Drawing.Size(57, 17)
        Me.lblSLoanAnnualThreshPlan1.TabIndex = 225
        Me.lblSLoanAnnualThreshPlan1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_128.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_128.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_128.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_128, CType(128, Short))
        Me._lblFormLabel_128.Location = New System.Drawing.Point(17, 171)
        Me._lblFormLabel_128.Name = "_lblFormLabel_128"
        Me._lblFormLabel_128.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_128.Size = New System.Drawing.Size(224, 17)
        Me._lblFormLabel_128.TabIndex = 226
        Me._lblFormLabel_128.Text = "Student Loan Recovery Rate Plan Type 1"
        Me._lblFormLabel_128.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSLoanRecoveryRatePlan1.BackColor = System.Drawing.SystemColors.Info
        Me.lblSLoanRecoveryRatePlan1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSLoanRecoveryRatePlan1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSLoanRecoveryRatePlan1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSLoanRecoveryRatePlan1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSLoanRecoveryRatePlan1.Location = New System.Drawing.Point(264, 171)
        Me.lblSLoanRecoveryRatePlan1.Name = "lblSLoanRecoveryRatePlan1"
        Me.lblSLoanRecoveryRatePlan1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSLoanRecoveryRatePlan1.Size = New System.Drawing.Size(41, 17)
        Me.lblSLoanRecoveryRatePlan1.TabIndex = 227
        Me.lblSLoanRecoveryRatePlan1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblFormLabel_129.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormLabel_129.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormLabel_129.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFormLabel_129.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFormLabel.SetIndex(Me._lblFormLabel_129, CType(129, Short))
        Me._lblFormLabel_129.Location = New System.Drawing.Point(312, 171)
        Me._lblFormLabel_129.Name = "_lblFormLabel_129"
        Me._lblFormLabel_129.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormLabel_129.Size = New System.Drawing.Size(17, 17)
        Me._lblFormLabel_129.TabIndex = 228
        Me._lblFormLabel_129.Text = "%"
        Me._tabRates_TabPage9.Controls.Add(Me.Frame5)
        Me._tabRates_TabPage9.Controls.Add(Me.Frame6)
        Me._tabRates_TabPage9.Controls.Add(Me.Frame7)
        Me._tabRates_TabPage9.Location = New System.Drawing.Point(4, 40)
        Me._tabRates_TabPage9.Name = "_tabRates_TabPage9"
        Me._tabRates_TabPage9.Size = New System.Drawing.Size(542, 395)
        Me._tabRates_TabPage9.TabIndex = 9
        Me._tabRates_TabPage9.Text = "NMW"
        Me._tabRates_TabPage9.UseVisualStyleBackColor = True
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.lblNLW30Sept)
        Me.Frame5.Controls.Add(Me.Label42)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Controls.Add(Me.lblNMWApprenticePreOct)
        Me.Frame5.Controls.Add(Me._lblNMW30Sept_2)
        Me.Frame5.Controls.Add(Me._lblNMW30Sept_1)
        Me.Frame5.Controls.Add(Me._lblNMW30Sept_0)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.lblNMW2Upto30Sep)
        Me.Frame5.Controls.Add(Me.lblNMW1Upto30Sep)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(32, 51)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(177, 203)
        Me.Frame5.TabIndex = 367
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Up to 30th September"
        Me.lblNLW30Sept.BackColor = System.Drawing.SystemColors.Info
        Me.lblNLW30Sept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNLW30Sept.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNLW30Sept.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNLW30Sept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNLW30Sept.Location = New System.Drawing.Point(88, 33)
        Me.lblNLW30Sept.Name = "lblNLW30Sept"
        Me.lblNLW30Sept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNLW30Sept.Size = New System.Drawing.Size(73, 17)
        Me.lblNLW30Sept.TabIndex = 381
        Me.lblNLW30Sept.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(16, 32)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(73, 25)
        Me.Label42.TabIndex = 380
        Me.Label42.Text = "25 and older"
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 25)
        Me.Label6.TabIndex = 379
        Me.Label6.Text = "Apprentice"
        Me.lblNMWApprenticePreOct.BackColor = System.Drawing.SystemColors.Info
        Me.lblNMWApprenticePreOct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNMWApprenticePreOct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMWApprenticePreOct.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMWApprenticePreOct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMWApprenticePreOct.Location = New System.Drawing.Point(88, 166)
        Me.lblNMWApprenticePreOct.Name = "lblNMWApprenticePreOct"
        Me.lblNMWApprenticePreOct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMWApprenticePreOct.Size = New System.Drawing.Size(73, 17)
        Me.lblNMWApprenticePreOct.TabIndex = 378
        Me.lblNMWApprenticePreOct.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW30Sept_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW30Sept_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW30Sept_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW30Sept_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW30Sept_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW30Sept.SetIndex(Me._lblNMW30Sept_2, CType(2, Short))
        Me._lblNMW30Sept_2.Location = New System.Drawing.Point(88, 131)
        Me._lblNMW30Sept_2.Name = "_lblNMW30Sept_2"
        Me._lblNMW30Sept_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW30Sept_2.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW30Sept_2.TabIndex = 377
        Me._lblNMW30Sept_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW30Sept_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW30Sept_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW30Sept_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW30Sept_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW30Sept_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW30Sept.SetIndex(Me._lblNMW30Sept_1, CType(1, Short))
        Me._lblNMW30Sept_1.Location = New System.Drawing.Point(88, 99)
        Me._lblNMW30Sept_1.Name = "_lblNMW30Sept_1"
        Me._lblNMW30Sept_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW30Sept_1.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW30Sept_1.TabIndex = 376
        Me._lblNMW30Sept_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW30Sept_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW30Sept_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW30Sept_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW30Sept_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW30Sept_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW30Sept.SetIndex(Me._lblNMW30Sept_0, CType(0, Short))
        Me._lblNMW30Sept_0.Location = New System.Drawing.Point(88, 67)
        Me._lblNMW30Sept_0.Name = "_lblNMW30Sept_0"
        Me._lblNMW30Sept_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW30Sept_0.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW30Sept_0.TabIndex = 375
        Me._lblNMW30Sept_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 25)
        Me.Label3.TabIndex = 371
        Me.Label3.Text = "Under 18"
        Me.lblNMW2Upto30Sep.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW2Upto30Sep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW2Upto30Sep.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW2Upto30Sep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW2Upto30Sep.Location = New System.Drawing.Point(16, 99)
        Me.lblNMW2Upto30Sep.Name = "lblNMW2Upto30Sep"
        Me.lblNMW2Upto30Sep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW2Upto30Sep.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW2Upto30Sep.TabIndex = 370
        Me.lblNMW2Upto30Sep.Text = "18 to 21"
        Me.lblNMW1Upto30Sep.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW1Upto30Sep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW1Upto30Sep.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW1Upto30Sep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Upto30Sep.Location = New System.Drawing.Point(16, 67)
        Me.lblNMW1Upto30Sep.Name = "lblNMW1Upto30Sep"
        Me.lblNMW1Upto30Sep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW1Upto30Sep.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW1Upto30Sep.TabIndex = 369
        Me.lblNMW1Upto30Sep.Text = "22 to 24"
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.lblNLW1Oct)
        Me.Frame6.Controls.Add(Me.Label46)
        Me.Frame6.Controls.Add(Me.Label8)
        Me.Frame6.Controls.Add(Me.lblNMWApprenticePostOct)
        Me.Frame6.Controls.Add(Me._lblNMW1Oct_2)
        Me.Frame6.Controls.Add(Me._lblNMW1Oct_1)
        Me.Frame6.Controls.Add(Me._lblNMW1Oct_0)
        Me.Frame6.Controls.Add(Me.lblNMW3)
        Me.Frame6.Controls.Add(Me.lblNMW2)
        Me.Frame6.Controls.Add(Me.lblNMW1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(232, 51)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(169, 203)
        Me.Frame6.TabIndex = 368
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "From 1st October"
        Me.lblNLW1Oct.BackColor = System.Drawing.SystemColors.Info
        Me.lblNLW1Oct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNLW1Oct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNLW1Oct.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNLW1Oct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNLW1Oct.Location = New System.Drawing.Point(80, 33)
        Me.lblNLW1Oct.Name = "lblNLW1Oct"
        Me.lblNLW1Oct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNLW1Oct.Size = New System.Drawing.Size(73, 17)
        Me.lblNLW1Oct.TabIndex = 384
        Me.lblNLW1Oct.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(8, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(73, 25)
        Me.Label46.TabIndex = 383
        Me.Label46.Text = "25 and older"
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 164)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(66, 25)
        Me.Label8.TabIndex = 382
        Me.Label8.Text = "Apprentice"
        Me.lblNMWApprenticePostOct.BackColor = System.Drawing.SystemColors.Info
        Me.lblNMWApprenticePostOct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNMWApprenticePostOct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMWApprenticePostOct.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMWApprenticePostOct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMWApprenticePostOct.Location = New System.Drawing.Point(80, 164)
        Me.lblNMWApprenticePostOct.Name = "lblNMWApprenticePostOct"
        Me.lblNMWApprenticePostOct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMWApprenticePostOct.Size = New System.Drawing.Size(73, 17)
        Me.lblNMWApprenticePostOct.TabIndex = 381
        Me.lblNMWApprenticePostOct.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW1Oct_2.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_2, CType(2, Short))
        Me._lblNMW1Oct_2.Location = New System.Drawing.Point(80, 131)
        Me._lblNMW1Oct_2.Name = "_lblNMW1Oct_2"
        Me._lblNMW1Oct_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_2.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_2.TabIndex = 380
        Me._lblNMW1Oct_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW1Oct_1.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_1, CType(1, Short))
        Me._lblNMW1Oct_1.Location = New System.Drawing.Point(80, 99)
        Me._lblNMW1Oct_1.Name = "_lblNMW1Oct_1"
        Me._lblNMW1Oct_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_1.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_1.TabIndex = 379
        Me._lblNMW1Oct_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._lblNMW1Oct_0.BackColor = System.Drawing.SystemColors.Info
        Me._lblNMW1Oct_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblNMW1Oct_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblNMW1Oct_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNMW1Oct_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1Oct.SetIndex(Me._lblNMW1Oct_0, CType(0, Short))
        Me._lblNMW1Oct_0.Location = New System.Drawing.Point(80, 67)
        Me._lblNMW1Oct_0.Name = "_lblNMW1Oct_0"
        Me._lblNMW1Oct_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblNMW1Oct_0.Size = New System.Drawing.Size(73, 17)
        Me._lblNMW1Oct_0.TabIndex = 378
        Me._lblNMW1Oct_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblNMW3.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW3.Location = New System.Drawing.Point(8, 131)
        Me.lblNMW3.Name = "lblNMW3"
        Me.lblNMW3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW3.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW3.TabIndex = 374
        Me.lblNMW3.Text = "Under 18"
        Me.lblNMW2.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW2.Location = New System.Drawing.Point(8, 99)
        Me.lblNMW2.Name = "lblNMW2"
        Me.lblNMW2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW2.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW2.TabIndex = 373
        Me.lblNMW2.Text = "18 to 21"
        Me.lblNMW1.BackColor = System.Drawing.SystemColors.Control
        Me.lblNMW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNMW1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNMW1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNMW1.Location = New System.Drawing.Point(8, 67)
        Me.lblNMW1.Name = "lblNMW1"
        Me.lblNMW1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNMW1.Size = New System.Drawing.Size(73, 25)
        Me.lblNMW1.TabIndex = 372
        Me.lblNMW1.Text = "22 to 24"
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 271)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(401, 121)
        Me.Frame7.TabIndex = 381
        Me.tabWorkplacePensions.Controls.Add(Me.grpWorkPensions)
        Me.tabWorkplacePensions.Location = New System.Drawing.Point(4, 40)
        Me.tabWorkplacePensions.Name = "tabWorkplacePensions"
        Me.tabWorkplacePensions.Size = New System.Drawing.Size(542, 395)
        Me.tabWorkplacePensions.TabIndex = 11
        Me.tabWorkplacePensions.Text = "Pensions"
        Me.tabWorkplacePensions.UseVisualStyleBackColor = True
        Me.grpWorkPensions.BackColor = System.Drawing.SystemColors.Control
        Me.grpWorkPensions.Controls.Add(Me.Label40)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label43)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label45)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrig4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label47)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrig2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label49)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label53)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label57)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenAutoEnroleTrigAnnual)
        Me.grpWorkPensions.Controls.Add(Me.Label21)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label23)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label25)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUET4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label27)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUET2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label29)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label36)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label38)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQEUETAnnual)
        Me.grpWorkPensions.Controls.Add(Me.Label34)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETBiannual)
        Me.grpWorkPensions.Controls.Add(Me.Label32)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETQuarterly)
        Me.grpWorkPensions.Controls.Add(Me.Label31)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELET4Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label41)
        Me.grpWorkPensions.Controls.Add(Me.Label19)
        Me.grpWorkPensions.Controls.Add(Me.Label16)
        Me.grpWorkPensions.Controls.Add(Me.Label9)
        Me.grpWorkPensions.Controls.Add(Me.Label7)
        Me.grpWorkPensions.Controls.Add(Me.Label5)
        Me.grpWorkPensions.Controls.Add(Me.Label50)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELET2Weekly)
        Me.grpWorkPensions.Controls.Add(Me.Label54)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETMonthly)
        Me.grpWorkPensions.Controls.Add(Me.Label58)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETWeekly)
        Me.grpWorkPensions.Controls.Add(Me.Label62)
        Me.grpWorkPensions.Controls.Add(Me.lblWPenQELETAnnual)
        Me.grpWorkPensions.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWorkPensions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpWorkPensions.Location = New System.Drawing.Point(15, 23)
        Me.grpWorkPensions.Name = "grpWorkPensions"
        Me.grpWorkPensions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grpWorkPensions.Size = New System.Drawing.Size(409, 354)
        Me.grpWorkPensions.TabIndex = 430
        Me.grpWorkPensions.TabStop = False
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(274, 270)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(48, 14)
        Me.Label40.TabIndex = 518
        Me.Label40.Text = "Biannual"
        Me.lblWPenAutoEnroleTrigBiannual.BackColor = System.Drawing.SystemColors.Info
        Me.lblWPenAutoEnroleTrigBiannual.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWPenAutoEnroleTrigBiannual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWPenAutoEnroleTrigBiannual.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWPenAutoEnroleTrigBiannual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWPenAutoEnroleTrigBiannual.Location = New System.Drawing.Point(326, 271)
        Me.lblWPenAutoEnroleTrigBiannual.Name = "lblWPenAutoEnroleTrigBiannual"
        Me.lblWPenAutoEnroleTrigBiannual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWPenAutoEnroleTrigBiannual.Size = New System.Drawing.Size(57, 17)
        Me.lblWPenAutoEnroleTrigBiannual.TabIndex = 517
        Me.lblWPenAutoEnroleTrigBiannual.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(274, 235)
    End Sub
#End Region
End Class
